<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents DriveLabel As System.Windows.Forms.Label
    Friend WithEvents DriveTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CheckButton As System.Windows.Forms.Button
    Friend WithEvents HiddenButton As System.Windows.Forms.Button
    Friend WithEvents ReadOnlyButton As System.Windows.Forms.Button
    Friend WithEvents FileListBox As System.Windows.Forms.ListBox
    Friend WithEvents FileLabel As System.Windows.Forms.Label
    Friend WithEvents FileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ViewButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents EncodeButton As System.Windows.Forms.Button
    Friend WithEvents CheckSumCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HexCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ContentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DriveLabel = New System.Windows.Forms.Label()
        Me.DriveTextBox = New System.Windows.Forms.TextBox()
        Me.CheckButton = New System.Windows.Forms.Button()
        Me.HiddenButton = New System.Windows.Forms.Button()
        Me.ReadOnlyButton = New System.Windows.Forms.Button()
        Me.FileListBox = New System.Windows.Forms.ListBox()
        Me.FileLabel = New System.Windows.Forms.Label()
        Me.FileTextBox = New System.Windows.Forms.TextBox()
        Me.ViewButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.EncodeButton = New System.Windows.Forms.Button()
        Me.CheckSumCheckBox = New System.Windows.Forms.CheckBox()
        Me.HexCheckBox = New System.Windows.Forms.CheckBox()
        Me.ContentTextBox = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'DriveLabel
        '
        Me.DriveLabel.Location = New System.Drawing.Point(12, 12)
        Me.DriveLabel.Name = "DriveLabel"
        Me.DriveLabel.Size = New System.Drawing.Size(90, 27)
        Me.DriveLabel.TabIndex = 0
        Me.DriveLabel.Text = "Drive(&D)"
        Me.DriveLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DriveTextBox
        '
        Me.DriveTextBox.Location = New System.Drawing.Point(105, 12)
        Me.DriveTextBox.Name = "DriveTextBox"
        Me.DriveTextBox.Size = New System.Drawing.Size(200, 27)
        Me.DriveTextBox.TabIndex = 1
        '
        'CheckButton
        '
        Me.CheckButton.Location = New System.Drawing.Point(315, 8)
        Me.CheckButton.Name = "CheckButton"
        Me.CheckButton.Size = New System.Drawing.Size(107, 36)
        Me.CheckButton.TabIndex = 2
        Me.CheckButton.Text = "Check"
        '
        'HiddenButton
        '
        Me.HiddenButton.Location = New System.Drawing.Point(430, 8)
        Me.HiddenButton.Name = "HiddenButton"
        Me.HiddenButton.Size = New System.Drawing.Size(107, 36)
        Me.HiddenButton.TabIndex = 3
        Me.HiddenButton.Text = "Hidden"
        '
        'ReadOnlyButton
        '
        Me.ReadOnlyButton.Location = New System.Drawing.Point(545, 8)
        Me.ReadOnlyButton.Name = "ReadOnlyButton"
        Me.ReadOnlyButton.Size = New System.Drawing.Size(107, 36)
        Me.ReadOnlyButton.TabIndex = 4
        Me.ReadOnlyButton.Text = "Read Only"
        '
        'FileListBox
        '
        Me.FileListBox.HorizontalScrollbar = True
        Me.FileListBox.Location = New System.Drawing.Point(12, 52)
        Me.FileListBox.Name = "FileListBox"
        Me.FileListBox.Size = New System.Drawing.Size(640, 144)
        Me.FileListBox.TabIndex = 5
        '
        'FileLabel
        '
        Me.FileLabel.Location = New System.Drawing.Point(12, 208)
        Me.FileLabel.Name = "FileLabel"
        Me.FileLabel.Size = New System.Drawing.Size(90, 27)
        Me.FileLabel.TabIndex = 6
        Me.FileLabel.Text = "File(&F)"
        Me.FileLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FileTextBox
        '
        Me.FileTextBox.Location = New System.Drawing.Point(105, 208)
        Me.FileTextBox.Name = "FileTextBox"
        Me.FileTextBox.Size = New System.Drawing.Size(547, 27)
        Me.FileTextBox.TabIndex = 7
        '
        'ViewButton
        '
        Me.ViewButton.Location = New System.Drawing.Point(12, 244)
        Me.ViewButton.Name = "ViewButton"
        Me.ViewButton.Size = New System.Drawing.Size(107, 36)
        Me.ViewButton.TabIndex = 8
        Me.ViewButton.Text = "View"
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(127, 244)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(107, 36)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Save"
        '
        'EncodeButton
        '
        Me.EncodeButton.Location = New System.Drawing.Point(242, 244)
        Me.EncodeButton.Name = "EncodeButton"
        Me.EncodeButton.Size = New System.Drawing.Size(107, 36)
        Me.EncodeButton.TabIndex = 10
        Me.EncodeButton.Text = "Encode"
        '
        'CheckSumCheckBox
        '
        Me.CheckSumCheckBox.Checked = True
        Me.CheckSumCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckSumCheckBox.Location = New System.Drawing.Point(365, 248)
        Me.CheckSumCheckBox.Name = "CheckSumCheckBox"
        Me.CheckSumCheckBox.Size = New System.Drawing.Size(120, 27)
        Me.CheckSumCheckBox.TabIndex = 11
        Me.CheckSumCheckBox.Text = "CheckSum"
        '
        'HexCheckBox
        '
        Me.HexCheckBox.Location = New System.Drawing.Point(495, 248)
        Me.HexCheckBox.Name = "HexCheckBox"
        Me.HexCheckBox.Size = New System.Drawing.Size(80, 27)
        Me.HexCheckBox.TabIndex = 12
        Me.HexCheckBox.Text = "Hex"
        '
        'ContentTextBox
        '
        Me.ContentTextBox.Location = New System.Drawing.Point(12, 290)
        Me.ContentTextBox.Multiline = True
        Me.ContentTextBox.Name = "ContentTextBox"
        Me.ContentTextBox.ReadOnly = True
        Me.ContentTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ContentTextBox.Size = New System.Drawing.Size(640, 338)
        Me.ContentTextBox.TabIndex = 13
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 640)
        Me.Controls.Add(Me.ContentTextBox)
        Me.Controls.Add(Me.HexCheckBox)
        Me.Controls.Add(Me.CheckSumCheckBox)
        Me.Controls.Add(Me.EncodeButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.ViewButton)
        Me.Controls.Add(Me.FileTextBox)
        Me.Controls.Add(Me.FileLabel)
        Me.Controls.Add(Me.FileListBox)
        Me.Controls.Add(Me.ReadOnlyButton)
        Me.Controls.Add(Me.HiddenButton)
        Me.Controls.Add(Me.CheckButton)
        Me.Controls.Add(Me.DriveTextBox)
        Me.Controls.Add(Me.DriveLabel)
        Me.Font = New System.Drawing.Font("Consolas", 10.2!)
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "File Transfer "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

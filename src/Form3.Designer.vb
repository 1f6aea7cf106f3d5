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
    Friend WithEvents AccountsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents UserListBox As System.Windows.Forms.ListBox
    Friend WithEvents PassListBox As System.Windows.Forms.ListBox
    Friend WithEvents UserLabel As System.Windows.Forms.Label
    Friend WithEvents UserTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PassLabel As System.Windows.Forms.Label
    Friend WithEvents PassTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents UserComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ChangePassButton As System.Windows.Forms.Button
    Friend WithEvents SaveUsersButton As System.Windows.Forms.Button
    Friend WithEvents AdminPassLabel As System.Windows.Forms.Label
    Friend WithEvents AdminPassTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveAdminButton As System.Windows.Forms.Button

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
        Me.AccountsGroupBox = New System.Windows.Forms.GroupBox()
        Me.UserListBox = New System.Windows.Forms.ListBox()
        Me.PassListBox = New System.Windows.Forms.ListBox()
        Me.UserLabel = New System.Windows.Forms.Label()
        Me.UserTextBox = New System.Windows.Forms.TextBox()
        Me.PassLabel = New System.Windows.Forms.Label()
        Me.PassTextBox = New System.Windows.Forms.TextBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.UserComboBox = New System.Windows.Forms.ComboBox()
        Me.ChangePassButton = New System.Windows.Forms.Button()
        Me.SaveUsersButton = New System.Windows.Forms.Button()
        Me.AdminPassLabel = New System.Windows.Forms.Label()
        Me.AdminPassTextBox = New System.Windows.Forms.TextBox()
        Me.SaveAdminButton = New System.Windows.Forms.Button()
        Me.AccountsGroupBox.SuspendLayout()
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
        'AccountsGroupBox
        '
        Me.AccountsGroupBox.Controls.Add(Me.SaveAdminButton)
        Me.AccountsGroupBox.Controls.Add(Me.AdminPassTextBox)
        Me.AccountsGroupBox.Controls.Add(Me.AdminPassLabel)
        Me.AccountsGroupBox.Controls.Add(Me.SaveUsersButton)
        Me.AccountsGroupBox.Controls.Add(Me.ChangePassButton)
        Me.AccountsGroupBox.Controls.Add(Me.UserComboBox)
        Me.AccountsGroupBox.Controls.Add(Me.DeleteButton)
        Me.AccountsGroupBox.Controls.Add(Me.AddButton)
        Me.AccountsGroupBox.Controls.Add(Me.PassTextBox)
        Me.AccountsGroupBox.Controls.Add(Me.PassLabel)
        Me.AccountsGroupBox.Controls.Add(Me.UserTextBox)
        Me.AccountsGroupBox.Controls.Add(Me.UserLabel)
        Me.AccountsGroupBox.Controls.Add(Me.PassListBox)
        Me.AccountsGroupBox.Controls.Add(Me.UserListBox)
        Me.AccountsGroupBox.Location = New System.Drawing.Point(664, 4)
        Me.AccountsGroupBox.Name = "AccountsGroupBox"
        Me.AccountsGroupBox.Size = New System.Drawing.Size(324, 624)
        Me.AccountsGroupBox.TabIndex = 14
        Me.AccountsGroupBox.Text = "Accounts"
        '
        'UserListBox
        '
        Me.UserListBox.Location = New System.Drawing.Point(10, 28)
        Me.UserListBox.Name = "UserListBox"
        Me.UserListBox.Size = New System.Drawing.Size(150, 184)
        Me.UserListBox.TabIndex = 0
        '
        'PassListBox
        '
        Me.PassListBox.Location = New System.Drawing.Point(164, 28)
        Me.PassListBox.Name = "PassListBox"
        Me.PassListBox.Size = New System.Drawing.Size(150, 184)
        Me.PassListBox.TabIndex = 1
        '
        'UserLabel
        '
        Me.UserLabel.Location = New System.Drawing.Point(10, 222)
        Me.UserLabel.Name = "UserLabel"
        Me.UserLabel.Size = New System.Drawing.Size(90, 27)
        Me.UserLabel.TabIndex = 2
        Me.UserLabel.Text = "User(&N)"
        Me.UserLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UserTextBox
        '
        Me.UserTextBox.Location = New System.Drawing.Point(100, 222)
        Me.UserTextBox.Name = "UserTextBox"
        Me.UserTextBox.Size = New System.Drawing.Size(214, 27)
        Me.UserTextBox.TabIndex = 3
        '
        'PassLabel
        '
        Me.PassLabel.Location = New System.Drawing.Point(10, 256)
        Me.PassLabel.Name = "PassLabel"
        Me.PassLabel.Size = New System.Drawing.Size(90, 27)
        Me.PassLabel.TabIndex = 4
        Me.PassLabel.Text = "Pass(&W)"
        Me.PassLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PassTextBox
        '
        Me.PassTextBox.Location = New System.Drawing.Point(100, 256)
        Me.PassTextBox.Name = "PassTextBox"
        Me.PassTextBox.Size = New System.Drawing.Size(214, 27)
        Me.PassTextBox.TabIndex = 5
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(10, 292)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(150, 36)
        Me.AddButton.TabIndex = 6
        Me.AddButton.Text = "Add"
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(164, 292)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(150, 36)
        Me.DeleteButton.TabIndex = 7
        Me.DeleteButton.Text = "Delete"
        '
        'UserComboBox
        '
        Me.UserComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UserComboBox.Location = New System.Drawing.Point(10, 342)
        Me.UserComboBox.Name = "UserComboBox"
        Me.UserComboBox.Size = New System.Drawing.Size(150, 28)
        Me.UserComboBox.TabIndex = 8
        '
        'ChangePassButton
        '
        Me.ChangePassButton.Location = New System.Drawing.Point(164, 338)
        Me.ChangePassButton.Name = "ChangePassButton"
        Me.ChangePassButton.Size = New System.Drawing.Size(150, 36)
        Me.ChangePassButton.TabIndex = 9
        Me.ChangePassButton.Text = "Change Password"
        '
        'SaveUsersButton
        '
        Me.SaveUsersButton.Location = New System.Drawing.Point(10, 384)
        Me.SaveUsersButton.Name = "SaveUsersButton"
        Me.SaveUsersButton.Size = New System.Drawing.Size(304, 36)
        Me.SaveUsersButton.TabIndex = 10
        Me.SaveUsersButton.Text = "Save Users"
        '
        'AdminPassLabel
        '
        Me.AdminPassLabel.Location = New System.Drawing.Point(10, 440)
        Me.AdminPassLabel.Name = "AdminPassLabel"
        Me.AdminPassLabel.Size = New System.Drawing.Size(304, 27)
        Me.AdminPassLabel.TabIndex = 11
        Me.AdminPassLabel.Text = "Admin Password(&A)"
        Me.AdminPassLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AdminPassTextBox
        '
        Me.AdminPassTextBox.Location = New System.Drawing.Point(10, 470)
        Me.AdminPassTextBox.Name = "AdminPassTextBox"
        Me.AdminPassTextBox.Size = New System.Drawing.Size(304, 27)
        Me.AdminPassTextBox.TabIndex = 12
        '
        'SaveAdminButton
        '
        Me.SaveAdminButton.Location = New System.Drawing.Point(10, 506)
        Me.SaveAdminButton.Name = "SaveAdminButton"
        Me.SaveAdminButton.Size = New System.Drawing.Size(304, 36)
        Me.SaveAdminButton.TabIndex = 13
        Me.SaveAdminButton.Text = "Save Admin"
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 640)
        Me.Controls.Add(Me.AccountsGroupBox)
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
        Me.AccountsGroupBox.ResumeLayout(False)
        Me.AccountsGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

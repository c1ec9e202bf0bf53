<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageMSG
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbxMessageView = New System.Windows.Forms.GroupBox()
        Me.rbArchivedMessages = New System.Windows.Forms.RadioButton()
        Me.rbActiveMessages = New System.Windows.Forms.RadioButton()
        Me.rbAllMessages = New System.Windows.Forms.RadioButton()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.gbxActions = New System.Windows.Forms.GroupBox()
        Me.btnUnArchive = New System.Windows.Forms.Button()
        Me.btnArchive = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.gbxUserView = New System.Windows.Forms.GroupBox()
        Me.cbxUsers = New System.Windows.Forms.ComboBox()
        Me.rbSelectedUser = New System.Windows.Forms.RadioButton()
        Me.rbAllUsers = New System.Windows.Forms.RadioButton()
        Me.dbPager = New Office_Notes.ucDBPager()
        Me.mlMessages = New Office_Notes.ucMessageList()
        Me.gbxMessageView.SuspendLayout()
        Me.gbxActions.SuspendLayout()
        Me.gbxUserView.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxMessageView
        '
        Me.gbxMessageView.Controls.Add(Me.rbArchivedMessages)
        Me.gbxMessageView.Controls.Add(Me.rbActiveMessages)
        Me.gbxMessageView.Controls.Add(Me.rbAllMessages)
        Me.gbxMessageView.Location = New System.Drawing.Point(12, 9)
        Me.gbxMessageView.Name = "gbxMessageView"
        Me.gbxMessageView.Size = New System.Drawing.Size(186, 47)
        Me.gbxMessageView.TabIndex = 1
        Me.gbxMessageView.TabStop = False
        Me.gbxMessageView.Text = "View"
        '
        'rbArchivedMessages
        '
        Me.rbArchivedMessages.AutoSize = True
        Me.rbArchivedMessages.Location = New System.Drawing.Point(109, 19)
        Me.rbArchivedMessages.Name = "rbArchivedMessages"
        Me.rbArchivedMessages.Size = New System.Drawing.Size(67, 17)
        Me.rbArchivedMessages.TabIndex = 2
        Me.rbArchivedMessages.Text = "Archived"
        Me.rbArchivedMessages.UseVisualStyleBackColor = True
        '
        'rbActiveMessages
        '
        Me.rbActiveMessages.AutoSize = True
        Me.rbActiveMessages.Location = New System.Drawing.Point(48, 19)
        Me.rbActiveMessages.Name = "rbActiveMessages"
        Me.rbActiveMessages.Size = New System.Drawing.Size(55, 17)
        Me.rbActiveMessages.TabIndex = 1
        Me.rbActiveMessages.Text = "Active"
        Me.rbActiveMessages.UseVisualStyleBackColor = True
        '
        'rbAllMessages
        '
        Me.rbAllMessages.AutoSize = True
        Me.rbAllMessages.Checked = True
        Me.rbAllMessages.Location = New System.Drawing.Point(6, 19)
        Me.rbAllMessages.Name = "rbAllMessages"
        Me.rbAllMessages.Size = New System.Drawing.Size(36, 17)
        Me.rbAllMessages.TabIndex = 0
        Me.rbAllMessages.TabStop = True
        Me.rbAllMessages.Text = "All"
        Me.rbAllMessages.UseVisualStyleBackColor = True
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(83, 237)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(150, 20)
        Me.txtFirstName.TabIndex = 30
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.Location = New System.Drawing.Point(247, 237)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(35, 13)
        Me.lblNotes.TabIndex = 29
        Me.lblNotes.Text = "Notes"
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(83, 289)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(150, 20)
        Me.txtPhone.TabIndex = 23
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.Location = New System.Drawing.Point(13, 292)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(38, 13)
        Me.lblPhone.TabIndex = 27
        Me.lblPhone.Text = "Phone"
        '
        'lblFirstName
        '
        Me.lblFirstName.AutoSize = True
        Me.lblFirstName.Location = New System.Drawing.Point(13, 240)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(57, 13)
        Me.lblFirstName.TabIndex = 28
        Me.lblFirstName.Text = "First Name"
        '
        'txtCompany
        '
        Me.txtCompany.Location = New System.Drawing.Point(83, 315)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(150, 20)
        Me.txtCompany.TabIndex = 25
        '
        'lblCompany
        '
        Me.lblCompany.AutoSize = True
        Me.lblCompany.Location = New System.Drawing.Point(13, 318)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(51, 13)
        Me.lblCompany.TabIndex = 26
        Me.lblCompany.Text = "Company"
        '
        'lblLastName
        '
        Me.lblLastName.AutoSize = True
        Me.lblLastName.Location = New System.Drawing.Point(13, 266)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(58, 13)
        Me.lblLastName.TabIndex = 24
        Me.lblLastName.Text = "Last Name"
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(83, 263)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(150, 20)
        Me.txtLastName.TabIndex = 22
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(288, 237)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(207, 98)
        Me.txtNotes.TabIndex = 31
        '
        'gbxActions
        '
        Me.gbxActions.Controls.Add(Me.btnUnArchive)
        Me.gbxActions.Controls.Add(Me.btnArchive)
        Me.gbxActions.Controls.Add(Me.btnSave)
        Me.gbxActions.Controls.Add(Me.btnDelete)
        Me.gbxActions.Location = New System.Drawing.Point(16, 341)
        Me.gbxActions.Name = "gbxActions"
        Me.gbxActions.Size = New System.Drawing.Size(312, 48)
        Me.gbxActions.TabIndex = 32
        Me.gbxActions.TabStop = False
        Me.gbxActions.Text = "Actions"
        '
        'btnUnArchive
        '
        Me.btnUnArchive.Location = New System.Drawing.Point(156, 19)
        Me.btnUnArchive.Name = "btnUnArchive"
        Me.btnUnArchive.Size = New System.Drawing.Size(69, 23)
        Me.btnUnArchive.TabIndex = 3
        Me.btnUnArchive.Text = "Un Archive"
        Me.btnUnArchive.UseVisualStyleBackColor = True
        '
        'btnArchive
        '
        Me.btnArchive.Location = New System.Drawing.Point(81, 19)
        Me.btnArchive.Name = "btnArchive"
        Me.btnArchive.Size = New System.Drawing.Size(69, 23)
        Me.btnArchive.TabIndex = 2
        Me.btnArchive.Text = "Archive"
        Me.btnArchive.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(6, 19)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(69, 23)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(231, 19)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(69, 23)
        Me.btnDelete.TabIndex = 0
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(420, 363)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 35
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'gbxUserView
        '
        Me.gbxUserView.Controls.Add(Me.cbxUsers)
        Me.gbxUserView.Controls.Add(Me.rbSelectedUser)
        Me.gbxUserView.Controls.Add(Me.rbAllUsers)
        Me.gbxUserView.Location = New System.Drawing.Point(204, 9)
        Me.gbxUserView.Name = "gbxUserView"
        Me.gbxUserView.Size = New System.Drawing.Size(291, 47)
        Me.gbxUserView.TabIndex = 37
        Me.gbxUserView.TabStop = False
        Me.gbxUserView.Text = "Recipiant"
        '
        'cbxUsers
        '
        Me.cbxUsers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxUsers.FormattingEnabled = True
        Me.cbxUsers.Location = New System.Drawing.Point(121, 18)
        Me.cbxUsers.Name = "cbxUsers"
        Me.cbxUsers.Size = New System.Drawing.Size(160, 21)
        Me.cbxUsers.TabIndex = 3
        '
        'rbSelectedUser
        '
        Me.rbSelectedUser.AutoSize = True
        Me.rbSelectedUser.Location = New System.Drawing.Point(48, 19)
        Me.rbSelectedUser.Name = "rbSelectedUser"
        Me.rbSelectedUser.Size = New System.Drawing.Size(67, 17)
        Me.rbSelectedUser.TabIndex = 2
        Me.rbSelectedUser.Text = "Selected"
        Me.rbSelectedUser.UseVisualStyleBackColor = True
        '
        'rbAllUsers
        '
        Me.rbAllUsers.AutoSize = True
        Me.rbAllUsers.Checked = True
        Me.rbAllUsers.Location = New System.Drawing.Point(6, 19)
        Me.rbAllUsers.Name = "rbAllUsers"
        Me.rbAllUsers.Size = New System.Drawing.Size(36, 17)
        Me.rbAllUsers.TabIndex = 1
        Me.rbAllUsers.TabStop = True
        Me.rbAllUsers.Text = "All"
        Me.rbAllUsers.UseVisualStyleBackColor = True
        '
        'dbPager
        '
        Me.dbPager.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dbPager.Location = New System.Drawing.Point(12, 62)
        Me.dbPager.Name = "dbPager"
        Me.dbPager.Size = New System.Drawing.Size(234, 27)
        Me.dbPager.TabIndex = 36
        '
        'mlMessages
        '
        Me.mlMessages.CurrentPage = CType(0, Object)
        Me.mlMessages.FilterMsgView = "0"
        Me.mlMessages.FilterRecipientView = ""
        Me.mlMessages.Location = New System.Drawing.Point(12, 95)
        Me.mlMessages.MSG_ListView = Office_Notes.ucMessageList.eML_View.ML_SentMsg
        Me.mlMessages.Name = "mlMessages"
        Me.mlMessages.NumberOfPages = Nothing
        Me.mlMessages.PagingEnabled = False
        Me.mlMessages.ResultsPerPage = Nothing
        Me.mlMessages.Selected_ID = Nothing
        Me.mlMessages.Size = New System.Drawing.Size(483, 136)
        Me.mlMessages.TabIndex = 0
        '
        'frmManageMSG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(506, 398)
        Me.Controls.Add(Me.gbxUserView)
        Me.Controls.Add(Me.dbPager)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.gbxActions)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.lblPhone)
        Me.Controls.Add(Me.lblFirstName)
        Me.Controls.Add(Me.txtCompany)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.lblLastName)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.gbxMessageView)
        Me.Controls.Add(Me.mlMessages)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmManageMSG"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Messages"
        Me.TopMost = True
        Me.gbxMessageView.ResumeLayout(False)
        Me.gbxMessageView.PerformLayout()
        Me.gbxActions.ResumeLayout(False)
        Me.gbxUserView.ResumeLayout(False)
        Me.gbxUserView.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbxMessageView As System.Windows.Forms.GroupBox
    Friend WithEvents rbActiveMessages As System.Windows.Forms.RadioButton
    Friend WithEvents rbAllMessages As System.Windows.Forms.RadioButton
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents gbxActions As System.Windows.Forms.GroupBox
    Friend WithEvents rbArchivedMessages As System.Windows.Forms.RadioButton
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnArchive As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents dbPager As ucDBPager
    Friend WithEvents mlMessages As ucMessageList
    Friend WithEvents gbxUserView As System.Windows.Forms.GroupBox
    Friend WithEvents rbAllUsers As System.Windows.Forms.RadioButton
    Friend WithEvents rbSelectedUser As System.Windows.Forms.RadioButton
    Friend WithEvents cbxUsers As System.Windows.Forms.ComboBox
    Friend WithEvents btnUnArchive As System.Windows.Forms.Button
End Class

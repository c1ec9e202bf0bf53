<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileNewWorkGroup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileLoad = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileLoadWorkGroup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileJoin = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileJoinWorkGroup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileShow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileShowGettingStarted = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSep0 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUsers = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUsersAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUsersEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUsersDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsManageMessages = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpSept1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpReportABug = New System.Windows.Forms.ToolStripMenuItem
        Me.FeedBackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpSept2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpUpdateNow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.statMain = New System.Windows.Forms.StatusStrip
        Me.statPanel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tmrMain = New System.Windows.Forms.Timer(Me.components)
        Me.lblStat1 = New System.Windows.Forms.Label
        Me.pnlPanelMain = New System.Windows.Forms.Panel
        Me.niMain = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tmrInitApp = New System.Windows.Forms.Timer(Me.components)
        Me.tmrStartUp = New System.Windows.Forms.Timer(Me.components)
        Me.tpManageUsers = New System.Windows.Forms.TabPage
        Me.gbxMU_User = New System.Windows.Forms.GroupBox
        Me.lblMU_UserType = New System.Windows.Forms.Label
        Me.lblMU_UserName = New System.Windows.Forms.Label
        Me.btnMU_Login = New System.Windows.Forms.Button
        Me.txtMU_UserName = New System.Windows.Forms.TextBox
        Me.txtMU_Password = New System.Windows.Forms.TextBox
        Me.lblMU_Password = New System.Windows.Forms.Label
        Me.gbxMU_Actions = New System.Windows.Forms.GroupBox
        Me.btnMU_AddUser = New System.Windows.Forms.Button
        Me.btnMU_DeleteUser = New System.Windows.Forms.Button
        Me.btnMU_EditUser = New System.Windows.Forms.Button
        Me.lblMU_LoggedUser = New System.Windows.Forms.Label
        Me.lstMU_Users = New System.Windows.Forms.ListBox
        Me.lblMU_Users = New System.Windows.Forms.Label
        Me.tpSentMessages = New System.Windows.Forms.TabPage
        Me.btnSM_SendTo = New System.Windows.Forms.Button
        Me.btnSM_Remove = New System.Windows.Forms.Button
        Me.btnSM_Save = New System.Windows.Forms.Button
        Me.txtSM_FirstName = New System.Windows.Forms.TextBox
        Me.txtSM_Phone = New System.Windows.Forms.TextBox
        Me.txtSM_Notes = New System.Windows.Forms.TextBox
        Me.txtSM_Company = New System.Windows.Forms.TextBox
        Me.txtSM_LastName = New System.Windows.Forms.TextBox
        Me.lblSM_Notes = New System.Windows.Forms.Label
        Me.lblSM_Phone = New System.Windows.Forms.Label
        Me.lblSM_FirstName = New System.Windows.Forms.Label
        Me.lblSM_Company = New System.Windows.Forms.Label
        Me.lblSM_LastName = New System.Windows.Forms.Label
        Me.dbPager_SentMSG = New Office_Notes.ucDBPager
        Me.mlSentMsg = New Office_Notes.ucMessageList
        Me.tpMyMessages = New System.Windows.Forms.TabPage
        Me.btnMyMSG_SendTo = New System.Windows.Forms.Button
        Me.btnMyMSG_Remove = New System.Windows.Forms.Button
        Me.dbPager_MyMsg = New Office_Notes.ucDBPager
        Me.mvMyMsg = New Office_Notes.ucMessageView
        Me.mlMyMsg = New Office_Notes.ucMessageList
        Me.tpTakeMessage = New System.Windows.Forms.TabPage
        Me.pnlTM_Saved = New System.Windows.Forms.Panel
        Me.lblTM_MSG = New System.Windows.Forms.Label
        Me.gpxTM_For = New System.Windows.Forms.GroupBox
        Me.cbxTM_Users = New System.Windows.Forms.ComboBox
        Me.lblTM_For = New System.Windows.Forms.Label
        Me.gpxTM_Message = New System.Windows.Forms.GroupBox
        Me.lblTM_Saved = New System.Windows.Forms.Label
        Me.btnTM_DeleteSaved = New System.Windows.Forms.Button
        Me.btnTM_Cancel = New System.Windows.Forms.Button
        Me.btnTM_Save = New System.Windows.Forms.Button
        Me.cbxTM_Saved = New System.Windows.Forms.ComboBox
        Me.btnTM_Send = New System.Windows.Forms.Button
        Me.txtTM_Phone = New System.Windows.Forms.TextBox
        Me.lblTM_Phone = New System.Windows.Forms.Label
        Me.txtTM_Notes = New System.Windows.Forms.TextBox
        Me.lblTM_Notes = New System.Windows.Forms.Label
        Me.lblTM_FirstName = New System.Windows.Forms.Label
        Me.txtTM_Company = New System.Windows.Forms.TextBox
        Me.txtTM_FirstName = New System.Windows.Forms.TextBox
        Me.lblTM_Company = New System.Windows.Forms.Label
        Me.lblTM_LastName = New System.Windows.Forms.Label
        Me.txtTM_LastName = New System.Windows.Forms.TextBox
        Me.tcMain = New System.Windows.Forms.TabControl
        Me.tmrProgress = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAds_Control = New System.Windows.Forms.Timer(Me.components)
        Me.tmrUpdates = New System.Windows.Forms.Timer(Me.components)
        Me.ibInfoBanner = New Office_Notes.ucInfoBanner
        Me.btnRefreshApp = New System.Windows.Forms.Button
        Me.TT_btnRefreshApp = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuMain.SuspendLayout()
        Me.statMain.SuspendLayout()
        Me.pnlPanelMain.SuspendLayout()
        Me.tpManageUsers.SuspendLayout()
        Me.gbxMU_User.SuspendLayout()
        Me.gbxMU_Actions.SuspendLayout()
        Me.tpSentMessages.SuspendLayout()
        Me.tpMyMessages.SuspendLayout()
        Me.tpTakeMessage.SuspendLayout()
        Me.pnlTM_Saved.SuspendLayout()
        Me.gpxTM_For.SuspendLayout()
        Me.gpxTM_Message.SuspendLayout()
        Me.tcMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuUsers, Me.mnuTools, Me.mnuHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(509, 24)
        Me.mnuMain.TabIndex = 1
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileLoad, Me.mnuFileJoin, Me.mnuFileShow, Me.mnuFileSep0, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNewWorkGroup})
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.Size = New System.Drawing.Size(166, 22)
        Me.mnuFileNew.Text = "New"
        '
        'mnuFileNewWorkGroup
        '
        Me.mnuFileNewWorkGroup.Name = "mnuFileNewWorkGroup"
        Me.mnuFileNewWorkGroup.Size = New System.Drawing.Size(142, 22)
        Me.mnuFileNewWorkGroup.Text = "Work Group"
        '
        'mnuFileLoad
        '
        Me.mnuFileLoad.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileLoadWorkGroup})
        Me.mnuFileLoad.Name = "mnuFileLoad"
        Me.mnuFileLoad.Size = New System.Drawing.Size(166, 22)
        Me.mnuFileLoad.Text = "Load"
        '
        'mnuFileLoadWorkGroup
        '
        Me.mnuFileLoadWorkGroup.Name = "mnuFileLoadWorkGroup"
        Me.mnuFileLoadWorkGroup.Size = New System.Drawing.Size(142, 22)
        Me.mnuFileLoadWorkGroup.Text = "Work Group"
        '
        'mnuFileJoin
        '
        Me.mnuFileJoin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileJoinWorkGroup})
        Me.mnuFileJoin.Name = "mnuFileJoin"
        Me.mnuFileJoin.Size = New System.Drawing.Size(166, 22)
        Me.mnuFileJoin.Text = "Join"
        '
        'mnuFileJoinWorkGroup
        '
        Me.mnuFileJoinWorkGroup.Name = "mnuFileJoinWorkGroup"
        Me.mnuFileJoinWorkGroup.Size = New System.Drawing.Size(142, 22)
        Me.mnuFileJoinWorkGroup.Text = "Work Group"
        '
        'mnuFileShow
        '
        Me.mnuFileShow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileShowGettingStarted})
        Me.mnuFileShow.Name = "mnuFileShow"
        Me.mnuFileShow.Size = New System.Drawing.Size(166, 22)
        Me.mnuFileShow.Text = "Show"
        '
        'mnuFileShowGettingStarted
        '
        Me.mnuFileShowGettingStarted.Name = "mnuFileShowGettingStarted"
        Me.mnuFileShowGettingStarted.Size = New System.Drawing.Size(159, 22)
        Me.mnuFileShowGettingStarted.Text = "Getting Started"
        '
        'mnuFileSep0
        '
        Me.mnuFileSep0.Name = "mnuFileSep0"
        Me.mnuFileSep0.Size = New System.Drawing.Size(163, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(166, 22)
        Me.mnuFileExit.Text = "Close Application"
        '
        'mnuUsers
        '
        Me.mnuUsers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUsersAdd, Me.mnuUsersEdit, Me.mnuUsersDelete})
        Me.mnuUsers.Name = "mnuUsers"
        Me.mnuUsers.Size = New System.Drawing.Size(46, 20)
        Me.mnuUsers.Text = "Users"
        '
        'mnuUsersAdd
        '
        Me.mnuUsersAdd.Name = "mnuUsersAdd"
        Me.mnuUsersAdd.Size = New System.Drawing.Size(116, 22)
        Me.mnuUsersAdd.Text = "Add"
        '
        'mnuUsersEdit
        '
        Me.mnuUsersEdit.Name = "mnuUsersEdit"
        Me.mnuUsersEdit.Size = New System.Drawing.Size(116, 22)
        Me.mnuUsersEdit.Text = "Edit"
        '
        'mnuUsersDelete
        '
        Me.mnuUsersDelete.Name = "mnuUsersDelete"
        Me.mnuUsersDelete.Size = New System.Drawing.Size(116, 22)
        Me.mnuUsersDelete.Text = "Delete"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsManageMessages, Me.mnuToolsOptions})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(44, 20)
        Me.mnuTools.Text = "Tools"
        '
        'mnuToolsManageMessages
        '
        Me.mnuToolsManageMessages.Name = "mnuToolsManageMessages"
        Me.mnuToolsManageMessages.Size = New System.Drawing.Size(173, 22)
        Me.mnuToolsManageMessages.Text = "Manage Messages"
        '
        'mnuToolsOptions
        '
        Me.mnuToolsOptions.Name = "mnuToolsOptions"
        Me.mnuToolsOptions.Size = New System.Drawing.Size(173, 22)
        Me.mnuToolsOptions.Text = "Options"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuHelpSept1, Me.mnuHelpReportABug, Me.FeedBackToolStripMenuItem, Me.mnuHelpSept2, Me.mnuHelpUpdateNow, Me.ToolStripMenuItem2, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Size = New System.Drawing.Size(176, 22)
        Me.mnuHelpContents.Text = "Contents"
        '
        'mnuHelpSept1
        '
        Me.mnuHelpSept1.Name = "mnuHelpSept1"
        Me.mnuHelpSept1.Size = New System.Drawing.Size(173, 6)
        '
        'mnuHelpReportABug
        '
        Me.mnuHelpReportABug.Name = "mnuHelpReportABug"
        Me.mnuHelpReportABug.Size = New System.Drawing.Size(176, 22)
        Me.mnuHelpReportABug.Text = "Report A Bug..."
        '
        'FeedBackToolStripMenuItem
        '
        Me.FeedBackToolStripMenuItem.Name = "FeedBackToolStripMenuItem"
        Me.FeedBackToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FeedBackToolStripMenuItem.Text = "Feedback..."
        '
        'mnuHelpSept2
        '
        Me.mnuHelpSept2.Name = "mnuHelpSept2"
        Me.mnuHelpSept2.Size = New System.Drawing.Size(173, 6)
        '
        'mnuHelpUpdateNow
        '
        Me.mnuHelpUpdateNow.Name = "mnuHelpUpdateNow"
        Me.mnuHelpUpdateNow.Size = New System.Drawing.Size(176, 22)
        Me.mnuHelpUpdateNow.Text = "Check For Updates"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(173, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(176, 22)
        Me.mnuHelpAbout.Text = "About"
        '
        'statMain
        '
        Me.statMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statPanel1})
        Me.statMain.Location = New System.Drawing.Point(0, 406)
        Me.statMain.Name = "statMain"
        Me.statMain.Size = New System.Drawing.Size(509, 22)
        Me.statMain.TabIndex = 0
        Me.statMain.Text = "statMain"
        '
        'statPanel1
        '
        Me.statPanel1.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.statPanel1.Name = "statPanel1"
        Me.statPanel1.Size = New System.Drawing.Size(141, 17)
        Me.statPanel1.Text = "[Connection Date and Time]"
        '
        'tmrMain
        '
        '
        'lblStat1
        '
        Me.lblStat1.AutoSize = True
        Me.lblStat1.Location = New System.Drawing.Point(3, 4)
        Me.lblStat1.Name = "lblStat1"
        Me.lblStat1.Size = New System.Drawing.Size(112, 13)
        Me.lblStat1.TabIndex = 0
        Me.lblStat1.Text = "[Workgroup and User]"
        '
        'pnlPanelMain
        '
        Me.pnlPanelMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPanelMain.Controls.Add(Me.lblStat1)
        Me.pnlPanelMain.Location = New System.Drawing.Point(12, 27)
        Me.pnlPanelMain.Name = "pnlPanelMain"
        Me.pnlPanelMain.Size = New System.Drawing.Size(423, 24)
        Me.pnlPanelMain.TabIndex = 3
        '
        'niMain
        '
        Me.niMain.Text = "Office Notes"
        Me.niMain.Visible = True
        '
        'tmrInitApp
        '
        '
        'tmrStartUp
        '
        '
        'tpManageUsers
        '
        Me.tpManageUsers.Controls.Add(Me.gbxMU_User)
        Me.tpManageUsers.Controls.Add(Me.gbxMU_Actions)
        Me.tpManageUsers.Controls.Add(Me.lblMU_LoggedUser)
        Me.tpManageUsers.Controls.Add(Me.lstMU_Users)
        Me.tpManageUsers.Controls.Add(Me.lblMU_Users)
        Me.tpManageUsers.Location = New System.Drawing.Point(4, 22)
        Me.tpManageUsers.Name = "tpManageUsers"
        Me.tpManageUsers.Padding = New System.Windows.Forms.Padding(3)
        Me.tpManageUsers.Size = New System.Drawing.Size(478, 249)
        Me.tpManageUsers.TabIndex = 3
        Me.tpManageUsers.Text = "Manage Users"
        Me.tpManageUsers.UseVisualStyleBackColor = True
        '
        'gbxMU_User
        '
        Me.gbxMU_User.Controls.Add(Me.lblMU_UserType)
        Me.gbxMU_User.Controls.Add(Me.lblMU_UserName)
        Me.gbxMU_User.Controls.Add(Me.btnMU_Login)
        Me.gbxMU_User.Controls.Add(Me.txtMU_UserName)
        Me.gbxMU_User.Controls.Add(Me.txtMU_Password)
        Me.gbxMU_User.Controls.Add(Me.lblMU_Password)
        Me.gbxMU_User.Location = New System.Drawing.Point(173, 34)
        Me.gbxMU_User.Name = "gbxMU_User"
        Me.gbxMU_User.Size = New System.Drawing.Size(284, 121)
        Me.gbxMU_User.TabIndex = 13
        Me.gbxMU_User.TabStop = False
        Me.gbxMU_User.Text = "User"
        '
        'lblMU_UserType
        '
        Me.lblMU_UserType.AutoSize = True
        Me.lblMU_UserType.Location = New System.Drawing.Point(6, 16)
        Me.lblMU_UserType.Name = "lblMU_UserType"
        Me.lblMU_UserType.Size = New System.Drawing.Size(40, 13)
        Me.lblMU_UserType.TabIndex = 12
        Me.lblMU_UserType.Text = "[Type:]"
        '
        'lblMU_UserName
        '
        Me.lblMU_UserName.AutoSize = True
        Me.lblMU_UserName.Location = New System.Drawing.Point(6, 40)
        Me.lblMU_UserName.Name = "lblMU_UserName"
        Me.lblMU_UserName.Size = New System.Drawing.Size(60, 13)
        Me.lblMU_UserName.TabIndex = 2
        Me.lblMU_UserName.Text = "User Name"
        '
        'btnMU_Login
        '
        Me.btnMU_Login.Location = New System.Drawing.Point(9, 90)
        Me.btnMU_Login.Name = "btnMU_Login"
        Me.btnMU_Login.Size = New System.Drawing.Size(75, 23)
        Me.btnMU_Login.TabIndex = 7
        Me.btnMU_Login.Text = "Login"
        Me.btnMU_Login.UseVisualStyleBackColor = True
        '
        'txtMU_UserName
        '
        Me.txtMU_UserName.Location = New System.Drawing.Point(72, 38)
        Me.txtMU_UserName.Name = "txtMU_UserName"
        Me.txtMU_UserName.Size = New System.Drawing.Size(206, 20)
        Me.txtMU_UserName.TabIndex = 3
        '
        'txtMU_Password
        '
        Me.txtMU_Password.Location = New System.Drawing.Point(72, 64)
        Me.txtMU_Password.Name = "txtMU_Password"
        Me.txtMU_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtMU_Password.Size = New System.Drawing.Size(206, 20)
        Me.txtMU_Password.TabIndex = 5
        '
        'lblMU_Password
        '
        Me.lblMU_Password.AutoSize = True
        Me.lblMU_Password.Location = New System.Drawing.Point(6, 67)
        Me.lblMU_Password.Name = "lblMU_Password"
        Me.lblMU_Password.Size = New System.Drawing.Size(53, 13)
        Me.lblMU_Password.TabIndex = 6
        Me.lblMU_Password.Text = "Password"
        '
        'gbxMU_Actions
        '
        Me.gbxMU_Actions.Controls.Add(Me.btnMU_AddUser)
        Me.gbxMU_Actions.Controls.Add(Me.btnMU_DeleteUser)
        Me.gbxMU_Actions.Controls.Add(Me.btnMU_EditUser)
        Me.gbxMU_Actions.Location = New System.Drawing.Point(173, 161)
        Me.gbxMU_Actions.Name = "gbxMU_Actions"
        Me.gbxMU_Actions.Size = New System.Drawing.Size(284, 54)
        Me.gbxMU_Actions.TabIndex = 11
        Me.gbxMU_Actions.TabStop = False
        Me.gbxMU_Actions.Text = "Actions"
        '
        'btnMU_AddUser
        '
        Me.btnMU_AddUser.Location = New System.Drawing.Point(9, 19)
        Me.btnMU_AddUser.Name = "btnMU_AddUser"
        Me.btnMU_AddUser.Size = New System.Drawing.Size(75, 23)
        Me.btnMU_AddUser.TabIndex = 8
        Me.btnMU_AddUser.Text = "Add User"
        Me.btnMU_AddUser.UseVisualStyleBackColor = True
        '
        'btnMU_DeleteUser
        '
        Me.btnMU_DeleteUser.Enabled = False
        Me.btnMU_DeleteUser.Location = New System.Drawing.Point(171, 19)
        Me.btnMU_DeleteUser.Name = "btnMU_DeleteUser"
        Me.btnMU_DeleteUser.Size = New System.Drawing.Size(75, 23)
        Me.btnMU_DeleteUser.TabIndex = 10
        Me.btnMU_DeleteUser.Text = "Delete User"
        Me.btnMU_DeleteUser.UseVisualStyleBackColor = True
        '
        'btnMU_EditUser
        '
        Me.btnMU_EditUser.Enabled = False
        Me.btnMU_EditUser.Location = New System.Drawing.Point(90, 19)
        Me.btnMU_EditUser.Name = "btnMU_EditUser"
        Me.btnMU_EditUser.Size = New System.Drawing.Size(75, 23)
        Me.btnMU_EditUser.TabIndex = 9
        Me.btnMU_EditUser.Text = "Edit User"
        Me.btnMU_EditUser.UseVisualStyleBackColor = True
        '
        'lblMU_LoggedUser
        '
        Me.lblMU_LoggedUser.AutoSize = True
        Me.lblMU_LoggedUser.Location = New System.Drawing.Point(170, 13)
        Me.lblMU_LoggedUser.Name = "lblMU_LoggedUser"
        Me.lblMU_LoggedUser.Size = New System.Drawing.Size(82, 13)
        Me.lblMU_LoggedUser.TabIndex = 4
        Me.lblMU_LoggedUser.Text = "[# Is Logged In]"
        '
        'lstMU_Users
        '
        Me.lstMU_Users.FormattingEnabled = True
        Me.lstMU_Users.Location = New System.Drawing.Point(6, 29)
        Me.lstMU_Users.Name = "lstMU_Users"
        Me.lstMU_Users.Size = New System.Drawing.Size(148, 186)
        Me.lstMU_Users.TabIndex = 1
        '
        'lblMU_Users
        '
        Me.lblMU_Users.AutoSize = True
        Me.lblMU_Users.Location = New System.Drawing.Point(3, 13)
        Me.lblMU_Users.Name = "lblMU_Users"
        Me.lblMU_Users.Size = New System.Drawing.Size(34, 13)
        Me.lblMU_Users.TabIndex = 0
        Me.lblMU_Users.Text = "Users"
        '
        'tpSentMessages
        '
        Me.tpSentMessages.Controls.Add(Me.btnSM_SendTo)
        Me.tpSentMessages.Controls.Add(Me.btnSM_Remove)
        Me.tpSentMessages.Controls.Add(Me.btnSM_Save)
        Me.tpSentMessages.Controls.Add(Me.txtSM_FirstName)
        Me.tpSentMessages.Controls.Add(Me.txtSM_Phone)
        Me.tpSentMessages.Controls.Add(Me.txtSM_Notes)
        Me.tpSentMessages.Controls.Add(Me.txtSM_Company)
        Me.tpSentMessages.Controls.Add(Me.txtSM_LastName)
        Me.tpSentMessages.Controls.Add(Me.lblSM_Notes)
        Me.tpSentMessages.Controls.Add(Me.lblSM_Phone)
        Me.tpSentMessages.Controls.Add(Me.lblSM_FirstName)
        Me.tpSentMessages.Controls.Add(Me.lblSM_Company)
        Me.tpSentMessages.Controls.Add(Me.lblSM_LastName)
        Me.tpSentMessages.Controls.Add(Me.dbPager_SentMSG)
        Me.tpSentMessages.Controls.Add(Me.mlSentMsg)
        Me.tpSentMessages.Location = New System.Drawing.Point(4, 22)
        Me.tpSentMessages.Name = "tpSentMessages"
        Me.tpSentMessages.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSentMessages.Size = New System.Drawing.Size(478, 249)
        Me.tpSentMessages.TabIndex = 2
        Me.tpSentMessages.Text = "Sent Messages"
        Me.tpSentMessages.UseVisualStyleBackColor = True
        '
        'btnSM_SendTo
        '
        Me.btnSM_SendTo.Location = New System.Drawing.Point(384, 129)
        Me.btnSM_SendTo.Name = "btnSM_SendTo"
        Me.btnSM_SendTo.Size = New System.Drawing.Size(88, 23)
        Me.btnSM_SendTo.TabIndex = 25
        Me.btnSM_SendTo.Text = "Send To..."
        Me.btnSM_SendTo.UseVisualStyleBackColor = True
        '
        'btnSM_Remove
        '
        Me.btnSM_Remove.Location = New System.Drawing.Point(315, 129)
        Me.btnSM_Remove.Name = "btnSM_Remove"
        Me.btnSM_Remove.Size = New System.Drawing.Size(63, 23)
        Me.btnSM_Remove.TabIndex = 23
        Me.btnSM_Remove.Text = "Remove"
        Me.btnSM_Remove.UseVisualStyleBackColor = True
        '
        'btnSM_Save
        '
        Me.btnSM_Save.Location = New System.Drawing.Point(246, 129)
        Me.btnSM_Save.Name = "btnSM_Save"
        Me.btnSM_Save.Size = New System.Drawing.Size(63, 23)
        Me.btnSM_Save.TabIndex = 22
        Me.btnSM_Save.Text = "Save"
        Me.btnSM_Save.UseVisualStyleBackColor = True
        '
        'txtSM_FirstName
        '
        Me.txtSM_FirstName.Location = New System.Drawing.Point(78, 166)
        Me.txtSM_FirstName.Name = "txtSM_FirstName"
        Me.txtSM_FirstName.Size = New System.Drawing.Size(150, 20)
        Me.txtSM_FirstName.TabIndex = 21
        '
        'txtSM_Phone
        '
        Me.txtSM_Phone.Location = New System.Drawing.Point(78, 218)
        Me.txtSM_Phone.Name = "txtSM_Phone"
        Me.txtSM_Phone.Size = New System.Drawing.Size(150, 20)
        Me.txtSM_Phone.TabIndex = 12
        '
        'txtSM_Notes
        '
        Me.txtSM_Notes.Location = New System.Drawing.Point(315, 191)
        Me.txtSM_Notes.Multiline = True
        Me.txtSM_Notes.Name = "txtSM_Notes"
        Me.txtSM_Notes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSM_Notes.Size = New System.Drawing.Size(158, 52)
        Me.txtSM_Notes.TabIndex = 16
        '
        'txtSM_Company
        '
        Me.txtSM_Company.Location = New System.Drawing.Point(315, 165)
        Me.txtSM_Company.Name = "txtSM_Company"
        Me.txtSM_Company.Size = New System.Drawing.Size(158, 20)
        Me.txtSM_Company.TabIndex = 14
        '
        'txtSM_LastName
        '
        Me.txtSM_LastName.Location = New System.Drawing.Point(78, 192)
        Me.txtSM_LastName.Name = "txtSM_LastName"
        Me.txtSM_LastName.Size = New System.Drawing.Size(150, 20)
        Me.txtSM_LastName.TabIndex = 11
        '
        'lblSM_Notes
        '
        Me.lblSM_Notes.AutoSize = True
        Me.lblSM_Notes.Location = New System.Drawing.Point(253, 194)
        Me.lblSM_Notes.Name = "lblSM_Notes"
        Me.lblSM_Notes.Size = New System.Drawing.Size(35, 13)
        Me.lblSM_Notes.TabIndex = 19
        Me.lblSM_Notes.Text = "Notes"
        '
        'lblSM_Phone
        '
        Me.lblSM_Phone.AutoSize = True
        Me.lblSM_Phone.Location = New System.Drawing.Point(8, 221)
        Me.lblSM_Phone.Name = "lblSM_Phone"
        Me.lblSM_Phone.Size = New System.Drawing.Size(38, 13)
        Me.lblSM_Phone.TabIndex = 17
        Me.lblSM_Phone.Text = "Phone"
        '
        'lblSM_FirstName
        '
        Me.lblSM_FirstName.AutoSize = True
        Me.lblSM_FirstName.Location = New System.Drawing.Point(8, 169)
        Me.lblSM_FirstName.Name = "lblSM_FirstName"
        Me.lblSM_FirstName.Size = New System.Drawing.Size(57, 13)
        Me.lblSM_FirstName.TabIndex = 18
        Me.lblSM_FirstName.Text = "First Name"
        '
        'lblSM_Company
        '
        Me.lblSM_Company.AutoSize = True
        Me.lblSM_Company.Location = New System.Drawing.Point(253, 168)
        Me.lblSM_Company.Name = "lblSM_Company"
        Me.lblSM_Company.Size = New System.Drawing.Size(51, 13)
        Me.lblSM_Company.TabIndex = 15
        Me.lblSM_Company.Text = "Company"
        '
        'lblSM_LastName
        '
        Me.lblSM_LastName.AutoSize = True
        Me.lblSM_LastName.Location = New System.Drawing.Point(8, 195)
        Me.lblSM_LastName.Name = "lblSM_LastName"
        Me.lblSM_LastName.Size = New System.Drawing.Size(58, 13)
        Me.lblSM_LastName.TabIndex = 13
        Me.lblSM_LastName.Text = "Last Name"
        '
        'dbPager_SentMSG
        '
        Me.dbPager_SentMSG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dbPager_SentMSG.Location = New System.Drawing.Point(6, 129)
        Me.dbPager_SentMSG.Name = "dbPager_SentMSG"
        Me.dbPager_SentMSG.Size = New System.Drawing.Size(234, 30)
        Me.dbPager_SentMSG.TabIndex = 24
        '
        'mlSentMsg
        '
        Me.mlSentMsg.CurrentPage = 0
        Me.mlSentMsg.FilterMsgView = "0"
        Me.mlSentMsg.FilterRecipientView = ""
        Me.mlSentMsg.Location = New System.Drawing.Point(6, 6)
        Me.mlSentMsg.MSG_ListView = Office_Notes.ucMessageList.eML_View.ML_SentMsg
        Me.mlSentMsg.Name = "mlSentMsg"
        Me.mlSentMsg.NumberOfPages = 0
        Me.mlSentMsg.PagingEnabled = False
        Me.mlSentMsg.ResultsPerPage = 0
        Me.mlSentMsg.Selected_ID = Nothing
        Me.mlSentMsg.Size = New System.Drawing.Size(467, 117)
        Me.mlSentMsg.TabIndex = 20
        '
        'tpMyMessages
        '
        Me.tpMyMessages.Controls.Add(Me.btnMyMSG_SendTo)
        Me.tpMyMessages.Controls.Add(Me.btnMyMSG_Remove)
        Me.tpMyMessages.Controls.Add(Me.dbPager_MyMsg)
        Me.tpMyMessages.Controls.Add(Me.mvMyMsg)
        Me.tpMyMessages.Controls.Add(Me.mlMyMsg)
        Me.tpMyMessages.Location = New System.Drawing.Point(4, 22)
        Me.tpMyMessages.Name = "tpMyMessages"
        Me.tpMyMessages.Padding = New System.Windows.Forms.Padding(3)
        Me.tpMyMessages.Size = New System.Drawing.Size(478, 249)
        Me.tpMyMessages.TabIndex = 1
        Me.tpMyMessages.Text = "My Messages"
        Me.tpMyMessages.UseVisualStyleBackColor = True
        '
        'btnMyMSG_SendTo
        '
        Me.btnMyMSG_SendTo.Location = New System.Drawing.Point(315, 129)
        Me.btnMyMSG_SendTo.Name = "btnMyMSG_SendTo"
        Me.btnMyMSG_SendTo.Size = New System.Drawing.Size(88, 23)
        Me.btnMyMSG_SendTo.TabIndex = 26
        Me.btnMyMSG_SendTo.Text = "Send To..."
        Me.btnMyMSG_SendTo.UseVisualStyleBackColor = True
        '
        'btnMyMSG_Remove
        '
        Me.btnMyMSG_Remove.Location = New System.Drawing.Point(246, 129)
        Me.btnMyMSG_Remove.Name = "btnMyMSG_Remove"
        Me.btnMyMSG_Remove.Size = New System.Drawing.Size(63, 23)
        Me.btnMyMSG_Remove.TabIndex = 24
        Me.btnMyMSG_Remove.Text = "Remove"
        Me.btnMyMSG_Remove.UseVisualStyleBackColor = True
        '
        'dbPager_MyMsg
        '
        Me.dbPager_MyMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dbPager_MyMsg.Location = New System.Drawing.Point(6, 129)
        Me.dbPager_MyMsg.Name = "dbPager_MyMsg"
        Me.dbPager_MyMsg.Size = New System.Drawing.Size(234, 30)
        Me.dbPager_MyMsg.TabIndex = 2
        '
        'mvMyMsg
        '
        Me.mvMyMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mvMyMsg.CurrentPage = 0
        Me.mvMyMsg.Location = New System.Drawing.Point(6, 162)
        Me.mvMyMsg.Name = "mvMyMsg"
        Me.mvMyMsg.Size = New System.Drawing.Size(466, 81)
        Me.mvMyMsg.TabIndex = 1
        '
        'mlMyMsg
        '
        Me.mlMyMsg.CurrentPage = 0
        Me.mlMyMsg.FilterMsgView = "0"
        Me.mlMyMsg.FilterRecipientView = ""
        Me.mlMyMsg.Location = New System.Drawing.Point(6, 6)
        Me.mlMyMsg.MSG_ListView = Office_Notes.ucMessageList.eML_View.ML_SentMsg
        Me.mlMyMsg.Name = "mlMyMsg"
        Me.mlMyMsg.NumberOfPages = 0
        Me.mlMyMsg.PagingEnabled = False
        Me.mlMyMsg.ResultsPerPage = 0
        Me.mlMyMsg.Selected_ID = Nothing
        Me.mlMyMsg.Size = New System.Drawing.Size(466, 117)
        Me.mlMyMsg.TabIndex = 0
        '
        'tpTakeMessage
        '
        Me.tpTakeMessage.Controls.Add(Me.pnlTM_Saved)
        Me.tpTakeMessage.Controls.Add(Me.gpxTM_For)
        Me.tpTakeMessage.Controls.Add(Me.gpxTM_Message)
        Me.tpTakeMessage.Location = New System.Drawing.Point(4, 22)
        Me.tpTakeMessage.Name = "tpTakeMessage"
        Me.tpTakeMessage.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTakeMessage.Size = New System.Drawing.Size(478, 249)
        Me.tpTakeMessage.TabIndex = 0
        Me.tpTakeMessage.Text = "Take Message"
        Me.tpTakeMessage.UseVisualStyleBackColor = True
        '
        'pnlTM_Saved
        '
        Me.pnlTM_Saved.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlTM_Saved.Controls.Add(Me.lblTM_MSG)
        Me.pnlTM_Saved.Location = New System.Drawing.Point(260, 11)
        Me.pnlTM_Saved.Name = "pnlTM_Saved"
        Me.pnlTM_Saved.Size = New System.Drawing.Size(212, 44)
        Me.pnlTM_Saved.TabIndex = 2
        '
        'lblTM_MSG
        '
        Me.lblTM_MSG.AutoSize = True
        Me.lblTM_MSG.Location = New System.Drawing.Point(8, 8)
        Me.lblTM_MSG.Name = "lblTM_MSG"
        Me.lblTM_MSG.Size = New System.Drawing.Size(55, 13)
        Me.lblTM_MSG.TabIndex = 0
        Me.lblTM_MSG.Text = "[message]"
        '
        'gpxTM_For
        '
        Me.gpxTM_For.Controls.Add(Me.cbxTM_Users)
        Me.gpxTM_For.Controls.Add(Me.lblTM_For)
        Me.gpxTM_For.Location = New System.Drawing.Point(6, 6)
        Me.gpxTM_For.Name = "gpxTM_For"
        Me.gpxTM_For.Size = New System.Drawing.Size(248, 49)
        Me.gpxTM_For.TabIndex = 1
        Me.gpxTM_For.TabStop = False
        Me.gpxTM_For.Text = "Recipient"
        '
        'cbxTM_Users
        '
        Me.cbxTM_Users.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTM_Users.FormattingEnabled = True
        Me.cbxTM_Users.Location = New System.Drawing.Point(65, 19)
        Me.cbxTM_Users.Name = "cbxTM_Users"
        Me.cbxTM_Users.Size = New System.Drawing.Size(160, 21)
        Me.cbxTM_Users.TabIndex = 1
        '
        'lblTM_For
        '
        Me.lblTM_For.AutoSize = True
        Me.lblTM_For.Location = New System.Drawing.Point(11, 22)
        Me.lblTM_For.Name = "lblTM_For"
        Me.lblTM_For.Size = New System.Drawing.Size(48, 13)
        Me.lblTM_For.TabIndex = 0
        Me.lblTM_For.Text = "Send To"
        '
        'gpxTM_Message
        '
        Me.gpxTM_Message.Controls.Add(Me.lblTM_Saved)
        Me.gpxTM_Message.Controls.Add(Me.btnTM_DeleteSaved)
        Me.gpxTM_Message.Controls.Add(Me.btnTM_Cancel)
        Me.gpxTM_Message.Controls.Add(Me.btnTM_Save)
        Me.gpxTM_Message.Controls.Add(Me.cbxTM_Saved)
        Me.gpxTM_Message.Controls.Add(Me.btnTM_Send)
        Me.gpxTM_Message.Controls.Add(Me.txtTM_Phone)
        Me.gpxTM_Message.Controls.Add(Me.lblTM_Phone)
        Me.gpxTM_Message.Controls.Add(Me.txtTM_Notes)
        Me.gpxTM_Message.Controls.Add(Me.lblTM_Notes)
        Me.gpxTM_Message.Controls.Add(Me.lblTM_FirstName)
        Me.gpxTM_Message.Controls.Add(Me.txtTM_Company)
        Me.gpxTM_Message.Controls.Add(Me.txtTM_FirstName)
        Me.gpxTM_Message.Controls.Add(Me.lblTM_Company)
        Me.gpxTM_Message.Controls.Add(Me.lblTM_LastName)
        Me.gpxTM_Message.Controls.Add(Me.txtTM_LastName)
        Me.gpxTM_Message.Location = New System.Drawing.Point(6, 61)
        Me.gpxTM_Message.Name = "gpxTM_Message"
        Me.gpxTM_Message.Size = New System.Drawing.Size(466, 170)
        Me.gpxTM_Message.TabIndex = 0
        Me.gpxTM_Message.TabStop = False
        Me.gpxTM_Message.Text = "Message"
        '
        'lblTM_Saved
        '
        Me.lblTM_Saved.AutoSize = True
        Me.lblTM_Saved.Location = New System.Drawing.Point(238, 124)
        Me.lblTM_Saved.Name = "lblTM_Saved"
        Me.lblTM_Saved.Size = New System.Drawing.Size(103, 13)
        Me.lblTM_Saved.TabIndex = 3
        Me.lblTM_Saved.Text = "Saved Message List"
        '
        'btnTM_DeleteSaved
        '
        Me.btnTM_DeleteSaved.Location = New System.Drawing.Point(396, 125)
        Me.btnTM_DeleteSaved.Name = "btnTM_DeleteSaved"
        Me.btnTM_DeleteSaved.Size = New System.Drawing.Size(54, 39)
        Me.btnTM_DeleteSaved.TabIndex = 10
        Me.btnTM_DeleteSaved.Text = "Delete Saved"
        Me.btnTM_DeleteSaved.UseVisualStyleBackColor = True
        '
        'btnTM_Cancel
        '
        Me.btnTM_Cancel.Location = New System.Drawing.Point(181, 125)
        Me.btnTM_Cancel.Name = "btnTM_Cancel"
        Me.btnTM_Cancel.Size = New System.Drawing.Size(44, 39)
        Me.btnTM_Cancel.TabIndex = 7
        Me.btnTM_Cancel.Text = "Clear"
        Me.btnTM_Cancel.UseVisualStyleBackColor = True
        '
        'btnTM_Save
        '
        Me.btnTM_Save.Enabled = False
        Me.btnTM_Save.Location = New System.Drawing.Point(131, 125)
        Me.btnTM_Save.Name = "btnTM_Save"
        Me.btnTM_Save.Size = New System.Drawing.Size(44, 39)
        Me.btnTM_Save.TabIndex = 6
        Me.btnTM_Save.Text = "Save"
        Me.btnTM_Save.UseVisualStyleBackColor = True
        '
        'cbxTM_Saved
        '
        Me.cbxTM_Saved.FormattingEnabled = True
        Me.cbxTM_Saved.Location = New System.Drawing.Point(241, 141)
        Me.cbxTM_Saved.Name = "cbxTM_Saved"
        Me.cbxTM_Saved.Size = New System.Drawing.Size(149, 21)
        Me.cbxTM_Saved.TabIndex = 2
        '
        'btnTM_Send
        '
        Me.btnTM_Send.Location = New System.Drawing.Point(15, 125)
        Me.btnTM_Send.Name = "btnTM_Send"
        Me.btnTM_Send.Size = New System.Drawing.Size(110, 39)
        Me.btnTM_Send.TabIndex = 5
        Me.btnTM_Send.Text = "Send"
        Me.btnTM_Send.UseVisualStyleBackColor = True
        '
        'txtTM_Phone
        '
        Me.txtTM_Phone.Location = New System.Drawing.Point(75, 71)
        Me.txtTM_Phone.Name = "txtTM_Phone"
        Me.txtTM_Phone.Size = New System.Drawing.Size(150, 20)
        Me.txtTM_Phone.TabIndex = 2
        '
        'lblTM_Phone
        '
        Me.lblTM_Phone.AutoSize = True
        Me.lblTM_Phone.Location = New System.Drawing.Point(12, 75)
        Me.lblTM_Phone.Name = "lblTM_Phone"
        Me.lblTM_Phone.Size = New System.Drawing.Size(38, 13)
        Me.lblTM_Phone.TabIndex = 8
        Me.lblTM_Phone.Text = "Phone"
        '
        'txtTM_Notes
        '
        Me.txtTM_Notes.Location = New System.Drawing.Point(241, 38)
        Me.txtTM_Notes.Multiline = True
        Me.txtTM_Notes.Name = "txtTM_Notes"
        Me.txtTM_Notes.Size = New System.Drawing.Size(209, 79)
        Me.txtTM_Notes.TabIndex = 4
        '
        'lblTM_Notes
        '
        Me.lblTM_Notes.AutoSize = True
        Me.lblTM_Notes.Location = New System.Drawing.Point(238, 22)
        Me.lblTM_Notes.Name = "lblTM_Notes"
        Me.lblTM_Notes.Size = New System.Drawing.Size(35, 13)
        Me.lblTM_Notes.TabIndex = 6
        Me.lblTM_Notes.Text = "Notes"
        '
        'lblTM_FirstName
        '
        Me.lblTM_FirstName.AutoSize = True
        Me.lblTM_FirstName.Location = New System.Drawing.Point(12, 22)
        Me.lblTM_FirstName.Name = "lblTM_FirstName"
        Me.lblTM_FirstName.Size = New System.Drawing.Size(57, 13)
        Me.lblTM_FirstName.TabIndex = 9
        Me.lblTM_FirstName.Text = "First Name"
        '
        'txtTM_Company
        '
        Me.txtTM_Company.Location = New System.Drawing.Point(75, 97)
        Me.txtTM_Company.Name = "txtTM_Company"
        Me.txtTM_Company.Size = New System.Drawing.Size(150, 20)
        Me.txtTM_Company.TabIndex = 3
        '
        'txtTM_FirstName
        '
        Me.txtTM_FirstName.Location = New System.Drawing.Point(75, 19)
        Me.txtTM_FirstName.Name = "txtTM_FirstName"
        Me.txtTM_FirstName.Size = New System.Drawing.Size(150, 20)
        Me.txtTM_FirstName.TabIndex = 0
        '
        'lblTM_Company
        '
        Me.lblTM_Company.AutoSize = True
        Me.lblTM_Company.Location = New System.Drawing.Point(12, 100)
        Me.lblTM_Company.Name = "lblTM_Company"
        Me.lblTM_Company.Size = New System.Drawing.Size(51, 13)
        Me.lblTM_Company.TabIndex = 4
        Me.lblTM_Company.Text = "Company"
        '
        'lblTM_LastName
        '
        Me.lblTM_LastName.AutoSize = True
        Me.lblTM_LastName.Location = New System.Drawing.Point(12, 48)
        Me.lblTM_LastName.Name = "lblTM_LastName"
        Me.lblTM_LastName.Size = New System.Drawing.Size(58, 13)
        Me.lblTM_LastName.TabIndex = 2
        Me.lblTM_LastName.Text = "Last Name"
        '
        'txtTM_LastName
        '
        Me.txtTM_LastName.Location = New System.Drawing.Point(75, 45)
        Me.txtTM_LastName.Name = "txtTM_LastName"
        Me.txtTM_LastName.Size = New System.Drawing.Size(150, 20)
        Me.txtTM_LastName.TabIndex = 1
        '
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tpTakeMessage)
        Me.tcMain.Controls.Add(Me.tpMyMessages)
        Me.tcMain.Controls.Add(Me.tpSentMessages)
        Me.tcMain.Controls.Add(Me.tpManageUsers)
        Me.tcMain.Location = New System.Drawing.Point(12, 57)
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        Me.tcMain.Size = New System.Drawing.Size(486, 275)
        Me.tcMain.TabIndex = 2
        '
        'tmrProgress
        '
        '
        'tmrAds_Control
        '
        '
        'tmrUpdates
        '
        '
        'ibInfoBanner
        '
        Me.ibInfoBanner.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ibInfoBanner.Location = New System.Drawing.Point(20, 338)
        Me.ibInfoBanner.Name = "ibInfoBanner"
        Me.ibInfoBanner.ProgressName = Nothing
        Me.ibInfoBanner.Size = New System.Drawing.Size(468, 60)
        Me.ibInfoBanner.TabIndex = 5
        '
        'btnRefreshApp
        '
        Me.btnRefreshApp.Location = New System.Drawing.Point(441, 27)
        Me.btnRefreshApp.Name = "btnRefreshApp"
        Me.btnRefreshApp.Size = New System.Drawing.Size(53, 25)
        Me.btnRefreshApp.TabIndex = 6
        Me.btnRefreshApp.Text = "Refresh"
        Me.btnRefreshApp.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 428)
        Me.Controls.Add(Me.btnRefreshApp)
        Me.Controls.Add(Me.pnlPanelMain)
        Me.Controls.Add(Me.tcMain)
        Me.Controls.Add(Me.statMain)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.ibInfoBanner)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMain
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.statMain.ResumeLayout(False)
        Me.statMain.PerformLayout()
        Me.pnlPanelMain.ResumeLayout(False)
        Me.pnlPanelMain.PerformLayout()
        Me.tpManageUsers.ResumeLayout(False)
        Me.tpManageUsers.PerformLayout()
        Me.gbxMU_User.ResumeLayout(False)
        Me.gbxMU_User.PerformLayout()
        Me.gbxMU_Actions.ResumeLayout(False)
        Me.tpSentMessages.ResumeLayout(False)
        Me.tpSentMessages.PerformLayout()
        Me.tpMyMessages.ResumeLayout(False)
        Me.tpTakeMessage.ResumeLayout(False)
        Me.pnlTM_Saved.ResumeLayout(False)
        Me.pnlTM_Saved.PerformLayout()
        Me.gpxTM_For.ResumeLayout(False)
        Me.gpxTM_For.PerformLayout()
        Me.gpxTM_Message.ResumeLayout(False)
        Me.gpxTM_Message.PerformLayout()
        Me.tcMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileNewWorkGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileLoadWorkGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileJoin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileJoinWorkGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents statMain As System.Windows.Forms.StatusStrip
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileShowGettingStarted As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrMain As System.Windows.Forms.Timer
    Friend WithEvents statPanel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStat1 As System.Windows.Forms.Label
    Friend WithEvents pnlPanelMain As System.Windows.Forms.Panel
    Friend WithEvents mnuUsers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUsersAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUsersEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUsersDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents niMain As System.Windows.Forms.NotifyIcon
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpSept1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpUpdateNow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrInitApp As System.Windows.Forms.Timer
    Friend WithEvents mnuToolsOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrStartUp As System.Windows.Forms.Timer
    Friend WithEvents mnuToolsManageMessages As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tpManageUsers As System.Windows.Forms.TabPage
    Friend WithEvents btnMU_DeleteUser As System.Windows.Forms.Button
    Friend WithEvents btnMU_EditUser As System.Windows.Forms.Button
    Friend WithEvents btnMU_AddUser As System.Windows.Forms.Button
    Friend WithEvents btnMU_Login As System.Windows.Forms.Button
    Friend WithEvents lblMU_Password As System.Windows.Forms.Label
    Friend WithEvents txtMU_Password As System.Windows.Forms.TextBox
    Friend WithEvents txtMU_UserName As System.Windows.Forms.TextBox
    Friend WithEvents lblMU_LoggedUser As System.Windows.Forms.Label
    Friend WithEvents lblMU_UserName As System.Windows.Forms.Label
    Friend WithEvents lstMU_Users As System.Windows.Forms.ListBox
    Friend WithEvents lblMU_Users As System.Windows.Forms.Label
    Friend WithEvents tpSentMessages As System.Windows.Forms.TabPage
    Friend WithEvents dbPager_SentMSG As Office_Notes.ucDBPager
    Friend WithEvents btnSM_Remove As System.Windows.Forms.Button
    Friend WithEvents btnSM_Save As System.Windows.Forms.Button
    Friend WithEvents txtSM_FirstName As System.Windows.Forms.TextBox
    Friend WithEvents txtSM_Phone As System.Windows.Forms.TextBox
    Friend WithEvents txtSM_Notes As System.Windows.Forms.TextBox
    Friend WithEvents txtSM_Company As System.Windows.Forms.TextBox
    Friend WithEvents txtSM_LastName As System.Windows.Forms.TextBox
    Friend WithEvents lblSM_Notes As System.Windows.Forms.Label
    Friend WithEvents lblSM_Phone As System.Windows.Forms.Label
    Friend WithEvents lblSM_FirstName As System.Windows.Forms.Label
    Friend WithEvents lblSM_Company As System.Windows.Forms.Label
    Friend WithEvents lblSM_LastName As System.Windows.Forms.Label
    Friend WithEvents mlSentMsg As Office_Notes.ucMessageList
    Friend WithEvents tpMyMessages As System.Windows.Forms.TabPage
    Friend WithEvents mvMyMsg As Office_Notes.ucMessageView
    Friend WithEvents mlMyMsg As Office_Notes.ucMessageList
    Friend WithEvents tpTakeMessage As System.Windows.Forms.TabPage
    Friend WithEvents gpxTM_For As System.Windows.Forms.GroupBox
    Friend WithEvents lblTM_Saved As System.Windows.Forms.Label
    Friend WithEvents cbxTM_Saved As System.Windows.Forms.ComboBox
    Friend WithEvents cbxTM_Users As System.Windows.Forms.ComboBox
    Friend WithEvents lblTM_For As System.Windows.Forms.Label
    Friend WithEvents gpxTM_Message As System.Windows.Forms.GroupBox
    Friend WithEvents btnTM_Cancel As System.Windows.Forms.Button
    Friend WithEvents btnTM_Save As System.Windows.Forms.Button
    Friend WithEvents btnTM_Send As System.Windows.Forms.Button
    Friend WithEvents txtTM_Phone As System.Windows.Forms.TextBox
    Friend WithEvents lblTM_Phone As System.Windows.Forms.Label
    Friend WithEvents txtTM_Notes As System.Windows.Forms.TextBox
    Friend WithEvents lblTM_Notes As System.Windows.Forms.Label
    Friend WithEvents lblTM_FirstName As System.Windows.Forms.Label
    Friend WithEvents txtTM_Company As System.Windows.Forms.TextBox
    Friend WithEvents txtTM_FirstName As System.Windows.Forms.TextBox
    Friend WithEvents lblTM_Company As System.Windows.Forms.Label
    Friend WithEvents lblTM_LastName As System.Windows.Forms.Label
    Friend WithEvents txtTM_LastName As System.Windows.Forms.TextBox
    Friend WithEvents tcMain As System.Windows.Forms.TabControl
    Friend WithEvents btnTM_DeleteSaved As System.Windows.Forms.Button
    Friend WithEvents ibInfoBanner As Office_Notes.ucInfoBanner
    Friend WithEvents tmrProgress As System.Windows.Forms.Timer
    Friend WithEvents pnlTM_Saved As System.Windows.Forms.Panel
    Friend WithEvents lblTM_MSG As System.Windows.Forms.Label
    Friend WithEvents dbPager_MyMsg As Office_Notes.ucDBPager
    Friend WithEvents btnMyMSG_Remove As System.Windows.Forms.Button
    Friend WithEvents gbxMU_Actions As System.Windows.Forms.GroupBox
    Friend WithEvents gbxMU_User As System.Windows.Forms.GroupBox
    Friend WithEvents lblMU_UserType As System.Windows.Forms.Label
    Friend WithEvents btnSM_SendTo As System.Windows.Forms.Button
    Friend WithEvents btnMyMSG_SendTo As System.Windows.Forms.Button
    Friend WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpSept2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpReportABug As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeedBackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrAds_Control As System.Windows.Forms.Timer
    Friend WithEvents tmrUpdates As System.Windows.Forms.Timer
    Friend WithEvents btnRefreshApp As System.Windows.Forms.Button
    Friend WithEvents TT_btnRefreshApp As System.Windows.Forms.ToolTip

End Class

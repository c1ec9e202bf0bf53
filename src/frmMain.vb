''' <summary>
''' Main window that starts the program, signs the stored user into a workgroup and runs the Take
''' Message, Sent Message, My Messages and Manage Users tabs. On load, App_Load runs a
''' single-instance check and then either shows frmStart for a first run, calls App_Init once the
''' workgroup connects, or keeps retrying through tmrInitApp every 5 seconds. App_Init logs in with
''' the saved credentials and then fills the user lists, the draft list and the paged message lists,
''' with tmrMain then polling for new messages. Drafts live in MsgBackup and are found by their
''' Date_Sent text, which tempLoadedSavedMSG holds while one is being edited. Several countdown
''' timers (startup, progress, ads, updates) each count seconds down in a field and then hand the
''' info banner back to ads or hide the window to the tray.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Read by frmMain_FormClosing; it is set True only by the Yes answer in mnuFileExit_Click and
    ''' reset to False on each successful App_Init.
    ''' </summary>
    Public CloseApp As Boolean
    ''' <summary>
    ''' When True, the next VisibleChanged event sends the window to the tray and clears the flag,
    ''' so it acts once per setting.
    ''' </summary>
    Public HideApp As Boolean
    ''' <summary>
    ''' Cleared at startup and when the ads countdown runs out; this form never sets it True itself.
    ''' </summary>
    Public AdShown As Boolean
    ''' <summary>
    ''' Its pRefreshSendToList flag decides whether LoadTM_Users reloads the recipient combo; Send
    ''' turns it off, the refresh button turns it on, and RestoreDefaults is called after each.
    ''' </summary>
    Public ARP As cAppRefreshPerameters
    ''' <summary>
    ''' Workgroup built from the saved connection file at startup; tmrInitApp polls its
    ''' WGD.IsConnected until App_Init can run.
    ''' </summary>
    Public tempWG As cWorkGroup
    ''' <summary>
    ''' Date_Sent text of the draft now loaded in the Take Message form, used as the key for
    ''' MsgBackup.Get_IndexByDateSent; an empty string means the form holds a new, unsaved message.
    ''' </summary>
    Dim tempLoadedSavedMSG As String
    ''' <summary>
    ''' True only between a mouse click on cbxTM_Saved and either a draft being loaded or the combo
    ''' losing focus, so Text changes made by code in SavedMSG_Load never load a draft.
    ''' </summary>
    Dim SavedCBX_Click As Boolean
    ''' <summary>
    ''' Ticks of tmrStartUp left before the form decides whether to hide to the tray; App_Load sets
    ''' it to 3.
    ''' </summary>
    Dim mStartUpCount As Integer
    ''' <summary>
    ''' Seconds left in the ads countdown; Ads_Timer_Start sets it to 59.
    ''' </summary>
    Dim mAdsTimer As Integer
    ''' <summary>
    ''' Seconds left in the update countdown; starts at 10, update results show when it reaches 6
    ''' and ads return at 0.
    ''' </summary>
    Dim mTimerUpdates As Integer
    ''' <summary>
    ''' Ticks left after a progress run ends before ads are shown again; ProgressEnded sets it to 2.
    ''' </summary>
    Dim mProgress As Integer

    'Form Initialization
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared so a normal load runs SingleInstanceCheck; ARP must exist before App_Load
        ' because App_Load ends with ARP.RestoreDefaults.
        ProcMng_ByPassCheck = False
        ARP = New cAppRefreshPerameters
        App_Load()
    End Sub
    Sub App_Load()
        Dim tPPC As Boolean = False

        TT_btnRefreshApp.SetToolTip(Me.btnRefreshApp, "Update data and reload application")
        TT_btnRefreshApp.Active = True

        ' With the bypass set, tPPC stays False and startup goes ahead; a True result skips all
        ' setup and hands over to frmProcessMng with this form hidden.
        If Not ProcMng_ByPassCheck Then tPPC = SingleInstanceCheck()
        If Not tPPC Then
            Me.Text = My.Application.Info.AssemblyName & " - " & AppVersion
            WG_UserValid = True
            MyMsg_SendTo = False

            AppEdition = eAppEdition.Free

            ' Release mode is what makes tmrStartUp hide the window to the tray when the program
            ' starts with no command-line arguments.
            AppMode = eAppMode.Release

            App_NoUser_Mode()
            AdShown = False
            Call InitAlertsSettings()
            ' The alert position is defaulted only when it was never chosen, so a saved position
            ' survives restarts.
            If My.Settings.alerts_popup_location = eAlignments.NotSet Then SetAlert_BR()
            Call pnlTM_Saved.Hide()
            statPanel1.Text = ""
            'startup timer settings
            tmrStartUp.Interval = 1000
            tmrStartUp.Enabled = True
            mStartUpCount = 3
            Call Ads_Timer_Start()

            ' No saved connection file means a first run: defaults are written, Users and Tools
            ' stay disabled and frmStart takes over.
            If Not WG_Connect.FileExists Then
                'New user/install
                Call Set_AppSettingsDefault()
                AppMode_Disable()
                frmStart.Show()
            Else
                WG_Connect.Load()
                tempWG = New cWorkGroup(WG_Connect.FilePath)

                ' IsAppInit False is what tmrInitApp_Tick checks, and it also makes
                ' Refresh_MSG_Lists load lists directly instead of through the pagers.
                If Not tempWG.WGD.IsConnected Then
                    'failed to connect, try again
                    IsAppInit = False
                    tmrInitApp.Interval = 5000
                    tmrInitApp.Enabled = True
                    statPanel1.Text = "Trying To Connect: Please Wait... "

                Else
                    Call App_Init()
                End If
            End If

        Else
            Me.Hide()
            frmProcessMng.Show()
        End If
        ' Runs on every path, including the one that hands over to frmProcessMng.
        ARP.RestoreDefaults()
    End Sub
    ''' <summary>
    ''' This hides the window and shows the tray icon. The close goes through only when
    ''' CloseApp was set first, which happens only after the Yes answer in mnuFileExit_Click, or
    ''' when Windows logs off or shuts down; the tray icon is then let go before the program ends.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If CloseApp Or e.CloseReason = CloseReason.WindowsShutDown Then
            e.Cancel = False
            niMain.Dispose()
        Else
            'hide the form instead of closing
            Call Notify_HideForm()
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Leaves File, Help and the tabs usable but turns Users and Tools off; used during a send or
    ''' save and before Getting Started.
    ''' </summary>
    Sub AppMode_Disable()

        mnuFile.Enabled = True
        mnuUsers.Enabled = False
        mnuTools.Enabled = False
        mnuHelp.Enabled = True


        tcMain.Enabled = True
        Call Show_Status()
    End Sub
    ''' <summary>
    ''' Same menu state as AppMode_Disable, but the tab control is disabled as well, so no tab can
    ''' be used after a failed login.
    ''' </summary>
    Sub AppMode_Disable_Close()
        mnuFile.Enabled = True
        mnuUsers.Enabled = False
        mnuTools.Enabled = False
        mnuHelp.Enabled = True

        tcMain.Enabled = False
    End Sub
    ''' <summary>
    ''' Disables every menu and the tabs at once.
    ''' </summary>
    Sub AppMode_UserLogin()
        mnuFile.Enabled = False
        mnuUsers.Enabled = False
        mnuTools.Enabled = False
        mnuHelp.Enabled = False

        tcMain.Enabled = False
    End Sub
    Sub AppMode_Enable()
        mnuFile.Enabled = True
        mnuUsers.Enabled = True
        mnuTools.Enabled = True
        mnuHelp.Enabled = True


        tcMain.Enabled = True
    End Sub
    Sub App_NoUser_Mode()
        lblStat1.Text = "No User Is Logged In..."
    End Sub

    Sub App_ActiveUser_Mode()
        lblStat1.Text = Cur_UserName & " of " & Cur_Workgroup
    End Sub

    ''' <summary>
    ''' Always calls User_Login with the credentials stored in WG_Connect, so a successful login
    ''' here is what sets up alerts, lists, pagers and the polling timer.
    ''' </summary>
    Public Sub App_Init(Optional ByVal blnRefresh As Boolean = False)
        Call Load_WorkGroup()
        Dim bUserValid As Boolean = User_Login(WG_Connect.User_Name, WG_Connect.User_Password)

        If bUserValid Then
            'create alert system
            Alerts = New cAlertsManager(WorkGroup.WGD.FilePath)
            CloseApp = False
            ' Refresh_List reloads the recipient combo only when ARP.pRefreshSendToList is set.
            Call Refresh_List()
            ' MsgBackup must be loaded before SavedMSG_Check so the draft combo reflects the saved
            ' drafts.
            Call MsgBackup.Load()
            Call SavedMSG_Check()
            ' Clearing the loaded draft before LoadedSavedMSG_Check hides the editing panel and
            ' disables Delete Saved.
            tempLoadedSavedMSG = ""
            Call LoadedSavedMSG_Check()
            SavedCBX_Click = False


            ' Binds list and viewer both ways so a selection in the list shows in the viewer.
            Call mlMyMsg.MSG_ViewBind(mvMyMsg)
            Call mvMyMsg.MSG_ListBind(mlMyMsg)

            ' Both lists start on page 1 with 10 rows per page.
            mlSentMsg.CurrentPage = 1
            mlSentMsg.PagingEnabled = True
            mlSentMsg.ResultsPerPage = 10

            mlMyMsg.CurrentPage = 1
            mlMyMsg.PagingEnabled = True
            mlMyMsg.ResultsPerPage = 10

            ' These stay off until EmptyText sees text in one of the Take Message fields.
            btnTM_Send.Enabled = False
            btnTM_Save.Enabled = False
            btnTM_Cancel.Enabled = False
            niMain.Icon = Me.Icon
            niMain.Visible = False
            Call Show_Status()
            ' On the first init IsAppInit is still False here, so both lists fill through
            ' LoadList; after IsAppInit is set below, the second call goes through the pagers'
            ' RefreshList and ForcePageLoad.
            Call Load_MSG_Lists()
            Call Start_Timer()
            Call dbPager_SentMSG.BindMSG_List(mlSentMsg)
            Call dbPager_MyMsg.BindMSG_List(mlMyMsg)
            ' Selecting the first rows gives SentMSG_DisplayRecord an id to show.
            mlMyMsg.SelectFirstRecord()
            mlSentMsg.SelectFirstRecord()
            SentMSG_DisplayRecord()
            IsAppInit = True
            Call Load_MSG_Lists()

        Else
            WG_UserValid = False
            Call AppMode_Disable_Close()
            ' On a failed login the tabs are locked and frmLoadWG is shown.
            frmLoadWG.Show()
        End If
    End Sub
    ''' <summary>
    ''' Clearing the fields fires each TextChanged handler, so EmptyText ends up disabling Send,
    ''' Save and Cancel; forgetting the draft makes the next Save create a new one.
    ''' </summary>
    Sub Clear_MessageForm()
        txtTM_FirstName.Text = ""
        txtTM_LastName.Text = ""
        txtTM_Phone.Text = ""
        txtTM_Company.Text = ""
        txtTM_Notes.Text = ""
        tempLoadedSavedMSG = ""
    End Sub
    Sub Load_MSG_Lists()
        ' Each list's view type must be set before SetUpList.
        mlSentMsg.MSG_ListView = ucMessageList.eML_View.ML_SentMsg
        mlSentMsg.SetUpList()
        mlMyMsg.MSG_ListView = ucMessageList.eML_View.ML_MyMsg
        mlMyMsg.SetUpList()
        Call Refresh_MSG_Lists("")
    End Sub
    Sub Refresh_MSG_Lists(Optional ByVal strIndex As String = "")

        'Sent Message List
        If mlSentMsg.PagingEnabled And IsAppInit Then
            dbPager_SentMSG.RefreshList()
            dbPager_SentMSG.ForcePageLoad(mlSentMsg.CurrentPage)
        Else
            mlSentMsg.LoadList()
        End If
        If mlMyMsg.PagingEnabled And IsAppInit Then
            dbPager_MyMsg.RefreshList()
            dbPager_MyMsg.ForcePageLoad(mlMyMsg.CurrentPage)
        Else
            mlMyMsg.LoadList()
        End If

    End Sub
    Sub Refresh_List()
        'Manage Users
        Call LoadMU_List()
        Call LoadTM_Users()
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        frmAbout.Show()
    End Sub
    Private Sub mnuFileShowGettingStarted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileShowGettingStarted.Click
        Call AppMode_Disable()
        frmStart.Show()
    End Sub

    Private Sub mnuFileNewWorkGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNewWorkGroup.Click
        frmNewWG.Show()
    End Sub

    Private Sub mnuToolsOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsOptions.Click
        frmOptions.Show()
    End Sub

    Private Sub mnuHelpReportABug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpReportABug.Click
        frmReportBug.Show()
    End Sub

    Private Sub FeedBackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeedBackToolStripMenuItem.Click
        frmFeedback.Show()
    End Sub

    ''' <summary>
    ''' Each tick updates the status, checks for new messages and confirmations, then keeps the
    ''' alert window in step with the message count.
    ''' </summary>
    Private Sub tmrMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMain.Tick
        Dim blnMSG As Boolean
        Dim tPC As Integer
        Dim tNC As Integer

        Call Show_Status()
        blnMSG = Check_NewMessages()
        Call Check_Confirmation()

        'message alert
        'check for launched alert
        If frmMSG_Alert.Visible Then
            tPC = frmMSG_Alert.MSG_Count
            tNC = frmMSG_Alert.CountNewMSG

            ' Example: an alert opened for 2 messages while the count is now 3 makes the app
            ' refresh and the alert update.
            If tPC <> tNC Then
                Call Refresh_App()
                frmMSG_Alert.UpdateMSG()

            End If
        End If

        ' When no new messages remain, an open alert is closed.
        If Not blnMSG Then
            If frmMSG_Alert.Visible Then frmMSG_Alert.Close()

        End If
    End Sub

#Region "Manage Users"

    ''' <summary>
    ''' Lists active users (status '1'); an OleDbException shows its message and leaves the list as
    ''' it was.
    ''' </summary>
    Sub LoadMU_List()
        Dim oResults As New DataTable
        Dim oDA As OleDb.OleDbDataAdapter
        Dim sSql As String = "SELECT id, name FROM users WHERE status = '1'"

        Try
            oDA = New OleDb.OleDbDataAdapter(sSql, WorkGroup.WGD.ConnStr)
            oDA.Fill(oResults)

            lstMU_Users.DataSource = oResults
            lstMU_Users.DisplayMember = "name"
            lstMU_Users.ValueMember = "id"

            ' Setting DataSource can already raise SelectedIndexChanged; this call makes sure the
            ' details match the selection either way.
            Call LoadMU_User()
        Catch ex As OleDb.OleDbException
            MsgBox(ex.Message)
        End Try

    End Sub

    Sub MU_CurLoggedUser()
        lblMU_LoggedUser.Text = Cur_UserName & " Is Logged In"
    End Sub

    ''' <summary>
    ''' Fills the Manage Users details for the selected user and sets which user actions the current
    ''' user may take.
    ''' </summary>
    Sub LoadMU_User()
        Dim tempUserName As String
        Dim tempAID As Object

        ' The first column of the selected row is the user id, so all Users lookups below are by
        ' id.
        tempUserName = lstMU_Users.SelectedItem(0)

        MU_CurLoggedUser()

        With WorkGroup.Users
            txtMU_UserName.Text = .Name(tempUserName)
            Sel_UserPW = .PW(tempUserName)
            Sel_UserName = txtMU_UserName.Text
            Sel_UserID = tempUserName
            Sel_UserRole = .Role(tempUserName)
            Cur_UserRole = .Role(Cur_UserID)
            tempAID = WorkGroup.Info.Admin_ID

            ' Role "1" is an administrator; the one whose id equals the workgroup's Admin_ID is
            ' shown as Super Administrator.
            If Sel_UserRole = "1" And tempAID = tempUserName Then
                lblMU_UserType.Text = "Type: Super Administrator"
            ElseIf Sel_UserRole = "1" Then
                lblMU_UserType.Text = "Type: Administrator"
            Else
                lblMU_UserType.Text = "Type: Regular User"
            End If


            ' Matching is by name: selecting yourself hides the login fields and allows editing
            ' but never deleting yourself.
            If .Name(tempUserName) = Cur_UserName Then
                'Log out, and edit myself
                LoginMode_Off()
                mnuUsersDelete.Enabled = False
                btnMU_DeleteUser.Enabled = False
                mnuUsersEdit.Enabled = True
                btnMU_EditUser.Enabled = True
            Else
                'Login as a user
                LoginMode_On()

                'Administrator tools
                If Cur_UserRole = "1" And tempAID <> tempUserName Then
                    mnuUsersDelete.Enabled = True
                    btnMU_DeleteUser.Enabled = True
                    mnuUsersEdit.Enabled = True
                    btnMU_EditUser.Enabled = True
                    mnuUsersAdd.Enabled = True
                    btnMU_AddUser.Enabled = True
                Else
                    mnuUsersDelete.Enabled = False
                    btnMU_DeleteUser.Enabled = False
                    mnuUsersEdit.Enabled = False
                    btnMU_EditUser.Enabled = False
                    mnuUsersAdd.Enabled = False
                    btnMU_AddUser.Enabled = False
                End If
                ' Adding users stays open to any administrator, even when the selected user is the
                ' protected admin.
                If Cur_UserRole = "1" Then
                    mnuUsersAdd.Enabled = True
                    btnMU_AddUser.Enabled = True
                End If
            End If

        End With
    End Sub
    ''' <summary>
    ''' Shown for another user: the password box is emptied and enabled so that user can log in
    ''' here.
    ''' </summary>
    Sub LoginMode_On()
        txtMU_UserName.ReadOnly = True
        txtMU_Password.Enabled = True
        txtMU_Password.Text = ""
        btnMU_Login.Enabled = True
    End Sub
    ''' <summary>
    ''' Shown for the logged-in user: the password is masked with a placeholder and login is
    ''' disabled.
    ''' </summary>
    Sub LoginMode_Off()
        txtMU_UserName.ReadOnly = True
        txtMU_Password.Enabled = False
        txtMU_Password.Text = "****"
        btnMU_Login.Enabled = False
    End Sub
    Private Sub lstMU_Users_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMU_Users.TabIndexChanged

    End Sub
    Private Sub lstMU_Users_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMU_Users.SelectedIndexChanged
        Call LoadMU_User()
    End Sub

    Private Sub mnuUsersAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUsersAdd.Click
        frmAddUser.Show()
    End Sub

    Private Sub mnuUsersEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUsersEdit.Click
        frmEditUser.Show()
        frmEditUser.BringToFront()
    End Sub


    Private Sub mnuUsersDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUsersDelete.Click
        frmDeleteUser.Show()
    End Sub

    Private Sub btnMU_AddUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMU_AddUser.Click
        Call mnuUsersAdd.PerformClick()
    End Sub

    Private Sub btnMU_EditUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMU_EditUser.Click
        Call mnuUsersEdit.PerformClick()
    End Sub

    Private Sub btnMU_DeleteUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMU_DeleteUser.Click
        Call mnuUsersDelete.PerformClick()
    End Sub


    ''' <summary>
    ''' The button is disabled while logging in so a second click cannot start another login; it is
    ''' turned back on whatever the result.
    ''' </summary>
    Private Sub btnMU_Login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMU_Login.Click
        Dim bUserLogin As Boolean
        btnMU_Login.Enabled = False

        With ibInfoBanner
            .ProgressName = "Logging In"
            .Show_Progress()
            .Step1("Checking Credentials")
        End With

        ' A successful check runs App_Init, which itself logs in again with the credentials stored
        ' in WG_Connect.
        bUserLogin = User_Login(txtMU_UserName.Text, txtMU_Password.Text)
        If bUserLogin Then
            With ibInfoBanner
                .Step3("Initializing")
                Call App_Init()
                .Step5("Done")
            End With

            Call ProgressEnded()
            btnMU_Login.Enabled = True
        Else
            ' On failure the typed password is cleared and the banner returns to ads.
            txtMU_Password.Text = ""
            With ibInfoBanner
                .Step5("Login Failed")
                Call ProgressEnded()
                btnMU_Login.Enabled = True
                .ConnectTo_Ads()
            End With

        End If
    End Sub

    ''' <summary>
    ''' Reloads message lists, both user lists and drafts, then reselects the first row in each
    ''' message list and shows the sent message.
    ''' </summary>
    Sub Refresh_App()
        Call Refresh_MSG_Lists()
        Call LoadMU_List()
        Call LoadTM_Users()
        Call SavedMSG_Check()
        ' The user labels are refreshed only when someone is logged in.
        If Cur_UserName <> "" Then
            Call App_ActiveUser_Mode()
            Call MU_CurLoggedUser()
        End If
        mlMyMsg.SelectFirstRecord()
        mlSentMsg.SelectFirstRecord()
        SentMSG_DisplayRecord()
    End Sub

#End Region

#Region "Take Message"
    ''' <summary>
    ''' Fills the recipient combo with active users other than the current one, and also reloads the
    ''' Manage Users list.
    ''' </summary>
    Sub LoadTM_Users()

        If ARP.pRefreshSendToList Then
            Dim oResults As New DataTable
            Dim oDA As OleDb.OleDbDataAdapter
            Dim sSql As String = "SELECT id, name FROM users WHERE id <> ? AND status = '1'"

            Try
                oDA = New OleDb.OleDbDataAdapter(sSql, WorkGroup.WGD.ConnStr)
                ' OleDb parameters bind by position to the ?; a Nothing Cur_UserID becomes "" so
                ' the query still runs and excludes no one.
                oDA.SelectCommand.Parameters.AddWithValue("@id", If(Cur_UserID, ""))
                oDA.Fill(oResults)

                cbxTM_Users.DataSource = oResults
                cbxTM_Users.DisplayMember = "name"
                cbxTM_Users.ValueMember = "id"

                Call LoadMU_List()
            Catch ex As OleDb.OleDbException
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Sends the Take Message form to the chosen recipient, deletes the draft it came from if any,
    ''' then clears the form and refreshes.
    ''' </summary>
    Private Sub btnTM_Send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTM_Send.Click
        Dim tempUserID As String

        Call AppMode_Disable()
        ' Turning the flag off makes the Refresh_App below skip reloading the recipient combo.
        ARP.pRefreshSendToList = False
        With ibInfoBanner
            .ProgressName = "Sending Message"
            .Show_Progress()
            .Step1("Converting Message")
        End With

        ' First column of the selected row, the recipient's user id.
        tempUserID = cbxTM_Users.SelectedItem(0)
        Call MSG_Send(Me.txtTM_FirstName.Text, txtTM_LastName.Text, txtTM_Phone.Text, txtTM_Company.Text, txtTM_Notes.Text, Cur_UserID, tempUserID)
        Dim tempIndex As String
        ' When the form was loaded from a draft, that draft is found by its Date_Sent text,
        ' removed and the backup saved.
        If tempLoadedSavedMSG = "" Then
            'do nothing
        Else
            tempIndex = MsgBackup.Get_IndexByDateSent(tempLoadedSavedMSG)
            MsgBackup.Remove(tempIndex, True)
            MsgBackup.Save()
            tempLoadedSavedMSG = ""
            With ibInfoBanner
                .Step4("Refreshing App")
                Call SavedMSG_Check()
                Call LoadedSavedMSG_Check()
            End With
        End If
        Call Clear_MessageForm()
        Call Refresh_App()
        With ibInfoBanner
            .Step5("Done")
            ARP.RestoreDefaults()
            Call ProgressEnded()
            Call AppMode_Enable()
            .ConnectTo_Ads()
        End With
    End Sub

#End Region

#Region "Sent Message"
    Private Sub mlSentMsg_Select_Row(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mlSentMsg.Select_Row
        SentMSG_DisplayRecord()
    End Sub

    Private Sub mlSentMsg_Select_Row_Tabbed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mlSentMsg.Select_Row_Tabbed
        SentMSG_DisplayRecord()
    End Sub

    ''' <summary>
    ''' Does nothing when there are no sent messages or no selection, so the fields keep their last
    ''' values.
    ''' </summary>
    Private Sub SentMSG_DisplayRecord()
        Dim tempC As Integer
        Dim tempID As String
        Dim tempR As cMessage

        With WorkGroup.Messages
            tempC = .SentCount
            If tempC > 0 Then
                tempID = mlSentMsg.Selected_ID
                If tempID <> "" Then

                    tempR = .Get_Record(tempID)

                    With tempR
                        txtSM_FirstName.Text = .First_Name
                        txtSM_LastName.Text = .Last_Name
                        txtSM_Phone.Text = .Phone
                        txtSM_Company.Text = .Company
                        txtSM_Notes.Text = .Notes
                        If .Date_Read = "" Then
                            'allow saving and removing only until the message is read
                            btnSM_Save.Enabled = True
                            btnSM_Remove.Enabled = True
                        Else
                            btnSM_Save.Enabled = False
                            btnSM_Remove.Enabled = False
                        End If
                    End With
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Only runs while the workgroup is connected; a new cMessage built from the edited fields is
    ''' written over the selected record's id.
    ''' </summary>
    Private Sub btnSM_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSM_Save.Click
        If WorkGroup.IsConnected Then
            Dim tempR As cMessage = New cMessage
            Dim tempID As String
            tempID = mlSentMsg.Selected_ID
            Call AppMode_Disable()
            With ibInfoBanner
                .ProgressName = "Saving Message"
                .Show_Progress()
                .Step1("")
                With tempR
                    .First_Name = txtSM_FirstName.Text
                    .Last_Name = txtSM_LastName.Text
                    .Phone = txtSM_Phone.Text
                    .Company = txtSM_Company.Text
                    .Notes = txtSM_Notes.Text
                End With
                .Step3("")

                WorkGroup.Messages.Set_Record(tempID, tempR)
                .Step3("Updating Database")
                Call Refresh_App()
                .Step5("Done")
                Call ProgressEnded()
                Call AppMode_Enable()

            End With
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Only Yes sets CloseApp, which is what lets frmMain_FormClosing close the form instead of
    ''' hiding it.
    ''' </summary>
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Select Case System.Windows.Forms.MessageBox.Show("Close Application?", "CLOSE: APPLICATION", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Warning)
            Case Windows.Forms.DialogResult.Yes
                CloseApp = True
                Me.Close()
            Case Windows.Forms.DialogResult.No
                CloseApp = False
            Case Windows.Forms.DialogResult.Cancel
                CloseApp = False
        End Select
    End Sub

    Private Sub niMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles niMain.Click
        Call Notify_ShowForm()
    End Sub
    ''' <summary>
    ''' Restores the window from the tray and hides the tray icon.
    ''' </summary>
    Sub Notify_ShowForm()
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        niMain.Visible = False
        ibInfoBanner.ConnectTo_Ads()
    End Sub
    ''' <summary>
    ''' The form stays loaded; only the tray icon shows.
    ''' </summary>
    Sub Notify_HideForm()
        Me.Hide()
        niMain.Visible = True
    End Sub

    Private Sub mnuFileLoadWorkGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileLoadWorkGroup.Click
        frmLoadWG.Show()
    End Sub

    Private Sub mnuFileJoinWorkGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileJoinWorkGroup.Click
        frmJoinWG.Show()
    End Sub

    Private Sub mnuHelpUpdateNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpUpdateNow.Click
        Call ibInfoBanner.CheckForUpdates()
    End Sub

    Private Sub mnuToolsManageMessages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsManageMessages.Click
        frmManageMSG.Show()
    End Sub

    ''' <summary>
    ''' Saves the Take Message form as a draft: a new draft when none is loaded, otherwise an update
    ''' of the loaded one.
    ''' </summary>
    Private Sub btnTM_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTM_Save.Click
        Dim tempUserID As String
        Dim newMSG As cMessageBackupItem = New cMessageBackupItem(0)

        tempUserID = cbxTM_Users.SelectedItem(0)
        If tempLoadedSavedMSG = "" Then
            'Save New Message

            With newMSG
                ' The save time as text becomes the draft's lookup key through
                ' Get_IndexByDateSent.
                .Date_Sent = Date.Now.ToString
                .First_Name = txtTM_FirstName.Text
                .Last_Name = txtTM_LastName.Text
                .Phone = txtTM_Phone.Text
                .Company = txtTM_Company.Text
                .Sender_ID = Cur_UserID
                .Receiver_ID = tempUserID
                .Notes = txtTM_Notes.Text
            End With

            Dim newKey As String
            newKey = MsgBackup.Add(newMSG, True).Index

            MsgBackup.Save()

            ' Remembering the new draft's key makes a later Save update this draft instead of
            ' adding another.
            tempLoadedSavedMSG = MsgBackup.Item(newKey).Date_Sent
            SavedMSG_Check()
            LoadedSavedMSG_Check()

        Else
            'Update Message
            Dim tempIndex As String = ""
            ' Updating keeps the draft's original Date_Sent and Sender_ID and overwrites the rest.
            tempIndex = MsgBackup.Get_IndexByDateSent(tempLoadedSavedMSG)

            With MsgBackup.Item(tempIndex)
                .First_Name = txtTM_FirstName.Text
                .Last_Name = txtTM_LastName.Text
                .Phone = txtTM_Phone.Text
                .Company = txtTM_Company.Text
                .Receiver_ID = tempUserID
                .Notes = txtTM_Notes.Text
            End With

            MsgBackup.Save()


            SavedMSG_Check()
            LoadedSavedMSG_Check()

        End If

        MsgBox("Message Saved, and ready to send", , "SAVED")
    End Sub

    Private Sub btnTM_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Clear_MessageForm()
    End Sub

    ''' <summary>
    ''' Runs every 5 seconds; App_Init is called once the connection appears and only then is the
    ''' timer stopped.
    ''' </summary>
    Private Sub tmrInitApp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrInitApp.Tick
        If Not IsAppInit Then
            If tempWG.WGD.IsConnected Then
                Call App_Init()
                tmrInitApp.Enabled = False
            End If
        End If
    End Sub

    Private Sub txtTM_FirstName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTM_FirstName.TextChanged
        Call EmptyText()
    End Sub

    Private Sub txtTM_LastName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTM_LastName.TextChanged
        Call EmptyText()
    End Sub

    Private Sub txtTM_Phone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTM_Phone.TextChanged
        Call EmptyText()
    End Sub

    Private Sub txtTM_Company_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTM_Company.TextChanged
        Call EmptyText()
    End Sub

    Private Sub txtTM_Notes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTM_Notes.TextChanged
        Call EmptyText()
    End Sub

    ''' <summary>
    ''' Send, Save and Cancel are enabled when any of the five fields has text; for example, only a
    ''' phone entry enables all three.
    ''' </summary>
    Private Sub EmptyText()
        Dim tempText As String = ""

        tempText = tempText & txtTM_FirstName.Text
        tempText = tempText & txtTM_LastName.Text
        tempText = tempText & txtTM_Phone.Text
        tempText = tempText & txtTM_Company.Text
        tempText = tempText & txtTM_Notes.Text

        If tempText = "" Then
            btnTM_Send.Enabled = False
            btnTM_Save.Enabled = False
            btnTM_Cancel.Enabled = False
        Else
            btnTM_Send.Enabled = True
            btnTM_Save.Enabled = True
            btnTM_Cancel.Enabled = True
        End If
    End Sub

    Private Sub cbxTM_Users_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTM_Users.SelectedIndexChanged
        gpxTM_For.Focus()
    End Sub

    ''' <summary>
    ''' Reacts to HideApp: a visibility change while it is set sends the form to the tray.
    ''' </summary>
    Private Sub frmMain_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If HideApp Then
            Call Notify_HideForm()
            HideApp = False
        End If
    End Sub

    ''' <summary>
    ''' Trace from 3: the ticks give 2, 1, 0, and at 0 the window is shown or hidden; the next tick
    ''' finds 0 and stops the timer.
    ''' </summary>
    Private Sub tmrStartUp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStartUp.Tick
        If mStartUpCount > 0 Then
            mStartUpCount = mStartUpCount - 1
            If mStartUpCount <= 0 Then
                'Determine if minimized
                Dim strArg As String = Command()
                ' With no command-line arguments a Release build starts in the tray; any argument,
                ' or a non-Release mode, shows the window normally with ads.
                If strArg.Trim = "" Then
                    If AppMode = eAppMode.Release Then
                        Notify_HideForm()
                    Else
                        Me.WindowState = FormWindowState.Normal
                        ibInfoBanner.ConnectTo_Ads()
                    End If
                Else
                    Me.WindowState = FormWindowState.Normal
                    ibInfoBanner.ConnectTo_Ads()
                End If
            End If
        Else
            tmrStartUp.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' From 2 set by ProgressEnded, two ticks count down and the third stops the timer and shows
    ''' ads, about three seconds after the progress ends.
    ''' </summary>
    Private Sub tmrProgress_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrProgress.Tick
        If mProgress > 0 Then
            mProgress = mProgress - 1
        Else
            tmrProgress.Enabled = False
            ibInfoBanner.Show_Ads()
        End If
    End Sub

    ''' <summary>
    ''' Enables the draft controls when any draft exists; SavedMSG_Load disables them again if none
    ''' belong to the current user.
    ''' </summary>
    Private Sub SavedMSG_Check()
        If MsgBackup.Count > 0 Then
            SavedMSG_Enable()
            SavedMSG_Load()
        Else
            SavedMSG_Disable()
        End If

    End Sub

    Private Sub SavedMSG_Load()
        Dim tempSSR As New cMessageBackupItem(0)
        Dim temp As String = ""

        cbxTM_Saved.Items.Clear()
        cbxTM_Saved.Text = ""

        ' Only drafts whose Sender_ID is the current user are listed; the combo text ends on the
        ' loaded draft, or on the last one listed when none is loaded.
        For Each tempSSR In MsgBackup
            'List Saved Drafted Messages
            If Cur_UserID = tempSSR.Sender_ID Then
                temp = tempSSR.Date_Sent

                cbxTM_Saved.Items.Add(temp)


                If tempLoadedSavedMSG = "" Then
                    cbxTM_Saved.Text = temp
                Else
                    cbxTM_Saved.Text = tempLoadedSavedMSG
                End If
            End If

        Next

        ' temp stays empty when no draft matched the current user.
        If temp = "" Then
            Call SavedMSG_Disable()
        End If

    End Sub
    ''' <summary>
    ''' With a loaded draft, its save date is shown and it can be deleted; otherwise the panel hides
    ''' and the combo text is cleared once no drafts remain.
    ''' </summary>
    Private Sub LoadedSavedMSG_Check()
        If tempLoadedSavedMSG <> "" Then
            btnTM_DeleteSaved.Enabled = True
            lblTM_MSG.Text = "Currently editing a saved message" & vbCr & "Date Saved: " & tempLoadedSavedMSG
            pnlTM_Saved.Show()
        Else
            btnTM_DeleteSaved.Enabled = False
            pnlTM_Saved.Hide()
            If MsgBackup.Count <= 0 Then cbxTM_Saved.Text = ""
        End If
    End Sub
    Private Sub SavedMSG_Enable()
        lblTM_Saved.Enabled = True
        cbxTM_Saved.Enabled = True
    End Sub
    Private Sub SavedMSG_Disable()
        lblTM_Saved.Enabled = False
        cbxTM_Saved.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears the form and hides the editing panel; the draft itself stays in MsgBackup.
    ''' </summary>
    Private Sub btnTM_Cancel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTM_Cancel.Click
        Call Clear_MessageForm()
        Call LoadedSavedMSG_Check()
    End Sub

    Private Sub cbxTM_Saved_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTM_Saved.Click
        SavedCBX_Click = True
    End Sub
    Private Sub cbxTM_Saved_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTM_Saved.LostFocus
        SavedCBX_Click = False
    End Sub
    Private Sub cbxTM_Saved_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTM_Saved.SelectedIndexChanged
        Dim tempIndex As String

        ' Both conditions keep selection changes made by code from loading a draft; only a user
        ' click on the focused combo does.
        If cbxTM_Saved.Focused And SavedCBX_Click Then
            tempLoadedSavedMSG = cbxTM_Saved.Text

            tempIndex = MsgBackup.Get_IndexByDateSent(tempLoadedSavedMSG)
            With MsgBackup.Item(tempIndex)
                txtTM_FirstName.Text = .First_Name
                txtTM_LastName.Text = .Last_Name
                txtTM_Phone.Text = .Phone
                txtTM_Company.Text = .Company
                txtTM_Notes.Text = .Notes

                ' The recipient is shown by setting the combo text to the name looked up from the
                ' saved receiver id.
                cbxTM_Users.Text = WorkGroup.Users()(.Receiver_ID)
            End With
            ' Cleared so a further change needs a new click before another draft loads.
            SavedCBX_Click = False
            Call LoadedSavedMSG_Check()

        End If
    End Sub

    ''' <summary>
    ''' After a Yes confirmation the loaded draft is removed from MsgBackup, the backup saved, the
    ''' form cleared and the app refreshed; No leaves everything unchanged.
    ''' </summary>
    Private Sub btnTM_DeleteSaved_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTM_DeleteSaved.Click
        If tempLoadedSavedMSG <> "" Then
            Dim tempIndex As String
            Dim tempSSR As New cMessageBackupItem(0)
            Dim myResults As MsgBoxResult

            myResults = Windows.Forms.DialogResult.No
            Dim tempUserID As String = cbxTM_Users.SelectedItem(0)

            tempIndex = ""

            myResults = MessageBox.Show("Are you sure you want do delete this message?" & vbCr & _
                "Sent Date: " & tempLoadedSavedMSG, _
                "DELETE SAVED MESSAGE?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

            Select Case myResults
                Case Windows.Forms.DialogResult.Yes
                    'Delete saved message
                    tempIndex = MsgBackup.Get_IndexByDateSent(tempLoadedSavedMSG)

                    With MsgBackup.Item(tempIndex)
                        .First_Name = txtTM_FirstName.Text
                        .Last_Name = txtTM_LastName.Text
                        .Phone = txtTM_Phone.Text
                        .Company = txtTM_Company.Text
                        .Receiver_ID = tempUserID
                        .Notes = txtTM_Notes.Text
                    End With

                    tempLoadedSavedMSG = ""
                    MsgBackup.Remove(tempIndex, True)
                    MsgBackup.Save()
                    SavedMSG_Check()
                    LoadedSavedMSG_Check()
                    Call Clear_MessageForm()


                    Call Refresh_App()

                Case Windows.Forms.DialogResult.No

            End Select
        End If
    End Sub
    ''' <summary>
    ''' Starts the short countdown that returns the banner to ads after a progress run.
    ''' </summary>
    Sub ProgressEnded()
        tmrProgress.Interval = 1000
        tmrProgress.Enabled = True
        mProgress = 2
    End Sub

    ''' <summary>
    ''' After confirmation the selected My Messages entry is archived and the lists reload.
    ''' </summary>
    Private Sub btnMyMSG_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMyMSG_Remove.Click
        Dim tastr As String
        Dim tRes As MsgBoxResult

        tRes = MsgBox("Are you sure you want to remove this message?", MsgBoxStyle.YesNo, "Remove Message")
        If tRes = MsgBoxResult.Yes Then
            tastr = mlMyMsg.Selected_ID
            WorkGroup.Messages.Archive(tastr)
            Call Refresh_App()
        End If
    End Sub

    ''' <summary>
    ''' Fills the shared Sel_MessageID and Sel_Message before showing frmSendTo; MyMsg_SendTo False
    ''' marks a Sent Messages source. With no selection, Sel_Message keeps its previous value.
    ''' </summary>
    Private Sub btnSM_SendTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSM_SendTo.Click

        MyMsg_SendTo = False
        Sel_MessageID = mlSentMsg.Selected_ID
        If Sel_MessageID <> "" Then
            Sel_Message = WorkGroup.Messages.Get_Record(Sel_MessageID)
        End If
        frmSendTo.Show()
    End Sub

    ''' <summary>
    ''' Same as the Sent Messages version, but MyMsg_SendTo True marks a My Messages source.
    ''' </summary>
    Private Sub btnMyMSG_SendTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMyMSG_SendTo.Click
        MyMsg_SendTo = True
        Sel_MessageID = mlMyMsg.Selected_ID
        If Sel_MessageID <> "" Then
            Sel_Message = WorkGroup.Messages.Get_Record(Sel_MessageID)
        End If
        frmSendTo.Show()
    End Sub

    ''' <summary>
    ''' After confirmation the selected sent message is archived and the lists reload.
    ''' </summary>
    Private Sub btnSM_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSM_Remove.Click
        Dim tastr As String
        Dim tRes As MsgBoxResult

        tRes = MsgBox("Are you sure you want to remove this message?", MsgBoxStyle.YesNo, "Remove Message")
        If tRes = MsgBoxResult.Yes Then
            tastr = mlSentMsg.Selected_ID
            WorkGroup.Messages.Archive(tastr)
            Call Refresh_App()
        End If
    End Sub

    ''' <summary>
    ''' Ten one-second ticks: update results show on the fourth tick, when the count reaches 6, and
    ''' ads return on the tenth.
    ''' </summary>
    Sub Updates_Timer_Start()
        mTimerUpdates = 10
        tmrUpdates.Interval = 1000
        tmrUpdates.Enabled = True
    End Sub
    Sub Updates_Timer_End()
        tmrUpdates.Enabled = False
        Call ibInfoBanner.Show_Ads()
    End Sub

    ''' <summary>
    ''' Runs 59 one-second ticks, then stops and clears AdShown.
    ''' </summary>
    Sub Ads_Timer_Start()
        mAdsTimer = 59
        tmrAds_Control.Interval = 1000
        tmrAds_Control.Enabled = True
    End Sub

    Sub Ads_Timer_Stop()
        tmrAds_Control.Enabled = False
    End Sub

    Private Sub tmrAds_Control_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAds_Control.Tick
        mAdsTimer = mAdsTimer - 1
        If mAdsTimer <= 0 Then
            Call Ads_Timer_Stop()
            AdShown = False
        End If
    End Sub

    Private Sub tmrUpdates_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdates.Tick
        mTimerUpdates = mTimerUpdates - 1
        If mTimerUpdates = 6 Then
            Call ibInfoBanner.Show_UpdateResults()
        End If
        If mTimerUpdates <= 0 Then Call Updates_Timer_End()
    End Sub

    ''' <summary>
    ''' The help file is written from resources to the all-users data folder only when missing, so
    ''' an existing copy is reused.
    ''' </summary>
    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        Dim cPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\help.chm"

        Dim bFileExists As Boolean = My.Computer.FileSystem.FileExists(cPath)

        If bFileExists = False Then
            My.Computer.FileSystem.WriteAllBytes(cPath, My.Resources.help, False)
        End If

        System.Windows.Forms.Help.ShowHelp(Me, cPath)
    End Sub

    ''' <summary>
    ''' Setting the flag makes LoadTM_Users reload the recipient combo during App_Init;
    ''' RestoreDefaults is called right after.
    ''' </summary>
    Private Sub btnRefreshApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshApp.Click
        ARP.pRefreshSendToList = True
        With ibInfoBanner
            .ProgressName = "Refreshing Application"
            .Show_Progress()
            .Step3("Initializing")
            Call Me.App_Init()
            ARP.RestoreDefaults()
            .Step5("Done")
            Call Me.ProgressEnded()
        End With
    End Sub

End Class

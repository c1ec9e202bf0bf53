''' <summary>
''' Lets a user browse messages in a filtered list and save, archive, un-archive or delete the
''' selected one. Init_Form sets the filters, loads the active users into the recipient combo and
''' loads the list once. While it runs, Form_Init is held False so that the CheckedChanged and
''' SelectedIndexChanged events it raises do not reload the list. After set-up, each filter change
''' sets a filter on mlMessages and reloads it, and a row selection copies the record into the text
''' boxes and sets the buttons from its archive status. The action buttons write through
''' WorkGroup.Messages while frmMain is disabled and shows progress, and users whose role is not "1"
''' are locked to one recipient.
''' </summary>
Public Class frmManageMSG

    ''' <summary>
    ''' False while Init_Form runs and True after it ends; the filter handlers check it so that
    ''' setting controls during set-up does not load the list.
    ''' </summary>
    Dim Form_Init As Boolean
    Private Sub frmManageMSG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init_Form()
    End Sub
    Private Sub Init_Form()
        Form_Init = False
        Buttons_EnableAll()
        ' These only set the filters to All, and their buttons with them, because Form_Init is
        ' False. The list is loaded once, further down.
        rbAllMessages.Checked = True
        rbAllUsers.Checked = True
        MessageView_All()
        UserViewAll()
        Cur_UserRole = WorkGroup.Users.Role(Cur_UserID)
        ' Binding the combo and setting its Text both raise SelectedIndexChanged, which
        ' UserViewSelected ignores until Form_Init is True. Setting Text selects the item whose
        ' displayed name matches the current user's name.
        Load_UserList()
        cbxUsers.Text = Cur_UserName

        ' Role "1" keeps the All users choice; any other role sees only the messages for the user
        ' chosen above, and the combo is disabled so it cannot be changed.
        If Cur_UserRole = "1" Then
        Else
            rbAllUsers.Enabled = False
            rbSelectedUser.Enabled = True
            rbSelectedUser.Checked = True
            cbxUsers.Enabled = False
            ' Checking rbSelectedUser above reaches UserViewSelected, which does nothing before
            ' Form_Init is True, so the recipient filter must be set here. SelectedItem is a row
            ' of the bound table, and index 0 is its first column, the id from Load_UserList's
            ' query.
            mlMessages.FilterRecipientView = cbxUsers.SelectedItem(0).ToString
        End If

        mlMessages.MSG_ListView = ucMessageList.eML_View.ML_ManageMsg
        mlMessages.SetUpList()
        dbPager.BindMSG_List(mlMessages)
        ' This is the only load during set-up; every earlier filter change skipped it through
        ' Load_MessageList_Safe.
        Load_MessageList()

        ' Buttons_Process then fills the text boxes from the selected record, or disables every
        ' action button when no ID is selected.
        mlMessages.SelectFirstRecord()
        Buttons_Process()

        Form_Init = True
    End Sub
    Private Sub Load_MessageList()
        mlMessages.LoadList()
    End Sub
    ''' <summary>
    ''' Called by filter handlers, which also fire while Init_Form sets controls; the load is
    ''' skipped until set-up ends.
    ''' </summary>
    Private Sub Load_MessageList_Safe()
        If Form_Init = True Then
            mlMessages.LoadList()
        End If
    End Sub

#Region "Messages View"
    Private Sub rbAllMessages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAllMessages.CheckedChanged
        MessageViewChange()
    End Sub
    Private Sub rbActiveMessages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbActiveMessages.CheckedChanged
        MessageViewChange()
    End Sub
    Private Sub rbArchivedMessages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbArchivedMessages.CheckedChanged
        MessageViewChange()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button losing the check and for the one gaining it, so
    ''' this reads the current Checked states rather than the sender.
    ''' </summary>
    Private Sub MessageViewChange()
        If rbAllMessages.Checked Then
            MessageView_All()
        End If
        If rbActiveMessages.Checked Then
            MessageView_Active()
        End If
        If rbArchivedMessages.Checked Then
            MessageView_Archived()
        End If
    End Sub
    Private Sub MessageView_All()
        mlMessages.FilterMsgView = "0"
        Load_MessageList_Safe()
    End Sub
    Private Sub MessageView_Active()
        mlMessages.FilterMsgView = "1"
        Load_MessageList_Safe()
    End Sub
    Private Sub MessageView_Archived()
        mlMessages.FilterMsgView = "2"
        Load_MessageList_Safe()
    End Sub
#End Region

#Region "User View"
    Private Sub UserViewAll()
        cbxUsers.Enabled = False
        mlMessages.FilterRecipientView = ""
        Load_MessageList_Safe()
    End Sub
    ''' <summary>
    ''' Guarded by Form_Init, so it calls Load_MessageList directly; during set-up the combo and
    ''' radio events that reach it change nothing, not even the combo's Enabled state.
    ''' </summary>
    Private Sub UserViewSelected()
        If Form_Init = True Then
            cbxUsers.Enabled = True
            mlMessages.FilterRecipientView = cbxUsers.SelectedItem(0).ToString
            Load_MessageList()
        End If
    End Sub

#End Region

#Region "Recipiant Controls"

#End Region

#Region "Page Controls"
    Private Sub MSG_Save()

    End Sub
    Private Sub MSG_Archive()

    End Sub
    Private Sub MSG_Delete()

    End Sub
#End Region

#Region "User Role Controls"
    Private Sub rbAllUsers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAllUsers.CheckedChanged
        UserViewChange()
    End Sub
    Private Sub rbSelectedUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSelectedUser.CheckedChanged
        UserViewChange()
    End Sub

    Private Sub UserViewChange()
        If rbAllUsers.Checked Then
            UserViewAll()
        Else
            UserViewSelected()
        End If
    End Sub

    Private Sub cbxUsers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxUsers.SelectedIndexChanged
        UserViewSelected()
    End Sub

    ''' <summary>
    ''' Fills the combo with the users whose status is '1'; the combo shows each name and uses id as
    ''' its value.
    ''' </summary>
    Private Sub Load_UserList()
        Dim Str_Sql As String
        Dim dd As System.Data.DataTable
        dd = New System.Data.DataTable

        Str_Sql = "SELECT id, name FROM users WHERE status = '1'"
        Try
            Dim da As System.Data.OleDb.OleDbDataAdapter
            da = New System.Data.OleDb.OleDbDataAdapter(Str_Sql, WorkGroup.WGD.ConnStr)
            da.Fill(dd)
            cbxUsers.DataSource = dd
            cbxUsers.DisplayMember = "name"
            cbxUsers.ValueMember = "id"
        Catch ex As System.Data.OleDb.OleDbException
            MsgBox(ex.Message)
        End Try

    End Sub

#End Region

#Region "List View Controls"
    ''' <summary>
    ''' Raised by the list when a row is chosen. It loads the record for the selected ID, copies its
    ''' fields into the text boxes and sets the buttons from its archive status, with no check for
    ''' an empty ID.
    ''' </summary>
    Private Sub mlMessages_Select_Row(ByVal sender As Object, ByVal e As System.EventArgs) Handles mlMessages.Select_Row
        Dim msgID As String
        Dim bMsg As cMessage
        Dim mSs As cMessages

        mSs = WorkGroup.Messages
        msgID = mlMessages.Selected_ID
        bMsg = mSs.Get_Record(msgID)
        With bMsg
            txtFirstName.Text = .First_Name
            txtLastName.Text = .Last_Name
            txtPhone.Text = .Phone
            txtCompany.Text = .Company
            txtNotes.Text = .Notes
            Buttons_Process(bMsg)
        End With

        mSs = Nothing
    End Sub

#Region "Button Controls"
    ''' <summary>
    ''' Does the same work as mlMessages_Select_Row for the current selection. When the ID is empty
    ''' it loads no record and disables every action button instead.
    ''' </summary>
    Private Sub Buttons_Process()
        Dim msgID As String
        Dim bMsg As cMessage
        Dim mSs As cMessages

        mSs = WorkGroup.Messages
        msgID = mlMessages.Selected_ID
        If msgID <> "" Then
            bMsg = mSs.Get_Record(msgID)
            mSs.SentCount()
            With bMsg
                txtFirstName.Text = .First_Name
                txtLastName.Text = .Last_Name
                txtPhone.Text = .Phone
                txtCompany.Text = .Company
                txtNotes.Text = .Notes
                Buttons_Process(bMsg)
            End With
        Else
            Buttons_DisableAll()
        End If
        mSs = Nothing
    End Sub
    Public Sub Buttons_DisableAll()
        btnSave.Enabled = False
        btnArchive.Enabled = False
        btnUnArchive.Enabled = False
        btnDelete.Enabled = False
    End Sub
    ''' <summary>
    ''' Init_Form calls this first, so the archive buttons start enabled until a record's status
    ''' changes them.
    ''' </summary>
    Public Sub Buttons_EnableAll()
        btnSave.Enabled = True
        btnArchive.Enabled = True
        btnUnArchive.Enabled = True
        btnDelete.Enabled = True
    End Sub
    ''' <summary>
    ''' A selected record can be saved and deleted. The Archive and Un Archive buttons follow its
    ''' status, and "deleted" leaves both archive buttons as they were.
    ''' </summary>
    Public Sub Buttons_Process(ByRef bMsg As cMessage)
        btnSave.Enabled = True
        btnDelete.Enabled = True
        With bMsg
            ' A status other than "active" or "archived" matches no case that sets the archive
            ' buttons, so they keep the state left by the previous record or by Buttons_EnableAll.
            Select Case .ArchiveStatus
                Case "active"
                    btnArchive.Enabled = True
                    btnUnArchive.Enabled = False
                Case "archived"
                    btnArchive.Enabled = False
                    btnUnArchive.Enabled = True
                Case "deleted"

            End Select
        End With

    End Sub


#End Region

#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs only while WorkGroup is connected. frmMain is disabled and its banner shows progress
    ''' before the write, and frmMain is re-enabled only after the list and the application are
    ''' refreshed.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If WorkGroup.IsConnected Then
            Dim str_id As String
            Dim bMsg As cMessage

            ' A new cMessage is filled from the five text boxes alone and passed to Set_Record
            ' with the selected ID.
            bMsg = New cMessage
            str_id = mlMessages.Selected_ID

            frmMain.AppMode_Disable()
            frmMain.ibInfoBanner.ProgressName = "Saving Message"
            frmMain.ibInfoBanner.Show_Progress()
            frmMain.ibInfoBanner.Step1()

            With bMsg
                .First_Name = txtFirstName.Text
                .Last_Name = txtLastName.Text
                .Phone = txtPhone.Text
                .Company = txtCompany.Text
                .Notes = txtNotes.Text
            End With

            frmMain.ibInfoBanner.Step3()

            WorkGroup.Messages.Set_Record(str_id, bMsg)

            Load_MessageList()
            frmMain.ibInfoBanner.Step3("Updating Database")
            frmMain.Refresh_App()

            frmMain.ibInfoBanner.Step5("Done")
            frmMain.ProgressEnded()
            frmMain.AppMode_Enable()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same progress and refresh sequence as saving, but passes the selected ID to
    ''' Archive. Only the list is reloaded; the buttons are not set again here.
    ''' </summary>
    Private Sub btnArchive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArchive.Click
        If WorkGroup.IsConnected Then
            Dim str_id As String

            str_id = mlMessages.Selected_ID

            frmMain.AppMode_Disable()

            frmMain.ibInfoBanner.ProgressName = "Archiving Message"
            frmMain.ibInfoBanner.Show_Progress()
            frmMain.ibInfoBanner.Step1()

            frmMain.ibInfoBanner.Step3()

            WorkGroup.Messages.Archive(str_id)

            Load_MessageList()
            frmMain.ibInfoBanner.Step3("Updating Database")
            frmMain.Refresh_App()

            frmMain.ibInfoBanner.Step5("Done")
            frmMain.ProgressEnded()
            frmMain.AppMode_Enable()
        End If
    End Sub
    ''' <summary>
    ''' Mirrors btnArchive_Click, with UnArchive in place of Archive.
    ''' </summary>
    Private Sub btnUnArchive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnArchive.Click
        If WorkGroup.IsConnected Then
            Dim str_id As String

            str_id = mlMessages.Selected_ID

            frmMain.AppMode_Disable()

            frmMain.ibInfoBanner.ProgressName = "UnArchiving Message"
            frmMain.ibInfoBanner.Show_Progress()
            frmMain.ibInfoBanner.Step1()

            frmMain.ibInfoBanner.Step3()

            WorkGroup.Messages.UnArchive(str_id)
            Load_MessageList()
            frmMain.ibInfoBanner.Step3("Updating Database")
            frmMain.Refresh_App()

            frmMain.ibInfoBanner.Step5("Done")
            frmMain.ProgressEnded()
            frmMain.AppMode_Enable()
        End If
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If WorkGroup.IsConnected Then
            Dim bResp As MsgBoxResult
            ' Answering No leaves the record, the list and frmMain untouched.
            bResp = MsgBox("Are you sure you want to delete this message?", MsgBoxStyle.YesNo, "Delete Message")
            If bResp = MsgBoxResult.Yes Then
                Dim str_id As String

                str_id = mlMessages.Selected_ID

                frmMain.AppMode_Disable()

                frmMain.ibInfoBanner.ProgressName = "Deleteing Message"
                frmMain.ibInfoBanner.Show_Progress()
                frmMain.ibInfoBanner.Step1()

                frmMain.ibInfoBanner.Step3()

                WorkGroup.Messages.Delete(str_id)

                frmMain.ibInfoBanner.Step3("Updating Database")
                ' The whole form is set up again instead of only reloading the list. The filters
                ' go back to All, the user list is reloaded and the first record is selected.
                Init_Form()
                frmMain.Refresh_App()

                frmMain.ibInfoBanner.Step5("Done")
                frmMain.ProgressEnded()
                frmMain.AppMode_Enable()
                ' Runs once frmMain is re-enabled, setting the buttons again from whatever record
                ' is now selected.
                Buttons_Process()
            End If
        End If
    End Sub


End Class

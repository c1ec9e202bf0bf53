Public Class frmSendTo

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' With no one to send to, the dialog stays open and nothing is sent or deleted.
        If cbxSendTo.SelectedItem Is Nothing Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Hidden first because the dialog is TopMost and would sit over the progress banner.
        Me.Hide()

        ' Column 0 of the selected row is id because the query selects id first, so keep that
        ' column order.
        Dim NewUserID As String = cbxSendTo.SelectedItem(0)

        '-show app init banner info window
        frmMain.AppMode_Disable()
        frmMain.ibInfoBanner.ProgressName = "Sending Message"
        frmMain.ibInfoBanner.Show_Progress()
        frmMain.ibInfoBanner.Step1("Converting Message")

        '-delete old message if checked
        If Me.rbChange.Checked = True Then
            ' Changing the recipient deletes the original before the new message is sent.
            WorkGroup.Messages.Delete(Sel_MessageID)
        End If

        '-send forward message
        MSG_Send(txtSM_FirstName.Text, txtSM_LastName.Text, txtSM_Phone.Text, txtSM_Company.Text, txtSM_Notes.Text, Cur_UserID, NewUserID)

        '-refresh the list
        frmMain.ibInfoBanner.Step4("Refreshing App")
        frmMain.Refresh_App()

        frmMain.ibInfoBanner.Step5("Done")
        frmMain.ProgressEnded()
        frmMain.AppMode_Enable()

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmSendTo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '-get selected message
        With Sel_Message
            txtSM_FirstName.Text = .First_Name
            txtSM_LastName.Text = .Last_Name
            txtSM_Phone.Text = .Phone
            txtSM_Company.Text = .Company
            txtSM_Notes.Text = .Notes

            '-set the choice if sent to
            If .Date_Read = "" Then
                rbChange.Enabled = True
                rbChange.Checked = True
            Else
                rbChange.Enabled = False
                rbForward.Checked = True
            End If

            '-if called from message form then disable change for sure
            If MyMsg_SendTo = True Then
                rbChange.Enabled = False
                rbForward.Checked = True
                ' The flag is cleared so a later open from elsewhere allows changing the recipient
                ' again.
                MyMsg_SendTo = False
            End If
        End With

        'load user list
        Load_UserList()

    End Sub

#Region " Load UserList "

    Private Sub Load_UserList()
        Dim oleTB_User As New DataTable()
        Dim oleDA_User As OleDb.OleDbDataAdapter
        Dim sSQL As String

        'generate query
        sSQL = "SELECT id, name " & _
            "FROM users WHERE id <> ? " & _
            "AND status = '1'"

        Try

            '-create connection and open
            oleDA_User = New OleDb.OleDbDataAdapter(sSQL, WorkGroup.WGD.ConnStr)
            ' OleDb fills ? placeholders by position, not name, so this value drives the filter
            ' that leaves the current user out.
            oleDA_User.SelectCommand.Parameters.AddWithValue("@id", Cur_UserID)

            '-load users
            oleDA_User.Fill(oleTB_User)

            '-set data to combobox
            cbxSendTo.DataSource = oleTB_User
            cbxSendTo.DisplayMember = "name"
            cbxSendTo.ValueMember = "id"

        Catch exOLE As OleDb.OleDbException
            MsgBox(exOLE.Message)
        End Try
    End Sub
#End Region


End Class

''' <summary>
''' What a user does in the program, step by step, through its own forms.
''' </summary>
Friend Module Steps
    ''' <summary>
    ''' Adds a user through File > Join > Work Group; the program is then logged in as that user.
    ''' </summary>
    Public Sub JoinWorkgroup(ByVal strPath As String, ByVal strUser As String, ByVal strPassword As String)
        Main.mnuFileJoinWorkGroup.PerformClick()
        With Forms.frmJoinWG
            .ofdBrowse.FileName = strPath
            .btnBrowse.PerformClick()
            .txtUserName.Text = strUser
            .txtPassword.Text = strPassword
            .OK_Button.PerformClick()
        End With
    End Sub

    ''' <summary>
    ''' Logs in as another user from the Manage Users tab.
    ''' </summary>
    Public Sub LoginAs(ByVal strUser As String, ByVal strPassword As String)
        Main.tcMain.SelectedTab = Main.tpManageUsers
        Main.lstMU_Users.SelectedIndex = Main.lstMU_Users.FindStringExact(strUser)
        Main.txtMU_Password.Text = strPassword
        Main.btnMU_Login.PerformClick()
    End Sub

    ''' <summary>
    ''' Fills the Take Message tab for a recipient, as a user types it.
    ''' </summary>
    Public Sub TakeMessage(ByVal strTo As String, ByVal strFirst As String, ByVal strLast As String, ByVal strPhone As String, ByVal strCompany As String, ByVal strNotes As String)
        Main.tcMain.SelectedTab = Main.tpTakeMessage
        Main.cbxTM_Users.SelectedIndex = Main.cbxTM_Users.FindStringExact(strTo)
        Main.txtTM_FirstName.Text = strFirst
        Main.txtTM_LastName.Text = strLast
        Main.txtTM_Phone.Text = strPhone
        Main.txtTM_Company.Text = strCompany
        Main.txtTM_Notes.Text = strNotes
    End Sub

    ''' <summary>
    ''' The rows that a message list shows in one column.
    ''' </summary>
    Public Function Cells(ByVal mlList As ucMessageList, ByVal strColumn As String) As String()
        Return mlList.dgvMain.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(strColumn).Value)).ToArray()
    End Function
End Module

Friend Module Scenes
    ''' <summary>
    ''' A workgroup of alice (its administrator, 0000000001) and bob (0000000002), in which bob has
    ''' sent alice one message. A user named in strAlsoJoins (password "pw3") joins before bob and
    ''' takes 0000000002, bob then 0000000003. The program is left logged in as bob.
    ''' </summary>
    Public Function BobHasWrittenToAlice(ByVal strName As String, Optional ByVal strAlsoJoins As String = "") As String
        Dim strPath As String = NewWorkgroup(strName, "alice", "pw1")
        If strAlsoJoins <> "" Then JoinWorkgroup(strPath, strAlsoJoins, "pw3")
        JoinWorkgroup(strPath, "bob", "pw2")
        TakeMessage("alice", "Carol", "Caller", "555-0100", "Widgets", "Call back")
        Main.btnTM_Send.PerformClick()
        Return strPath
    End Function
End Module

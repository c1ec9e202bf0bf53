''' <summary>
''' Drives the main form and the user dialogs by setting control values and clicking buttons, and
''' then checks the WorkGroup tables, the saved connection and the texts gathered in Boxes. Each
''' test calls ThreeUsers first, so it starts with alice as Super Administrator (ID 0000000001), bob
''' as Regular User (0000000002) and carol as Administrator (0000000003), with alice logged in.
''' SelectUser must run before reading the Manage Users labels and buttons, because those reflect
''' the selected list entry.
''' </summary>
Public Class UserTests
    Private Shared Sub SelectUser(ByVal strUser As String)
        Main.tcMain.SelectedTab = Main.tpManageUsers
        ' FindStringExact returns -1 for an unknown name, which leaves no user selected rather
        ' than failing.
        Main.lstMU_Users.SelectedIndex = Main.lstMU_Users.FindStringExact(strUser)
    End Sub

    Private Shared Function Listed(ByVal lstUsers As ListControl) As String()
        ' Reads names from the bound DataTable rather than the displayed items and sorts them, so
        ' assertions do not depend on list order; a source that is not a DataTable makes CType
        ' throw.
        Return CType(lstUsers.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("name"))).OrderBy(Function(s) s).ToArray()
    End Function

    ''' <summary>
    ''' alice creates the workgroup, bob joins it, and alice adds carol as an Administrator through
    ''' Users > Add. The program is left logged in as alice.
    ''' </summary>
    Private Shared Function ThreeUsers(ByVal strName As String) As String
        Dim strPath As String = NewWorkgroup(strName, "alice", "pw1")
        JoinWorkgroup(strPath, "bob", "pw2")
        LoginAs("alice", "pw1")
        ' Switches to the Manage Users tab before the menu click.
        SelectUser("bob")
        Main.mnuUsersAdd.PerformClick()
        With Forms.frmAddUser
            .txtUserName.Text = "carol"
            .txtPassword.Text = "pw3"
            .cbxType.Text = "Administrator"
            .btnOK.PerformClick()
        End With
        Return strPath
    End Function

    <Fact>
    Public Sub Add_AddsTheUserAndTheirComputer()
        Ui.Run(Sub()
                   ThreeUsers("Add")
                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
                   Assert.Equal({"alice", "bob", "carol"}, Listed(Main.lstMU_Users))
                   ' alice is missing because the logged-in user is left out of this list; after
                   ' bob logs in, the same list holds alice and carol.
                   Assert.Equal({"bob", "carol"}, Listed(Main.cbxTM_Users))
                   ' Administrator is stored as role "1", the same value the Super Administrator
                   ' has.
                   Assert.Equal("1", WorkGroup.Users.Role("0000000003"))
                   Assert.Equal("1", WorkGroup.Users.Status("0000000003"))
                   Assert.Equal(3, WorkGroup.Computers.WGD.Count)
                   ' Adding a user also adds a computer, which is the third computer, and carol's
                   ' computer ID equals her user ID.
                   Assert.Equal("0000000003", WorkGroup.Users.Computer_ID("0000000003"))

                   ' Boxes is empty here, so the single entry checked below comes only from this
                   ' failed add.
                   Main.mnuUsersAdd.PerformClick()
                   Forms.frmAddUser.txtUserName.Text = "dan"
                   Forms.frmAddUser.btnOK.PerformClick()
                   Assert.Equal({"The 'Password' Text Box field can not be empty." & vbCr}, Boxes.ToArray())
                   Assert.True(Forms.frmAddUser.Visible)
                   ' The rejected add leaves the dialog open and writes no user.
                   Assert.Equal(3, WorkGroup.Users.WGD.Count)
                   Forms.frmAddUser.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Tab_ShowsEachTypeAndOffersWhatTheRoleAllows()
        Ui.Run(Sub()
                   ThreeUsers("Types")
                   SelectUser("alice")
                   Assert.Equal("Type: Super Administrator", Main.lblMU_UserType.Text)
                   ' alice is the current user, so logging in as her is disabled, and the Super
                   ' Administrator cannot be deleted.
                   Assert.False(Main.btnMU_Login.Enabled)
                   Assert.True(Main.btnMU_EditUser.Enabled)
                   Assert.False(Main.btnMU_DeleteUser.Enabled)
                   SelectUser("carol")
                   Assert.Equal("Type: Administrator", Main.lblMU_UserType.Text)
                   Assert.True(Main.btnMU_Login.Enabled)
                   Assert.True(Main.btnMU_DeleteUser.Enabled)
                   Assert.True(Main.btnMU_AddUser.Enabled)
                   SelectUser("bob")
                   Assert.Equal("Type: Regular User", Main.lblMU_UserType.Text)

                   ' As a Regular User, bob may still log in as others but may not edit, delete or
                   ' add users.
                   LoginAs("bob", "pw2")
                   SelectUser("carol")
                   Assert.True(Main.btnMU_Login.Enabled)
                   Assert.False(Main.btnMU_EditUser.Enabled)
                   Assert.False(Main.btnMU_DeleteUser.Enabled)
                   Assert.False(Main.btnMU_AddUser.Enabled)
                   ' An Administrator may add users but still may not delete the Super
                   ' Administrator.
                   LoginAs("carol", "pw3")
                   SelectUser("alice")
                   Assert.False(Main.btnMU_DeleteUser.Enabled)
                   Assert.True(Main.btnMU_AddUser.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Login_WithAWrongPasswordChangesNothing()
        Ui.Run(Sub()
                   ThreeUsers("Login")
                   LoginAs("bob", "wrong")
                   Assert.Equal({"Invalid Password"}, Boxes.ToArray())
                   ' A rejected login leaves both the session and the saved connection unchanged;
                   ' Load re-reads what was saved.
                   Assert.Equal("alice", Cur_UserName)
                   WG_Connect.Load()
                   Assert.Equal("alice", WG_Connect.User_Name)

                   LoginAs("bob", "pw2")
                   Assert.Equal("bob", Cur_UserName)
                   ' The status label shows the user name, then "of", then the workgroup name.
                   Assert.Equal("bob of Login", Main.lblStat1.Text)
                   Assert.Equal({"alice", "carol"}, Listed(Main.cbxTM_Users))
                   WG_Connect.Load()
                   Assert.Equal("bob", WG_Connect.User_Name)
                   Assert.Equal("pw2", WG_Connect.User_Password)
               End Sub)
    End Sub

    <Fact>
    Public Sub Edit_RenamesAndChangesTheTypeOfAnotherUser()
        Ui.Run(Sub()
                   ThreeUsers("Edit")
                   SelectUser("bob")
                   Main.btnMU_EditUser.PerformClick()
                   With Forms.frmEditUser
                       ' For another user the type can be changed, and the password button offers
                       ' Reset instead of Change.
                       Assert.True(.cbxType.Enabled)
                       Assert.Equal("Reset", .btnChangePW.Text)
                       .txtUserName.Text = "robert"
                       .cbxType.Text = "Administrator"
                       .OK_Button.PerformClick()
                   End With
                   Assert.Equal("robert", WorkGroup.Users.Name("0000000002"))
                   Assert.Equal("1", WorkGroup.Users.Role("0000000002"))

                   SelectUser("alice")
                   Main.btnMU_EditUser.PerformClick()
                   With Forms.frmEditUser
                       ' The Super Administrator's type is locked, so only the name changes and
                       ' the role stays "1".
                       Assert.False(.cbxType.Enabled)
                       Assert.Equal("Super Administrator", .cbxType.Text)
                       .txtUserName.Text = "alicia"
                       .OK_Button.PerformClick()
                   End With
                   Assert.Equal("alicia", WorkGroup.Users.Name("0000000001"))
                   Assert.Equal("1", WorkGroup.Users.Role("0000000001"))
                   ' alice is logged in, so renaming her also rewrites the saved user name.
                   WG_Connect.Load()
                   Assert.Equal("alicia", WG_Connect.User_Name)
                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
               End Sub)
    End Sub

    <Fact>
    Public Sub ChangePassword_ChecksTheOldOneAndResetDoesNot()
        Ui.Run(Sub()
                   ThreeUsers("Password")
                   LoginAs("bob", "pw2")
                   SelectUser("bob")
                   Main.btnMU_EditUser.PerformClick()
                   ' Editing one's own user shows Change, which opens frmChangePassword and asks
                   ' for the old password.
                   Assert.Equal("Change", Forms.frmEditUser.btnChangePW.Text)
                   Forms.frmEditUser.btnChangePW.PerformClick()
                   With Forms.frmChangePassword
                       .txtNewPW.Text = "pw2b"
                       .OK_Button.PerformClick()
                       Assert.Equal({"The 'Old Password' Text Box field can not be empty." & vbCr}, Boxes.ToArray())
                       .txtOldPW.Text = "wrong"
                       .OK_Button.PerformClick()
                       ' The wrong old password adds a second entry, and the stored password stays
                       ' pw2.
                       Assert.Equal("The 'Password' does not match what's on file." & vbCr, Boxes(1))
                       Assert.Equal("pw2", WorkGroup.Users.PW("0000000002"))
                       .txtOldPW.Text = "pw2"
                       .OK_Button.PerformClick()
                   End With
                   ' The correct old password adds no entry, so the count stays at the two from
                   ' the failed tries.
                   Assert.Equal(2, Boxes.Count)
                   Assert.Equal("pw2b", WorkGroup.Users.PW("0000000002"))
                   WG_Connect.Load()
                   Assert.Equal("pw2b", WG_Connect.User_Password)
                   Forms.frmEditUser.Close()

                   ' An Administrator resets another user's password from txtPassword on the edit
                   ' form, with no old password asked.
                   LoginAs("alice", "pw1")
                   SelectUser("bob")
                   Main.btnMU_EditUser.PerformClick()
                   With Forms.frmEditUser
                       .txtPassword.Text = "pw2c"
                       .btnChangePW.PerformClick()
                       .Close()
                   End With
                   Assert.Equal("pw2c", WorkGroup.Users.PW("0000000002"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Delete_RemovesAUserWithoutMessagesAndHidesOneWithMessages()
        Ui.Run(Sub()
                   ThreeUsers("Delete")
                   ' Gives bob a message, so bob and carol differ only in having messages.
                   TakeMessage("bob", "Carol", "Caller", "555-0100", "Widgets", "Call back")
                   Main.btnTM_Send.PerformClick()

                   SelectUser("carol")
                   Main.btnMU_DeleteUser.PerformClick()
                   Forms.frmDeleteUser.OK_Button.PerformClick()
                   SelectUser("bob")
                   Main.btnMU_DeleteUser.PerformClick()
                   Forms.frmDeleteUser.OK_Button.PerformClick()

                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
                   ' carol has no messages, so her record is removed; bob has one, so his record
                   ' stays with Status "0", leaving two users.
                   Assert.Equal(2, WorkGroup.Users.WGD.Count)
                   Assert.Equal("0", WorkGroup.Users.Status("0000000002"))
                   Assert.Equal({"alice"}, Listed(Main.lstMU_Users))
                   ' alice is the only listed user and is the current one, so the message
                   ' recipient list is empty.
                   Assert.Empty(Listed(Main.cbxTM_Users))
                   ' The message still points at bob's ID, which still resolves to his name.
                   Assert.Equal("bob", WorkGroup.Users.Name(WorkGroup.Messages.Receiver_ID("0000000001")))
               End Sub)
    End Sub
End Class

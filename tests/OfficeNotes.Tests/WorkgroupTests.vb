''' <summary>
''' Creates workgroups through frmNewWG and checks the file, the WorkGroup tables, the logged-in
''' user and the saved connection. The tests cover a new workgroup, a new workgroup at the path of
''' an existing one, and a form submitted with empty fields.
''' </summary>
Public Class WorkgroupTests
    <Fact>
    Public Sub NewWorkgroup_WritesTheFileAndLogsInItsAdministrator()
        Ui.Run(Sub()
                   Dim strPath As String = NewWorkgroup("Acme", "alice", "pw1")

                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
                   ' Backslashes in the returned path are turned into forward slashes before
                   ' checking that the file exists.
                   Assert.True(IO.File.Exists(strPath.Replace("\", "/")))
                   Assert.Equal("Acme", WorkGroup.Info.Workgroup_Name)
                   Assert.Equal("0000000001", WorkGroup.Info.Admin_ID)
                   Assert.Equal("1", WorkGroup.Users.Role("0000000001"))
                   Assert.Equal("0000000001", Cur_UserID)
                   Assert.True(Main.tcMain.Enabled)
                   Assert.True(Main.mnuUsers.Enabled)
                   WG_Connect.Load()
                   Assert.Equal("alice", WG_Connect.User_Name)
                   Assert.Equal(strPath, WG_Connect.FilePath)
               End Sub)
    End Sub

    <Fact>
    Public Sub NewWorkgroup_WhereOneIsAlreadyKeepsItsUsersAndMessages()
        Ui.Run(Sub()
                   Dim strPath As String = BobHasWrittenToAlice("Twice")
                   Main.mnuFileNewWorkGroup.PerformClick()
                   With Forms.frmNewWG
                       .txtName.Text = "Twice"
                       ' Removes the trailing \Twice\Twice.wgd to get the parent folder; Browse
                       ' then builds folder\Twice\Twice.wgd from the folder and txtName, which
                       ' must equal strPath.
                       .fbdFilePath.SelectedPath = strPath.Substring(0, strPath.Length - "\Twice\Twice.wgd".Length)
                       .btnBrowse.PerformClick()
                       Assert.Equal(strPath, .txtFilePath.Text)
                       .txtUserName.Text = "carol"
                       .txtPassword.Text = "pw4"
                       .btnOK.PerformClick()
                   End With

                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
                   ' The earlier message and bob's record survive, so the existing file was kept
                   ' and not overwritten.
                   Assert.Equal("Carol", WorkGroup.Messages.First_Name("0000000001"))
                   Assert.Equal("bob", WorkGroup.Users.Name("0000000002"))
               End Sub)
    End Sub

    <Fact>
    Public Sub NewWorkgroup_ReportsEmptyFieldsAndCreatesNothing()
        Ui.Run(Sub()
                   Dim strBefore As String = WG_Connect.FilePath
                   Main.mnuFileNewWorkGroup.PerformClick()
                   With Forms.frmNewWG
                       .txtName.Text = "Empty"
                       .btnOK.PerformClick()
                       Assert.True(.Visible)
                       .Close()
                   End With

                   ' All empty-field errors arrive together in one box; Name is filled, so it is
                   ' not reported.
                   Assert.Equal(1, Boxes.Count)
                   Assert.Contains("The 'File Path' Text Box field can not be empty.", Boxes(0))
                   Assert.Contains("The 'User Name' Text Box field can not be empty.", Boxes(0))
                   Assert.Contains("The 'Password' Text Box field can not be empty.", Boxes(0))
                   Assert.DoesNotContain("'Name'", Boxes(0))
                   ' Nothing is created, and the saved connection still holds the earlier path.
                   Assert.Equal(strBefore, WG_Connect.FilePath)
               End Sub)
    End Sub
End Class

''' <summary>
''' Tests joining a workgroup through frmJoinWG and logging in through frmLoadWG or at start-up
''' through Main.App_Load. A join must add the user, log them in and store the login and path in
''' WG_Connect. A wrong password leaves frmLoadWG open, and a failing stored login at start-up opens
''' it. When the stored workgroup file is missing, start-up waits on tmrInitApp and logs in on the
''' first tick after the file appears.
''' </summary>
Public Class JoinLoadTests
    <Fact>
    Public Sub Join_AddsTheUserAndLogsThemIn()
        Ui.Run(Sub()
                   Dim strPath As String = NewWorkgroup("Join", "alice", "pw1")
                   Main.mnuFileJoinWorkGroup.PerformClick()
                   With Forms.frmJoinWG
                       .ofdBrowse.FileName = strPath
                       ' The browse button works from the path already set in ofdBrowse.FileName
                       ' and fills in the workgroup's name.
                       .btnBrowse.PerformClick()
                       Assert.Equal("Join", .txtName.Text)
                       .txtUserName.Text = "bob"
                       .txtPassword.Text = "pw2"
                       .OK_Button.PerformClick()
                   End With

                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
                   Assert.Equal("bob", Cur_UserName)
                   Assert.Equal("1", WorkGroup.Users.Status(Cur_UserID))
                   ' Reloading WG_Connect from its store shows that the join saved bob and the
                   ' file path, not only the current session.
                   WG_Connect.Load()
                   Assert.Equal("bob", WG_Connect.User_Name)
                   Assert.Equal(strPath, WG_Connect.FilePath)
               End Sub)
    End Sub
End Class

''' <summary>
''' Start-up tests change the stored login or clear the current user before App_Load, so the asserts
''' show what App_Load itself did.
''' </summary>
Public Class LoadStartTests
    <Fact>
    Public Sub Load_RefusesAWrongPasswordAndLogsInWithTheRightOne()
        Ui.Run(Sub()
                   Dim strPath As String = NewWorkgroup("Load", "alice", "pw1")
                   Main.mnuFileLoadWorkGroup.PerformClick()
                   With Forms.frmLoadWG
                       .ofdBrowse.FileName = strPath
                       .btnBrowse.PerformClick()
                       Assert.Equal("Load", .txtName.Text)
                       .cbxTM_Users.Text = "alice"
                       .txtPassword.Text = "wrong"
                       .OK_Button.PerformClick()
                       Assert.Equal({"Invalid Password"}, Boxes.ToArray())
                       ' After a wrong password there is just the one message box, and the form
                       ' stays open for another try.
                       Assert.True(.Visible)

                       .txtPassword.Text = "pw1"
                       .OK_Button.PerformClick()
                   End With
                   Assert.Equal(1, Boxes.Count)
                   Assert.Equal("alice", Cur_UserName)
                   ' alice, who made the workgroup, has the first user ID.
                   Assert.Equal("0000000001", Cur_UserID)
               End Sub)
    End Sub

    <Fact>
    Public Sub Start_LogsInWithTheStoredUser()
        Ui.Run(Sub()
                   NewWorkgroup("Start", "alice", "pw1")
                   Cur_UserName = ""
                   Cur_UserID = ""

                   Main.App_Load()

                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
                   Assert.Equal("alice", Cur_UserName)
                   Assert.Equal("0000000001", Cur_UserID)
                   Assert.StartsWith("Database[ Connected ]", Main.statPanel1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Start_WithAFailingStoredLoginOffersLoad()
        Ui.Run(Sub()
                   NewWorkgroup("Failing", "alice", "pw1")
                   ' Storing a different password makes the stored login fail, as it would if the
                   ' password had changed on another computer.
                   WG_Connect.User_Password = "changed elsewhere"
                   WG_Connect.Save()

                   Main.App_Load()

                   Assert.Equal({"Invalid Password"}, Boxes.ToArray())
                   Assert.False(Main.tcMain.Enabled)
                   Assert.True(Forms.frmLoadWG.Visible)
                   Assert.StartsWith("Login Failed", Forms.frmLoadWG.Text)
                   Forms.frmLoadWG.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Start_RetriesUntilTheWorkgroupFileIsReachable()
        Ui.Run(Sub()
                   Dim strPath As String = NewWorkgroup("Later", "alice", "pw1")
                   Dim strLater As String = IO.Path.Combine(TempDir, Guid.NewGuid().ToString("N"), "Later.wgd")
                   WG_Connect.FilePath = strLater
                   WG_Connect.Save()
                   Cur_UserName = ""
                   ' The folder is there, the file is not.
                   IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strLater))
                   ' The connection check must fail here, or App_Load would log in at once and the
                   ' retry path would go untested.
                   Assert.False(New cDataConnection(strLater).IsConnected())

                   Main.App_Load()
                   Assert.Equal("Trying To Connect: Please Wait... ", Main.statPanel1.Text)
                   Assert.True(Main.tmrInitApp.Enabled)
                   Assert.Empty(Boxes)

                   IO.File.Copy(strPath.Replace("\", "/"), strLater)
                   Assert.True(New cDataConnection(strLater).IsConnected())
                   ' One timer tick is enough once the file is reachable: it stops the timer, logs
                   ' in and moves WorkGroup.WGD to the new path.
                   Tick(Main, "tmrInitApp_Tick")

                   Assert.False(Main.tmrInitApp.Enabled)
                   Assert.Equal("alice", Cur_UserName)
                   Assert.Equal(strLater, WorkGroup.WGD.FilePath)
               End Sub)
    End Sub
End Class

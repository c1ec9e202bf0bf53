Public Class WorkgroupTests
    <Fact>
    Public Sub NewWorkgroup_WritesTheFileAndLogsInItsAdministrator()
        Ui.Run(Sub()
                   Dim strPath As String = NewWorkgroup("Acme", "alice", "pw1")

                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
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
End Class

''' <summary>
''' Checks that the sent and received lists page their rows newest first, ten per page by default.
''' Twenty-five messages are written straight into the workgroup and the Refresh button reloads the
''' forms. Picking a rows-per-page value rebuilds the page list. Archived messages are left out of
''' the received list's pages.
''' </summary>
Public Class PagingTests
    ''' <summary>
    ''' bob sends alice 25 messages, M01 the oldest and M25 the newest, and the program reloads.
    ''' </summary>
    Private Shared Sub TwentyFiveMessages(ByVal strName As String)
        Dim strPath As String = NewWorkgroup(strName, "alice", "pw1")
        JoinWorkgroup(strPath, "bob", "pw2")
        For intMsg As Integer = 1 To 25
            ' Each message is one minute later than the one before, so newest first is M25 down to
            ' M01; the name doubles as the first name shown in the lists.
            WorkGroup.Messages.Add("M" & intMsg.ToString("00"), "Caller", "555-0100", "Widgets", "", _
                                   New Date(2026, 1, 1).AddMinutes(intMsg).ToString, "0000000002", "0000000001")
        Next
        Main.btnRefreshApp.PerformClick()
    End Sub

    Private Shared Function Names(ByVal intFirst As Integer, ByVal intLast As Integer) As String()
        ' Names(25, 16) takes Range(16, 10), which is 16 to 25, and reverses it to M25, M24 … M16;
        ' intFirst must not be below intLast.
        Return Enumerable.Range(intLast, intFirst - intLast + 1).Reverse().Select(Function(i) "M" & i.ToString("00")).ToArray()
    End Function

    <Fact>
    Public Sub SentList_PagesTwentyFiveAsTenTenFiveNewestFirst()
        Ui.Run(Sub()
                   TwentyFiveMessages("Pages")
                   Main.tcMain.SelectedTab = Main.tpSentMessages
                   Dim pager As ucDBPager = Main.dbPager_SentMSG
                   ' 25 rows at 10 per page make three pages of 10, 10 and 5.
                   Assert.Equal({"1", "2", "3"}, pager.cbxPages.Items.Cast(Of String)().ToArray())
                   Assert.Equal(Names(25, 16), Cells(Main.mlSentMsg, "first_name"))

                   pager.cbxPages.SelectedIndex = 1
                   Assert.Equal(Names(15, 6), Cells(Main.mlSentMsg, "first_name"))
                   pager.cbxPages.SelectedIndex = 2
                   Assert.Equal(Names(5, 1), Cells(Main.mlSentMsg, "first_name"))

                   ' At 20 per page there are two pages, the second holding the last five.
                   pager.cbxRPP.SelectedIndex = pager.cbxRPP.FindStringExact("20")
                   Assert.Equal({"1", "2"}, pager.cbxPages.Items.Cast(Of String)().ToArray())
                   Assert.Equal(Names(25, 6), Cells(Main.mlSentMsg, "first_name"))
                   pager.cbxPages.SelectedIndex = 1
                   Assert.Equal(Names(5, 1), Cells(Main.mlSentMsg, "first_name"))
                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
               End Sub)
    End Sub

    <Fact>
    Public Sub MyList_PagesOnlyTheActiveMessages()
        Ui.Run(Sub()
                   TwentyFiveMessages("ActivePages")
                   For intMsg As Integer = 1 To 5
                       ' Message IDs follow the order of insertion, so these are M01 to M05,
                       ' leaving 20 active messages and two pages.
                       WorkGroup.Messages.Archive(intMsg.ToString("0000000000"))
                   Next
                   LoginAs("alice", "pw1")
                   Main.tcMain.SelectedTab = Main.tpMyMessages
                   Dim pager As ucDBPager = Main.dbPager_MyMsg
                   Assert.Equal({"1", "2"}, pager.cbxPages.Items.Cast(Of String)().ToArray())
                   pager.cbxPages.SelectedIndex = 1
                   Assert.Equal(10, Cells(Main.mlMyMsg, "status").Length)
                   ' Page two of M25…M06 starts with M15.
                   Assert.Equal("M15", WorkGroup.Messages.First_Name(Main.mlMyMsg.dgvMain.Rows(0).Cells("id").Value.ToString()))
               End Sub)
    End Sub
End Class

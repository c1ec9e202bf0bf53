''' <summary>
''' Checks reading and removing received messages. BobHasWrittenToAlice leaves one message,
''' 0000000001, from bob to alice. Reading it sets its read date, clears alice's new-message flag
''' and raises a confirmation flag for bob. Bob's next main-timer tick turns that flag into a reload
''' of his sent list. Some steps act as another computer, writing to the workgroup directly or
''' through a second cWorkGroup on the same file.
''' </summary>
Public Class ReadTests
    <Fact>
    Public Sub Read_ShowsTheMessageAndConfirmsToTheSender()
        Ui.Run(Sub()
                   BobHasWrittenToAlice("Read")
                   LoginAs("alice", "pw1")
                   Main.tcMain.SelectedTab = Main.tpMyMessages
                   ' The message's contents stay masked, and Remove stays off, until it is read.
                   Assert.True(Main.mvMyMsg.pnlMask.Visible)
                   Assert.True(Main.mvMyMsg.btnRead.Enabled)
                   Assert.False(Main.btnMyMSG_Remove.Enabled)

                   Main.mvMyMsg.btnRead.PerformClick()

                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
                   Assert.False(Main.mvMyMsg.pnlMask.Visible)
                   Assert.Equal("Carol", Main.mvMyMsg.txtFirstName.Text)
                   Assert.Equal("Call back", Main.mvMyMsg.txtNotes.Text)
                   Assert.NotEqual("", WorkGroup.Messages.Date_Read("0000000001"))
                   Assert.False(Alerts.New_MSG("0000000001"))
                   ' The confirmation flag is raised for the sender, bob, 0000000002.
                   Assert.True(Alerts.New_CFN("0000000002"))
                   Assert.Equal({"read"}, Cells(Main.mlMyMsg, "status"))
                   Assert.Equal({"Carol"}, Cells(Main.mlMyMsg, "first_name"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Confirmation_ReloadsTheSentListOnTheSendersNextTick()
        Ui.Run(Sub()
                   BobHasWrittenToAlice("Confirm")
                   Assert.Equal({"No"}, Cells(Main.mlSentMsg, "read"))
                   ' alice reads it on her computer.
                   WorkGroup.Messages.Date_Read("0000000001") = Date.Now
                   Alerts.Send_CFN("0000000002")

                   Tick(Main, "tmrMain_Tick")

                   Assert.Equal({"Yes"}, Cells(Main.mlSentMsg, "read"))
                   ' The same tick that reloads the sent list also clears bob's confirmation flag.
                   Assert.False(Alerts.New_CFN("0000000002"))
                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
               End Sub)
    End Sub

    <Fact>
    Public Sub Alert_IsHeldBackAMinuteAfterARead()
        Ui.Run(Sub()
                   BobHasWrittenToAlice("Delay")
                   ' A second, unread message keeps alice's new-message flag raised after she
                   ' reads the first.
                   TakeMessage("alice", "Dan", "Dialer", "555-0101", "Gadgets", "Urgent")
                   Main.btnTM_Send.PerformClick()
                   LoginAs("alice", "pw1")
                   Main.tcMain.SelectedTab = Main.tpMyMessages
                   Main.mvMyMsg.btnRead.PerformClick()
                   Assert.True(Alerts.New_MSG("0000000001"))

                   ' Twelve ticks pass without the alert and the thirteenth shows it, counting
                   ' only the message still unread.
                   For intTick As Integer = 1 To 12
                       Tick(Main, "tmrMain_Tick")
                       Assert.False(Forms.frmMSG_Alert.Visible)
                   Next
                   Tick(Main, "tmrMain_Tick")

                   Assert.True(Forms.frmMSG_Alert.Visible)
                   Assert.Equal(1, Forms.frmMSG_Alert.MSG_Count)
                   Forms.frmMSG_Alert.Close()
                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
               End Sub)
    End Sub

    <Fact>
    Public Sub Message_ThatAnotherComputerDeleted_IsRemovedAndReadWithoutAnError()
        Ui.Run(Sub()
                   Dim strPath As String = BobHasWrittenToAlice("Elsewhere")
                   TakeMessage("alice", "Dave", "Caller", "555-0101", "Gadgets", "Second")
                   Main.btnTM_Send.PerformClick()
                   LoginAs("alice", "pw1")
                   Main.tcMain.SelectedTab = Main.tpMyMessages
                   ' A second cWorkGroup on the same file changes the data behind the open forms.
                   Dim wgElsewhere As New cWorkGroup(strPath)

                   Main.mvMyMsg.btnRead.PerformClick()
                   ' Selects row 0, the first row, which is then deleted elsewhere.
                   Main.mlMyMsg.SelectRecord(New DataGridViewCellEventArgs(1, 0))
                   wgElsewhere.Messages.Delete(Main.mlMyMsg.Selected_ID)
                   Answer = DialogResult.Yes
                   Main.btnMyMSG_Remove.PerformClick()
                   ' Only the confirmation box appears, with no error, and the list reloads to the
                   ' one message still there.
                   Assert.Equal({"Are you sure you want to remove this message?"}, Boxes.ToArray())
                   Assert.Equal(1, Cells(Main.mlMyMsg, "status").Length)

                   wgElsewhere.Messages.Delete(Main.mlMyMsg.Selected_ID)
                   Main.mvMyMsg.btnRead.PerformClick()
                   Assert.Equal("", Main.mvMyMsg.txtNotes.Text)
                   ' The one box is still the earlier confirmation, so reading a deleted message
                   ' shows no error.
                   Assert.Equal(1, Boxes.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub Remove_ArchivesAReceivedMessageAfterYes()
        Ui.Run(Sub()
                   BobHasWrittenToAlice("Remove")
                   LoginAs("alice", "pw1")
                   Main.tcMain.SelectedTab = Main.tpMyMessages
                   Main.mvMyMsg.btnRead.PerformClick()
                   Main.mlMyMsg.SelectRecord(New DataGridViewCellEventArgs(1, 0))
                   Assert.True(Main.btnMyMSG_Remove.Enabled)
                   Answer = DialogResult.No
                   Main.btnMyMSG_Remove.PerformClick()
                   Assert.Equal("active", WorkGroup.Messages.ArchiveStatus("0000000001"))

                   Answer = DialogResult.Yes
                   Main.btnMyMSG_Remove.PerformClick()

                   ' Both answers were asked for, but only Yes archived the message and cleared it
                   ' from the list.
                   Assert.Equal(2, Boxes.Count)
                   Assert.Equal("archived", WorkGroup.Messages.ArchiveStatus("0000000001"))
                   Assert.Empty(Cells(Main.mlMyMsg, "status"))
               End Sub)
    End Sub
End Class

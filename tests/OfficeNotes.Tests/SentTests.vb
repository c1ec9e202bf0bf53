''' <summary>
''' Checks what the sender can do with a message on the Sent Messages tab, and forwarding from My
''' Messages. BobHasWrittenToAlice leaves bob logged in with one message to alice. Passing "dan"
''' lets dan join first, so dan is 0000000002 and bob is 0000000003. Change replaces an unread
''' message with a new one to the new recipient, while Forward adds a copy and keeps the original.
''' </summary>
Public Class SentTests
    <Fact>
    Public Sub Save_RewritesTheFieldsOfAnUnreadSentMessage()
        Ui.Run(Sub()
                   BobHasWrittenToAlice("SentSave")
                   Main.tcMain.SelectedTab = Main.tpSentMessages
                   ' The only sent message is selected, so its fields fill the edit boxes.
                   Assert.Equal("Carol", Main.txtSM_FirstName.Text)
                   Assert.True(Main.btnSM_Save.Enabled)
                   ' Kept to show that Save leaves the sent date alone.
                   Dim strSent As String = WorkGroup.Messages.Date_Sent("0000000001")

                   Main.txtSM_Notes.Text = "Call back before noon"
                   Main.txtSM_Phone.Text = "555-0199"
                   Main.btnSM_Save.PerformClick()

                   Dim msg As cMessage = WorkGroup.Messages.Get_Record("0000000001")
                   Assert.Equal("Call back before noon", msg.Notes)
                   Assert.Equal("555-0199", msg.Phone)
                   ' Fields that were not edited, and the recipient, stay as they were.
                   Assert.Equal("Carol", msg.First_Name)
                   Assert.Equal(strSent, msg.Date_Sent)
                   Assert.Equal("0000000001", msg.Receiver_ID)
                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
               End Sub)
    End Sub

    <Fact>
    Public Sub Remove_ArchivesASentMessageAfterYes()
        Ui.Run(Sub()
                   BobHasWrittenToAlice("SentRemove")
                   Main.tcMain.SelectedTab = Main.tpSentMessages
                   Answer = DialogResult.Yes
                   Main.btnSM_Remove.PerformClick()

                   Assert.Equal({"Are you sure you want to remove this message?"}, Boxes.ToArray())
                   Assert.Equal("archived", WorkGroup.Messages.ArchiveStatus("0000000001"))
                   ' Archived messages drop out of the sent list.
                   Assert.Empty(Cells(Main.mlSentMsg, "read"))
               End Sub)
    End Sub

    <Fact>
    Public Sub SendTo_ChangesTheRecipientOfAnUnreadMessage()
        Ui.Run(Sub()
                   BobHasWrittenToAlice("Change", "dan")
                   Main.tcMain.SelectedTab = Main.tpSentMessages

                   Main.btnSM_SendTo.PerformClick()
                   With Forms.frmSendTo
                       ' Change is offered, and chosen by default, because alice has not read the
                       ' message.
                       Assert.True(.rbChange.Enabled)
                       Assert.True(.rbChange.Checked)
                       .cbxSendTo.SelectedIndex = .cbxSendTo.FindStringExact("dan")
                       .OK_Button.PerformClick()
                   End With

                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
                   ' The original is gone: the one row left is the new message to dan.
                   Assert.Equal(1, WorkGroup.Messages.WGD.Count)
                   ' The new message takes the next ID, 0000000002, and goes from bob (0000000003)
                   ' to dan (0000000002), who is alerted.
                   Dim msg As cMessage = WorkGroup.Messages.Get_Record("0000000002")
                   Assert.Equal("0000000003", msg.Sender_ID)
                   Assert.Equal("0000000002", msg.Receiver_ID)
                   Assert.Equal("Carol", msg.First_Name)
                   Assert.True(Alerts.New_MSG("0000000002"))
                   Assert.Equal({"dan"}, Cells(Main.mlSentMsg, "sent_to"))
               End Sub)
    End Sub

    <Fact>
    Public Sub SendTo_ForwardsAReceivedMessageAndKeepsIt()
        Ui.Run(Sub()
                   BobHasWrittenToAlice("Forward", "dan")
                   LoginAs("alice", "pw1")
                   Main.tcMain.SelectedTab = Main.tpMyMessages
                   Main.mvMyMsg.btnRead.PerformClick()

                   Main.btnMyMSG_SendTo.PerformClick()
                   With Forms.frmSendTo
                       ' A received message can only be forwarded, and the form opens with its
                       ' notes filled in.
                       Assert.False(.rbChange.Enabled)
                       Assert.True(.rbForward.Checked)
                       Assert.Equal("Call back", .txtSM_Notes.Text)
                       .cbxSendTo.SelectedIndex = .cbxSendTo.FindStringExact("dan")
                       .OK_Button.PerformClick()
                   End With

                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
                   ' Forwarding keeps the original active, and the copy goes from alice
                   ' (0000000001) to dan.
                   Assert.Equal("active", WorkGroup.Messages.ArchiveStatus("0000000001"))
                   Dim msg As cMessage = WorkGroup.Messages.Get_Record("0000000002")
                   Assert.Equal("0000000001", msg.Sender_ID)
                   Assert.Equal("0000000002", msg.Receiver_ID)
                   Assert.Equal("Carol", msg.First_Name)
               End Sub)
    End Sub

    <Fact>
    Public Sub SendTo_WithNoOneToSendToStaysOpenAndSendsNothing()
        Ui.Run(Sub()
                   BobHasWrittenToAlice("Nobody")
                   LoginAs("alice", "pw1")
                   Main.lstMU_Users.SelectedIndex = Main.lstMU_Users.FindStringExact("bob")
                   ' With bob deleted, alice has no one to send to.
                   Main.btnMU_DeleteUser.PerformClick()
                   Forms.frmDeleteUser.OK_Button.PerformClick()
                   Main.tcMain.SelectedTab = Main.tpMyMessages
                   Main.mvMyMsg.btnRead.PerformClick()

                   Main.btnMyMSG_SendTo.PerformClick()
                   Assert.Equal(0, Forms.frmSendTo.cbxSendTo.Items.Count)
                   Forms.frmSendTo.OK_Button.PerformClick()

                   ' OK with an empty list does nothing: the form stays open, no box appears and
                   ' the only message is still the original.
                   Assert.True(Forms.frmSendTo.Visible)
                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
                   Assert.Equal(1, WorkGroup.Messages.WGD.Count)
                   ' Closed here so the dialog does not stay open into later tests.
                   Forms.frmSendTo.Cancel_Button.PerformClick()
               End Sub)
    End Sub
End Class

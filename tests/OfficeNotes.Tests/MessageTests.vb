''' <summary>
''' Drives the program's own forms to check sending: a message taken on the Take Message tab is
''' stored, flagged for its receiver and listed for both sides. After NewWorkgroup and JoinWorkgroup
''' the program is logged in as bob, so bob sends to alice. The second test writes messages with
''' MSG_Send, as another computer would. One tick of the main timer then has to raise the alert and
''' load bob's list.
''' </summary>
Public Class MessageTests
    <Fact>
    Public Sub Send_StoresTheMessageAndAlertsTheReceiver()
        Ui.Run(Sub()
                   Dim strPath As String = NewWorkgroup("Send", "alice", "pw1")
                   JoinWorkgroup(strPath, "bob", "pw2")
                   ' Only alice is offered, because the logged-in sender is not in his own
                   ' recipient list.
                   Assert.Equal({"alice"}, Main.cbxTM_Users.Items.Cast(Of DataRowView)().Select(Function(r) CStr(r("name"))).ToArray())
                   Assert.False(Main.btnTM_Send.Enabled)

                   TakeMessage("alice", "Carol", "Caller", "555-0100", "Widgets", "Call back")
                   Assert.True(Main.btnTM_Send.Enabled)
                   Main.btnTM_Send.PerformClick()

                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
                   Assert.Equal("", Main.txtTM_FirstName.Text)
                   Assert.False(Main.btnTM_Send.Enabled)
                   Assert.Equal(0, MsgBackup.Count)
                   ' IDs are ten-digit and zero-padded: alice, the first user, is 0000000001 and
                   ' bob is 0000000002.
                   Assert.True(Alerts.New_MSG("0000000001"))
                   Dim msg As cMessage = WorkGroup.Messages.Get_Record("0000000001")
                   Assert.Equal("Carol", msg.First_Name)
                   Assert.Equal("0000000002", msg.Sender_ID)
                   Assert.Equal("0000000001", msg.Receiver_ID)
                   Assert.Equal("active", msg.ArchiveStatus)
                   Assert.Equal({"No"}, Cells(Main.mlSentMsg, "read"))

                   LoginAs("alice", "pw1")
                   Assert.Equal({"NEW!"}, Cells(Main.mlMyMsg, "status"))
                   ' The caller's name stays hidden as "--" until the message is read.
                   Assert.Equal({"--"}, Cells(Main.mlMyMsg, "first_name"))
                   Assert.Equal({"bob"}, Cells(Main.mlMyMsg, "sent_from"))
                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
               End Sub)
    End Sub

    <Fact>
    Public Sub Arrival_IsListedWhenTheTimerShowsTheAlert()
        Ui.Run(Sub()
                   Dim strPath As String = NewWorkgroup("Arrival", "alice", "pw1")
                   JoinWorkgroup(strPath, "bob", "pw2")
                   Assert.Empty(Cells(Main.mlMyMsg, "status"))

                   ' alice's computer sends bob a message, then another.
                   For intSent As Integer = 1 To 2
                       MSG_Send("Carol", "Caller", "555-010" & intSent, "Widgets", "Call back", "0000000001", "0000000002")
                       Tick(Main, "tmrMain_Tick")

                       Assert.True(Forms.frmMSG_Alert.Visible)
                       ' The count builds up across ticks, so after the second send the alert
                       ' reads "You have 2 new message(s).".
                       Assert.Equal("You have " & intSent & " new message(s).", Forms.frmMSG_Alert.lblMSG.Text)
                       Assert.Equal(intSent, Cells(Main.mlMyMsg, "status").Length)
                   Next
                   Forms.frmMSG_Alert.Close()
                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
               End Sub)
    End Sub
End Class

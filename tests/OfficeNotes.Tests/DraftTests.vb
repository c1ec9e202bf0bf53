''' <summary>
''' Tests drafts of the take-message tab: Save stores one draft per message, saving a loaded draft
''' again updates it, and drafts survive a reload of cMessageBackup from its file. Sending a loaded
''' draft removes it, and once no draft is left the backup file is gone as well.
''' </summary>
Public Class DraftTests
    Private Shared Sub ChooseSaved(ByVal intIndex As Integer)
        ' The user clicks the focused "Saved Message List" and picks a draft; picking the draft
        ' already shown changes the selection on Windows, not on Mono.
        Main.cbxTM_Saved.SelectedIndex = -1
        Main.Activate()
        Main.cbxTM_Saved.Focus()
        ' The assert stops the test here if the window could not take focus, before the click runs
        ' against an unfocused list.
        Assert.True(Main.cbxTM_Saved.Focused)
        Tick(Main, "cbxTM_Saved_Click")
        ' After the reset to -1, this assignment is always a change of selection, even for the
        ' draft already shown.
        Main.cbxTM_Saved.SelectedIndex = intIndex
    End Sub

    <Fact>
    Public Sub Save_KeepsADraftThatLoadsBackAndUpdates()
        Ui.Run(Sub()
                   BobHasWrittenToAlice("Drafts")
                   TakeMessage("alice", "Erin", "Early", "555-0102", "Sprockets", "Draft one")
                   Main.btnTM_Save.PerformClick()

                   Assert.Equal({"Message Saved, and ready to send"}, Boxes.ToArray())
                   Assert.Equal(1, MsgBackup.Count)
                   Assert.True(Main.cbxTM_Saved.Enabled)
                   Assert.Equal(1, Main.cbxTM_Saved.Items.Count)
                   Assert.True(Main.pnlTM_Saved.Visible)

                   Main.txtTM_FirstName.Text = "Erin2"
                   Main.btnTM_Save.PerformClick()
                   ' Saving again after an edit leaves Count at 1, so the stored draft was updated
                   ' and not copied.
                   Assert.Equal(1, MsgBackup.Count)
                   Main.btnTM_Cancel.PerformClick()
                   Assert.Equal("", Main.txtTM_FirstName.Text)
                   ' Cancel empties the form and hides the saved-draft panel, but the stored draft
                   ' stays and ChooseSaved loads it below.
                   Assert.False(Main.pnlTM_Saved.Visible)

                   ChooseSaved(0)
                   Assert.Equal("Erin2", Main.txtTM_FirstName.Text)
                   Assert.Equal("Draft one", Main.txtTM_Notes.Text)
                   Assert.Equal("alice", Main.cbxTM_Users.Text)
                   Assert.True(Main.btnTM_DeleteSaved.Enabled)

                   ' It is still there after a restart.
                   Dim restarted As New cMessageBackup
                   restarted.FilePath = MsgBackup.FilePath
                   restarted.Load()
                   Assert.Equal("Erin2", restarted.Cast(Of cMessageBackupItem)().Single().First_Name)
               End Sub)
    End Sub

    <Fact>
    Public Sub SendingALoadedDraftRemovesItAndDeleteSavedRemovesAfterYes()
        Ui.Run(Sub()
                   BobHasWrittenToAlice("DraftSend")
                   TakeMessage("alice", "Fay", "First", "555-0103", "Cogs", "Send me")
                   Main.btnTM_Save.PerformClick()
                   TakeMessage("alice", "Gus", "Second", "555-0104", "Cogs", "Delete me")
                   ' Cancelling between the two entries starts a fresh form, so the second Save
                   ' makes a new draft and Count reaches 2.
                   Main.btnTM_Cancel.PerformClick()
                   TakeMessage("alice", "Gus", "Second", "555-0104", "Cogs", "Delete me")
                   Main.btnTM_Save.PerformClick()
                   Assert.Equal(2, MsgBackup.Count)

                   Answer = DialogResult.Yes
                   Main.btnTM_DeleteSaved.PerformClick()
                   Assert.Equal(1, MsgBackup.Count)
                   ' The draft deleted is Gus's, the one just saved, so Fay's remains.
                   Assert.Equal("Fay", MsgBackup.Cast(Of cMessageBackupItem)().Single().First_Name)

                   ChooseSaved(0)
                   Main.btnTM_Send.PerformClick()
                   Assert.Equal(0, MsgBackup.Count)
                   Assert.False(IO.File.Exists(MsgBackup.FilePath.ToString().Replace("\", "/")))
                   Assert.Equal("Fay", WorkGroup.Messages.Get_Record("0000000002").First_Name)
               End Sub)
    End Sub
End Class

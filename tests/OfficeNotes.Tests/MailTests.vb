''' <summary>
''' These need the mail stand-in of stubs/smtp running (start.sh), as .ci/run starts it.
''' </summary>
Public Class MailTests
    ''' <summary>
    ''' MailsWith looks for received mails in this folder; the OFFICENOTES_MAIL variable overrides
    ''' the default.
    ''' </summary>
    Private Shared ReadOnly MailDir As String = If(Environment.GetEnvironmentVariable("OFFICENOTES_MAIL"), "/var/tmp/officenotes-mail")
    ''' <summary>
    ''' Climbs five folders up from the application base folder and then into stubs/smtp, where
    ''' RunStandIn finds its scripts.
    ''' </summary>
    Private Shared ReadOnly StandIn As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "smtp"))

    Private Shared Function MailsWith(ByVal strText As String) As String()
        ' Creating the folder first keeps GetFiles from throwing when no mail has arrived yet; it
        ' changes nothing if the folder exists.
        IO.Directory.CreateDirectory(MailDir)
        ' Each file is read whole and kept if it holds the text; the tests put a GUID in the text
        ' so Single finds their own mail among earlier runs.
        Return IO.Directory.GetFiles(MailDir).Select(Function(f) IO.File.ReadAllText(f)).Where(Function(m) m.Contains(strText)).ToArray()
    End Function

    Private Shared Sub RunStandIn(ByVal strScript As String)
        ' The script path is quoted so a folder with spaces still reaches bash as one argument,
        ' and WaitForExit lets the script finish before the test goes on.
        Process.Start(New ProcessStartInfo("bash", """" & IO.Path.Combine(StandIn, strScript) & """") With {.UseShellExecute = False}).WaitForExit()
    End Sub

    <Fact>
    Public Sub Feedback_ReachesTheMailServerAndAnEmptyOneIsRefused()
        Ui.Run(Sub()
                   NewWorkgroup("Feedback", "alice", "pw1")
                   Main.FeedBackToolStripMenuItem.PerformClick()
                   Forms.frmFeedback.txtFeedback.Text = "   "
                   Forms.frmFeedback.OK_Button.PerformClick()
                   Assert.Equal({"Message body can not be empty"}, Boxes.ToArray())
                   ' Text of only spaces is refused with one message box, and the form stays open.
                   Assert.True(Forms.frmFeedback.Visible)

                   Dim strText As String = "The alert pop-up is handy. " & Guid.NewGuid().ToString()
                   Forms.frmFeedback.txtFeedback.Text = strText
                   Forms.frmFeedback.OK_Button.PerformClick()

                   ' Index 1, because the refusal from the first try is still the box at index 0.
                   Assert.Equal("Your feedback was successfully sent. Thank You", Boxes(1))
                   Assert.True(Main.mnuUsers.Enabled)
                   Assert.Contains("Subject: Office Notes - Feedback", MailsWith(strText).Single())
               End Sub)
    End Sub

    <Fact>
    Public Sub Mail_WithTheServerDownShowsTheFailureAndKeepsTheText()
        Ui.Run(Sub()
                   NewWorkgroup("MailDown", "alice", "pw1")
                   For intTick As Integer = 1 To 3
                       Tick(Main, "tmrProgress_Tick")
                   Next
                   RunStandIn("stop.sh")
                   Try
                       Main.FeedBackToolStripMenuItem.PerformClick()
                       Forms.frmFeedback.txtFeedback.Text = "Nobody hears this."
                       Forms.frmFeedback.OK_Button.PerformClick()
                       Main.mnuHelpReportABug.PerformClick()
                       Forms.frmReportBug.txtDesc.Text = "Nobody reads this."
                       Forms.frmReportBug.OK_Button.PerformClick()
                   Finally
                       RunStandIn("start.sh")
                   End Try
                   ' One box for each failed send; the second must carry the hint about the app
                   ' being blocked.
                   Assert.Equal(2, Boxes.Count)
                   Assert.Contains("Make sure this app is not block by", Boxes(1))
                   Assert.True(Main.mnuUsers.Enabled)
                   Assert.True(Main.tmrProgress.Enabled)
                   ' Both forms stay open with their text, so the user can send again once the
                   ' server is back.
                   Assert.True(Forms.frmFeedback.Visible)
                   Assert.Equal("Nobody hears this.", Forms.frmFeedback.txtFeedback.Text)
                   Assert.True(Forms.frmReportBug.Visible)
                   Assert.Equal("Nobody reads this.", Forms.frmReportBug.txtDesc.Text)
                   Forms.frmFeedback.Close()
                   Forms.frmReportBug.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ReportBug_SendsTheTextAndTheApplicationData()
        Ui.Run(Sub()
                   NewWorkgroup("Bugs", "alice", "pw1")
                   Dim strId As String = Guid.NewGuid().ToString()
                   Main.mnuHelpReportABug.PerformClick()
                   With Forms.frmReportBug
                       .txtDesc.Text = "Refresh forgets my page. " & strId
                       .cbxIncludeSystemInfo.Checked = True
                       .cbxIncludeAppData.Checked = True
                       .OK_Button.PerformClick()
                   End With

                   Assert.Equal({"Your report was successfully sent. Thank You"}, Boxes.ToArray())
                   Dim strMail As String = MailsWith(strId).Single()
                   Assert.Contains("Subject: Office Notes - Report Bug", strMail)
                   Assert.Contains("Office Notes Version: 1.0.9.2", strMail)
                   Assert.Contains("Operating System: ", strMail)
                   Assert.Contains("Bugs.wgd", strMail)
                   Assert.Contains("start.wgc", strMail)
                   ' Opening start.wgc with FileShare.None throws while any handle to it is still
                   ' open, so the test fails unless the report released the file after attaching
                   ' it.
                   Using IO.File.Open(WG_Connect.WGC_FilePath.Replace("\", "/"), IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
                   End Using
               End Sub)
    End Sub
End Class

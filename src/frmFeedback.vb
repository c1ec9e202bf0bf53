' Emails the typed feedback text while the main window is disabled and its info banner shows
' progress. On success it re-enables the main window and closes with OK. On an SMTP failure it
' shows the status code, restores the main window and stays open so the text can be sent again.
Imports System.Net.Mail

Public Class frmFeedback

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim smtp As New Net.Mail.SmtpClient("mail.taldavio.com", 26)
        Dim omsg As Net.Mail.MailMessage
        Dim ostr As String

        ostr = ""

        ' Text that is only whitespace counts as empty, so the main window is never disabled for
        ' it.
        If Trim(Me.txtFeedback.Text) <> "" Then


            ' After this call, both the catch branch (before Exit Sub) and the success path
            ' re-enable the main window.
            frmMain.AppMode_Disable()

            frmMain.ibInfoBanner.ProgressName = "Sending Feedback"
            frmMain.ibInfoBanner.Show_Progress()

            frmMain.ibInfoBanner.Step1("Initializing")


            ostr = Me.txtFeedback.Text


            frmMain.ibInfoBanner.Step3("Converting Message")

            omsg = New Net.Mail.MailMessage("anonymoususer@taldavio.com", "userdata@soft.taldavio.com", "Office Notes - Feedback", ostr)

            smtp.EnableSsl = True
            smtp.Credentials = New System.Net.NetworkCredential("anonymoususer@taldavio.com", "YOUR_SMTP_PASSWORD")

            Try
                smtp.Send(omsg)


                frmMain.ibInfoBanner.Step5("Done")
                frmMain.ProgressEnded()

                MessageBox.Show("Your feedback was successfully sent. Thank You", "FeedBack Sent", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As SmtpException
                ' Each Chr(13) pair leaves a blank line between the status code and the firewall
                ' hint.
                MessageBox.Show(ex.StatusCode.ToString & Chr(13) & Chr(13) & "Make sure this app is not block by" & Chr(13) & "your firewall or antivirus software.", "Message Did NOT Send", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The dialog stays open with the feedback, to send again or cancel.
                frmMain.ProgressEnded()
                frmMain.AppMode_Enable()
                Exit Sub
            Finally
                ' Finally also runs on the catch's Exit Sub, so each click disposes its own
                ' message and client, and a retry builds new ones.
                omsg.Dispose()
                smtp.Dispose()
            End Try

            ' Runs after a successful send: the main window is re-enabled and the dialog closes
            ' with OK.
            frmMain.AppMode_Enable()


            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        Else
            MessageBox.Show("Message body can not be empty", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Closes without sending, and the main window is left as it was.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmFeedback_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class

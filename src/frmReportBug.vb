' Sends a bug report by SMTP built from the user's description, with OS details and the workgroup,
' connection and message backup files added if the user chose them. While the report is sent, the
' main form is disabled and its info banner steps through the progress stages. If sending fails,
' the SMTP status is shown and the dialog stays open. If it succeeds, the dialog closes with OK. A
' description that is empty or only spaces sends nothing.
Imports System.Net
Imports System.Net.Dns
Imports System.Net.Mail

Public Class frmReportBug

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'Send Email
        Dim SmtpServer As New Net.Mail.SmtpClient("mail.bugreports.example", 26)
        Dim ltBody As String = ""
        Dim mailMsg As Net.Mail.MailMessage

        ' Trim makes a description of only spaces count as empty, so it goes to the error box in
        ' the Else branch.
        If Trim(txtDesc.Text) <> "" Then

            ' The main form stays disabled until AppMode_Enable, which runs after success or an
            ' SmtpException.
            frmMain.AppMode_Disable()

            'display progress bar
            frmMain.ibInfoBanner.ProgressName = "Sending Report"
            ' Show_Progress comes before Step1, and the steps run in order. Step2 and Step4 are
            ' skipped when their checkboxes are cleared.
            frmMain.ibInfoBanner.Show_Progress()
            frmMain.ibInfoBanner.Step1("Initializing")

            ' Lines are joined with vbCr alone, and the description is followed by a blank line
            ' before the version line.
            ltBody = txtDesc.Text & vbCr & vbCr

            ltBody = ltBody & "Office Notes Version: " & My.Application.Info.Version.ToString & vbCr

            'gather system info if its enable
            If cbxIncludeSystemInfo.Checked Then
                frmMain.ibInfoBanner.Step2("Gathering System Info")

                'OS Info
                ltBody = ltBody & "Operating System: " & My.Computer.Info.OSFullName & vbCr
                ltBody = ltBody & "OS Platform: " & My.Computer.Info.OSPlatform & vbCr
                ltBody = ltBody & "OS Version: " & My.Computer.Info.OSVersion & vbCr
            End If
            'Build Message
            frmMain.ibInfoBanner.Step3("Converting Message")
            mailMsg = New Net.Mail.MailMessage("anonymoususer@bugreports.example" _
                                               , "userdata@soft.bugreports.example" _
                                               , "Office Notes - Report Bug" _
                                               , ltBody)

            If cbxIncludeAppData.Checked Then
                'Attach workgroup file
                frmMain.ibInfoBanner.Step4("Converting Attachments")
                ' Each file is attached only if it exists, so a missing file leaves that
                ' attachment out.
                If My.Computer.FileSystem.FileExists(WorkGroup.WGD.FilePath) Then
                    'add attachment

                    mailMsg.Attachments.Add(New Attachment(WorkGroup.WGD.FilePath))

                End If
                If My.Computer.FileSystem.FileExists(WG_Connect.WGC_FilePath) Then
                    'add attachment
                    mailMsg.Attachments.Add(New Attachment(WG_Connect.WGC_FilePath))
                End If
                If My.Computer.FileSystem.FileExists(MsgBackup.FilePath) Then
                    'add attachment
                    mailMsg.Attachments.Add(New Attachment(MsgBackup.FilePath))
                End If

            End If

            'Send Message
            SmtpServer.EnableSsl = True
            SmtpServer.Credentials = New NetworkCredential("anonymoususer@bugreports.example", "SMTP_PASSWORD")
            ' Only SmtpException is handled here. The Finally block runs on every path, including
            ' the Exit Sub inside the Catch.
            Try
                SmtpServer.Send(mailMsg)
                frmMain.ibInfoBanner.Step5("Done")
                frmMain.ProgressEnded()

                MessageBox.Show("Your report was successfully sent. Thank You", "Report Sent", _
                                System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As SmtpException
                ' StatusCode is shown as its enum name, followed by a blank line and the firewall
                ' hint.
                MessageBox.Show(ex.StatusCode.ToString & vbCr & vbCr _
                                   & "Make sure this app is not block by" & vbCr _
                                   & "your firewall or antivirus software." _
                                   , "Message Did NOT Send", _
                                   System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The dialog stays open with the description, to send again or cancel.
                frmMain.ProgressEnded()
                frmMain.AppMode_Enable()
                ' Exit Sub skips the OK result below, but Finally still disposes the message,
                ' attachments and client. A retry click builds all of them again from the start of
                ' the handler.
                Exit Sub
            Finally
                ' Mono's MailMessage.Dispose keeps the attached files open, so they go first.
                mailMsg.Attachments.Dispose()
                mailMsg.Dispose()
                SmtpServer.Dispose()
            End Try

            ' Only a sent report gets here, and the dialog returns OK.
            frmMain.AppMode_Enable()

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show("Message body can not be empty", "ERROR", _
                            System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel closes without sending. Nothing has been disabled at this point, so
        ' AppMode_Enable is not needed.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDesc2.Click

    End Sub
End Class

''' <summary>
''' Shows the selected user's ID, name and role, and on confirmation removes that user. During
''' removal, frmMain's app mode is disabled and its info banner tracks progress.
''' </summary>
Public Class frmDeleteUser

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Hide()
        frmMain.AppMode_Disable()
        frmMain.ibInfoBanner.ProgressName = "Deleting User"
        frmMain.ibInfoBanner.Show_Progress()
        frmMain.ibInfoBanner.Step1("Processing")
        ' Both message checks run before Step2 so the branch below can tell whether the user
        ' appears in any message.
        Dim HasSentMSG As Boolean = WorkGroup.Messages.HasUserSentMSG(txtUserID.Text)
        Dim HasReceivedMSG As Boolean = WorkGroup.Messages.HasUserReceivedMSG(txtUserID.Text)
        frmMain.ibInfoBanner.Step2("Deleting")
        ' A user with no sent or received messages is deleted outright; otherwise the record is
        ' kept and only its Status is set to "0".
        If HasSentMSG = False And HasReceivedMSG = False Then
            WorkGroup.Users.Delete(txtUserID.Text)
        Else
            WorkGroup.Users.Status(txtUserID.Text) = "0"
        End If
        frmMain.ibInfoBanner.Step4("Refreshing App")
        frmMain.Refresh_App()
        frmMain.ibInfoBanner.Step5("Done")
        frmMain.ProgressEnded()
        frmMain.AppMode_Enable()
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmDeleteUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtUserID.Text = Sel_UserID
        txtUserName.Text = Sel_UserName
        ' Role codes other than "0" and "1" leave txtUserRole as it is.
        Select Case Sel_UserRole
            Case "0"
                txtUserRole.Text = "Regular"
            Case "1"
                txtUserRole.Text = "Administrator"
        End Select
    End Sub

End Class

''' <summary>
''' Lets the selected user's password be replaced. The OK handler validates with cInputChecker in
''' two stages: first that both fields are filled, then the old password against Sel_UserPW. Only
''' after both pass does it write the new password to WorkGroup.Users.
''' </summary>
Public Class frmChangePassword

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK

        Dim Checker As New cInputChecker
        With Checker
            .Add("Old Password", txtOldPW, cInputItem.TypeOfCheck.tocIsEmpty, "", "")
            .Add("New Password", txtNewPW, cInputItem.TypeOfCheck.tocIsEmpty, "", "")
            .Report()
        End With
        ' The second check runs only when both fields are non-empty, so an empty old password is
        ' never compared.
        If Checker.HasErrors = False Then
            Dim Checker2 As New cInputChecker
            With Checker2
                .Add("Old Password", txtOldPW, cInputItem.TypeOfCheck.tocInvalid, Sel_UserPW, "Password")
                .Report()
            End With
            If Checker2.HasErrors = False Then
                WorkGroup.Users.PW(Sel_UserID) = txtNewPW.Text
                ' Changing one's own password also updates and saves the WG_Connect copy.
                If Sel_UserID = Cur_UserID Then
                    WG_Connect.User_Password = txtNewPW.Text
                    WG_Connect.Save()
                End If
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class

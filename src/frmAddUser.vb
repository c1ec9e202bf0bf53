''' <summary>
''' Collects a user name, password and type. It checks that the password is not empty, then passes
''' the three values to mUsers.Add_User and refreshes the main form's list. Loading fills the type
''' choices and selects Regular; Cancel closes without adding anyone.
''' </summary>
Public Class frmAddUser

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The new user's password is chosen here; there is no default one.
        Dim ic As New cInputChecker
        ' Only the password is checked, so an empty user name still reaches Add_User.
        ic.Add("Password", txtPassword, cInputItem.TypeOfCheck.tocIsEmpty, "", "")
        ic.Report()
        If ic.HasErrors Then Exit Sub
        DialogResult = Windows.Forms.DialogResult.OK
        Dim xType As String = ""
        ' Regular maps to "0" and Administrator to "1"; any other typed text leaves xType empty.
        Select Case cbxType.Text
            Case "Regular"
                xType = "0"
            Case "Administrator"
                xType = "1"
        End Select
        mUsers.Add_User(txtUserName.Text, txtPassword.Text, xType)
        frmMain.Refresh_List()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmAddUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Load_UserType()
        txtPassword.Text = ""
    End Sub

#Region "LOAD"

    Private Sub Load_UserType()
        With cbxType.Items
            .Add("Regular")
            .Add("Administrator")
        End With
        cbxType.Text = "Regular"
    End Sub


#End Region

End Class

''' <summary>
''' Edits a selected user's name, role and password in a dialog. On load, the role list is filled
''' first, then Load_user uses the current and selected user IDs to decide whether the password box
''' is in reset mode (editable and blank) or read-only and masked. OK writes the name and role to
''' WorkGroup.Users, also saves the connection's user name when users edit themselves, and then
''' reinitialises frmMain. The password button either opens frmChangePassword or, in reset mode,
''' stores the typed password for the selected user. blnResetPasswordModeON is the state these steps
''' share.
''' </summary>
Public Class frmEditUser
    Dim blnResetPasswordModeON As Boolean
    Dim crOriginalColor As Color

    Private Sub frmEditUser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters: Load_user sets cbxType.Text and may add the "Super Administrator"
        ' entry, so the list must be filled first.
        Load_UserTypeList()
        Load_user()
    End Sub

    Private Sub Load_user()
        ' Starts read-only. The checks below turn reset mode on only when the workgroup admin
        ' edits another user, or when an administrator edits someone who is neither themselves nor
        ' the admin.
        ResetPasswordMode_Off()

        Select Case (Sel_UserRole)
            Case "0"
                cbxType.Text = "Regular"
            Case "1"
                cbxType.Text = "Administrator"
        End Select

        If Cur_UserID = WorkGroup.Info.Admin_ID And Not Cur_UserID = Sel_UserID Then
            ResetPasswordMode_On()
        End If

        If Cur_UserRole = "1" And Not Cur_UserID = WorkGroup.Info.Admin_ID And Not Cur_UserID = Sel_UserID And _
           Not Sel_UserID = WorkGroup.Info.Admin_ID Then
            ResetPasswordMode_On()
        End If

        ' The admin's role is shown as an extra fixed entry, and users can never change their own
        ' role.
        If Sel_UserID = WorkGroup.Info.Admin_ID Then
            cbxType.Items.Add("Super Administrator")
            cbxType.Text = "Super Administrator"
            cbxType.Enabled = False
        End If

        If Sel_UserID = Cur_UserID Then
            cbxType.Enabled = False
        End If

        With frmMain

            txtUserName.Text = Sel_UserName

            ' In reset mode the stored password is not shown, so the box starts empty for a new
            ' value.
            If Not blnResetPasswordModeON Then
                txtPassword.Text = Sel_UserPW
            Else
                txtPassword.Text = ""
            End If

        End With

    End Sub

    Private Sub Save_user()

    End Sub

    Private Sub Load_UserTypeList()
        With cbxType.Items
            .Clear()
            .Add("Regular")
            .Add("Administrator")
        End With
        cbxType.Text = "Regular"
    End Sub
    Private Sub ResetPasswordMode_On()
        blnResetPasswordModeON = True
        txtPassword.BackColor = Color.White
        btnChangePW.Text = "Reset"
        txtPassword.PasswordChar = ""
        txtPassword.Enabled = True
    End Sub

    Private Sub ResetPasswordMode_Off()
        blnResetPasswordModeON = False
        txtPassword.BackColor = Color.LightGray
        btnChangePW.Text = "Change"
        txtPassword.PasswordChar = "*"
        txtPassword.Enabled = False
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Dim userId As String

        userId = Sel_UserID

        If txtUserName.Text <> "" Then
            With WorkGroup.Users

                .Name(userId) = txtUserName.Text

                If Sel_UserID = Cur_UserID Then
                    WG_Connect.User_Name = txtUserName.Text
                    WG_Connect.Save()
                End If

                Select Case cbxType.Text

                    Case "Regular"
                        .Role(userId) = "0"

                    Case "Administrator"
                        .Role(userId) = "1"

                    ' This entry matches no branch, so the admin's stored role is left unchanged.
                    Case "Super Administrator"

                End Select

                frmMain.App_Init(False)

            End With
            Me.Close()
        Else
            MsgBox("User Name field can not blank")
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnChangePW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangePW.Click
        If Not blnResetPasswordModeON Then
            frmChangePassword.Show()
        Else
            ' After a successful reset, the field and the button are both disabled, so only one
            ' reset can happen per opening of the dialog.
            If txtPassword.Text <> "" Then
                WorkGroup.Users.PW(Sel_UserID) = txtPassword.Text
                txtPassword.PasswordChar = "*"
                txtPassword.Enabled = False
                txtPassword.BackColor = Color.LightGray
                btnChangePW.Enabled = False
            Else
                MsgBox("Password field can not blank", MsgBoxStyle.OkOnly)
            End If

        End If
    End Sub
End Class

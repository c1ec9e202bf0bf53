' Login dialog for opening a workgroup file. Browsing to a .wgd file, or the load handler's
' prefilled path, creates the shared WorkGroup object and fills the user list from its users
' table. On OK, the three text fields must pass the empty check and the chosen user's password
' must pass User_CheckLoginCred. Only then is the connection file created and loaded, the main
' form initialised and enabled, and WG_UserValid set.
Imports System.Data.OleDb

Public Class frmLoadWG
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim check As New cInputChecker
        With check
            .Add("Name", txtName, cInputItem.TypeOfCheck.tocIsEmpty, "", "")
            .Add("File Path", txtFilePath, cInputItem.TypeOfCheck.tocIsEmpty, "", "")
            .Add("Password", txtPassword, cInputItem.TypeOfCheck.tocIsEmpty, "", "")
            .Report()
        End With

        If Not check.HasErrors Then
            ' The password is checked against the user name shown in the combo, not its id value;
            ' txtName holds the workgroup name.
            Dim pass As Boolean = User_CheckLoginCred(cbxTM_Users.Text, txtPassword.Text)

            If pass = True Then
                ' The result is set before Close so the caller sees OK.
                DialogResult = Windows.Forms.DialogResult.OK
                With WorkGroup
                    WG_Connect.CreateFile("", "", "", cbxTM_Users.Text, txtPassword.Text, txtFilePath.Text)
                    WG_Connect.Load()
                End With

                frmMain.App_Init(False)
                frmMain.AppMode_Enable()

                WG_UserValid = True
                Me.Close()
            Else
                MsgBox("Invalid Password", vbCritical, "Login Failed")

            End If

        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        With ofdBrowse
            .Filter = "WorkGroup File (*.wgd)|*.wgd"
            .ShowDialog()
            ' The path takes FileName whatever the dialog returned; an empty name skips loading.
            txtFilePath.Text = .FileName

            If Not txtFilePath.Text = "" Then
                WorkGroup = New cWorkGroup(txtFilePath.Text)
                txtName.Text = WorkGroup.Info.Workgroup_Name
                Load_Users()
            End If
        End With
    End Sub

    Sub Load_Users()
        Dim Dt As New DataTable
        Dim Da As OleDbDataAdapter

        Dim SQL As String = "SELECT id, name FROM users"
        Try
            Da = New OleDbDataAdapter(SQL, WorkGroup.WGD.ConnStr)
            Da.Fill(Dt)

            ' The combo shows each user's name and keeps the id as its value. On an OleDb error
            ' the message is shown and the list is left unbound.
            cbxTM_Users.DataSource = Dt
            cbxTM_Users.DisplayMember = "name"
            cbxTM_Users.ValueMember = "id"

        Catch ex As OleDb.OleDbException
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmLoadWG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When no login is valid, the form retitles itself and prefills the path from WG_Connect.
        ' It then reloads that workgroup's users so someone else can sign in.
        If WG_UserValid = False Then
            Me.Text = "Login Failed: Please login as a different user."
            txtFilePath.Text = WG_Connect.FilePath()
            If txtFilePath.Text <> "" Then
                WorkGroup = New cWorkGroup(txtFilePath.Text)
                txtName.Text = WorkGroup.Info.Workgroup_Name
                Load_Users()
            End If
        End If
    End Sub
End Class

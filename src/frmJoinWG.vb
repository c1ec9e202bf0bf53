''' <summary>
''' Dialog for joining an existing workgroup. Browsing for a .wgd file loads it into the shared
''' WorkGroup object and shows its name. OK checks that all four fields are filled in, adds the
''' user, and hands the credentials and path to WG_Connect.CreateFile. It then reinitialises and
''' enables the main form and closes itself.
''' </summary>
Public Class frmJoinWG

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim ic As Office_Notes.cInputChecker

        ic = New Office_Notes.cInputChecker

        With ic
            .Add("Name", txtName, Office_Notes.cInputItem.TypeOfCheck.tocIsEmpty, "", "")
            .Add("File Path", txtFilePath, Office_Notes.cInputItem.TypeOfCheck.tocIsEmpty, "", "")
            .Add("User Name", txtUserName, Office_Notes.cInputItem.TypeOfCheck.tocIsEmpty, "", "")
            .Add("Password", txtPassword, Office_Notes.cInputItem.TypeOfCheck.tocIsEmpty, "", "")

            .Report()
        End With

        ' If any field failed the empty check, the dialog stays open so the user can correct it.
        If Not ic.HasErrors Then

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            With WorkGroup
                mUsers.Add_User(txtUserName.Text, txtPassword.Text, "")

                WG_Connect.CreateFile("", "", "", txtUserName.Text, txtPassword.Text, txtFilePath.Text)

            End With

            ' Runs only after the user and file are set up, so the main form starts with them in
            ' place.
            frmMain.App_Init(False)
            frmMain.AppMode_Enable()

            Me.Close()
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        With ofdBrowse
            .Filter = "WorkGroup File (*.wgd)|*.wgd"
            .ShowDialog()
            ' The ShowDialog result is not checked, so the path is whatever FileName holds
            ' afterwards. An empty path skips loading.
            txtFilePath.Text = .FileName

            If txtFilePath.Text <> "" Then
                WorkGroup = New cWorkGroup(txtFilePath.Text)
                Me.txtName.Text = WorkGroup.Info.Workgroup_Name
            End If

        End With
    End Sub
End Class

''' <summary>
''' Collects a workgroup name, file path and first user's credentials, and creates a new workgroup
''' from them. OK runs an empty-field check on all four inputs and only proceeds when it passes. It
''' then creates the folder, saves the workgroup file, adds the first user, creates the connection
''' file and alerts structure, and re-initializes the main form. Browse builds the file path from
''' the chosen folder plus the name, so it is enabled only while the name is non-blank.
''' </summary>
Public Class frmNewWG

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'INPUT CHECK
        Dim ic As New cInputChecker
        With ic
            'workgroup
            .Add("Name", Me.txtName, cInputItem.TypeOfCheck.tocIsEmpty, "", "")
            .Add("File Path", Me.txtFilePath, cInputItem.TypeOfCheck.tocIsEmpty, "", "")
            'Admin User
            .Add("User Name", Me.txtUserName, cInputItem.TypeOfCheck.tocIsEmpty, "", "")
            .Add("Password", Me.txtPassword, cInputItem.TypeOfCheck.tocIsEmpty, "", "")
            .Report()
        End With

        'INITIALIZE THE WORKGROUP
        If ic.HasErrors = False Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            WorkGroup = New cWorkGroup(Me.txtFilePath.Text)
            With WorkGroup
                'CREATE THE DIRECTORY
                My.Computer.FileSystem.CreateDirectory(Get_DirectoryOfFile(Me.txtFilePath.Text))
                'INITIALIZE THE WORKGROUP FILE
                .Save()                                                  'save info to workgroup File
                'INITIALIZE THE FIRST USER AS ADMINISTRATIVE USER
                Dim WGAdminID As String = Add_User(Me.txtUserName.Text, Me.txtPassword.Text, "1")
                .Info.Workgroup_Name = Me.txtName.Text
                .Info.Admin_ID = WGAdminID

                WG_Connect.CreateFile("", "", "", Me.txtUserName.Text, Me.txtPassword.Text, Me.txtFilePath.Text)
                Alerts = New cAlertsManager(Me.txtFilePath.Text)
                Alerts.SaveStructure()
            End With
            frmMain.App_Init(False)
            frmMain.AppMode_Enable()
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmNewWG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts disabled because an empty name would give a path like "folder\\.ext";
        ' txtName_TextChanged turns it back on.
        btnBrowse.Enabled = False
        txtPassword.Text = ""
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim bFolder As FolderBrowserDialog = Me.fbdFilePath
        Dim sDirectory As String
        'Show the folder browser
        bFolder.ShowDialog()
        'get the selected path
        sDirectory = bFolder.SelectedPath
        Dim lLen As Integer
        lLen = sDirectory.Length
        ' A drive root such as "C:\" has length 3 and is cut to "C:", so "Sales" gives
        ' "C:\Sales\Sales." & WG_FileExt instead of a doubled backslash.
        If lLen = 3 Then
            lLen = 2
            sDirectory = Microsoft.VisualBasic.Left(sDirectory, lLen)
        End If
        ' An empty selected path leaves the existing file path unchanged.
        If sDirectory <> "" Then
            txtFilePath.Text = sDirectory & "\" & txtName.Text & "\" & txtName.Text & "." & WG_FileExt
        End If
        bFolder = Nothing
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        If Trim(txtName.Text) <> "" Then
            btnBrowse.Enabled = True
        Else
            btnBrowse.Enabled = False
        End If
    End Sub
End Class

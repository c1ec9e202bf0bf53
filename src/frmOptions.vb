''' <summary>
''' Lets the user choose one of nine screen positions for alert popups and shows read-only workgroup
''' statistics. On load it reads the stored position from My.Settings, clears every position
''' button's highlight, highlights the matching one, and then fills the info boxes. Each position
''' button clears all highlights, highlights itself, calls the matching mAlerts setter and shows
''' frmMSG_Alert as a preview. OK, Cancel and Done each close that preview; only OK calls
''' My.Settings.Save, and only OK and Cancel close this dialog.
''' </summary>
Public Class frmOptions
    ''' <summary>
    ''' Back colour that marks the currently chosen position button.
    ''' </summary>
    Dim select_Color As Color = Color.LightCyan
    ''' <summary>
    ''' Transparent, so unselected buttons show the form's own background.
    ''' </summary>
    Dim unselect_Color As Color = Color.Transparent

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Settings are written to storage only here; Cancel closes without this call.
        My.Settings.Save()
        ' Closes the preview popup so it does not stay open after this dialog closes.
        frmMSG_Alert.Close()
        ' Gives a ShowDialog caller the OK result before the form closes.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        frmMSG_Alert.Close()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Load_Info()
        ' Fills the info text boxes from WorkGroup; the two counts are turned into text with
        ' ToString.
        txtDBName.Text = WorkGroup.Info.Workgroup_Name
        txtFilePath.Text = WorkGroup.WGD.FilePath
        txtNumMessages.Text = WorkGroup.Messages.WGD.Count.ToString
        txtNumUsers.Text = WorkGroup.Users.WGD.Count.ToString
    End Sub

    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The setting is cast to the enum; a value that matches no Case below leaves every button
        ' unselected.
        Dim AM_Location As mAlerts.eAlignments = CType(My.Settings.alerts_popup_location, mAlerts.eAlignments)

        ' Clears all nine buttons first, so at most one ends up highlighted.
        UnSelectAll()
        'select the correct button
        Select Case AM_Location
            Case mAlerts.eAlignments.TL
                '    "Top Left",
                btnTopLeft.BackColor = select_Color
            Case mAlerts.eAlignments.TC
                '    "Top Center",
                btnTopCenter.BackColor = select_Color
            Case mAlerts.eAlignments.TR
                '    "Top Right",
                btnTopRight.BackColor = select_Color
            Case mAlerts.eAlignments.ML
                '    "Middle Left",
                btnMiddleLeft.BackColor = select_Color
            Case mAlerts.eAlignments.MC
                '    "Middle Center",
                btnMiddleCenter.BackColor = select_Color
            Case mAlerts.eAlignments.MR
                '    "Middle Right",
                btnMiddleRight.BackColor = select_Color
            Case mAlerts.eAlignments.BL
                '    "Bottom Left",
                btnBottomLeft.BackColor = select_Color
            Case mAlerts.eAlignments.BC
                '    "Bottom Center",
                btnBottomCenter.BackColor = select_Color
            Case mAlerts.eAlignments.BR
                '    "Bottom Right"
                btnBottomRight.BackColor = select_Color
        End Select

        ' Workgroup info is filled after the position buttons are set.
        Load_Info()
    End Sub


    ''' <summary>
    ''' Resets all nine buttons; each position handler calls this before highlighting its own
    ''' button, so only one stays highlighted.
    ''' </summary>
    Private Sub UnSelectAll()
        btnBottomCenter.BackColor = unselect_Color
        btnBottomLeft.BackColor = unselect_Color
        btnBottomRight.BackColor = unselect_Color
        btnMiddleCenter.BackColor = unselect_Color
        btnMiddleLeft.BackColor = unselect_Color
        btnMiddleRight.BackColor = unselect_Color
        btnTopCenter.BackColor = unselect_Color
        btnTopLeft.BackColor = unselect_Color
        btnTopRight.BackColor = unselect_Color
    End Sub

    Private Sub btnAM_Done_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAM_Done.Click
        ' Closes only the preview popup and leaves this dialog open for further choices.
        frmMSG_Alert.Close()
    End Sub

    ''' <summary>
    ''' All nine position handlers follow the same steps: clear, highlight this button, call the
    ''' mAlerts setter for this position, then show the preview.
    ''' </summary>
    Private Sub btnTopLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTopLeft.Click
        UnSelectAll()
        btnTopLeft.BackColor = select_Color
        mAlerts.SetAlert_TL()
        frmMSG_Alert.Show()
    End Sub

    Private Sub btnTopCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTopCenter.Click
        UnSelectAll()
        btnTopCenter.BackColor = select_Color
        mAlerts.SetAlert_TC()
        frmMSG_Alert.Show()
    End Sub

    Private Sub btnTopRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTopRight.Click
        UnSelectAll()
        btnTopRight.BackColor = select_Color
        mAlerts.SetAlert_TR()
        frmMSG_Alert.Show()
    End Sub

    Private Sub btnMiddleLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMiddleLeft.Click
        UnSelectAll()
        btnMiddleLeft.BackColor = select_Color
        mAlerts.SetAlert_ML()
        frmMSG_Alert.Show()
    End Sub

    Private Sub btnMiddleCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMiddleCenter.Click
        UnSelectAll()
        btnMiddleCenter.BackColor = select_Color
        mAlerts.SetAlert_MC()
        frmMSG_Alert.Show()
    End Sub

    Private Sub btnMiddleRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMiddleRight.Click
        UnSelectAll()
        btnMiddleRight.BackColor = select_Color
        mAlerts.SetAlert_MR()
        frmMSG_Alert.Show()
    End Sub

    Private Sub btnBottomLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottomLeft.Click
        UnSelectAll()
        btnBottomLeft.BackColor = select_Color
        mAlerts.SetAlert_BL()
        frmMSG_Alert.Show()
    End Sub

    Private Sub btnBottomCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottomCenter.Click
        UnSelectAll()
        btnBottomCenter.BackColor = select_Color
        mAlerts.SetAlert_BC()
        frmMSG_Alert.Show()
    End Sub

    Private Sub btnBottomRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottomRight.Click
        UnSelectAll()
        btnBottomRight.BackColor = select_Color
        mAlerts.SetAlert_BR()
        ' frmMSG_Alert is the form's default instance, so repeated clicks reuse the same preview
        ' window rather than opening new ones.
        frmMSG_Alert.Show()
    End Sub
End Class

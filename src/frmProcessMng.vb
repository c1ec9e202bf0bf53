' Asks whether to close the application or to end the process named by ProcMng_ProcName and carry
' on. OK, or closing the dialog any other way, also closes frmMain. Cancel kills that process,
' sets ProcMng_ByPassCheck, and shows and reloads frmMain.
Imports System.Windows.Forms

Public Class frmProcessMng
    Dim SW_RESTORE As Integer = 9
    Private CloseApp As Boolean

    Private Sub frmProcessMng_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CloseApp = True
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        CloseApp = True
        frmMain.Close()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' CloseApp is cleared before Me.Close so that FormClosing does not also close frmMain.
        CloseApp = False
        killProcess(ProcMng_ProcName)
        ProcMng_ByPassCheck = True

        frmMain.Show()
        frmMain.App_Load()

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmProcessMng_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If CloseApp Then
            frmMain.CloseApp = True
            frmMain.Close()
        End If
    End Sub
End Class

''' <summary>
''' Pop-up that tells the logged-in user how many new messages wait. It opens at the position that
''' mAlerts stored in My.Settings. It opens with no count: its callers run UpdateMSG when the count
''' differs from CountNewMSG, and reload the lists then.
''' </summary>
Public Class frmMSG_Alert
    Public MSG_Count As Integer

    Private Sub frmMSG_Alert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(My.Settings.alerts_popup_location_x, My.Settings.alerts_popup_location_y)
    End Sub

    ''' <summary>
    ''' Counts the logged-in user's active messages that have not been read.
    ''' </summary>
    Public Function CountNewMSG() As Integer
        Dim dtNew As New DataTable
        Dim daNew As OleDb.OleDbDataAdapter
        Dim strSQL As String = "SELECT id FROM messages WHERE receiver_id = ? AND date_read IS NULL AND archive_status = ?"

        Try
            daNew = New OleDb.OleDbDataAdapter(strSQL, WorkGroup.WGD.ConnStr)
            daNew.SelectCommand.Parameters.AddWithValue("@receiver_id", If(Cur_UserID, ""))
            daNew.SelectCommand.Parameters.AddWithValue("@archive_status", WorkGroup.Messages.AS_Active)
            daNew.Fill(dtNew)
        Catch ex As OleDb.OleDbException
            MessageBox.Show("Error loading messages data: " & ex.Message)
        End Try
        Return dtNew.Rows.Count
    End Function

    Public Sub UpdateMSG()
        MSG_Count = CountNewMSG()
        lblMSG.Text = "You have " & MSG_Count & " new message(s)."
    End Sub
End Class

''' <summary>
''' Keeps the current user's new-message alert flag in line with the alert form's count of new
''' messages.
''' </summary>
Module mMaintenance

    Public Sub Perform_Maintenance()
        CleanUp_Alerts()
    End Sub


    Public Sub CleanUp_Alerts()
        'Make Sure Messages sent on time
        If IsAppInit = True Then

            Dim bHasMsg As Boolean
            Dim intNumMsg As Integer = frmMSG_Alert.CountNewMSG
            ' With no counted messages, a raised flag is cleared; with some, a missing flag is
            ' sent.
            If intNumMsg <= 0 Then
                bHasMsg = Alerts.New_MSG(Cur_UserID)
                If bHasMsg = True Then
                    Alerts.Clear_MSG(Cur_UserID)
                End If
            Else
                bHasMsg = Alerts.New_MSG(Cur_UserID)
                If bHasMsg = False Then
                    Alerts.Send_MSG(Cur_UserID)
                End If
            End If

        End If
    End Sub

End Module

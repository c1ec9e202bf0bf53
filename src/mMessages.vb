''' <summary>
''' Sends a message by first writing it to the local backup store. If the workgroup is connected, it
''' then adds the message to the workgroup's messages, alerts the receiver and removes the backup
''' copy. The module also polls the current user's message and confirmation flags, showing the alert
''' form or reloading the sent list.
''' </summary>
Module mMessages

    Public Sub MSG_Send(ByVal sFirstName As String, ByVal sLastName As String, ByVal sPhone As String, _
                        ByVal sCompany As String, ByVal sNotes As String, ByVal sSenderID As String, ByVal sReceiverID As String)
        ' Date_Sent is the current local time, formatted as a string by the current culture.
        Dim msgItem As New cMessageBackupItem(0)
        With msgItem
            .Date_Sent = Date.Now.ToString
            .First_Name = sFirstName
            .Last_Name = sLastName
            .Phone = sPhone
            .Company = sCompany
            .Sender_ID = sSenderID
            .Receiver_ID = sReceiverID
            .Notes = sNotes
        End With


        Dim strIndex As String

        frmMain.ibInfoBanner.Step2("Updating Database")
        ' The index of the backed-up item is kept so that the copy can be removed after delivery;
        ' if the workgroup is not connected, the item stays in the backup.
        strIndex = MsgBackup.Add(msgItem, True).Index
        MsgBackup.Save()

        If WorkGroup.IsConnected = True Then
            With WorkGroup.Messages
                .Add(sFirstName, sLastName, sPhone, sCompany, sNotes, Date.Now.ToString, sSenderID, sReceiverID)

                'Send Alert to Receiver Session
                Alerts.Send_MSG(sReceiverID)

                'Remove from Backup
                frmMain.ibInfoBanner.Step3("Refreshing Database")
                MsgBackup.Remove(strIndex, True)

                MsgBackup.Save()

            End With


        Else
            MsgBox("Message failed, Workgroup Not Connected", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly)
        End If

    End Sub

    Public Function Check_NewMessages() As Boolean
        Dim bHasMsg As Boolean = Alerts.New_MSG(Cur_UserID)
      
        ' A positive CountPos means alerts are on delay, so the form stays hidden and Count is
        ' called instead; the flag is still returned.
        If TD_MSG_Alerts.CountPos <= 0 Then
            'No New Alerts - Show Alerts
            If bHasMsg Then
                frmMSG_Alert.Show()
            End If
        Else
            'Alerts on delay
            TD_MSG_Alerts.Count()
        End If

        Return bHasMsg
    End Function

    Public Sub Check_Confirmation()
        If Alerts.New_CFN(Cur_UserID) Then
            frmMain.mlSentMsg.LoadList("")
            Alerts.Clear_CFN(Cur_UserID)
        End If
    End Sub

    Public Sub MSG_Read(ByVal strID As String)

    End Sub

    Public Sub MSG_Archive(ByVal strID As String)

    End Sub

End Module

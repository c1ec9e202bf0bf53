''' <summary>
''' Reads and writes rows of the messages table through one cDataConnection, mWGD, whose TableName
''' the constructor fixes to "messages". Single cells are read and written by row id through
''' Get_CellData_By_ID and Set_CellData_By_ID. Whole rows are inserted by Add, copied into a
''' cMessage by Get_Record and partly written back by Set_Record. The counting, checking and
''' row-writing methods share the connection's DS, DA and DR: each clears DS, builds a new
''' OleDbDataAdapter and fills DS, so every call replaces what the previous one left there. Archive
''' state is a text column holding AS_Active, AS_Archived or As_Deleted, so Archive and DeleteX
''' change a value and keep the row.
''' </summary>
Public Class cMessages
    ''' <summary>
    ''' The one connection behind every member; its DS, DA and DR are reused and overwritten by each
    ''' query method below.
    ''' </summary>
    Private mWGD As cDataConnection
    ''' <summary>
    ''' Column names of the messages table, used both as DataRow indexes and as cell names; they are
    ''' public and writable, so changing one redirects every accessor that reads it.
    ''' </summary>
    Public DF_First_Name As String = "first_name"
    Public DF_Last_Name As String = "last_name"
    Public DF_Phone As String = "phone"
    Public DF_Company As String = "company"
    Public DF_Notes As String = "notes"
    Public DF_Date_Sent As String = "date_sent"
    Public DF_Date_Read As String = "date_read"
    Public DF_Sender_ID As String = "sender_id"
    Public DF_Receiver_ID As String = "receiver_id"
    Public DF_Confirmation_Sent As String = "confirmation_sent"
    Public DF_Confirmation_Read As String = "confirmation_read"
    Public DF_ArchiveStatus As String = "archive_status"

    ''' <summary>
    ''' Values stored in archive_status; CheckNewMSG matches the literal 'active' in its SQL, not
    ''' this field.
    ''' </summary>
    Public AS_Active As String = "active"
    Public AS_Archived As String = "archived"
    Public As_Deleted As String = "deleted"

    ''' <summary>
    ''' The TableName must be set here, because SentCount, Add, Set_Record and the other methods
    ''' build their SQL and DataSet table names from it.
    ''' </summary>
    Public Sub New(ByVal strFilePath)
        mWGD = New cDataConnection(strFilePath)
        mWGD.TableName = "messages"
    End Sub
    Public Function WGD() As cDataConnection
        Return mWGD
    End Function
    ''' <summary>
    ''' As the Default property, msgs(id) reads or writes first_name of the row with that id; every
    ''' indexed property below follows the same get/set-by-id pattern with a different column.
    ''' </summary>
    Default Public Property First_Name(ByVal strID As String) As String
        Get
            Return mWGD.Get_CellData_By_ID(strID, DF_First_Name)
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_First_Name, value, "")
        End Set
    End Property
    Public Property Last_Name(ByVal strID As String) As String
        Get
            Return mWGD.Get_CellData_By_ID(strID, DF_Last_Name)
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_Last_Name, value, "")
        End Set
    End Property
    Public Property Phone(ByVal strID As String) As String
        Get
            Return mWGD.Get_CellData_By_ID(strID, DF_Phone)
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_Phone, value, "")
        End Set
    End Property
    ''' <summary>
    ''' Counts every row whose sender_id equals Cur_UserID by loading those rows into DS and taking
    ''' the row count, so the count costs a full fetch of the matching rows.
    ''' </summary>
    Public Function SentCount() As Integer
        Dim strLoad As String
        Dim intRV As Integer
        strLoad = "SELECT id, sender_id FROM " & Me.WGD.TableName & " WHERE sender_id = ?"
        intRV = 0
        With Me.WGD
            ' Clearing first keeps rows from an earlier query out of the count, since Fill appends
            ' to an existing table.
            .DS.Clear()
            Try
                .DA = New OleDb.OleDbDataAdapter(strLoad, .ConnStr)
                ' OleDb parameters bind by position to the ? markers, so the "@sender_id" name is
                ' only a label; a Nothing user id is sent as "" and matches no sender.
                .DA.SelectCommand.Parameters.AddWithValue("@sender_id", If(Cur_UserID, ""))
                .DA.Fill(.DS, .TableName)
                intRV = .DS.Tables(.TableName).Rows.Count
            Catch ex As OleDb.OleDbException
                ' On a database error the message is shown and 0 is returned, the same as having
                ' sent nothing.
                MessageBox.Show("Error loading SQL ROW [" & strLoad & "]" & ex.Message)
            End Try
        End With
        Return intRV
    End Function
    Public Property Company(ByVal strID As String) As String
        Get
            Return mWGD.Get_CellData_By_ID(strID, DF_Company)
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_Company, value, "")
        End Set
    End Property
    Public Property Notes(ByVal strID As String) As String
        Get
            Return mWGD.Get_CellData_By_ID(strID, DF_Notes)
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_Notes, value, "")
        End Set
    End Property
    Public Property Date_Sent(ByVal strID As String) As String
        Get
            Return mWGD.Get_CellData_By_ID(strID, DF_Date_Sent)
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_Date_Sent, value, "")
        End Set
    End Property
    Public Property Date_Read(ByVal strID As String) As String
        Get
            Return mWGD.Get_CellData_By_ID(strID, DF_Date_Read)
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_Date_Read, value, "")
        End Set
    End Property
    Public Property Sender_ID(ByVal strID As String) As String
        Get
            Return mWGD.Get_CellData_By_ID(strID, DF_Sender_ID)
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_Sender_ID, value, "")
        End Set
    End Property
    Public Property Receiver_ID(ByVal strID As String) As String
        Get
            Return mWGD.Get_CellData_By_ID(strID, DF_Receiver_ID)
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_Receiver_ID, value, "")
        End Set
    End Property
    ''' <summary>
    ''' Returns True when the current user has at least one unread, active message; TOP 1 makes this
    ''' an existence test instead of a count.
    ''' </summary>
    Public Function CheckNewMSG() As Boolean
        Dim blnRV As Boolean
        Dim intCount As Integer
        Dim strSQL As String
        blnRV = False
        intCount = 0
        ' Unread means date_read is null; archived or deleted messages never count as new.
        strSQL = "SELECT TOP 1 * FROM messages WHERE receiver_id = ? AND TRIM(date_read) IS NULL AND archive_status = 'active' ORDER BY id DESC"
        With Me.WGD
            .DS.Clear()
            Try
                ' The connection string comes from WorkGroup.WGD, not Me.WGD, while the rows still
                ' land in this object's DS.
                .DA = New OleDb.OleDbDataAdapter(strSQL, WorkGroup.WGD.ConnStr)
                .DA.SelectCommand.Parameters.AddWithValue("@receiver_id", If(Cur_UserID, ""))
                .DA.Fill(.DS, .TableName)
                ' The table is named "messages" literally here, which works because the
                ' constructor gives TableName the same value.
                intCount = .DS.Tables("messages").Rows.Count
                If intCount > 0 Then
                    blnRV = True
                End If
            Catch ex As OleDb.OleDbException
                MessageBox.Show("Error loading " & .TableName & " data: " & ex.Message)
            End Try
        End With
        'if donot have any new message, clear the alert
        If blnRV = False Then
            ' This also runs when the query threw, since blnRV is still False then.
            Alerts.Clear_MSG(Cur_UserID)
        End If

        'return
        Return blnRV
    End Function
    Public Property Confirmation_Sent(ByVal strID As String) As String
        Get
            Return mWGD.Get_CellData_By_ID(strID, DF_Confirmation_Sent)
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_Confirmation_Sent, value, "")
        End Set
    End Property
    Public Property Confirmation_Read(ByVal strID As String) As String
        Get
            Return mWGD.Get_CellData_By_ID(strID, DF_Confirmation_Read)
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_Confirmation_Read, value, "")
        End Set
    End Property
    ''' <summary>
    ''' Inserts a message and returns its generated id. If a field assignment throws, the error is
    ''' shown, nothing is stored and "" is returned. Rows(0) means the table must already hold at
    ''' least one row.
    ''' </summary>
    Public Function Add(ByVal strFirst_Name As String, ByVal strLast_Name As String, ByVal strPhone As String, ByVal strCompany As String, ByVal strNotes As String, ByVal strDate_Sent As String, ByVal strSenderID As String, ByVal strReceiverID As String)
        Dim strID As String
        Dim blnUpdateExist As Boolean
        strID = ""
        Dim strLoad As String = "SELECT * FROM " & Me.mWGD.TableName
        With Me.mWGD
            .DS.Clear()
            .DA = New OleDb.OleDbDataAdapter(strLoad, .ConnStr)
            .DA.Fill(.DS, .TableName)
            .DR = .DS.Tables(.TableName).Rows(0)
            ' Example: if the first row loaded has id "0", that row is reused and gets a generated
            ' id through an UPDATE; any other id means a fresh row is created and sent as an
            ' INSERT.
            If .DR("id").ToString = "0" Then
                blnUpdateExist = True
            Else
                blnUpdateExist = False
            End If

            If blnUpdateExist = False Then
                .DR = .DS.Tables(.TableName).NewRow
            End If

            .DR.BeginEdit()
            Try

                ' The id comes from Generate_ID before the columns are filled; date_read and both
                ' confirmation columns are left unset, so a new message counts as unread.
                strID = mWGD.Generate_ID
                .DR("id") = strID
                .DR(Me.DF_First_Name) = strFirst_Name
                .DR(Me.DF_Last_Name) = strLast_Name
                .DR(Me.DF_Phone) = strPhone
                .DR(Me.DF_Company) = strCompany
                .DR(Me.DF_Notes) = strNotes
                .DR(Me.DF_Date_Sent) = strDate_Sent
                .DR(Me.DF_Sender_ID) = strSenderID
                .DR(Me.DF_Receiver_ID) = strReceiverID
                ' New messages start active so CheckNewMSG can find them.
                .DR(Me.DF_ArchiveStatus) = Me.AS_Active
            Catch ex As Exception
                MessageBox.Show("Error Occurred: " & ex.Message)
                .DR.CancelEdit()
                Return ""
            End Try
            .DR.EndEdit()


            Try
                If blnUpdateExist = False Then
                    ' Only a new row is added to the table; the reused row is already in it and
                    ' only needs its changes saved.
                    .DS.Tables(.TableName).Rows.Add(.DR)
                End If
                ' The builder derives INSERT or UPDATE SQL from the adapter's SELECT * query, and
                ' DA.Update sends each row according to its RowState.
                Dim cb As New OleDb.OleDbCommandBuilder(.DA)
                If blnUpdateExist = True Then
                    .DA.UpdateCommand = cb.GetUpdateCommand
                Else
                    .DA.InsertCommand = cb.GetInsertCommand
                End If

                .DA.Update(.DS, .TableName)
                ' AcceptChanges marks the rows unchanged so a later Update on this DS does not
                ' resend them.
                .DS.Tables(.TableName).AcceptChanges()
                If blnUpdateExist = True Then
                    .DA.UpdateCommand.Connection.Close()
                Else
                    .DA.InsertCommand.Connection.Close()
                End If
            Catch ex As Exception
                MessageBox.Show("Error Occurred: " & ex.Message)
                ' A failed save returns "", the same result as a failed field assignment.
                strID = ""
            End Try
        End With
        Return strID
    End Function
    ''' <summary>
    ''' Loads one row by id and copies every column into a new cMessage as text.
    ''' </summary>
    Public Function Get_Record(ByVal strID As String) As cMessage
        Dim xRow As DataRow
        Dim xMsg As New cMessage
        Dim strLoad As String

        ' Doubling single quotes keeps an id containing ' inside the SQL string literal.
        strLoad = "SELECT * FROM " & Me.mWGD.TableName & " WHERE id = '" & Replace(strID, "'", "''") & "'"

        xRow = Me.mWGD.Get_DataRow(strLoad)
        Try
            With xMsg
                ' ToString turns a DBNull column into "", so unset fields come back as empty
                ' strings.
                .First_Name = xRow(Me.DF_First_Name).ToString
                .Last_Name = xRow(Me.DF_Last_Name).ToString
                .Phone = xRow(Me.DF_Phone).ToString
                .Company = xRow(Me.DF_Company).ToString
                .Notes = xRow(Me.DF_Notes).ToString
                .Date_Sent = xRow(Me.DF_Date_Sent).ToString
                .Date_Read = xRow(Me.DF_Date_Read).ToString
                .Sender_ID = xRow(Me.DF_Sender_ID).ToString
                .Receiver_ID = xRow(Me.DF_Receiver_ID).ToString
                .Confirmation_Sent = xRow(Me.DF_Confirmation_Sent).ToString
                .Confirmation_Read = xRow(Me.DF_Confirmation_Read).ToString
                .ArchiveStatus = xRow(Me.DF_ArchiveStatus).ToString
            End With
        Catch ex As OleDb.OleDbException
            MessageBox.Show("Error loading SQL ROW [" & strLoad & "]" & ex.Message)
        End Try
        Return xMsg
    End Function
    ''' <summary>
    ''' Overwrites only the first name, last name, phone, company and notes of an existing message;
    ''' dates, ids, confirmations and archive status keep their stored values.
    ''' </summary>
    Public Sub Set_Record(ByVal strID As String, ByVal xMSG As cMessage)
        Dim strLoad As String
        strLoad = "SELECT * FROM " & Me.WGD.TableName & " WHERE id = ?"
        With Me.WGD
            Try
                .DS.Clear()
                .DA = New OleDb.OleDbDataAdapter(strLoad, .ConnStr)
                .DA.SelectCommand.Parameters.AddWithValue("@id", If(strID, ""))
                .DA.Fill(.DS, .TableName)
                ' An id with no row makes Rows(0) throw IndexOutOfRangeException, and the method
                ' then returns without saving or showing anything.
                .DR = .DS.Tables(.TableName).Rows(0)
            Catch ex As OleDb.OleDbException
                MessageBox.Show("SQL ERROR: " & ex.Message)
            Catch ex As IndexOutOfRangeException
                Exit Sub
            End Try

            .DR.BeginEdit()
            Try
                .DR(Me.DF_First_Name) = xMSG.First_Name
                .DR(Me.DF_Last_Name) = xMSG.Last_Name
                .DR(Me.DF_Phone) = xMSG.Phone
                .DR(Me.DF_Company) = xMSG.Company
                .DR(Me.DF_Notes) = xMSG.Notes
            Catch ex As Exception
                MessageBox.Show("Error Occurred: " & ex.Message)
                .DR.CancelEdit()
                Exit Sub
            End Try
            .DR.EndEdit()

            Try
                ' The UPDATE is built from the SELECT * used for the fill, so only the edited row
                ' is written back.
                Dim cb As New OleDb.OleDbCommandBuilder(.DA)
                .DA.UpdateCommand = cb.GetUpdateCommand
                .DA.Update(.DS, .TableName)
                .DS.Tables(.TableName).AcceptChanges()
                .DA.UpdateCommand.Connection.Close()
            Catch ex As Exception
                MessageBox.Show("Error Occurred: " & ex.Message)
            End Try
        End With

    End Sub
    ''' <summary>
    ''' No return type is declared, so the status text is returned as Object.
    ''' </summary>
    Public ReadOnly Property ArchiveStatus(ByVal strID As String)
        Get
            Dim strRV As String
            strRV = mWGD.Get_CellData_By_ID(strID, DF_ArchiveStatus)
            Return strRV
        End Get
    End Property
    ''' <summary>
    ''' Removes the row through the connection, unlike DeleteX, which only marks it.
    ''' </summary>
    Public Sub Delete(ByVal strID As String)
        WGD.Delete(strID)
    End Sub
    ''' <summary>
    ''' Marks the message as deleted and keeps the row; CheckNewMSG then ignores it.
    ''' </summary>
    Public Sub DeleteX(ByVal strID As String)
        Me.mWGD.Set_CellData_By_ID(strID, DF_ArchiveStatus, As_Deleted, "")

    End Sub
    ''' <summary>
    ''' Archive and UnArchive toggle the same column between AS_Archived and AS_Active.
    ''' </summary>
    Public Sub Archive(ByVal strID As String)
        Me.mWGD.Set_CellData_By_ID(strID, DF_ArchiveStatus, AS_Archived, "")
    End Sub
    Public Sub UnArchive(ByVal strID As String)
        Me.mWGD.Set_CellData_By_ID(strID, DF_ArchiveStatus, Me.AS_Active, "")
    End Sub
    ''' <summary>
    ''' Sets archive_status to active on every row in the table, including archived and deleted
    ''' ones, in a single adapter update.
    ''' </summary>
    Public Sub MakeAllActive()
        Dim strLoad As String
        Dim strTable As String
        Dim strField As String
        Dim xRow As DataRow
        ' The id column is selected with the status because the command builder needs a key column
        ' to generate the UPDATE.
        strLoad = "SELECT id,archive_status FROM messages"
        strTable = "messages"
        strField = Me.DF_ArchiveStatus
        With Me.mWGD
            Try

                .DS.Clear()
                .DA = New OleDb.OleDbDataAdapter(strLoad, .ConnStr)
                .DA.Fill(.DS, .TableName)
                ' Rows(0) mainly detects an empty table: with no rows the method exits at the
                ' IndexOutOfRangeException handler and saves nothing.
                .DR = .DS.Tables(.TableName).Rows(0)

            Catch ex As OleDb.OleDbException
                MessageBox.Show("Error loading " & strField & " of " & .TableName & " data: " & ex.Message)
            Catch ex As IndexOutOfRangeException
                Exit Sub
            End Try
            .DR.BeginEdit()
            Try
                ' Every loaded row changes, so DA.Update issues one UPDATE per row.
                For Each xRow In .DS.Tables(strTable).Rows
                    xRow(Me.DF_ArchiveStatus) = Me.AS_Active
                Next
            Catch ex As Exception
            End Try

            .DR.EndEdit()

            Try
                Dim cb As New OleDb.OleDbCommandBuilder(.DA)
                .DA.UpdateCommand = cb.GetUpdateCommand
                .DA.Update(.DS, .TableName)
                .DS.Tables(.TableName).AcceptChanges()
                .DA.UpdateCommand.Connection.Close()
            Catch ex As Exception
                MessageBox.Show("Error Occurred: " & ex.Message)
            End Try
        End With

    End Sub
    ''' <summary>
    ''' Returns True when at least one message has the given sender_id; a Nothing id is sent as "".
    ''' </summary>
    Public Function HasUserSentMSG(ByVal strUserID As String) As Boolean
        Dim blnRV As Boolean
        Dim intCount As Integer
        Dim strSQL As String
        blnRV = False
        intCount = 0
        strSQL = "SELECT TOP 1 * FROM messages WHERE sender_id = ? ORDER BY id DESC"
        With Me.WGD
            .DS.Clear()
            Try
                .DA = New OleDb.OleDbDataAdapter(strSQL, WorkGroup.WGD.ConnStr)
                .DA.SelectCommand.Parameters.AddWithValue("@sender_id", If(strUserID, ""))
                .DA.Fill(.DS, .TableName)
                intCount = .DS.Tables("messages").Rows.Count
                ' Exit Try leaves the True result in place, so the reset below runs only when no
                ' row matched.
                If intCount > 0 Then blnRV = True : Exit Try

                blnRV = False
            Catch ex As OleDb.OleDbException
                MessageBox.Show("Error loading " & .TableName & " data: " & ex.Message)
            End Try
        End With
        Return blnRV
    End Function
    ''' <summary>
    ''' Same existence test as HasUserSentMSG, on receiver_id instead.
    ''' </summary>
    Public Function HasUserReceivedMSG(ByVal strUserID As String) As Boolean
        Dim blnRV As Boolean
        Dim intCount As Integer
        Dim strSQL As String
        blnRV = False
        intCount = 0
        strSQL = "SELECT TOP 1 * FROM messages WHERE receiver_id = ? ORDER BY id DESC"
        With Me.WGD
            .DS.Clear()
            Try
                .DA = New OleDb.OleDbDataAdapter(strSQL, WorkGroup.WGD.ConnStr)
                .DA.SelectCommand.Parameters.AddWithValue("@receiver_id", If(strUserID, ""))
                .DA.Fill(.DS, .TableName)
                intCount = .DS.Tables("messages").Rows.Count
                If intCount > 0 Then blnRV = True : Exit Try

                blnRV = False
            Catch ex As OleDb.OleDbException
                MessageBox.Show("Error loading " & .TableName & " data: " & ex.Message)
            End Try
        End With
        Return blnRV
    End Function


End Class

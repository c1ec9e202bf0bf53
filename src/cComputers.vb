''' <summary>
''' Reads, writes, adds and deletes rows of the computers table by id, all through one
''' cDataConnection whose table name is fixed in the constructor. The Name, LAN_IP and WEB_IP
''' properties each pass an id and a column name to that connection's single-cell get and set, so
''' every property access runs its own query. Add and Delete share a convention with the connection:
''' a table whose first row has id "0" counts as empty. Add fills that placeholder row instead of
''' inserting a new one, and the connection's Delete turns the last remaining row back into it.
''' After Add, the connection's DA, DS and DR still point at the table it just saved.
''' </summary>
Public Class cComputers
    
#Region "Variables"
    Private mWGD As cDataConnection
#End Region
    
#Region "Constructor"
    Public Sub New(ByVal strFilePath)
        mWGD = New cDataConnection(strFilePath)
        mWGD.TableName = "computers"
    End Sub
#End Region

#Region "Properities"
    Public Function WGD() As cDataConnection
        WGD = mWGD
    End Function

    Public DF_Name As String = "name"
    ''' <summary>
    ''' Marked Default, so indexing an instance by id, as in computers(strID), reads or writes the
    ''' name column.
    ''' </summary>
    Public Default Property Name(ByVal strID As String) As String
        Get
            Dim strName As String = mWGD.Get_CellData_By_ID(strID, DF_Name)
            Return strName
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_Name, value)
        End Set
    End Property

    Public DF_LAN_IP As String = "lan_ip"
    Public Property LAN_IP(ByVal strID As String) As String
        Get
            Dim strIP As String = mWGD.Get_CellData_By_ID(strID, DF_LAN_IP)
            Return strIP
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_LAN_IP, value)
        End Set
    End Property

    Public DF_WEB_IP As String = "web_ip"
    Public Property WEB_IP(ByVal strID As String) As String
        Get
            Dim strIP As String = mWGD.Get_CellData_By_ID(strID, DF_WEB_IP)
            Return strIP
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_WEB_IP, value)
        End Set
    End Property
#End Region

#Region "Functions"
    ''' <summary>
    ''' Returns the new ten-digit id, or "" if building or saving the row failed. Generate_ID fills
    ''' its own temporary adapter and table rather than DS, so the row held in .DR is not replaced
    ''' while the id is made.
    ''' </summary>
    Public Function Add(ByVal strName As String, ByVal strLAN_IP As String, ByVal strWEB_IP As String)
        Dim strID As String = ""
        Dim blnNew As Boolean
        Dim cb As System.Data.OleDb.OleDbCommandBuilder
        Dim strSQL As String = "SELECT * FROM " & mWGD.TableName

        With mWGD
            .DA = New System.Data.OleDb.OleDbDataAdapter(strSQL, .ConnStr)
            .DA.Fill(.DS, .TableName)
            .DR = .DS.Tables(.TableName).Rows(0)

            If .DR.Item("id").ToString = "0" Then
                blnNew = True
            Else
                blnNew = False
            End If

            If blnNew = False Then
                .DR = .DS.Tables(.TableName).NewRow
            End If

            .DR.BeginEdit()
            Try
                strID = mWGD.Generate_ID()
                .DR.Item("id") = strID
                .DR.Item(DF_Name) = strName
                .DR.Item(DF_LAN_IP) = strLAN_IP
                .DR.Item(DF_WEB_IP) = strWEB_IP
            Catch ex As Exception
                MessageBox.Show("Error Occurred: " & ex.Message)
                .DR.CancelEdit()
                Return ""
            End Try
            .DR.EndEdit()

            Try
                If blnNew = False Then
                    .DS.Tables(.TableName).Rows.Add(.DR)
                End If
                cb = New System.Data.OleDb.OleDbCommandBuilder(.DA)

                ' For the placeholder row the builder's UPDATE rewrites the row in place; any
                ' other row is sent with an INSERT.
                If blnNew = True Then
                    .DA.UpdateCommand = cb.GetUpdateCommand()
                Else
                    .DA.InsertCommand = cb.GetInsertCommand()
                End If
                .DA.Update(.DS, .TableName)
                .DS.Tables(.TableName).AcceptChanges()

                If blnNew = True Then
                    .DA.UpdateCommand.Connection.Close()
                Else
                    .DA.InsertCommand.Connection.Close()
                End If
            Catch ex As Exception
                MessageBox.Show("Error Occurred: " & ex.Message)
                strID = ""
            End Try
        End With

        Return strID
    End Function

    Public Sub Delete(ByVal strID As String)
        WGD.Delete(strID)
    End Sub
#End Region

End Class

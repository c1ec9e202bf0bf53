Imports System.Data.OleDb
''' <summary>
''' Gives access to the users table by id through one cDataConnection fixed to the table "users".
''' Each property read or write runs its own query on that connection and replaces its shared DS and
''' DR.
''' </summary>
Public Class cUsers
    
#Region "Variables"
    Private mWGD As cDataConnection
#End Region
    
#Region "Constructor"
    Public Sub New(ByVal strFilePath)
        mWGD = New cDataConnection(strFilePath)
        mWGD.TableName = "users"
    End Sub
#End Region

#Region "Properities"
    ''' <summary>
    ''' Exposes the shared connection; callers that query through it replace its DA, DS and DR.
    ''' </summary>
    Public Function WGD() As cDataConnection
        WGD = mWGD
    End Function

    Public DF_Name As String = "name"
    ''' <summary>
    ''' Default property, so users(strID) reads or writes the name column.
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

    Public DF_PW As String = "pw"
    Public Property PW(ByVal strID As String) As String
        Get
            Dim strPW As String = mWGD.Get_CellData_By_ID(strID, DF_PW)
            Return strPW
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_PW, value)
        End Set
    End Property

    Public DF_Computer_ID As String = "computer_id"
    Public Property Computer_ID(ByVal strID As String) As String
        Get
            Dim strComputer_ID As String = mWGD.Get_CellData_By_ID(strID, DF_Computer_ID)
            Return strComputer_ID
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_Computer_ID, value)
        End Set
    End Property

    Public DF_Role As String = "role"
    ''' <summary>
    ''' Read and written by id like the other columns; Add sets it only when a role is given.
    ''' </summary>
    Public Property Role(ByVal strID As String) As String
        Get
            Dim strRole As String = mWGD.Get_CellData_By_ID(strID, DF_Role)
            Return strRole
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_Role, value)
        End Set
    End Property

#Region "      Not Used"
    Public DF_Status As String = "status"
    Public Property Status(ByVal strID As String) As String
        Get
            Dim strStatus As String = mWGD.Get_CellData_By_ID(strID, DF_Status)
            Return strStatus
        End Get
        Set(ByVal value As String)
            mWGD.Set_CellData_By_ID(strID, DF_Status, value)
        End Set
    End Property
#End Region

#End Region

#Region "Functions"
    ''' <summary>
    ''' Returns the new id or "". A first row with id "0" is the placeholder left by Delete and is
    ''' overwritten rather than a new row being inserted. Status is always set to "1".
    ''' </summary>
    Public Function Add(ByVal strName As String, ByVal strPW As String, ByVal strRole As String)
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

            ' BeginEdit and CancelEdit make a failure in Generate_ID or in any column assignment
            ' return "" with the row unchanged, before anything is saved.
            .DR.BeginEdit()
            Try
                strID = mWGD.Generate_ID()
                .DR.Item("id") = strID
                .DR.Item(DF_Name) = strName
                .DR.Item(DF_PW) = strPW
                .DR.Item(DF_Status) = "1"
                ' An empty role leaves the column untouched, so on a reused placeholder row the
                ' role of the last deleted record stays in place.
                If strRole <> "" Then
                    .DR.Item(DF_Role) = strRole
                End If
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

    ''' <summary>
    ''' Looks up the id of the row whose name and password both match, binding both as parameters; a
    ''' null argument is sent as "". Returns "" when no row matches or the query fails, and the
    ''' first match when several rows match.
    ''' </summary>
    Public Function Get_UserID(ByVal strUserName As String, ByVal strPassword As String) As String
        Dim strSQL As String = "SELECT * FROM " & WGD.TableName & " WHERE name = ? AND pw = ?"
        Dim strUSR_ID As String = ""

        With WGD
            Try
                .DS.Clear()
                .DA = New OleDbDataAdapter(strSQL, .ConnStr)
                .DA.SelectCommand.Parameters.AddWithValue("?", If(strUserName, ""))
                .DA.SelectCommand.Parameters.AddWithValue("?", If(strPassword, ""))
                .DA.Fill(.DS, .TableName)
                .DR = .DS.Tables(.TableName).Rows(0)
            Catch oleEx As OleDbException
                MessageBox.Show("Error loading " & .FilePath & " of " & .TableName & " data: " & oleEx.Message)
                Return strUSR_ID
            Catch ex As IndexOutOfRangeException
                Return strUSR_ID
            End Try

            Try
                strUSR_ID = .DR.Item("id")
            Catch oleEx As OleDbException
                MessageBox.Show("Error loading " & .FilePath & " of " & .TableName & " data: " & oleEx.Message)
            End Try

        End With
        Return strUSR_ID
    End Function

    ''' <summary>
    ''' Delegates to the connection's Delete, which keeps the last user as an id "0" placeholder row
    ''' rather than removing it.
    ''' </summary>
    Public Sub Delete(ByVal strID As String)
        WGD.Delete(strID)
    End Sub
#End Region

End Class

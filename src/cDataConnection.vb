Imports System.Data.OleDb
''' <summary>
''' Wraps one database file and one table name, and keeps the adapter, dataset and row of its last
''' query in shared fields exposed as DA, DS and DR. Most methods replace those fields, so a caller
''' that reads DR must do so before the next call on the same instance.
''' </summary>
Public Class cDataConnection
    Private mdaDataAdapter As OleDb.OleDbDataAdapter
    Private mdtDataTable As New System.Data.DataTable
    Private mdvDataView As New System.Data.DataView
    Private mdsDataSet As New System.Data.DataSet
    Private mdrDataRow As System.Data.DataRow
    Private mstrTableName As String

    Private mIRow As System.Data.DataRow
    Private mstrFilePath As String
    Private mstrConnStr As String

    Public Sub New(ByVal strFilePath As String)
        mstrFilePath = strFilePath
        ' The connection string is built once here; later changes through FilePath or SaveAs do
        ' not alter it.
        mstrConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mstrFilePath
    End Sub

    Public Property TableName() As String
        Get
            Return mstrTableName
        End Get
        Set(ByVal value As String)
            mstrTableName = value
        End Set
    End Property

    ''' <summary>
    ''' True only when both the folder holding the file and the file itself exist; the database is
    ''' not opened.
    ''' </summary>
    Public Function IsConnected() As Boolean
        Dim blnValid As Boolean = False
        Dim blnFileExists As Boolean = False
        Dim blnDirectoryExists As Boolean = False
        blnFileExists = False

        blnDirectoryExists = My.Computer.FileSystem.DirectoryExists(mGlobal.Get_DirectoryOfFile(mstrFilePath))

        If blnDirectoryExists = True Then
            blnFileExists = My.Computer.FileSystem.FileExists(mstrFilePath)
            blnValid = blnFileExists
        End If

        Return blnValid
    End Function

    Public Sub SaveAs(ByVal strFilePath As String)
        mstrFilePath = strFilePath
        ' Writes the bytes of the wgdata resource to the path, replacing any file already there.
        My.Computer.FileSystem.WriteAllBytes(strFilePath, My.Resources.wgdata, False)
    End Sub

    Public Sub Save()
        ' Creates the file from the resource only when it is missing; an existing file is left
        ' unchanged.
        If Not My.Computer.FileSystem.FileExists(mstrFilePath) Then SaveAs(mstrFilePath)
    End Sub

    Public Function Get_Info() As String
        Return "Connection String: " & mstrConnStr & vbCr & "File Path: " & mstrFilePath & vbCr & "Connection String: " & mstrTableName & vbCr

    End Function

    Public Property DA() As OleDb.OleDbDataAdapter
        Get
            Return mdaDataAdapter
        End Get
        Set(ByVal value As OleDb.OleDbDataAdapter)
            mdaDataAdapter = value
        End Set
    End Property

    Public Property DT() As System.Data.DataTable
        Get
            Return mdtDataTable
        End Get
        Set(ByVal value As System.Data.DataTable)
            mdtDataTable = value
        End Set
    End Property

    Public Property DV() As System.Data.DataView
        Get
            Return mdvDataView
        End Get
        Set(ByVal value As System.Data.DataView)
            mdvDataView = value
        End Set
    End Property

    Public Property DS() As System.Data.DataSet
        Get
            Return mdsDataSet
        End Get
        Set(ByVal value As System.Data.DataSet)
            mdsDataSet = value
        End Set
    End Property

    Public Property DR() As System.Data.DataRow
        Get
            Return mdrDataRow
        End Get
        Set(ByVal value As System.Data.DataRow)
            mdrDataRow = value
        End Set
    End Property

    Public Property FilePath() As String
        Get
            Return mstrFilePath
        End Get
        Set(ByVal value As String)
            mstrFilePath = value
        End Set
    End Property

    Public ReadOnly Property ConnStr() As String
        Get
            Return mstrConnStr
        End Get
    End Property

    ''' <summary>
    ''' Selects the id and one column of the row whose id matches, binding the id as a parameter
    ''' while the column and table names are joined into the text. Returns "" when no row matches
    ''' (Rows(0) then raises IndexOutOfRangeException) or when the query fails, and a null id is
    ''' sent as "". The matched row stays in DR.
    ''' </summary>
    Public Function Get_CellData_By_ID(ByVal strID As String, ByVal strFieldName As String) As String
        Dim strSql As String
        Dim strValue As String = ""

        strSql = "SELECT id," & strFieldName & " FROM " & TableName & " WHERE id = ?"

        With Me
            .DS.Clear()

            Try
                .DA = New OleDbDataAdapter(strSql, .ConnStr)
                .DA.SelectCommand.Parameters.AddWithValue("?", If(strID, ""))
                .DA.Fill(.DS, .TableName)
                .DR = .DS.Tables(.TableName).Rows(0)
            Catch oleEx As OleDbException
                MessageBox.Show("Error loading " & strFieldName & " of " & .TableName & " data: " & oleEx.Message)
                Return strValue
            Catch ex As IndexOutOfRangeException
                Return strValue
            End Try

            Try
                strValue = .DR.Item(strFieldName).ToString
            Catch oleEx As OleDbException
                MessageBox.Show("Error loading " & strFieldName & " of " & .TableName & " data: " & oleEx.Message)
            End Try

        End With
        Return strValue
    End Function

    ''' <summary>
    ''' Loads the whole matching row, changes one column and lets a command builder write it back;
    ''' the builder derives its UPDATE from the SELECT * text held by the adapter. With no matching
    ''' row the method returns without changing anything.
    ''' </summary>
    Public Sub Set_CellData_By_ID(ByVal strID As String, ByVal strFieldName As String, ByVal strValue As String, Optional ByVal strSQL2 As String = "")
        Dim strSQL As String = "SELECT * FROM " & TableName & " WHERE id = ?"

        With Me
            Try
                .DS.Clear()
                .DA = New OleDbDataAdapter(strSQL, .ConnStr)
                .DA.SelectCommand.Parameters.AddWithValue("?", If(strID, ""))
                .DA.Fill(.DS, .TableName)
                .DR = .DS.Tables(.TableName).Rows(0)
            Catch oleEx As OleDbException
                MessageBox.Show("Error loading " & strFieldName & " of " & .TableName & " data: " & oleEx.Message)
            Catch ex As IndexOutOfRangeException
                Exit Sub
            End Try

            .DR.BeginEdit()
            Try
                .DR.Item(strFieldName) = strValue
            Catch ex As Exception
            End Try
            .DR.EndEdit()

            Try
                Dim cb As New System.Data.OleDb.OleDbCommandBuilder(.DA)
                .DA.UpdateCommand = cb.GetUpdateCommand()
                .DA.Update(.DS, .TableName)
                .DS.Tables(.TableName).AcceptChanges()
                .DA.UpdateCommand.Connection.Close()
            Catch ex As Exception
                MessageBox.Show("Error Occurred: " & ex.Message)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' A table counts as empty when its first row has id "0", the placeholder that Delete leaves in
    ''' place of the last record. At least one row must be present.
    ''' </summary>
    Public Function IsEmpty() As Boolean
        Dim blnResult As Boolean
        Dim strSQL As String = "SELECT * FROM " & TableName

        DA = New OleDbDataAdapter(strSQL, ConnStr)
        DA.Fill(DS, TableName)
        DR = DS.Tables(TableName).Rows(0)

        If DR.Item("id").ToString = "0" Then
            blnResult = True
        Else
            blnResult = False
        End If

        Return blnResult
    End Function

    ''' <summary>
    ''' Deletes the record only when the table holds more than one row. For the last row it sets the
    ''' id to "0" instead, so the table keeps one placeholder row that IsEmpty and the Add methods
    ''' recognise.
    ''' </summary>
    Public Sub Delete(ByVal strID As String)
        Dim oCB As OleDbCommandBuilder
        Dim strSQL As String = "SELECT * FROM " & TableName & ""

        DS.Clear()
        Try
            DA = New OleDbDataAdapter(strSQL, ConnStr)
            DA.Fill(DS, TableName)
            DR = DS.Tables(TableName).Rows(0)
        Catch oleEx As OleDbException
            MessageBox.Show("Error loading record # " & strID & " of " & TableName & ": " & oleEx.Message)
        End Try

        If DS.Tables(TableName).Rows.Count > 1 Then

            strSQL = "SELECT * FROM " & TableName & " WHERE id = ?"

            DS.Clear()
            Try
                DA = New OleDbDataAdapter(strSQL, ConnStr)
                DA.SelectCommand.Parameters.AddWithValue("?", If(strID, ""))
                DA.Fill(DS, TableName)
                DR = DS.Tables(TableName).Rows(0)
            Catch oleEx As OleDbException
                MessageBox.Show("Error loading record # " & strID & " of " & TableName & ": " & oleEx.Message)
            Catch ex As IndexOutOfRangeException
                Exit Sub
            End Try

            Try
                DR.Delete()
                oCB = New OleDbCommandBuilder(DA)
                DA.DeleteCommand = oCB.GetDeleteCommand()
                DA.Update(DS, TableName)
                DS.Tables(TableName).AcceptChanges()
                DA.DeleteCommand.Connection.Close()
            Catch ex As Exception
                MessageBox.Show("Error Occurred: " & ex.Message)
            End Try

        Else
            Set_CellData_By_ID(strID, "id", "0")
        End If
    End Sub

    ''' <summary>
    ''' Takes the larger of the table's top id and the maximum stored through WorkGroup.IDX, adds
    ''' one and pads the result to ten digits. For example, a top id of 0000000007 and a stored
    ''' maximum of 0000000009 give 0000000010. The new value is written back as the stored maximum
    ''' here, before any caller saves its row. Returns "" when either id is not numeric.
    ''' </summary>
    Public Function Generate_ID()
        Dim dtTemp As New DataTable
        Dim strID As String = ""
        Dim strMaxID As String = ""
        Dim strValue As String = ""
        ' Ids are padded to the same width, so ordering them as text gives the same order as
        ' ordering them as numbers.
        Dim strSQL As String = "SELECT TOP 1 id" & " FROM " & TableName & " ORDER BY id DESC"

        Try
            Dim daTemp As New OleDbDataAdapter(strSQL, ConnStr)
            daTemp.Fill(dtTemp)
            Dim drTemp As DataRow = dtTemp.Rows(0)

            strID = drTemp.Item("id").ToString
            strMaxID = Get_MaxID.ToString

            If IsNumeric(strID) = True Then
                If IsNumeric(strMaxID) = True Then
                    Dim intID As Integer = 0
                    Dim intMaxID As Integer = 0
                    Dim intNew As Integer = 0

                    intID = Convert.ToInt32(strID)
                    intMaxID = Convert.ToInt32(strMaxID)
                    If intMaxID >= intID Then
                        intNew = intMaxID
                    Else
                        intNew = intID
                    End If

                    strValue = Format_ID(Convert.ToString(intNew + 1))

                    WorkGroup.IDX.Max_ID(mstrTableName) = strValue
                Else
                    MsgBox("The ID '" & strMaxID & "' is not a number")
                End If
            Else
                MsgBox("The ID '" & strID & "' is not a number")
            End If

        Catch oleEx As OleDbException
            MsgBox(oleEx.Message)
        End Try
        Return strValue
    End Function

    ''' <summary>
    ''' Returns the first row of any SQL text. When nothing matches, it returns a new detached row
    ''' with the query's columns. The row returned is also the shared DR.
    ''' </summary>
    Public Function Get_DataRow(ByRef strSQL As String) As System.Data.DataRow
        With Me
            .DS.Clear()

            Try
                .DA = New OleDbDataAdapter(strSQL, .ConnStr)
                .DA.Fill(.DS, .TableName)
                .DR = .DS.Tables(.TableName).Rows(0)
            Catch oleEx As OleDbException
                MessageBox.Show("Error loading SQL ROW [" & strSQL & "]" & oleEx.Message)
            Catch ex As IndexOutOfRangeException
                .DR = .DS.Tables(.TableName).NewRow
            End Try
        End With

        Return DR
    End Function

    Public Sub Set_DataRow(ByVal drDataRow As DataRow)

    End Sub

    ''' <summary>
    ''' Converts through Double and pads to ten digits, so "10" becomes "0000000010"; text that is
    ''' not a number raises a FormatException.
    ''' </summary>
    Public Function Format_ID(ByVal strValue As String) As String
        strValue = Format(Convert.ToDouble(strValue), "0000000000")
        Return strValue
    End Function

    ''' <summary>
    ''' Fills DT rather than DS and marks its id column as the primary key, so key lookups such as
    ''' Rows.Find work on DT only.
    ''' </summary>
    Public Sub Set_PrimeKey()
        Dim ocolPrimeKey(0) As DataColumn
        Dim strSQL As String = "SELECT * FROM " & TableName
        Dim daTemp As New OleDbDataAdapter(strSQL, ConnStr)

        daTemp.Fill(DT)

        ocolPrimeKey(0) = DT.Columns.Item("id")
        DT.PrimaryKey = ocolPrimeKey
    End Sub

    ''' <summary>
    ''' Counts every row, including an id "0" placeholder, so a table whose records were all deleted
    ''' reports 1. Returns 0 if the query fails.
    ''' </summary>
    Public Function Count() As Integer
        Dim strSQL As String = "SELECT id" & " FROM " & TableName
        Dim intReturn As Integer = 0

        With Me
            .DS.Clear()

            Try
                .DA = New OleDbDataAdapter(strSQL, .ConnStr)
                .DA.Fill(.DS, .TableName)
                intReturn = .DS.Tables(.TableName).Rows.Count
            Catch oleEx As OleDbException
                MessageBox.Show("Error loading SQL ROW [" & strSQL & "]" & oleEx.Message)
            End Try
        End With

        Return intReturn
    End Function

    ''' <summary>
    ''' Both methods pass through to WorkGroup.IDX.Max_ID under this table's name, so the stored
    ''' maximum is kept there, not in this table.
    ''' </summary>
    Public Sub Set_MaxID(ByVal strNewID As String)
        WorkGroup.IDX.Max_ID(mstrTableName) = strNewID
    End Sub

    Public Function Get_MaxID() As String
        Dim strValue As String = ""

        strValue = WorkGroup.IDX.Max_ID(mstrTableName)

        Return strValue
    End Function
End Class

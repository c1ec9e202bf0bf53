' STAND-IN for Jet 4.0 through System.Data.OleDb, which Mono does not have. It holds only the members
' that this program calls and hands the work on to SQLite through Mono.Data.Sqlite: a workgroup
' file (.wgd) is an SQLite database here. Jet's SQL that SQLite reads differently is rewritten in
' mJetSql.

Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter
        Private mAdapter As Global.Mono.Data.Sqlite.SqliteDataAdapter

        Public Sub New(ByVal strSelectCommandText As String, ByVal strSelectConnectionString As String)
            mAdapter = New Global.Mono.Data.Sqlite.SqliteDataAdapter(mJetSql.ToSqlite(strSelectCommandText), _
                                                                     mJetSql.ToSqliteConnection(strSelectConnectionString))
        End Sub

        Friend ReadOnly Property Adapter() As Global.Mono.Data.Sqlite.SqliteDataAdapter
            Get
                Return mAdapter
            End Get
        End Property

        Public ReadOnly Property SelectCommand() As OleDbCommand
            Get
                Return New OleDbCommand(mAdapter.SelectCommand)
            End Get
        End Property

        Public Property UpdateCommand() As Global.Mono.Data.Sqlite.SqliteCommand
            Get
                Return mAdapter.UpdateCommand
            End Get
            Set(ByVal value As Global.Mono.Data.Sqlite.SqliteCommand)
                mAdapter.UpdateCommand = value
            End Set
        End Property

        Public Property InsertCommand() As Global.Mono.Data.Sqlite.SqliteCommand
            Get
                Return mAdapter.InsertCommand
            End Get
            Set(ByVal value As Global.Mono.Data.Sqlite.SqliteCommand)
                mAdapter.InsertCommand = value
            End Set
        End Property

        Public Property DeleteCommand() As Global.Mono.Data.Sqlite.SqliteCommand
            Get
                Return mAdapter.DeleteCommand
            End Get
            Set(ByVal value As Global.Mono.Data.Sqlite.SqliteCommand)
                mAdapter.DeleteCommand = value
            End Set
        End Property

        Public Function Fill(ByVal dsDataSet As DataSet, ByVal strSrcTable As String) As Integer
            Try
                Return mAdapter.Fill(dsDataSet, strSrcTable)
            Catch ex As Global.Mono.Data.Sqlite.SqliteException
                Throw New OleDbException(ex)
            End Try
        End Function

        Public Function Fill(ByVal dtDataTable As DataTable) As Integer
            Try
                Return mAdapter.Fill(dtDataTable)
            Catch ex As Global.Mono.Data.Sqlite.SqliteException
                Throw New OleDbException(ex)
            End Try
        End Function

        Public Function Update(ByVal dsDataSet As DataSet, ByVal strSrcTable As String) As Integer
            Try
                Return mAdapter.Update(dsDataSet, strSrcTable)
            Catch ex As Global.Mono.Data.Sqlite.SqliteException
                Throw New OleDbException(ex)
            End Try
        End Function
    End Class

    ''' <summary>
    ''' The select command. Its parameters bind by position whatever their names, as with OLE DB.
    ''' </summary>
    Public Class OleDbCommand
        Private mCommand As Global.Mono.Data.Sqlite.SqliteCommand

        Friend Sub New(ByVal cmdCommand As Global.Mono.Data.Sqlite.SqliteCommand)
            mCommand = cmdCommand
        End Sub

        Public ReadOnly Property Parameters() As OleDbCommand
            Get
                Return Me
            End Get
        End Property

        Public Function AddWithValue(ByVal strParameterName As String, ByVal objValue As Object) As Global.Mono.Data.Sqlite.SqliteParameter
            Dim prmParameter As New Global.Mono.Data.Sqlite.SqliteParameter()
            prmParameter.Value = objValue
            mCommand.Parameters.Add(prmParameter)
            Return prmParameter
        End Function
    End Class

    Public Class OleDbCommandBuilder
        Private mBuilder As Global.Mono.Data.Sqlite.SqliteCommandBuilder

        Public Sub New(ByVal daAdapter As OleDbDataAdapter)
            mBuilder = New Global.Mono.Data.Sqlite.SqliteCommandBuilder(daAdapter.Adapter)
        End Sub

        Public Function GetUpdateCommand() As Global.Mono.Data.Sqlite.SqliteCommand
            Return mBuilder.GetUpdateCommand()
        End Function

        Public Function GetInsertCommand() As Global.Mono.Data.Sqlite.SqliteCommand
            Return mBuilder.GetInsertCommand()
        End Function

        Public Function GetDeleteCommand() As Global.Mono.Data.Sqlite.SqliteCommand
            Return mBuilder.GetDeleteCommand()
        End Function
    End Class

    Public Class OleDbException
        Inherits Global.System.Data.Common.DbException

        Public Sub New(ByVal exInner As Global.System.Exception)
            MyBase.New(exInner.Message, exInner)
        End Sub
    End Class

    ''' <summary>
    ''' Rewrites what Jet reads differently from SQLite.
    ''' </summary>
    Friend Module mJetSql
        ''' <summary>
        ''' "SELECT TOP n ..." becomes "SELECT ... LIMIT n", with LIMIT at the end of that same
        ''' SELECT: before the parenthesis that closes it, or at the end of the text.
        ''' </summary>
        Public Function ToSqlite(ByVal strSQL As String) As String
            Dim rxTop As New Global.System.Text.RegularExpressions.Regex("SELECT\s+TOP\s+(\d+)\s+", _
                Global.System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim mTop As Global.System.Text.RegularExpressions.Match = rxTop.Match(strSQL)

            Do While mTop.Success
                Dim intEnd As Integer = mTop.Index + mTop.Length
                Dim intDepth As Integer = 0
                Dim blnQuoted As Boolean = False
                Do While intEnd < strSQL.Length
                    Dim chr As Char = strSQL(intEnd)
                    If chr = "'"c Then blnQuoted = Not blnQuoted
                    If Not blnQuoted Then
                        If chr = "("c Then intDepth += 1
                        If chr = ")"c Then
                            If intDepth = 0 Then Exit Do
                            intDepth -= 1
                        End If
                    End If
                    intEnd += 1
                Loop
                strSQL = strSQL.Substring(0, mTop.Index) & "SELECT " & _
                         strSQL.Substring(mTop.Index + mTop.Length, intEnd - mTop.Index - mTop.Length).TrimEnd() & _
                         " LIMIT " & mTop.Groups(1).Value & strSQL.Substring(intEnd)
                mTop = rxTop.Match(strSQL)
            Loop
            Return strSQL
        End Function

        ''' <summary>
        ''' Keeps only the Data Source of a Jet connection string. SQLite opens the path itself, so
        ''' "\" becomes "/"; a missing file is an error, as with Jet, and not a new database.
        ''' </summary>
        Public Function ToSqliteConnection(ByVal strConnStr As String) As String
            Dim strPath As String = ""
            For Each strPart As String In strConnStr.Split(";"c)
                If strPart.Trim().StartsWith("Data Source=", StringComparison.OrdinalIgnoreCase) Then
                    strPath = strPart.Substring(strPart.IndexOf("="c) + 1).Trim()
                End If
            Next
            Return "Data Source=" & strPath.Replace("\", "/") & ";FailIfMissing=True"
        End Function
    End Module
End Namespace

Imports System.Data.OleDb
''' <summary>
''' Reads and writes the highest id handed out for each table. These are kept in the idx table as
''' one row per table with a fixed ten-digit id: users at 0000000001, messages at 0000000002 and
''' computers at 0000000003.
''' </summary>
Public Class cIDX
    Private mWGD As cDataConnection

    Public Sub New(ByVal strFilePath)
        mWGD = New cDataConnection(strFilePath)
        mWGD.TableName = "idx"
    End Sub

    Public DF_Table_Name As String = "table_name"
    Public DF_Max_ID As String = "max_id"

#Region "Constants"
    Public SDF_Users As String = "users"
    Public SDF_Messages As String = "messages"
    Public SDF_Computers As String = "computers"

    Public ID_Users As String = "0000000001"
    Public ID_Messages As String = "0000000002"
    Public ID_Computers As String = "0000000003"
#End Region

#Region "Required Functions"
    ''' <summary>
    ''' Each of these three properties is a single parameterised one-cell query on the idx
    ''' connection, so a read and a write are separate trips to the file.
    ''' </summary>
    Public Property Users_MaxID() As String
        Get
            Return mWGD.Get_CellData_By_ID(ID_Users, DF_Max_ID)
        End Get
        Set(ByVal Value As String)
            mWGD.Set_CellData_By_ID(Me.ID_Users, DF_Max_ID, Value)
        End Set
    End Property

    Public Property Computers_MaxID() As String
        Get
            Return mWGD.Get_CellData_By_ID(ID_Computers, DF_Max_ID)
        End Get
        Set(ByVal Value As String)
            mWGD.Set_CellData_By_ID(Me.ID_Computers, DF_Max_ID, Value)
        End Set
    End Property

    Public Property Messages_MaxID() As String
        Get
            Return mWGD.Get_CellData_By_ID(ID_Messages, DF_Max_ID)
        End Get
        Set(ByVal Value As String)
            mWGD.Set_CellData_By_ID(Me.ID_Messages, DF_Max_ID, Value)
        End Set
    End Property

    ''' <summary>
    ''' Default property that maps a table name to its row, so Max_ID("computers") reads max_id of
    ''' row 0000000003. Any other name reads "", and a write to it is ignored.
    ''' </summary>
    Public Default Property Max_ID(ByVal strTableName) As String
        Get
            Dim strMaxID As String = ""

            Select Case strTableName
                Case SDF_Users
                    strMaxID = Me.Users_MaxID
                Case SDF_Messages
                    strMaxID = Me.Messages_MaxID
                Case SDF_Computers
                    strMaxID = Me.Computers_MaxID
            End Select

            Return strMaxID
        End Get
        Set(ByVal Value As String)
            Select Case strTableName
                Case SDF_Users
                    Me.Users_MaxID = Value
                Case SDF_Messages
                    Me.Messages_MaxID = Value
                Case SDF_Computers
                    Me.Computers_MaxID = Value
            End Select
        End Set
    End Property

#End Region

End Class
''' <summary>
''' Reads and writes settings kept in the info table, each as the val column of a row with a fixed
''' id: the workgroup name is row 0000000001 and the admin id is row 0000000002.
''' </summary>
Public Class cInfo
    Private mWGD As cDataConnection

    Public Sub New(ByVal strFilePath)
        mWGD = New cDataConnection(strFilePath)
        mWGD.TableName = "info"
    End Sub

    Public Function WGD() As cDataConnection
        WGD = mWGD
    End Function

    Public DF_Name As String = "name"
    Public DF_Val As String = "val"

#Region "Constants"
    Public SDF_Workgroup_Name As String = "workgroup_name"
    Public SDF_Admin_ID As String = "admin_id"

    Public ID_Workgroup_Name As String = "0000000001"
    Public ID_Admin_ID As String = "0000000002"
#End Region

#Region "Required Functions"
    ''' <summary>
    ''' Returns "" when row 0000000001 is missing, because Get_CellData_By_ID returns "" when no row
    ''' matches.
    ''' </summary>
    Public Property Workgroup_Name() As String
        Get
            Return mWGD.Get_CellData_By_ID(ID_Workgroup_Name, DF_Val)
        End Get
        Set(ByVal Value As String)
            mWGD.Set_CellData_By_ID(Me.ID_Workgroup_Name, DF_Val, Value)
        End Set
    End Property

    Public Property Admin_ID() As String
        Get
            Return mWGD.Get_CellData_By_ID(ID_Admin_ID, DF_Val)
        End Get
        Set(ByVal Value As String)
            mWGD.Set_CellData_By_ID(Me.ID_Admin_ID, DF_Val, Value)
        End Set
    End Property

#End Region

End Class

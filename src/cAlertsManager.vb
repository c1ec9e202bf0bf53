''' <summary>
''' Raises, reads and clears each user's alert flags. A flag is a file in the alerts folder beside
''' the workgroup file, so every computer that shares the workgroup sees it: "id.msg" for new
''' messages, "id.cfn" for a read confirmation.
''' </summary>
Public Class cAlertsManager
    Private mstrAlertsDir As String

    Public Sub New(ByVal strFilePath As String)
        mstrAlertsDir = Get_DirectoryOfFile(strFilePath) & "\alerts"
    End Sub

    Public Sub SaveStructure()
        My.Computer.FileSystem.CreateDirectory(mstrAlertsDir)
    End Sub

    Public Sub Send_MSG(ByVal strUserID As String)
        Raise(FlagPath(strUserID, "msg"))
    End Sub

    Public Function New_MSG(ByVal strUserID As String) As Boolean
        Return My.Computer.FileSystem.FileExists(FlagPath(strUserID, "msg"))
    End Function

    Public Sub Clear_MSG(ByVal strUserID As String)
        Lower(FlagPath(strUserID, "msg"))
    End Sub

    Public Sub Send_CFN(ByVal strUserID As String)
        Raise(FlagPath(strUserID, "cfn"))
    End Sub

    Public Function New_CFN(ByVal strUserID As String) As Boolean
        Return My.Computer.FileSystem.FileExists(FlagPath(strUserID, "cfn"))
    End Function

    Public Sub Clear_CFN(ByVal strUserID As String)
        Lower(FlagPath(strUserID, "cfn"))
    End Sub

    Private Function FlagPath(ByVal strUserID As String, ByVal strKind As String) As String
        Return mstrAlertsDir & "\" & strUserID & "." & strKind
    End Function

    Private Sub Raise(ByVal strFlag As String)
        My.Computer.FileSystem.WriteAllText(strFlag, Date.Now.ToString, False)
    End Sub

    Private Sub Lower(ByVal strFlag As String)
        If My.Computer.FileSystem.FileExists(strFlag) Then My.Computer.FileSystem.DeleteFile(strFlag)
    End Sub
End Class

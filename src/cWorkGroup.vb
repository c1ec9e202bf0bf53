''' <summary>
''' Builds five sub-objects from one file path and hands them out through accessor functions.
''' Connection state, the data connection and saving all go through the WGD object returned by Info.
''' </summary>
Public Class cWorkGroup
    Private mInfo As cInfo
    Private mIDX As cIDX
    Private mUsers As cUsers
    Private mMessages As cMessages
    Private mComputers As cComputers

    Public Sub New(ByVal strFilePath As String)
        ' Every part receives the same path, so all five refer to one source.
        mInfo = New cInfo(strFilePath)
        mIDX = New cIDX(strFilePath)
        mUsers = New cUsers(strFilePath)
        mMessages = New cMessages(strFilePath)
        mComputers = New cComputers(strFilePath)
    End Sub

    Public Function Info() As cInfo
        Info = mInfo
    End Function

    Public Function IDX() As cIDX
        IDX = mIDX
    End Function

    Public Function Users() As cUsers
        Users = mUsers
    End Function

    Public Function Messages() As cMessages
        Messages = mMessages
    End Function

    Public Function Computers() As cComputers
        Computers = mComputers
    End Function

    Public Function IsConnected() As Boolean
        ' IsConnected, WGD and Save all use Info's WGD, so they reflect one shared instance.
        IsConnected = Info.WGD.IsConnected
    End Function

    Public Function WGD() As cDataConnection
        WGD = Me.Info.WGD
    End Function

    Public Sub Save()
        Me.Info.WGD.Save()
    End Sub

End Class

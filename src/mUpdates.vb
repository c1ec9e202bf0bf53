Module mUpdates

    Public Sub Install_Updates()

    End Sub


    Public Sub Force_Updates()
        'Updates WorkGroup Database to Current Working Version
        Dim strDir As String
        strDir = Get_DirectoryOfFile(WorkGroup.WGD.FilePath)

    End Sub

    Public Sub Fix_01_0010()

    End Sub

End Module

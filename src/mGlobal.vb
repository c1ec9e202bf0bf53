Public Module mGlobal
#Region "Variables"
    Public WorkGroup As cWorkGroup
    Public Population As cdbGeneral
    Public WorkGroupFiles As String() = {"info", "idx", "users", "computers", "messages"}
#End Region

#Region "File Path Functions"
    Public Function Get_DirectoryOfFile(ByVal strFilePath As String) As String
        Dim strDir As String = ""
        Dim strSplit As String() = strFilePath.Split("\")
        For Each Path In strSplit
            If Path <> strSplit(strSplit.Length - 1) Then
                strDir = strDir & Path & "\"
            End If
        Next

        Return strDir
    End Function

    Public Function Get_EndFile(ByVal strFilePath As String) As String
        Dim strSplit As String() = strFilePath.Split("\")
        Return strSplit(strSplit.Length - 1)
    End Function

    Public Function Get_EndFile_Name(ByVal strFilePath As String) As String
        Dim strEndFile As String = ""
        Dim strName As String = ""
        Dim intChkPoint As Integer

        strEndFile = Get_EndFile(strFilePath)
        intChkPoint = strEndFile.IndexOf(".")
        If intChkPoint > 0 Then
            strName = strEndFile.Substring(0, intChkPoint)
        End If

        Return strName
    End Function

    Public Function Get_EndFile_Ext(ByVal strFilePath As String) As String
        Dim strEndFile As String = ""
        Dim strName As String = ""
        Dim intChkPoint As Integer

        strEndFile = Get_EndFile(strFilePath)
        intChkPoint = strEndFile.IndexOf(".")
        If intChkPoint > 0 Then
            strName = strEndFile.Substring(intChkPoint + 1, (strEndFile.Length - 1) - ((intChkPoint + 1) - 1))
        End If

        Return strName
    End Function
#End Region

#Region "Delay Timer"
    Public Structure sDelayTimeWithText
        Public Delay As cTimerDelay
        Public Text As String
    End Structure

    Public Function Add_Array_StructureDelayTimeWithText(ByVal arrDelayTimeWithText() As sDelayTimeWithText, ByVal Delay_Count As Integer, ByVal Delay_Text As String) As sDelayTimeWithText()
        ReDim Preserve arrDelayTimeWithText(arrDelayTimeWithText.Length)
        arrDelayTimeWithText(arrDelayTimeWithText.Length - 1).Delay = New cTimerDelay
        arrDelayTimeWithText(arrDelayTimeWithText.Length - 1).Delay.Delay = Delay_Count
        arrDelayTimeWithText(arrDelayTimeWithText.Length - 1).Text = Delay_Text

        Return arrDelayTimeWithText
    End Function
#End Region

End Module

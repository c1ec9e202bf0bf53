Imports System.IO
Imports System.Xml

''' <summary>
''' Keyed collection of message backups that can be written to and read back from an XML file, by
''' default messages.mbk under all-users application data.
''' </summary>
Public Class cMessageBackup
    Implements System.Collections.IEnumerable

    ''' <summary>
    ''' VB Collection keyed by strings built in Add, "m1", "m2" and so on; Item also accepts a
    ''' 1-based position.
    ''' </summary>
    Private mCol As New Collection
    Private mFilePath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\messages.mbk"
    ''' <summary>
    ''' Only Add raises this counter; Remove and Load never lower it, so keys keep rising. After
    ''' adding three items and removing "m2", Count is 2 and the next key is "m4"; a second Load
    ''' continues from where the first left off.
    ''' </summary>
    Private mCount As Integer

    Public ReadOnly Property Count() As Integer
        Get
            Count = mCol.Count
        End Get
    End Property

    Public Property FilePath()
        Get
            FilePath = mFilePath
        End Get
        Set(ByVal value)
            mFilePath = value
        End Set
    End Property

    ''' <summary>
    ''' Copies the fields into a new item with its own key rather than storing the object passed in,
    ''' and returns that new item.
    ''' </summary>
    Public Function Add(ByVal MessageBk As cMessageBackupItem, Optional ByVal blnNew As Boolean = True) As cMessageBackupItem
        Dim strIndex As String
        'Create String for the index field
        strIndex = "m" & (mCount + 1)
        'Create object from cMessageBackupItem
        Dim objNewBackup As New cMessageBackupItem(strIndex)
        'Update the setup values of the new backup item
        With objNewBackup
            'Set the company field to the new one passed in
            .Company = MessageBk.Company
            'if the message item is coming from the gui then just pass it 
            'the current date and time else use the old information
            If blnNew = True Then
                'The date_sent field is going to be the index
                .Date_Sent = DateTime.Now.ToString & "-" & mCount + 1
            Else
                ' Load passes False so a saved sent value is kept.
                .Date_Sent = MessageBk.Date_Sent
            End If
            .First_Name = MessageBk.First_Name
            .Last_Name = MessageBk.Last_Name
            .Notes = MessageBk.Notes
            .Phone = MessageBk.Phone
            .Receiver_ID = MessageBk.Receiver_ID
            .Sender_ID = MessageBk.Sender_ID
        End With
        'Add the backup item to the collection
        mCol.Add(objNewBackup, objNewBackup.Index)
        'Increment the counter
        mCount = mCount + 1
        Add = objNewBackup
    End Function

    Public Function Item(ByVal Index As Object) As cMessageBackupItem
        Item = mCol(Index)
    End Function

    Public Sub Remove(ByRef vntIndexKey As Object, Optional ByVal blnRenumber As Boolean = True)
        ' Remaining keys are not renumbered.
        mCol.Remove(vntIndexKey)
    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = mCol.GetEnumerator()
    End Function

    Public Sub Save()
        SaveAs(mFilePath)
    End Sub

    ''' <summary>
    ''' With at least one item, overwrites the target with mbk_file/messages/message elements; with
    ''' none, deletes the file at FilePath instead of writing strFilePath.
    ''' </summary>
    Public Sub SaveAs(ByVal strFilePath)
        Dim strXMLWriterSettings As New XmlWriterSettings()

        If Me.Count > 0 Then
            With strXMLWriterSettings
                .Indent = True
                .NewLineOnAttributes = True
                .OmitXmlDeclaration = True
            End With
            Using strXMLWriter As XmlWriter = XmlWriter.Create(strFilePath, strXMLWriterSettings)
                Dim objMB As cMessageBackupItem
                With strXMLWriter
                    .WriteStartElement("mbk_file")
                    .WriteStartElement("messages")
                    ' loop through the messages
                    For Each objMB In Me
                        ' Element order must match the ReadElementString order in Load, which
                        ' reads by position and name.
                        .WriteStartElement("message")
                        .WriteElementString("first_name", objMB.First_Name)
                        .WriteElementString("last_name", objMB.Last_Name)
                        .WriteElementString("phone", objMB.Phone)
                        .WriteElementString("company", objMB.Company)
                        .WriteElementString("notes", objMB.Notes)
                        .WriteElementString("date_sent", objMB.Date_Sent)
                        .WriteElementString("sender_id", objMB.Sender_ID)
                        .WriteElementString("receiver_id", objMB.Receiver_ID)
                        .WriteEndElement()
                    Next
                    'Close off the xml file
                    .WriteEndElement()
                    .WriteEndElement()
                End With
            End Using
        Else
            My.Computer.FileSystem.DeleteFile(mFilePath)
        End If
    End Sub

    Public Function Get_IndexByDateSent(ByVal strDateSent As String) As String
        ' Returns "" when no item matches; otherwise the key of the first match.
        Dim strIndex As String = ""
        Dim objMBT As New cMessageBackupItem(0)

        For Each objMBT In Me
            If strDateSent = objMBT.Date_Sent Then
                strIndex = objMBT.Index
                Exit For
            End If
        Next
        Get_IndexByDateSent = strIndex
    End Function

    ''' <summary>
    ''' Rebuilds the collection from the file; a missing file leaves it empty. Keys are reassigned
    ''' by Add, so saved order decides the new keys.
    ''' </summary>
    Public Sub Load()
        Dim ls_Settings As New System.Xml.XmlReaderSettings()
        Dim ls_Company As String
        Dim ls_Notes As String
        Dim ls_Phone As String
        Dim ls_FName As String
        Dim ls_LName As String
        Dim ls_Date_Sent As String
        Dim ls_Sender_ID As String
        Dim ls_Receiver_ID As String
        Dim ls_MBT As cMessageBackupItem
        Dim lb_FileExists As Boolean = My.Computer.FileSystem.FileExists(mFilePath)
        mCol.Clear()
        If lb_FileExists Then
            Using ls_Reader As System.Xml.XmlReader = _
                  System.Xml.XmlReader.Create(Me.mFilePath, ls_Settings)
                With ls_Reader
                    Call .Read()
                    Call .ReadStartElement("mbk_file")
                    Call .ReadStartElement("messages")
                    Do While (True)
                        ' Expects at least one message, which SaveAs guarantees by never writing
                        ' an empty file.
                        Call .ReadStartElement("message")
                        ls_FName = .ReadElementString("first_name")
                        ls_LName = .ReadElementString("last_name")
                        ls_Phone = .ReadElementString("phone")
                        ls_Company = .ReadElementString("company")
                        ls_Notes = .ReadElementString("notes")
                        ls_Date_Sent = .ReadElementString("date_sent")
                        ls_Sender_ID = .ReadElementString("sender_id")
                        ls_Receiver_ID = .ReadElementString("receiver_id")

                        ' Temporary holder; Add copies it into a new item with a proper key.
                        ls_MBT = New cMessageBackupItem(1)
                        With ls_MBT
                            .First_Name = ls_FName
                            .Last_Name = ls_LName
                            .Phone = ls_Phone
                            .Company = ls_Company
                            .Notes = ls_Notes
                            .Date_Sent = ls_Date_Sent
                            .Sender_ID = ls_Sender_ID
                            .Receiver_ID = ls_Receiver_ID
                        End With
                        Me.Add(ls_MBT, False)
                        Call .ReadEndElement()
                        ' After the closing message tag the reader sits on the whitespace that
                        ' indented output leaves, and this Read steps onto the next message or the
                        ' closing messages tag; the Name test tells them apart.
                        Call .Read()
                        If ("message" <> .Name) Then
                            Exit Do
                        End If
                    Loop
                    Call .ReadEndElement()
                    Call .ReadEndElement()
                End With
            End Using
        End If
    End Sub
End Class

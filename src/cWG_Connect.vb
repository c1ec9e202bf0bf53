Imports System.IO
Imports System.Xml

''' <summary>
''' Holds one set of connection settings and persists them as a single wgc_file XML element, by
''' default start.wgc under all-users application data.
''' </summary>
Public Class cWG_Connect
    Private mstrComputerName As String
    Private mstrLAN_IP As String
    Private mstrWeb_IP As String
    Private mstrUser_Name As String
    Private mstrUser_Password As String
    ''' <summary>
    ''' Only a value stored in the settings file; the file itself is located by mstrWGC_FilePath.
    ''' </summary>
    Private mstrFilePath As String
    Private mstrWGC_FilePath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\start.wgc"

    Public Property ComputerName() As String
        Get
            ComputerName = mstrComputerName
        End Get
        Set(ByVal strComputerName As String)
            mstrComputerName = strComputerName
        End Set
    End Property

    Public Property LAN_IP() As String
        Get
            LAN_IP = mstrLAN_IP
        End Get
        Set(ByVal strLAN_IP As String)
            mstrLAN_IP = strLAN_IP
        End Set
    End Property

    Public Property Web_IP() As String
        Get
            Web_IP = mstrWeb_IP
        End Get
        Set(ByVal strWeb_IP As String)
            mstrWeb_IP = strWeb_IP
        End Set
    End Property

    Public Property User_Name() As String
        Get
            User_Name = mstrUser_Name
        End Get
        Set(ByVal strUser_Name As String)
            mstrUser_Name = strUser_Name
        End Set
    End Property

    Public Property User_Password() As String
        Get
            User_Password = mstrUser_Password
        End Get
        Set(ByVal strUser_Password As String)
            mstrUser_Password = strUser_Password
        End Set
    End Property

    Public Property FilePath() As String
        Get
            FilePath = mstrFilePath
        End Get
        Set(ByVal strFilePath As String)
            mstrFilePath = strFilePath
        End Set
    End Property

    Public Property WGC_FilePath() As String
        Get
            WGC_FilePath = mstrWGC_FilePath
        End Get
        Set(ByVal strWGC_FilePath As String)
            mstrWGC_FilePath = strWGC_FilePath
        End Set
    End Property

    Public Function FileExists() As Boolean
        ' Checks the settings file, not FilePath; Load does not check, so call this first.
        FileExists = My.Computer.FileSystem.FileExists(mstrWGC_FilePath)
    End Function

    ''' <summary>
    ''' Sets all six values and writes them at once; the overload without arguments and Save write
    ''' the current values to the same path.
    ''' </summary>
    Public Sub CreateFile(ByVal strComputerName As String, ByVal strLan_IP As String, ByVal strWeb_IP As String, ByVal strUserName As String, ByVal strUserPassword As String, ByVal strFilePath As String)
        With Me
            .ComputerName = strComputerName
            .LAN_IP = strLan_IP
            .Web_IP = strWeb_IP
            .User_Name = strUserName
            .User_Password = strUserPassword
            .FilePath = strFilePath
        End With
        Call SaveAs(mstrWGC_FilePath)
    End Sub

    Public Sub CreateFile()
        Call SaveAs(mstrWGC_FilePath)
    End Sub

    Public Sub Save()
        Call SaveAs(mstrWGC_FilePath)
    End Sub

    ''' <summary>
    ''' XmlWriter.Create replaces any existing file at the path.
    ''' </summary>
    Private Sub SaveAs(ByVal strFilePath As String)
        Dim strXMLWriterSettings As New XmlWriterSettings()

        With strXMLWriterSettings
            .Indent = True
            .NewLineOnAttributes = True
            .OmitXmlDeclaration = True
        End With

        Using strXMLWriter As XmlWriter = XmlWriter.Create(strFilePath, strXMLWriterSettings)
            With strXMLWriter
                .WriteStartElement("wgc_file")
                ' A Nothing value is written as an empty element, which Load reads back as "", so
                ' unset fields come back as empty strings.
                .WriteElementString("computer_name", Me.ComputerName)
                .WriteElementString("lan_ip", Me.LAN_IP)
                .WriteElementString("web_ip", Me.Web_IP)
                .WriteElementString("user_name", Me.User_Name)
                .WriteElementString("user_password", Me.User_Password)
                .WriteElementString("file_path", Me.FilePath)
                .WriteEndElement()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Reads the six elements strictly in the order SaveAs writes them; a missing file or a
    ''' different element name raises an exception from the XML reader.
    ''' </summary>
    Public Sub Load()
        Dim ls_Settings As New System.Xml.XmlReaderSettings()

        Using ls_Reader As System.Xml.XmlReader = _
              System.Xml.XmlReader.Create(Me.mstrWGC_FilePath, ls_Settings)
            With ls_Reader
                ' Advances to the first node so the root start tag can be consumed.
                Call .Read()
                Call .ReadStartElement("wgc_file")
                Me.ComputerName = .ReadElementString("computer_name")
                Me.LAN_IP = .ReadElementString("lan_ip")
                Me.Web_IP = .ReadElementString("web_ip")
                Me.User_Name = .ReadElementString("user_name")
                Me.User_Password = .ReadElementString("user_password")
                Me.FilePath = .ReadElementString("file_path")
                Call .ReadEndElement()
            End With
        End Using
    End Sub
End Class

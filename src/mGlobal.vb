Imports System.Net

''' <summary>
''' Holds the application's global state and helpers. These cover the open workgroup, the current
''' and selected user, login against the users table, status display on frmMain, checks for another
''' running instance, and path and delay-timer utilities.
''' </summary>
Public Module mGlobal
#Region "Variables"
    Public WorkGroup As cWorkGroup
    Public Population As cDataConnection
    Public WorkGroupFiles As String() = {"info", "idx", "users", "computers", "messages"}
#End Region

    ''===================== USER INFO =========================
    Public IsAppInit As Boolean
    Public Alerts As cAlertsManager 'Msg Alarms
    Public Cur_Workgroup As String
    Public Cur_UserName As String   'Current User
    Public Cur_UserID As String
    Public Cur_UserRole As String
    ''===================== SELECTED USER / MESSAGE INFO =======
    Public Sel_UserPW As String     'Selected User in Modify List
    Public Sel_UserName As String   'Selected User in Modify List
    Public Sel_UserID As String     'Selected User in Modify List
    Public Sel_UserRole As String
    Public Sel_Message As cMessage     'Selected Message in Users List   
    Public Sel_MessageID As String
    Public MyMsg_SendTo As Boolean
    '======================= WORKGROUP DATABASE
    Public WG_UserValid As Boolean
    Public WG_Connect As cWG_Connect = New cWG_Connect   'Workgroup Connectivity
    Public WG_FileExt As String = "wgd"                  'Data File extention

    '======================= LOCAL DATABASE
    Public MsgBackup As cMessageBackup = New cMessageBackup  'Backup database for sending messages
    '======================= SYSTEM
    Public ProcMng_ModuleName As String
    Public ProcMng_ProcName As String
    Public ProcMng_ByPassCheck As Boolean
    Public ProcMng_ThisProcID As String


    '==================== Alert Delay ==============================
    Public TD_MSG_Alerts As cTimerDelay = New cTimerDelay


    ''==================== Display Status on Main Form ============================

    Public Sub Show_Status()
        Dim strWG_Stat As String = ""


        ' Before the application is initialised the status text stays empty, so the panel shows
        ' "Database[  ]". After that it reports whether a workgroup name is loaded and whether the
        ' workgroup answers as connected.
        If IsAppInit = True Then
            If Cur_Workgroup <> "" Then
                If WorkGroup.IsConnected() = True Then
                    strWG_Stat = "Connected"
                Else
                    strWG_Stat = "Not Connected"
                End If
            Else
                strWG_Stat = "No Database Loaded"
            End If
        End If



        Dim strDate As String = Format(DateTime.Now, "MMMM d, yyyy")
        Dim strTime As String = Format(DateTime.Now, "h:mm tt")

        ' An empty current user name switches the main form to its no-user mode; any other value
        ' switches it to its active-user mode.
        If Cur_UserName = "" Then
            frmMain.App_NoUser_Mode()
        Else
            frmMain.App_ActiveUser_Mode()
        End If


        frmMain.statPanel1.Text = "Database[ " & strWG_Stat & " ] - " & strDate & " - " & strTime
    End Sub

    Sub Start_Timer()
        ' The interval is in milliseconds, so the main timer ticks every five seconds.
        frmMain.tmrMain.Interval = 5000
        frmMain.tmrMain.Enabled = True
    End Sub

    Sub Stop_Timer()
        frmMain.tmrMain.Enabled = False
    End Sub

    Public Sub Clear_Status()
        frmMain.lblStat1.Text = ""
        frmMain.statPanel1.Text = ""
    End Sub
    ''' <summary>
    ''' Checks a name and password without changing any login state; it only counts matching rows.
    ''' Each argument is joined with "", so a Nothing value is sent as an empty string. A query
    ''' failure shows a message and returns False.
    ''' </summary>
    Public Function User_CheckLoginCred(ByVal strUserName As String, ByVal strPassword As String) As Boolean
        Dim strSQL = "SELECT * FROM users WHERE name = ? AND pw = ?"


        Dim strData As String = ""
        Dim intNumRows As Integer = 0
        Dim bLoggedIn As Boolean = False

        With WorkGroup.Users.WGD
            Try
                'Refills Data
                .DS.Clear()
                .DA = New OleDb.OleDbDataAdapter(strSQL, .ConnStr)
                .DA.SelectCommand.Parameters.AddWithValue("?", strUserName & "")
                .DA.SelectCommand.Parameters.AddWithValue("?", strPassword & "")
                .DA.Fill(.DS, .TableName)

                ' Fill stored the rows under .TableName but they are counted under the literal
                ' "users", so the two names must be the same.
                intNumRows = .DS.Tables("users").Rows.Count

            Catch ex As OleDb.OleDbException
                MessageBox.Show("Error loading " & .FilePath & " of " & .TableName & " data: " & ex.Message)
            End Try
        End With

        If intNumRows > 0 Then
            bLoggedIn = True
        End If

        Return bLoggedIn
    End Function
    ''' <summary>
    ''' On a match, the steps run in this order: find the user's id, read the name and password back
    ''' by that id, save them in WG_Connect, reset the alert delay, refresh the status, mark the
    ''' user valid and run maintenance. A query failure leaves the row count at 0, which takes the
    ''' same path as a wrong password.
    ''' </summary>
    Public Function User_Login(ByVal strUserName As String, ByVal strPassword As String) As Boolean
        Dim strSQL = "SELECT * FROM users WHERE name = ? AND pw = ?"


        Dim strData As String = ""
        Dim intNumRows As Integer = 0
        Dim bLoggedIn As Boolean

        With WorkGroup.Users.WGD
            Try
                'Refills Data
                .DS.Clear()
                .DA = New OleDb.OleDbDataAdapter(strSQL, .ConnStr)
                .DA.SelectCommand.Parameters.AddWithValue("?", strUserName & "")
                .DA.SelectCommand.Parameters.AddWithValue("?", strPassword & "")
                .DA.Fill(.DS, .TableName)

                intNumRows = .DS.Tables("users").Rows.Count

            Catch ex As OleDb.OleDbException
                MessageBox.Show("Error loading " & .FilePath & " of " & .TableName & " data: " & ex.Message)
            End Try
        End With

        If intNumRows >= 1 Then
            ' Get_UserID runs its own query on the same users connection, replacing the dataset
            ' this method just filled.
            Cur_UserID = WorkGroup.Users.Get_UserID(strUserName, strPassword)
            Cur_UserName = strUserName

            'Save User info to Software
            With WG_Connect
                .User_Name = WorkGroup.Users.Name(Cur_UserID)
                .User_Password = WorkGroup.Users.PW(Cur_UserID)
                .Save()
            End With

            If IsAppInit = True Then
                frmMain.LoadTM_Users()

                ' Stop_Count reloads the count from the old delay; setting Delay to 0 then brings
                ' both the delay and the count to 0, with the counter off.
                TD_MSG_Alerts.Stop_Count()
                TD_MSG_Alerts.Delay = 0
            End If

            Show_Status()
            bLoggedIn = True
            WG_UserValid = True

            'CleanUp Messages
            Perform_Maintenance()

        Else
            MsgBox("Invalid Password", MsgBoxStyle.Critical, "Login Failed")
            bLoggedIn = False
        End If
        Return bLoggedIn
    End Function

    ''' <summary>
    ''' The order matters: WG_Connect must be loaded before its FilePath is used, and the workgroup
    ''' object must exist before its name is read.
    ''' </summary>
    Public Sub Load_WorkGroup()
        WG_Connect.Load()
        WorkGroup = New cWorkGroup(WG_Connect.FilePath)
        Cur_Workgroup = WorkGroup.Info.Workgroup_Name
    End Sub

    ''' <summary>
    ''' Returns the first address that DNS resolution gives for the host, IPv4 or IPv6 as listed. If
    ''' the lookup fails or returns no address, it shows a message and returns "".
    ''' </summary>
    Public Function Get_LAN_IP(ByVal strHostName As String) As String
        Dim strLAN_IP As String = ""

        Try
            If My.Computer.Info.OSFullName.Contains("XP") = True Then
                strLAN_IP = Dns.GetHostAddresses(strHostName)(0).ToString
            Else
                strLAN_IP = Dns.GetHostAddresses(strHostName)(0).ToString
            End If
        Catch
            MsgBox("Unable to Return your IP Address", MsgBoxStyle.Critical)
        End Try

        Return strLAN_IP
    End Function

    Public Function Get_WEB_IP(ByVal strHostName As String) As String
        Dim strWEB_IP As String = ""


        Return strWEB_IP
    End Function

    ''' <summary>
    ''' Cuts at whichever separator, "/" or "\", comes last, dropping it and the name after it, so
    ''' "C:\data\wg.wgd" gives "C:\data". An empty path gives "".
    ''' </summary>
    Public Function Get_DirectoryOfFile(ByVal strFilePath As String) As String
        Dim intLoc As Integer
        Dim strDir As String = ""
        If strFilePath <> "" Then
            intLoc = InStrRev(strFilePath, "/") 'For web path
            If intLoc < InStrRev(strFilePath, "\") Then
                intLoc = InStrRev(strFilePath, "\") 'For normal path
            End If
            intLoc = intLoc - 1
            strDir = Left(strFilePath, intLoc)
        End If
        Return strDir
    End Function

#Region "PROCESS MANAGEMENT"

    ''' <summary>
    ''' Records this process's module name, id and name without extension for killProcess and
    ''' Get_ProcessID. Returns True when more than one running process has that name, meaning
    ''' another instance is running.
    ''' </summary>
    Public Function SingleInstanceCheck() As Boolean
        Dim bRunning As Boolean = False

        ProcMng_ModuleName = Process.GetCurrentProcess.MainModule.ModuleName
        ProcMng_ThisProcID = Process.GetCurrentProcess.Id
        ProcMng_ProcName = System.IO.Path.GetFileNameWithoutExtension(ProcMng_ModuleName)

        If Process.GetProcesses.Count(Function(objProcess) Get_ProcessName(objProcess) = ProcMng_ProcName) > 1 Then
            bRunning = True
        End If

        Return bRunning
    End Function

    ''' <summary>
    ''' The name of a process. Mono names another program that it runs after its own binary
    ''' (mono-sgen); that program's name is then the assembly on its command line.
    ''' A process that has ended while it is read has no name.
    ''' </summary>
    Public Function Get_ProcessName(ByVal objProcess As Process) As String
        Dim strCmdLine As String = "/proc/" & objProcess.Id & "/cmdline"
        Try
            If objProcess.ProcessName.StartsWith("mono") AndAlso My.Computer.FileSystem.FileExists(strCmdLine) Then
                ' The cmdline file holds the arguments separated by NUL characters, and the first
                ' one ending in .exe names the program; for example, the arguments mono-sgen and
                ' App.exe give "App". When none ends in .exe, the runtime's own process name is
                ' returned.
                For Each strArg As String In My.Computer.FileSystem.ReadAllText(strCmdLine).Split(ControlChars.NullChar)
                    If strArg.EndsWith(".exe", StringComparison.OrdinalIgnoreCase) Then
                        Return System.IO.Path.GetFileNameWithoutExtension(strArg)
                    End If
                Next
            End If
            Return objProcess.ProcessName
        Catch ex As Exception When TypeOf ex Is InvalidOperationException OrElse TypeOf ex Is System.IO.IOException
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Kills every process whose name matches, except this one. It relies on SingleInstanceCheck
    ''' having stored ProcMng_ThisProcID first.
    ''' </summary>
    Public Sub killProcess(ByRef strProcessToKill As String)
        Dim objProcessList As Process()
        objProcessList = Process.GetProcesses
        Dim i As Integer

        For i = 0 To objProcessList.GetUpperBound(0)
            If Get_ProcessName(objProcessList(i)) = strProcessToKill And objProcessList(i).Id <> ProcMng_ThisProcID Then
                objProcessList(i).Kill()
            End If
        Next
    End Sub

    Public Sub DelayAlert(ByVal intMin As Integer)
        Dim intSec As Integer = 0
        ' Multiplies by 12, the number of ticks in a minute if Count is called once per 5000 ms
        ' tick as Start_Timer sets it; 3 minutes gives a delay of 36.
        intSec = intMin * 12
        TD_MSG_Alerts.Delay = intSec
        TD_MSG_Alerts.Start_Count()
    End Sub

    ''' <summary>
    ''' Returns the id of the last other process in the list with this program's name, or 0 when
    ''' there is none.
    ''' </summary>
    Public Function Get_ProcessID() As Integer
        Dim intProcID As Integer
        Dim objProcessList As Process()
        objProcessList = Process.GetProcesses
        Dim i As Integer

        For i = 0 To objProcessList.GetUpperBound(0)
            If Get_ProcessName(objProcessList(i)) = ProcMng_ProcName And objProcessList(i).Id <> ProcMng_ThisProcID Then
                intProcID = objProcessList(i).Id
            End If
        Next
        Return intProcID
    End Function
#End Region


#Region "File Path Functions"
    Public Function Get_EndFile(ByVal strFilePath As String) As String
        ' Splits on backslash only, so "C:\a\b.wgd" gives "b.wgd" and a path without a backslash
        ' is returned whole.
        Dim strSplit As String() = strFilePath.Split("\")
        Return strSplit(strSplit.Length - 1)
    End Function

    Public Function Get_EndFile_Name(ByVal strFilePath As String) As String
        Dim strEndFile As String = ""
        Dim strName As String = ""
        Dim intChkPoint As Integer

        strEndFile = Get_EndFile(strFilePath)
        ' Takes the text before the first dot, so "wg.old.wgd" gives "wg". No dot, or a dot as the
        ' first character, gives "".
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
            ' Takes everything after the first dot; the length works out to Length - intChkPoint -
            ' 1. For "wg.old.wgd" (length 10, dot at 2) that is 7 characters from index 3, giving
            ' "old.wgd".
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

    ''' <summary>
    ''' Grows the array by one and fills the new last slot with a fresh cTimerDelay set to
    ''' Delay_Count, plus the given text. The array is passed ByVal and ReDim Preserve makes a new
    ''' one, so callers must use the returned array. The argument must not be Nothing, but an empty
    ''' array works.
    ''' </summary>
    Public Function Add_Array_StructureDelayTimeWithText(ByVal arrDelayTimeWithText() As sDelayTimeWithText, ByVal Delay_Count As Integer, ByVal Delay_Text As String) As sDelayTimeWithText()
        ReDim Preserve arrDelayTimeWithText(arrDelayTimeWithText.Length)
        arrDelayTimeWithText(arrDelayTimeWithText.Length - 1).Delay = New cTimerDelay
        arrDelayTimeWithText(arrDelayTimeWithText.Length - 1).Delay.Delay = Delay_Count
        arrDelayTimeWithText(arrDelayTimeWithText.Length - 1).Text = Delay_Text

        Return arrDelayTimeWithText
    End Function
#End Region

End Module

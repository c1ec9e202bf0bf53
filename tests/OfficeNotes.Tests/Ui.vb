Imports System.Collections.Concurrent
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test on one thread, where the program's forms and globals live, as the program runs
''' them. A message box that opens meanwhile is answered with Answer and its text kept in Boxes.
''' </summary>
Friend Module Ui
    Public Answer As DialogResult
    Public Boxes As New List(Of String)
    Public TempDir As String
    Private ReadOnly mWork As New BlockingCollection(Of Action)

    Public Sub Run(ByVal body As Action)
        If TempDir Is Nothing Then
            Dim uiThread As New Thread(Sub()
                                           For Each work As Action In mWork.GetConsumingEnumerable()
                                               work()
                                           Next
                                       End Sub)
            uiThread.IsBackground = True
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
            TempDir = IO.Path.Combine(IO.Path.GetTempPath(), "officenotes-tests-" & Guid.NewGuid().ToString("N"))
            IO.Directory.CreateDirectory(TempDir)
            Run(AddressOf StartProgram)
        End If

        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            mWork.Add(Sub()
                          Answer = DialogResult.OK
                          Boxes.Clear()
                          ' Each test starts without the drafts of the one before.
                          IO.File.Delete(IO.Path.Combine(TempDir, "messages.mbk"))
                          Using watcher As New Windows.Forms.Timer With {.Interval = 50}
                              AddHandler watcher.Tick, AddressOf AnswerBoxes
                              watcher.Start()
                              Try
                                  body()
                              Catch ex As Exception
                                  failure = ex
                              End Try
                          End Using
                          done.Set()
                      End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If box.GetType().Name = "MessageBoxForm" AndAlso box.Visible Then
                Boxes.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                box.DialogResult = Answer
            ElseIf box.GetType().Name = "DialogForm" AndAlso box.Visible Then
                ' A file or folder dialog: the test set its file or folder before opening it.
                box.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    ''' <summary>
    ''' Starts the program's main window with its local files in TempDir, as on a new install.
    ''' </summary>
    Private Sub StartProgram()
        WG_Connect.WGC_FilePath = TempDir & "\start.wgc"
        MsgBackup.FilePath = TempDir & "\messages.mbk"
        StartMain()
    End Sub

    ''' <summary>
    ''' Shows the main window as a new start of the program does.
    ''' </summary>
    Public Sub StartMain()
        IsAppInit = False
        Main.Show()
        Main.WindowState = FormWindowState.Normal
        Forms.frmStart.Close()
    End Sub

    Public ReadOnly Property Forms() As Office_Notes.My.MyProject.MyForms
        Get
            Return Office_Notes.My.MyProject.Forms
        End Get
    End Property

    Public ReadOnly Property Main() As frmMain
        Get
            Return Forms.frmMain
        End Get
    End Property

    ''' <summary>
    ''' Creates a workgroup through File > New > Work Group, as a user fills it in; the program is
    ''' then logged in as its administrator. Returns the workgroup file's path.
    ''' </summary>
    Public Function NewWorkgroup(ByVal strName As String, ByVal strAdmin As String, ByVal strPassword As String) As String
        Main.mnuFileNewWorkGroup.PerformClick()
        With Forms.frmNewWG
            .txtName.Text = strName
            .fbdFilePath.SelectedPath = IO.Path.Combine(TempDir, Guid.NewGuid().ToString("N"))
            .btnBrowse.PerformClick()
            NewWorkgroup = .txtFilePath.Text
            .txtUserName.Text = strAdmin
            .txtPassword.Text = strPassword
            .btnOK.PerformClick()
        End With
    End Function
End Module

Friend Module Timers
    ''' <summary>
    ''' Runs one tick of a form's timer handler, as its timer would.
    ''' </summary>
    Public Sub Tick(ByVal frmForm As Form, ByVal strHandler As String)
        frmForm.GetType().GetMethod(strHandler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(frmForm, {frmForm, EventArgs.Empty})
    End Sub
End Module

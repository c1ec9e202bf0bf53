' A fixed-size banner control that stacks three full-size layers: an ads browser, an updates
' browser and a progress panel. It switches between them with BringToFront. The browsers load
' remote pages. When a loaded page's title does not match the expected title, the completion
' handlers write bundled local pages and images into the all-users application data folder and
' navigate there instead. The progress layer shows a "name: step" label and a bar moved to preset
' values. The ad flag and timers on frmMain are driven from here through its default instance.
Imports System.Windows.Forms

Public Class ucInfoBanner

    Private mWidth As Integer
    Private mHeight As Integer
    ''' <summary>
    ''' Stored progress name, reused by ProgressText whenever it is given an empty name.
    ''' </summary>
    Private mProgressName As String
    Private mStepName As String
    Private mWelcomeBannerPath As String
    Private mWelcomeImagePath As String
    Private mCheckingForUpdatesBannerPath As String
    Private mLoadingImagePath As String
    Private mErrorPagePath As String
    Private mErrorImagePath As String

    ''' <summary>
    ''' Bar values used by Step1 to Step5 (20, 40, 60, 80 and 100 by default). They are public, so
    ''' callers may change them before stepping.
    ''' </summary>
    Public pStep1 As Integer
    Public pStep2 As Integer
    Public pStep3 As Integer
    Public pStep4 As Integer
    Public pStep5 As Integer

    'Sub New for creating instances of the control

    Public Sub New()

        'This call is required by the designer
        InitializeComponent()

        'Add any initialization here
        mWidth = 468
        mHeight = 60
        ' The control's size is fixed at 468 by 60 pixels.
        Me.Width = mWidth
        Me.Height = mHeight
        ' All three layers fill the control, so only the front-most one is visible. The Show_*
        ' methods choose it with BringToFront.
        wbADs.Dock = DockStyle.Fill
        pnlProgress.Dock = DockStyle.Fill
        wbUpdates.Dock = DockStyle.Fill

        pStep1 = 20
        pStep2 = 40
        pStep3 = 60
        pStep4 = 80
        pStep5 = 100

        wbADs.Show()
        wbUpdates.Show()
        pnlProgress.Show()

        ' Local copies live in the all-users application data folder, shared by every account on
        ' the machine.
        mWelcomeBannerPath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\welcome.html"
        mWelcomeImagePath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\notes_welcome_offline.jpg"
        mCheckingForUpdatesBannerPath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\updates_checking.html"
        mLoadingImagePath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\loading.gif"
        mErrorPagePath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\updates_error.html"
        mErrorImagePath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\error.jpg"

        ' Called last, so the ads layer starts on top.
        Show_Ads()

    End Sub

    Public Sub Show_Ads()

        wbADs.BringToFront()

    End Sub
    Public Sub CheckWelcomeFile()
        Dim fileExists As Boolean = False
        Dim imageExists As Boolean = False

        ' Each file is written from resources only when absent, so an existing copy is kept as it
        ' is.
        fileExists = My.Computer.FileSystem.FileExists(mWelcomeBannerPath)
        imageExists = My.Computer.FileSystem.FileExists(mWelcomeImagePath)

        If Not fileExists Then
            My.Computer.FileSystem.WriteAllBytes(mWelcomeBannerPath, My.Resources.welcome_html, False)
        End If
        If Not imageExists Then
            My.Computer.FileSystem.WriteAllBytes(mWelcomeImagePath, My.Resources.notes_welcome_offline_jpg, False)
        End If
    End Sub

    Private Sub CheckForUpdateFiles()

        Dim bannerExists As Boolean = False
        Dim imageExists As Boolean = False

        bannerExists = My.Computer.FileSystem.FileExists(mCheckingForUpdatesBannerPath)
        imageExists = My.Computer.FileSystem.FileExists(mLoadingImagePath)

        If Not bannerExists Then
            My.Computer.FileSystem.WriteAllBytes(mCheckingForUpdatesBannerPath, My.Resources.updates_checking_html, False)
        End If
        If Not imageExists Then
            My.Computer.FileSystem.WriteAllBytes(mLoadingImagePath, My.Resources.loading_gif, False)
        End If

    End Sub

    Private Sub CheckErrorFiles()

        Dim pageExists As Boolean = False
        Dim imageExists As Boolean = False

        pageExists = My.Computer.FileSystem.FileExists(mErrorPagePath)
        imageExists = My.Computer.FileSystem.FileExists(mErrorImagePath)

        If Not pageExists Then
            My.Computer.FileSystem.WriteAllBytes(mErrorPagePath, My.Resources.updates_error_html, False)
        End If
        If Not imageExists Then
            My.Computer.FileSystem.WriteAllBytes(mErrorImagePath, My.Resources.error_jpg, False)
        End If

    End Sub

    ''' <summary>
    ''' The loading page file must exist before navigating to it. The updates layer is raised after
    ''' the timer on frmMain starts, so the user sees the loading page while checking runs.
    ''' </summary>
    Public Sub CheckForUpdates()

        CheckForUpdateFiles()
        Show_LoadingPage()
        frmMain.Updates_Timer_Start()
        Show_Updates()

    End Sub

    Public Sub Show_LoadingPage()
        wbUpdates.Navigate(mCheckingForUpdatesBannerPath)
    End Sub

    Public Sub Show_UpdateResults()
        wbUpdates.Navigate("http://updates.example/officenotes/v0_92/updates/index.html")
    End Sub

    Public Sub ConnectTo_Ads()

        ' The AdShown flag on frmMain gates this, so the remote page and ads timer start only
        ' while the flag is False. The flag is set True right after.
        If frmMain.AdShown = False Then
            wbADs.Navigate("http://updates.example/officenotes/v0_92/info/index.html")
            frmMain.AdShown = True
            frmMain.Ads_Timer_Start()
        End If

    End Sub

    Public Sub Show_Progress()

        pnlProgress.BringToFront()
        lblProgress.Refresh()

    End Sub

    Public Sub Show_Updates()

        wbUpdates.BringToFront()

    End Sub

    ''' <summary>
    ''' Returns the bar itself, so callers can change its settings directly.
    ''' </summary>
    Public Function ProgressBar() As ProgressBar

        Return pbProgress

    End Function

    ''' <summary>
    ''' Setting the name redraws the label at once with the new name and the fallback step text.
    ''' </summary>
    Public Property ProgressName()

        Get
            Return mProgressName
        End Get
        Set(ByVal value)
            mProgressName = value
            ProgressText(mProgressName, "")
        End Set

    End Property

    ''' <summary>
    ''' An omitted or empty step name makes ProgressText reuse the stored one. The assigned value
    ''' must lie within the bar's Minimum..Maximum, or the assignment throws.
    ''' </summary>
    Public Sub Step1(Optional ByVal strStepName As String = "")

        ProgressText("", strStepName)
        pbProgress.Value = pStep1

    End Sub
    Public Sub Step2(ByVal strStepName As String)

        ProgressText("", strStepName)
        pbProgress.Value = pStep2

    End Sub
    Public Sub Step3(Optional ByVal strStepName As String = "")

        ProgressText("", strStepName)
        pbProgress.Value = pStep3

    End Sub
    Public Sub Step4(ByVal strStepName As String)

        ProgressText("", strStepName)
        pbProgress.Value = pStep4

    End Sub
    Public Sub Step5(ByVal strStepName As String)

        ProgressText("", strStepName)
        pbProgress.Value = pStep5

    End Sub

    ''' <summary>
    ''' Empty arguments fall back to stored values. Example: after ProgressName = "Saving",
    ''' Step2("Copying") shows "Saving: Copying" and sets the bar to 40. Refresh repaints
    ''' immediately, so the label updates even while the UI thread is busy.
    ''' </summary>
    Public Sub ProgressText(ByVal strProgressName As String, ByVal strStepName As String)

        If strProgressName = "" Then
            strProgressName = mProgressName
        End If

        If strStepName = "" Then
            strStepName = mStepName
        End If

        lblProgress.Text = strProgressName & ": " & strStepName
        lblProgress.Refresh()

    End Sub

    Private Sub wbADs_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbADs.DocumentCompleted
        Dim currenttitle As String = ""
        currenttitle = wbADs.Document.Title.ToString()
        ' A page with any other title, such as an error page shown when offline, is replaced by
        ' the local welcome page, which is written first if missing.
        If currenttitle = "openoffice-v0.92-info" Then
            'do nothing
        Else
            CheckWelcomeFile()
            wbADs.Navigate(mWelcomeBannerPath)
        End If

    End Sub
    Private Sub wbUpdates_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbUpdates.DocumentCompleted
        Dim currenttitle As String = ""
        currenttitle = wbUpdates.Document.Title.ToString()
        ' Any unexpected title swaps in the local error page, whose files are written first if
        ' missing.
        If currenttitle = "openoffice-v0.92-info" Then
            'do nothing
        Else
            CheckErrorFiles()
            wbUpdates.Navigate(mErrorPagePath)
        End If

    End Sub

End Class

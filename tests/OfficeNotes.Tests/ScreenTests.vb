''' <summary>
''' Checks screens outside messaging. The Options form places the new-message alert and saves that
''' place in the settings. Help Contents writes the embedded help file and passes its path to the
''' viewer named by MONO_HELP_VIEWER. The tests also cover the About box, Check for Updates and its
''' banner, Refresh, and hiding to the tray on close. Tests that end the main window start it again,
''' since every test shares the one program.
''' </summary>
Public Class ScreenTests
    <Fact>
    Public Sub Options_MovesTheAlertAndKeepsItsPlace()
        Ui.Run(Sub()
                   NewWorkgroup("Options", "alice", "pw1")
                   ' The form highlights this saved bottom-right place when it opens.
                   mAlerts.SetAlert_BR()
                   Main.mnuToolsOptions.PerformClick()
                   Dim frmOpt As frmOptions = Forms.frmOptions
                   Assert.Equal(Color.LightCyan, frmOpt.btnBottomRight.BackColor)
                   Assert.Equal("Options", frmOpt.txtDBName.Text)
                   Assert.Equal(WG_Connect.FilePath, frmOpt.txtFilePath.Text)
                   ' A new workgroup holds one user, its administrator.
                   Assert.Equal("1", frmOpt.txtNumUsers.Text)
                   Assert.Equal("1", frmOpt.txtNumMessages.Text)

                   ' Choosing a place highlights its button, clears the previous one and previews
                   ' the alert there, 20 pixels in from the top-left corner.
                   frmOpt.btnTopLeft.PerformClick()
                   Assert.Equal(Color.LightCyan, frmOpt.btnTopLeft.BackColor)
                   Assert.Equal(Color.Transparent, frmOpt.btnBottomRight.BackColor)
                   Assert.True(Forms.frmMSG_Alert.Visible)
                   Assert.Equal(New Point(20, 20), Forms.frmMSG_Alert.Location)
                   frmOpt.btnAM_Done.PerformClick()
                   Assert.False(Forms.frmMSG_Alert.Visible)

                   frmOpt.btnMiddleRight.PerformClick()
                   ' For middle right, x = ScreenW − (AlertsFormW + 20) and y = ScreenH/2 −
                   ' AlertsFormH/2. On a 1920 × 1080 screen with a 300 × 100 alert that gives
                   ' (1600, 490). CInt rounds a half to the nearest even number.
                   Dim ptMR As New Point(mAlerts.ScreenW - (mAlerts.AlertsFormW + 20), CInt((mAlerts.ScreenH / 2) - (mAlerts.AlertsFormH / 2)))
                   Assert.Equal(ptMR, Forms.frmMSG_Alert.Location)
                   frmOpt.OK_Button.PerformClick()
                   Assert.False(Forms.frmMSG_Alert.Visible)

                   ' A later pop-up, and one after a restart, opens there.
                   Forms.frmMSG_Alert.Show()
                   Assert.Equal(ptMR, Forms.frmMSG_Alert.Location)
                   Forms.frmMSG_Alert.Close()
                   ' A new settings object reads the saved values, as the program would after a
                   ' restart.
                   Dim restarted As New Office_Notes.My.MySettings
                   Assert.Equal(CInt(mAlerts.eAlignments.MR), restarted.alerts_popup_location)
                   Assert.Equal(ptMR, New Point(restarted.alerts_popup_location_x, restarted.alerts_popup_location_y))
                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
               End Sub)
    End Sub

    <Fact>
    Public Sub About_ShowsTheVersionAndAssemblyInformation()
        Ui.Run(Sub()
                   Main.mnuHelpAbout.PerformClick()
                   With Forms.frmAbout
                       Assert.Equal("About Office Notes", .Text)
                       Assert.Equal("Version 0.92 (Beta)", .LabelVersion.Text)
                       Assert.Equal("Office Notes", .LabelProductName.Text)
                       Assert.NotEqual("", .LabelCopyright.Text)
                       Assert.NotEqual("", .LabelCompanyName.Text)
                       Assert.NotEqual("", .TextBoxDescription.Text)
                       Assert.NotNull(.LogoPictureBox.Image)
                       .OKButton.PerformClick()
                   End With
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpContents_WritesTheHelpFileOnceAndOpensItInTheViewer()
        Ui.Run(Sub()
                   Dim strOpened As String = IO.Path.Combine(TempDir, "opened.txt")
                   Dim strViewer As String = IO.Path.Combine(TempDir, "viewer.sh")
                   ' The script writes its first argument, the file the program asks it to open,
                   ' to opened.txt.
                   IO.File.WriteAllText(strViewer, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & strOpened & "'" & vbLf)
                   Process.Start("chmod", "+x " & strViewer).WaitForExit()
                   Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", strViewer)
                   Dim strHelp As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "/help.chm"
                   ' Deleting the file first shows that the program writes it.
                   IO.File.Delete(strHelp)

                   Main.mnuHelpContents.PerformClick()

                   Assert.Equal(Office_Notes.My.Resources.help, IO.File.ReadAllBytes(strHelp))
                   ' A CHM file starts with the bytes "ITSF".
                   Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(strHelp), 0, 4))
                   ' The viewer runs as its own process, so this waits up to five seconds for its
                   ' output.
                   For intWait As Integer = 1 To 50
                       If IO.File.Exists(strOpened) Then Exit For
                       Threading.Thread.Sleep(100)
                   Next
                   Assert.Equal(strHelp, IO.File.ReadAllText(strOpened).Trim())
                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
               End Sub)
    End Sub

    <Fact>
    Public Sub CheckForUpdates_RunsToTheBannerWithoutAnError()
        Ui.Run(Sub()
                   Dim strData As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
                   IO.File.Delete(strData & "/updates_checking.html")
                   Main.mnuHelpUpdateNow.PerformClick()

                   Assert.True(IO.File.Exists(strData & "/updates_checking.html"))
                   Assert.True(IO.File.Exists(strData & "/loading.gif"))
                   Assert.True(Main.tmrUpdates.Enabled)
                   ' Index 0 is the front-most child, so the updates page is on show.
                   Assert.Equal(0, Main.ibInfoBanner.Controls.GetChildIndex(Main.ibInfoBanner.wbUpdates))
                   ' After ten ticks of the updates timer the check is over: the timer has stopped
                   ' and the ads page is in front.
                   For intTick As Integer = 1 To 10
                       Tick(Main, "tmrUpdates_Tick")
                   Next
                   Assert.False(Main.tmrUpdates.Enabled)
                   Assert.Equal(0, Main.ibInfoBanner.Controls.GetChildIndex(Main.ibInfoBanner.wbADs))
                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
               End Sub)
    End Sub

    <Fact>
    Public Sub Refresh_ReloadsWhatAnotherComputerChanged()
        Ui.Run(Sub()
                   Dim strPath As String = NewWorkgroup("Refresh", "alice", "pw1")
                   JoinWorkgroup(strPath, "bob", "pw2")
                   LoginAs("alice", "pw1")
                   ' bob writes on his computer.
                   WorkGroup.Messages.Add("Carol", "Caller", "555-0100", "Widgets", "", Date.Now.ToString, "0000000002", "0000000001")
                   ' Nothing is listed yet, because the lists change only when Refresh reloads
                   ' them.
                   Assert.Empty(Cells(Main.mlMyMsg, "status"))

                   Main.btnRefreshApp.PerformClick()

                   Assert.Equal({"NEW!"}, Cells(Main.mlMyMsg, "status"))
                   Assert.Equal({"bob"}, Main.cbxTM_Users.Items.Cast(Of DataRowView)().Select(Function(r) CStr(r("name"))).ToArray())
                   ' The status bar shows the user and the workgroup name.
                   Assert.Equal("alice of Refresh", Main.lblStat1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Tray_HidesOnCloseComesBackOnClickAndExitsAfterYes()
        Ui.Run(Sub()
                   NewWorkgroup("Tray", "alice", "pw1")
                   ' Closing hides the window to the tray icon instead of disposing it.
                   Main.Close()
                   Assert.False(Main.Visible)
                   Assert.True(Main.niMain.Visible)
                   Assert.False(Main.IsDisposed)

                   ' The Tick helper calls any private handler by name, here the tray icon's click
                   ' handler.
                   Tick(Main, "niMain_Click")
                   Assert.True(Main.Visible)
                   Assert.Equal(FormWindowState.Normal, Main.WindowState)
                   Assert.False(Main.niMain.Visible)

                   Dim frmOld As frmMain = Main
                   Answer = DialogResult.No
                   Main.mnuFileExit.PerformClick()
                   Assert.True(frmOld.Visible)
                   Answer = DialogResult.Yes
                   Main.mnuFileExit.PerformClick()
                   ' Each Exit asks first: No keeps the window and Yes disposes it.
                   Assert.Equal({"Close Application?", "Close Application?"}, Boxes.ToArray())
                   Assert.True(frmOld.IsDisposed)
                   Assert.False(frmOld.niMain.Visible)
                   ' Later tests need a main window.
                   Ui.StartMain()
               End Sub)
    End Sub
End Class

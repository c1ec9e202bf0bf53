''' <summary>
''' Checks the handling of a second start. OK on frmProcessMng closes this main form, and
''' killProcess ends another running copy found by its process name. Get_ProcessName returns an
''' empty string for a process that has ended.
''' </summary>
Public Class ProcessTests
    <Fact>
    Public Sub SecondStart_SwitchClosesThisOneAndRestartEndsTheRunningOne()
        Ui.Run(Sub()
                   ' Switch To Current: this start closes, the running one stays.
                   Dim frmOld As frmMain = Main
                   Forms.frmProcessMng.Show()
                   Forms.frmProcessMng.OK_Button.PerformClick()
                   Assert.True(frmOld.IsDisposed)
                   ' The tests share one program, so a new main window is started for the rest of
                   ' them.
                   StartMain()

                   ' Restart: the running program, found by its name, is ended.
                   Dim running As Process = Process.Start(New ProcessStartInfo("mono", """" & GetType(frmMain).Assembly.Location & """ show") With {.UseShellExecute = False})
                   Try
                       ' Polls for up to 50 × 100 ms, five seconds, until the new copy reports its
                       ' name.
                       For intWait As Integer = 1 To 50
                           If Process.GetProcesses.Any(Function(p) p.Id = running.Id AndAlso Get_ProcessName(p) = "OfficeNotes") Then Exit For
                           Threading.Thread.Sleep(100)
                       Next
                       Assert.Equal("OfficeNotes", Get_ProcessName(running))
                       killProcess("OfficeNotes")
                       Assert.True(running.WaitForExit(10000))
                   Finally
                       ' Ends the copy even when an assertion fails, so no stray process outlives
                       ' the test.
                       If Not running.HasExited Then running.Kill()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ProcessThatHasEnded_IsNotThisProgram()
        Dim ended As Process = Process.Start(New ProcessStartInfo("mono", "--version") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ended.StandardOutput.ReadToEnd()
        ended.WaitForExit()
        Assert.Equal("", Get_ProcessName(ended))
    End Sub
End Class

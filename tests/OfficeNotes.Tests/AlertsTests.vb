''' <summary>
''' Checks that alert flags live in files beside the workgroup file: a second cAlertsManager made
''' from the same path sees the flags Alerts raises, and Alerts sees the flags that manager clears.
''' </summary>
Public Class AlertsTests
    <Fact>
    Public Sub Flags_AreSharedBesideTheWorkgroupFileAndClearedOneUserAtATime()
        Ui.Run(Sub()
                   Dim strPath As String = NewWorkgroup("Flags", "alice", "pw1")
                   ' Another computer of the workgroup opens the same file.
                   Dim otherComputer As New cAlertsManager(strPath)

                   Alerts.Send_MSG("0000000002")
                   Alerts.Send_CFN("0000000001")
                   Assert.True(otherComputer.New_MSG("0000000002"))
                   ' Each flag belongs to one user and one kind, since FlagPath names the file by
                   ' both.
                   Assert.False(otherComputer.New_MSG("0000000001"))
                   Assert.True(otherComputer.New_CFN("0000000001"))
                   Assert.False(otherComputer.New_CFN("0000000002"))

                   otherComputer.Clear_MSG("0000000002")
                   otherComputer.Clear_CFN("0000000001")
                   Assert.False(Alerts.New_MSG("0000000002"))
                   Assert.False(Alerts.New_CFN("0000000001"))
               End Sub)
    End Sub
End Class

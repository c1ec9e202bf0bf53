''' <summary>
''' Tells frmMain what a refresh reloads. RestoreDefaults turns every reload back on.
''' </summary>
Public Class cAppRefreshPerameters
    Public pRefreshSendToList As Boolean

    Public Sub New()
        RestoreDefaults()
    End Sub

    Public Sub RestoreDefaults()
        pRefreshSendToList = True
    End Sub
End Class

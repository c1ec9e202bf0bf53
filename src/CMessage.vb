''' <summary>
''' Plain record of public string fields for one message: contact details, notes, sender and
''' receiver IDs, and sent, read, confirmation and archive status.
''' </summary>
Public Class cMessage
    Public First_Name As String
    Public Last_Name As String
    Public Phone As String
    Public Company As String
    Public Notes As String
    Public Date_Sent As String
    Public Date_Read As String
    Public Sender_ID As String
    Public Receiver_ID As String
    Public Confirmation_Sent As String
    Public Confirmation_Read As String
    Public ArchiveStatus As String
End Class

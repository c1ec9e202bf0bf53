''' <summary>
''' Loads the message backup store when the form opens and lists each item's contact and ID fields
''' in a text box. A separate routine adds three sample entries to the shared MsgBackup object and
''' saves them. LoadThis reads through its own new cMessageBackup instance, while SaveThis writes
''' through MsgBackup.
''' </summary>
Public Class frmTest2

    Private Sub frmTest2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.LoadThis()
    End Sub

    Sub LoadThis()
        Dim test As New cMessageBackup
        Dim strText As String = ""

        ' Called before the loop so that the enumeration sees the loaded items.
        test.Load()

        ' Each item becomes seven lines, from First_Name through Receiver_ID, with a blank line
        ' after it; Date_Sent is not shown.
        For Each t As cMessageBackupItem In test
            strText = strText & t.First_Name & vbNewLine
            strText = strText & t.Last_Name & vbNewLine
            strText = strText & t.Company & vbNewLine
            strText = strText & t.Phone & vbNewLine
            strText = strText & t.Notes & vbNewLine
            strText = strText & t.Sender_ID & vbNewLine
            strText = strText & t.Receiver_ID & vbNewLine & vbNewLine
        Next
        ' The text is built in memory and assigned to the box once.
        Me.txtTest.Text = strText
    End Sub

    Sub SaveThis()
        ' One item is refilled and passed to Add for each of the three samples, with True as the
        ' second argument, as MSG_Send does.
        Dim msgb As New cMessageBackupItem(1)
        With MsgBackup
            msgb.First_Name = "Alex"
            msgb.Last_Name = "Tester"
            msgb.Company = "Cool Co."
            msgb.Notes = "Call me on my cell phone at 10:00 p.m."
            msgb.Date_Sent = "1-3-2009"
            msgb.Phone = "555-0101"
            msgb.Sender_ID = "0004567"
            msgb.Receiver_ID = "0004756"

            .Add(msgb, True)

            msgb.First_Name = "Pat"
            msgb.Last_Name = "Example"
            msgb.Company = "Example Enterprise"
            msgb.Notes = "you know..."
            msgb.Date_Sent = "5-3-2008"
            msgb.Phone = "555-0102"
            msgb.Sender_ID = "0030303"
            msgb.Receiver_ID = "0000023"

            .Add(msgb, True)

            msgb.First_Name = "Sam"
            msgb.Last_Name = "Demo"
            msgb.Company = "Sample Services, Inc"
            msgb.Notes = "meeting time changed"
            msgb.Date_Sent = "2-4-2009"
            msgb.Phone = "555-0103"
            msgb.Sender_ID = "1928273"
            msgb.Receiver_ID = "1177118"

            .Add(msgb, True)
            ' Save is called once, after all three Adds.
            .Save()

        End With

    End Sub


End Class

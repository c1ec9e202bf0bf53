''' <summary>
''' Tests frmManageMSG for the administrator and for a regular user: filtering by status and user,
''' archiving, saving, deleting and paging. OpenManage builds three messages, which take ids
''' 0000000001 to 0000000003 in send order, so M1 is 0000000001 and N1 is 0000000003. Shown and
''' SelectMessage find grid rows by mapping each row's id to its first name through
''' WorkGroup.Messages, so they depend on the grid's id column and not on its row order.
''' </summary>
Public Class ManageTests
    ''' <summary>
    ''' bob has sent alice M1 and M2, alice has sent bob N1; the program is logged in as alice,
    ''' the administrator, with Tools > Manage Messages open.
    ''' </summary>
    Private Shared Function OpenManage(ByVal strName As String) As frmManageMSG
        Dim strPath As String = NewWorkgroup(strName, "alice", "pw1")
        JoinWorkgroup(strPath, "bob", "pw2")
        TakeMessage("alice", "M1", "Caller", "555-0101", "Widgets", "First")
        Main.btnTM_Send.PerformClick()
        TakeMessage("alice", "M2", "Caller", "555-0102", "Widgets", "Second")
        Main.btnTM_Send.PerformClick()
        LoginAs("alice", "pw1")
        TakeMessage("bob", "N1", "Caller", "555-0103", "Gadgets", "Third")
        Main.btnTM_Send.PerformClick()
        Main.mnuToolsManageMessages.PerformClick()
        Return Forms.frmManageMSG
    End Function

    Private Shared Function Shown(ByVal frmManage As frmManageMSG) As String()
        ' Names are sorted so the asserts compare which messages show, whatever order the grid
        ' uses.
        Return frmManage.mlMessages.dgvMain.Rows.Cast(Of DataGridViewRow)() _
            .Select(Function(r) WorkGroup.Messages.First_Name(r.Cells("id").Value.ToString())).OrderBy(Function(s) s).ToArray()
    End Function

    Private Shared Sub SelectMessage(ByVal frmManage As frmManageMSG, ByVal strFirstName As String)
        Dim intRow As Integer = Array.IndexOf(frmManage.mlMessages.dgvMain.Rows.Cast(Of DataGridViewRow)() _
            .Select(Function(r) WorkGroup.Messages.First_Name(r.Cells("id").Value.ToString())).ToArray(), strFirstName)
        ' Acts as a click on column 1 of the found row; Array.IndexOf gives -1 when no row has
        ' that first name.
        frmManage.mlMessages.SelectRecord(New DataGridViewCellEventArgs(1, intRow))
    End Sub

    <Fact>
    Public Sub Administrator_FiltersAndActsOnTheSelectedMessage()
        Ui.Run(Sub()
                   Dim frmManage As frmManageMSG = OpenManage("Manage")
                   Assert.True(frmManage.rbAllUsers.Enabled)
                   Assert.Equal({"M1", "M2", "N1"}, Shown(frmManage))

                   SelectMessage(frmManage, "M1")
                   Assert.Equal("First", frmManage.txtNotes.Text)
                   frmManage.btnArchive.PerformClick()
                   Assert.Equal("archived", WorkGroup.Messages.ArchiveStatus("0000000001"))
                   ' Main's own list is refreshed too: archiving M1 leaves one status cell in
                   ' mlMyMsg, as M2 is then alice's only active message.
                   Assert.Equal(1, Cells(Main.mlMyMsg, "status").Length)

                   frmManage.rbActiveMessages.Checked = True
                   Assert.Equal({"M2", "N1"}, Shown(frmManage))
                   frmManage.rbArchivedMessages.Checked = True
                   Assert.Equal({"M1"}, Shown(frmManage))
                   SelectMessage(frmManage, "M1")
                   Assert.True(frmManage.btnUnArchive.Enabled)
                   ' For an archived message, UnArchive is on and Archive is off.
                   Assert.False(frmManage.btnArchive.Enabled)
                   frmManage.btnUnArchive.PerformClick()
                   Assert.Equal("active", WorkGroup.Messages.ArchiveStatus("0000000001"))

                   ' Status goes back to All before the user filter, so bob's list is just N1, the
                   ' one message addressed to him.
                   frmManage.rbAllMessages.Checked = True
                   frmManage.rbSelectedUser.Checked = True
                   frmManage.cbxUsers.SelectedIndex = frmManage.cbxUsers.FindStringExact("bob")
                   Assert.Equal({"N1"}, Shown(frmManage))
                   SelectMessage(frmManage, "N1")
                   frmManage.txtNotes.Text = "Third, changed"
                   frmManage.btnSave.PerformClick()
                   Assert.Equal("Third, changed", WorkGroup.Messages.Notes("0000000003"))

                   Answer = DialogResult.Yes
                   frmManage.btnDelete.PerformClick()
                   ' Answer, set to Yes above, accepts the one confirmation that the delete asks.
                   Assert.Equal({"Are you sure you want to delete this message?"}, Boxes.ToArray())
                   Assert.Equal({"M1", "M2"}, Shown(frmManage))
                   Assert.Equal(2, WorkGroup.Messages.WGD.Count)
                   ' With N1 gone, alice has sent nothing, so the read column of Main.mlSentMsg is
                   ' empty.
                   Assert.Empty(Cells(Main.mlSentMsg, "read"))
                   frmManage.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Delete_OfAMessageThatAnotherComputerDeletedReloadsAllAndShowsIt()
        Ui.Run(Sub()
                   Dim frmManage As frmManageMSG = OpenManage("DeletedElsewhere")
                   frmManage.rbActiveMessages.Checked = True
                   SelectMessage(frmManage, "M1")
                   ' A separate cWorkGroup on the same file deletes the selected message first, as
                   ' another computer would.
                   Call New cWorkGroup(WorkGroup.WGD.FilePath).Messages.Delete(frmManage.mlMessages.Selected_ID)
                   Answer = DialogResult.Yes
                   frmManage.btnDelete.PerformClick()

                   Assert.Equal({"Are you sure you want to delete this message?"}, Boxes.ToArray())
                   Assert.Equal({"M2", "N1"}, Shown(frmManage))
                   ' The failed delete reloads the whole list: the filter is back on All Messages,
                   ' and M1 no longer shows because it is gone from the file.
                   Assert.True(frmManage.rbAllMessages.Checked)
                   frmManage.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub RegularUser_CanSaveAndDeleteAMessageThatArrivesAfterAnEmptyList()
        Ui.Run(Sub()
                   Dim strPath As String = BobHasWrittenToAlice("LaterArrival")
                   Main.mnuToolsManageMessages.PerformClick()
                   Dim frmManage As frmManageMSG = Forms.frmManageMSG
                   ' Delete starts disabled, as the list has no row to act on.
                   Assert.False(frmManage.btnDelete.Enabled)
                   ' The message is written through a separate cWorkGroup after the form opened,
                   ' so the filter change below has to reload the list for it to show.
                   Call New cWorkGroup(strPath).Messages.Add("Erin", "Caller", "555-0104", "Gadgets", "Fourth", Date.Now.ToString, "0000000001", "0000000002")

                   frmManage.rbActiveMessages.Checked = True
                   SelectMessage(frmManage, "Erin")
                   Assert.True(frmManage.btnSave.Enabled)
                   ' Selecting the new row turns Save and Delete on, although they were off when
                   ' the form opened empty.
                   Assert.True(frmManage.btnDelete.Enabled)
                   frmManage.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub RegularUser_SeesOnlyTheMessagesAddressedToThem()
        Ui.Run(Sub()
                   ' OpenManage is used just for its messages; the form is closed at once so bob
                   ' opens a fresh one.
                   OpenManage("Locked").Close()
                   LoginAs("bob", "pw2")
                   Main.mnuToolsManageMessages.PerformClick()
                   Dim frmManage As frmManageMSG = Forms.frmManageMSG

                   Assert.False(frmManage.rbAllUsers.Enabled)
                   Assert.False(frmManage.cbxUsers.Enabled)
                   ' A regular user is fixed to Selected User and cannot pick another, so bob sees
                   ' only N1.
                   Assert.True(frmManage.rbSelectedUser.Checked)
                   Assert.Equal({"N1"}, Shown(frmManage))
                   frmManage.rbArchivedMessages.Checked = True
                   ' bob has no archived message, so the archived view is empty.
                   Assert.Empty(Shown(frmManage))
                   frmManage.Close()
                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
               End Sub)
    End Sub

    <Fact>
    Public Sub Pages_OfAFilteredViewHoldTheirOwnMessages()
        Ui.Run(Sub()
                   Dim strPath As String = NewWorkgroup("ManagePages", "alice", "pw1")
                   JoinWorkgroup(strPath, "bob", "pw2")
                   For intMsg As Integer = 1 To 23
                       ' Two-digit names keep sorted order equal to number order; each message is
                       ' one minute later than the one before.
                       WorkGroup.Messages.Add("M" & intMsg.ToString("00"), "Caller", "555-0100", "Widgets", "", _
                                              New Date(2026, 1, 1).AddMinutes(intMsg).ToString, "0000000002", "0000000001")
                   Next
                   LoginAs("alice", "pw1")
                   Main.mnuToolsManageMessages.PerformClick()
                   Dim frmManage As frmManageMSG = Forms.frmManageMSG
                   frmManage.rbActiveMessages.Checked = True
                   ' 23 messages at ten a page make three pages: 10, 10 and 3.
                   Assert.Equal({"1", "2", "3"}, frmManage.dbPager.cbxPages.Items.Cast(Of String)().ToArray())

                   frmManage.dbPager.cbxPages.SelectedIndex = 1
                   ' Pages run newest first: page 1 holds M14 to M23, page 2 holds M04 to M13, and
                   ' page 3 holds the oldest, M01 to M03.
                   Assert.Equal(Enumerable.Range(4, 10).Select(Function(i) "M" & i.ToString("00")).ToArray(), Shown(frmManage))
                   frmManage.dbPager.cbxPages.SelectedIndex = 2
                   Assert.Equal({"M01", "M02", "M03"}, Shown(frmManage))
                   frmManage.Close()
                   Assert.True(Boxes.Count = 0, String.Join("|", Boxes))
               End Sub)
    End Sub
End Class

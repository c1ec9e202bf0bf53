''' <summary>
''' Drives paging for a ucMessageList from two combo boxes, one for results per page and one for
''' page numbers. BindMSG_List must be called first: it fills both boxes, pushes the page size and
''' current page into the list and only then sets mInit, so selection events raised while filling
''' are ignored. Afterwards a change in either box updates the list's paging values and reloads it,
''' and ForcePageLoad uses mDoOnce to change the page box without the page handler loading a second
''' time.
''' </summary>
Public Class ucDBPager

#Region "Members"
    Private mMsgList As ucMessageList
    Private mblnMsgListBinded As Boolean
    Private mInit As Boolean
    Private mDoOnce As Boolean
#End Region
#Region "Private Methods"


    Private Sub Load_ResultsPerPage()
        With Me.cbxRPP.Items
            .Clear()
            .Add("10")
            .Add("20")
            .Add("50")
            .Add("100")
            ' The page size starts at 10 each time this runs.
            Me.cbxRPP.Text = "10"
        End With

    End Sub
    Private Sub Load_Pages()
        Dim intI As Integer
        Dim intPage As Integer
        With Me.cbxPages.Items
            .Clear()
            ' intPage rises in step with intI, so the entries are "1" to NumberOfPages; a list
            ' with no pages leaves the box empty while its text is still set to "1".
            For intI = 1 To Me.mMsgList.NumberOfPages
                intPage = intPage + 1
                .Add(intPage.ToString)
            Next
            Me.cbxPages.Text = "1"

        End With
    End Sub

#End Region

#Region "Public Methods"

    Public Sub BindMSG_List(ByRef MessageList As ucMessageList)
        Me.mMsgList = MessageList
        Me.mblnMsgListBinded = True
        Me.Load_ResultsPerPage()
        Me.mMsgList.PagingEnabled = True
        Me.mMsgList.ResultsPerPage = Convert.ToInt32(Me.cbxRPP.Text)
        Me.Load_Pages()
        Me.mMsgList.CurrentPage = Me.cbxPages.Text
        Me.mInit = True
    End Sub

    ''' <summary>
    ''' Reapplies page size and page numbers and resets to page 1 without calling LoadList.
    ''' </summary>
    Public Sub RefreshList()
        Me.mMsgList.ResultsPerPage = Convert.ToInt32(Me.cbxRPP.Text)
        Me.Load_Pages()
        Me.mMsgList.CurrentPage = Me.cbxPages.Text
    End Sub
    Public ReadOnly Property IsMsgListBinded() As Boolean
        Get
            Return Me.mblnMsgListBinded
        End Get
    End Property
    Private Sub cbxRPP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxRPP.SelectedIndexChanged
        If Me.mInit Then
            Me.mMsgList.ResultsPerPage = Convert.ToInt32(Me.cbxRPP.Text)
            ' A new page size changes the page count, so the page list is rebuilt and reset to "1"
            ' before reloading.
            Me.Load_Pages()
            Me.mMsgList.LoadList("")
        End If
    End Sub

    Public Sub ForcePageLoad(ByVal strPage As String)
        Me.mDoOnce = False
        If Me.mInit Then
            ' While mDoOnce is True, cbxPages_SelectedIndexChanged skips its load, so the list is
            ' loaded only once, below.
            Me.mDoOnce = True
            Me.cbxPages.Text = strPage
            Me.mDoOnce = False
            Me.mMsgList.CurrentPage = strPage
            Me.mMsgList.LoadList("")
        End If
    End Sub
    Private Sub cbxPages_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxPages.SelectedIndexChanged
        If Me.mInit And Not Me.mDoOnce Then
            Me.mMsgList.CurrentPage = Me.cbxPages.Text
            Me.mMsgList.LoadList("")
        End If
    End Sub

#End Region

    Private Sub ucDBPager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.mDoOnce = False
    End Sub
End Class

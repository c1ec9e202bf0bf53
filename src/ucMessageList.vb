Partial Public Class ucMessageList
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Raised by the cell-click path of SelectRecord, with the grid as sender and the click
    ''' arguments passed straight through.
    ''' </summary>
    Public Event Select_Row As System.EventHandler
    ''' <summary>
    ''' Raised only by SelectRecord(Integer, True), which the arrow-key handler uses, with this
    ''' control as sender and empty arguments.
    ''' </summary>
    Public Event Select_Row_Tabbed As System.EventHandler
    ''' <summary>
    ''' Optional companion view; when it is bound, each successful selection calls its RowSelected
    ''' after Selected_ID and the stored index have been updated.
    ''' </summary>
    Private mMsgView As ucMessageView
    Private mUsingMsgBind As Boolean
    ''' <summary>
    ''' Display texts written into the Read column of the sent view and the Status column of the
    ''' received and manage views; a message counts as read once its date_read field is non-empty.
    ''' </summary>
    Private mCNT_Read_Yes As String = "Yes"
    Private mCNT_Read_No As String = "No"
    Private mCNT_Status_New As String = "NEW!"
    Private mCNT_Status_Read As String = "read"
    ''' <summary>
    ''' The adapter, data set and table are shared by every load and count method. Each one clears
    ''' DS and refills its "messages" table, so a count call discards whatever a previous load put
    ''' there, though grid rows already added stay.
    ''' </summary>
    Private DA As OleDb.OleDbDataAdapter
    Private DT As DataTable = New DataTable
    Private DS As DataSet = New DataSet
    Private DR As DataRow
    ''' <summary>
    ''' Selected_ID holds the hidden id cell of the chosen row; mSelected_Index keeps that row's
    ''' index as text and is converted back with Convert.ToInt32 when a reload reselects it.
    ''' </summary>
    Private mSelected_ID As String
    Private mSelected_Index As String
    ''' <summary>
    ''' Chooses the column layout in SetUpList, the query in LoadList and the count in
    ''' ResultsPerPage, so it must be set before any of those are called.
    ''' </summary>
    Private mMsgListView As eML_View
    Public Enum eML_View
        ML_SentMsg = 0
        ML_MyMsg = 1
        ML_ManageMsg = 2
    End Enum
    ''' <summary>
    ''' Starts with archive filter "0" and no recipient filter, so the manage view lists every
    ''' message, and with no bound view to notify.
    ''' </summary>
    Public Sub New()
        '10/20/2012
        InitializeComponent()
        mFilterMsgView = "0"
        mFilterRecipientView = ""
        mUsingMsgBind = False
    End Sub
    ''' <summary>
    ''' Binding is one-way: the list keeps the reference and pushes selection changes to it, and
    ''' nothing here unbinds it again.
    ''' </summary>
    Public Sub MSG_ViewBind(ByRef MsgView As ucMessageView)
        mMsgView = MsgView
        mUsingMsgBind = True
    End Sub
    Public Property Selected_ID() As String
        Get
            Return mSelected_ID
        End Get
        Set(ByVal vNewValue As String)
            mSelected_ID = vNewValue
        End Set
    End Property
    ''' <summary>
    ''' Delegates to the integer overload with display off, so Select_Row_Tabbed is not raised; with
    ''' no rows or no connection it blanks Selected_ID instead.
    ''' </summary>
    Public Sub SelectFirstRecord()
        SelectRecord(0)
    End Sub
    ''' <summary>
    ''' Refetches the user's received messages into DS and reselects a row, but only when more than
    ''' one row comes back; with zero or one row the selection is left alone. With Selected_ID blank
    ''' row 0 is chosen, otherwise the stored index, which must still be within the grid.
    ''' </summary>
    Private Sub SelectFirstRecord_MyList()
        '10/20/2012
        Dim t As String = "messages"
        Dim strSQL As String
        Dim intRowCount As Integer
        ' Unlike LoadMyList, this query has no archive_status condition, so its row count can
        ' differ from the number of rows shown in the grid.
        strSQL = "SELECT * FROM messages WHERE receiver_id = '" & Cur_UserID & "' ORDER BY id DESC"
        DS.Clear()
        Try
            DA = New OleDb.OleDbDataAdapter(strSQL, WorkGroup.WGD.ConnStr)
            DA.Fill(DS, t)
        Catch oException As OleDb.OleDbException
            MessageBox.Show("Error loading " & t & " data: " & oException.Message)
        End Try
        Try
            intRowCount = DS.Tables(t).Rows.Count
            If intRowCount > 1 Then
                If Selected_ID = "" Then
                    dgvMain.Rows(0).Selected = True
                Else
                    dgvMain.Rows(Convert.ToInt32(mSelected_Index)).Selected = True
                End If
            End If
        Catch oException As OleDb.OleDbException
            MessageBox.Show("Error loading " & t & " data: " & oException.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the received-list version, keyed on sender_id instead of receiver_id.
    ''' </summary>
    Private Sub SelectFirstRecord_SentList()
        '10/20/2012
        Dim t As String = "messages"
        Dim strSQL As String
        Dim intRowCount As Integer
        strSQL = "SELECT * FROM messages WHERE sender_id = '" & Cur_UserID & "' ORDER BY id DESC"
        DS.Clear()
        Try
            DA = New OleDb.OleDbDataAdapter(strSQL, WorkGroup.WGD.ConnStr)
            '12/03/2010
            DA.Fill(DS, t)
        Catch oException As OleDb.OleDbException
            MessageBox.Show("Error loading " & t & " data: " & oException.Message)
        End Try
        Try
            intRowCount = DS.Tables(t).Rows.Count
            If intRowCount > 1 Then
                If Selected_ID = "" Then
                    dgvMain.Rows(0).Selected = True
                Else
                    dgvMain.Rows(Convert.ToInt32(mSelected_Index)).Selected = True
                End If
            End If
        Catch oException As OleDb.OleDbException
            MessageBox.Show("Error loading " & t & " data: " & oException.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid's columns for the current view. The column names given here are the keys
    ''' the load methods write cells by, so this must run for the same view before LoadList or the
    ''' cell lookups fail. Every layout starts with a hidden id column, which SelectRecord reads
    ''' back.
    ''' </summary>
    Public Sub SetUpList()
        Dim intColPos As Integer = 0
        Clear_Cols()
        With dgvMain
            Select Case mMsgListView
                Case eML_View.ML_SentMsg
                    ' Columns.Add returns the new column's index, which is what lets the id column
                    ' be hidden right after it is added.
                    intColPos = .Columns.Add("id", "id")
                    .Columns(intColPos).Visible = False
                    intColPos = .Columns.Add("read", "Read")
                    intColPos = .Columns.Add("date_sent", "Date Sent")
                    intColPos = .Columns.Add("time_sent", "Time Sent")
                    intColPos = .Columns.Add("sent_to", "Sent To")
                    intColPos = .Columns.Add("first_name", "First Name")
                    intColPos = .Columns.Add("last_name", "Last Name")
                Case eML_View.ML_MyMsg
                    intColPos = .Columns.Add("id", "id")
                    .Columns(intColPos).Visible = False
                    .Columns.Add("status", "Status")
                    .Columns.Add("date_sent", "Date")
                    .Columns.Add("time_sent", "Time")
                    .Columns.Add("sent_from", "Sent from")
                    .Columns.Add("first_name", "First Name")
                    .Columns.Add("last_name", "Last Name")
                Case eML_View.ML_ManageMsg
                    intColPos = .Columns.Add("id", "id")
                    .Columns(intColPos).Visible = False
                    .Columns.Add("status", "Status")
                    .Columns.Add("date_sent", "Date Sent")
                    .Columns.Add("time_sent", "Time Sent")
                    .Columns.Add("sent_to", "Sent To")
                    .Columns.Add("sent_from", "Sent from")
                    .Columns.Add("first_name", "First Name")
                    .Columns.Add("last_name", "Last Name")
                    .Columns.Add("date_read", "Date Read")
                    .Columns.Add("time_read", "Time Read")
            End Select
            ' Rows come only from the load methods, never from user editing in the grid.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToAddRows = False
        End With
    End Sub
    ''' <summary>
    ''' Clears the grid, then fills it from the query for the current view. Only the manage view
    ''' uses the filter text; the other two build their own WHERE clauses from Cur_UserID.
    ''' </summary>
    Public Sub LoadList(Optional ByVal strSQL_Filter As String = "")
        dgvMain.Rows.Clear()
        Select Case mMsgListView
            Case eML_View.ML_SentMsg
                LoadSentList()
            Case eML_View.ML_MyMsg
                LoadMyList()
            Case eML_View.ML_ManageMsg
                Dim blnWhere As Boolean = False
                ' mFilterMsgView: "0" means no archive filter, "1" active only, "2" archived only.
                ' Each clause ends with a trailing space so the next piece joins cleanly.
                If mFilterMsgView = "1" Then
                    strSQL_Filter = strSQL_Filter & "WHERE archive_status = 'active' "
                End If
                If mFilterMsgView = "2" Then
                    strSQL_Filter = strSQL_Filter & "WHERE archive_status = 'archived' "
                End If
                ' The recipient clause starts with WHERE only when no archive clause was written,
                ' otherwise with AND; for example view "1" with recipient 7 gives "WHERE
                ' archive_status = 'active' AND receiver_id = '7'". Single quotes in the id are
                ' doubled so it stays one SQL literal.
                If mFilterRecipientView <> "" Then
                    If mFilterMsgView = "0" Then
                        strSQL_Filter = strSQL_Filter & "WHERE receiver_id = '" & Replace(mFilterRecipientView, "'", "''") & "'"
                    Else
                        strSQL_Filter = strSQL_Filter & "AND receiver_id = '" & Replace(mFilterRecipientView, "'", "''") & "'"
                    End If
                End If
                LoadManageMsg(strSQL_Filter)
        End Select
    End Sub
    ''' <summary>
    ''' Declared without a type, so it reads and stores Object; LoadList compares the stored value
    ''' against the strings "0", "1" and "2".
    ''' </summary>
    Public Property FilterMsgView()
        Get
            Return mFilterMsgView
        End Get
        Set(ByVal Value)
            mFilterMsgView = Value
        End Set
    End Property
    Public Property FilterRecipientView()
        Get
            Return mFilterRecipientView
        End Get
        Set(ByVal Value)
            mFilterRecipientView = Value
        End Set
    End Property

    Private mFilterMsgView As String
    Private mFilterRecipientView As String

    ''' <summary>
    ''' Loads the manage view: builds the query (paged or full), fills DS, then adds one grid row
    ''' per data row, newest date_sent first. Nothing loads while mNumOfResults is zero, and in this
    ''' class that value is set only by the ResultsPerPage setter, which therefore has to run with a
    ''' positive size beforehand.
    ''' </summary>
    Private Sub LoadManageMsg(ByVal strSQL_Filter As String)
        '10/20/2012
        Clear_Rows()
        If (mNumOfResults > 0) Then
            Dim t As String = "messages"
            Dim strSQL As String
            Dim intRowCount As Integer
            Dim dr As DataRow

            ' After trimming, a non-empty filter gets a trailing space so that "...receiver_id =
            ' '7'" followed by "ORDER BY" stays valid SQL; an empty filter stays empty, so the
            ' query reads "FROM messages ORDER BY".
            strSQL_Filter = Trim(strSQL_Filter)
            If strSQL_Filter = "" Then
            Else
                strSQL_Filter = strSQL_Filter & " "
            End If

            If mPagingEnabled Then
                strSQL = Get_ManageMSG_PageSQL(strSQL_Filter)
            Else
                strSQL_Filter = strSQL_Filter & " "
                strSQL = "SELECT * FROM messages " & strSQL_Filter & "ORDER BY date_sent DESC"
            End If
            DS.Clear()
            Try
                DA = New OleDb.OleDbDataAdapter(strSQL, WorkGroup.WGD.ConnStr)
                '12/03/2010
                DA.Fill(DS, t)
            Catch oException As OleDb.OleDbException
                MessageBox.Show("Error loading " & t & " data: " & oException.Message)
            End Try
            ' Only OleDbException is caught here, so any other error raised while copying rows
            ' propagates to the caller.
            Try
                'Display results within scope of query from datagrid 
                intRowCount = 0
                'Loop 
                For Each dr In DS.Tables(t).Rows
                    ' Rows.Add returns the index of the new row, which is then used to address its
                    ' cells by column name.
                    intRowCount = dgvMain.Rows.Add
                    dgvMain.Rows(intRowCount).Cells("id").Value = dr("id").ToString
                    ' A null date_read converts to an empty string, so both null and empty mean
                    ' unread and show NEW!.
                    If dr("date_read").ToString = "" Then
                        dgvMain.Rows(intRowCount).Cells("status").Value = mCNT_Status_New
                    Else
                        dgvMain.Rows(intRowCount).Cells("status").Value = mCNT_Status_Read
                    End If
                    ' The date and time columns are both cut from the same date_sent text by
                    ' mDateTime.
                    dgvMain.Rows(intRowCount).Cells("date_sent").Value = mDateTime.Extract_Date(dr("date_sent").ToString)
                    dgvMain.Rows(intRowCount).Cells("time_sent").Value = mDateTime.Extract_Time(dr("date_sent").ToString)

                    ' Both ids are turned into display names through WorkGroup.Users.Name, one
                    ' lookup per id on every row.
                    Dim strSent_To_ID As String = dr("receiver_id")
                    Dim strSent_To As String = WorkGroup.Users.Name(strSent_To_ID)
                    dgvMain.Rows(intRowCount).Cells("sent_to").Value = strSent_To

                    Dim strSent_From_ID As String = dr("sender_id")
                    Dim strSent_From As String = WorkGroup.Users.Name(strSent_From_ID)
                    dgvMain.Rows(intRowCount).Cells("sent_from").Value = strSent_From
                    ' Names are shown as "--" until the message has been read, and the read date
                    ' and time cells stay blank for unread rows.
                    If dr("date_read").ToString = "" Then
                        dgvMain.Rows(intRowCount).Cells("first_name").Value = "--"
                    Else
                        dgvMain.Rows(intRowCount).Cells("first_name").Value = dr("first_name").ToString
                    End If
                    If dr("date_read").ToString = "" Then
                        dgvMain.Rows(intRowCount).Cells("last_name").Value = "--"
                    Else
                        dgvMain.Rows(intRowCount).Cells("last_name").Value = dr("last_name").ToString
                    End If

                    If dr("date_read").ToString = "" Then
                    Else
                        dgvMain.Rows(intRowCount).Cells("date_read").Value = mDateTime.Extract_Date(dr("date_read").ToString)
                        dgvMain.Rows(intRowCount).Cells("time_read").Value = mDateTime.Extract_Time(dr("date_read").ToString)
                    End If
                Next

            Catch oException As OleDb.OleDbException
                MessageBox.Show("Error loading " & t & " data: " & oException.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Loads the current user's active sent messages, newest id first, with the same gate on
    ''' mNumOfResults and the same fill-then-copy steps as the manage view.
    ''' </summary>
    Private Sub LoadSentList()
        Clear_Rows()
        If (mNumOfResults > 0) Then
            Dim t As String = "messages"
            Dim strSQL As String
            Dim intRowCount As Integer
            Dim dr As DataRow
            If mPagingEnabled Then
                strSQL = Get_SentList_PageSQL()
            Else
                ' Without paging, all of the user's active sent messages are fetched in one query.
                strSQL = "SELECT * FROM messages WHERE sender_id = '" & Cur_UserID & "' AND archive_status = '" & WorkGroup.Messages.AS_Active & "' ORDER BY id DESC"
            End If
            DS.Clear()
            Try
                DA = New OleDb.OleDbDataAdapter(strSQL, WorkGroup.WGD.ConnStr)
                DA.Fill(DS, t)
            Catch oException As OleDb.OleDbException
                MessageBox.Show("Error loading " & t & " data: " & oException.Message)
            End Try
            Try
                intRowCount = 0
                For Each dr In DS.Tables(t).Rows
                    intRowCount = dgvMain.Rows.Add
                    dgvMain.Rows(intRowCount).Cells("id").Value = dr("id").ToString
                    ' In the sent view the Read column reports whether the recipient has opened
                    ' the message, and the names are shown in full whether it has been read or
                    ' not.
                    If dr("date_read").ToString = "" Then
                        dgvMain.Rows(intRowCount).Cells("read").Value = mCNT_Read_No
                    Else
                        dgvMain.Rows(intRowCount).Cells("read").Value = mCNT_Read_Yes
                    End If
                    dgvMain.Rows(intRowCount).Cells("date_sent").Value = mDateTime.Extract_Date(dr("date_sent").ToString)
                    dgvMain.Rows(intRowCount).Cells("time_sent").Value = mDateTime.Extract_Time(dr("date_sent").ToString)

                    Dim str_Sent_To_ID As String = dr("receiver_id")
                    Dim str_Sent_To As String = WorkGroup.Users.Name(str_Sent_To_ID)
                    dgvMain.Rows(intRowCount).Cells("sent_to").Value = str_Sent_To
                    dgvMain.Rows(intRowCount).Cells("first_name").Value = dr("first_name").ToString
                    dgvMain.Rows(intRowCount).Cells("last_name").Value = dr("last_name").ToString
                Next
            Catch oException As OleDb.OleDbException
                MessageBox.Show("Error loading " & t & " data: " & oException.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Loads the current user's active received messages, newest id first, and hides the names
    ''' behind "--" until a message is read.
    ''' </summary>
    Private Sub LoadMyList()
        Clear_Rows()
        If (mNumOfResults > 0) Then
            Dim t As String = "messages"
            Dim strSQL As String
            Dim intRowCount As Integer
            Dim dr As DataRow
            If mPagingEnabled Then
                strSQL = Get_MyList_PageSQL()
            Else
                strSQL = "SELECT * FROM messages WHERE receiver_id = '" & Cur_UserID & "' AND archive_status = '" & WorkGroup.Messages.AS_Active & "' ORDER BY id DESC"
            End If
            DS.Clear()
            Try
                DA = New OleDb.OleDbDataAdapter(strSQL, WorkGroup.WGD.ConnStr)
                DA.Fill(DS, t)
            Catch oException As OleDb.OleDbException
                MessageBox.Show("Error loading " & t & " data: " & oException.Message)
            End Try
            Try
                intRowCount = 0
                For Each dr In DS.Tables(t).Rows
                    intRowCount = dgvMain.Rows.Add
                    dgvMain.Rows(intRowCount).Cells("id").Value = dr("id").ToString
                    If dr("date_read").ToString = "" Then
                        dgvMain.Rows(intRowCount).Cells("status").Value = mCNT_Status_New
                    Else
                        dgvMain.Rows(intRowCount).Cells("status").Value = mCNT_Status_Read
                    End If
                    dgvMain.Rows(intRowCount).Cells("date_sent").Value = mDateTime.Extract_Date(dr("date_sent").ToString)
                    dgvMain.Rows(intRowCount).Cells("time_sent").Value = mDateTime.Extract_Time(dr("date_sent").ToString)


                    Dim strSent_From_ID As String = dr("sender_id")
                    Dim strSent_From As String = WorkGroup.Users.Name(strSent_From_ID)
                    dgvMain.Rows(intRowCount).Cells("sent_from").Value = strSent_From

                    If dr("date_read").ToString = "" Then
                        dgvMain.Rows(intRowCount).Cells("first_name").Value = "--"
                    Else
                        dgvMain.Rows(intRowCount).Cells("first_name").Value = dr("first_name").ToString
                    End If
                    If dr("date_read").ToString = "" Then
                        dgvMain.Rows(intRowCount).Cells("last_name").Value = "--"
                    Else
                        dgvMain.Rows(intRowCount).Cells("last_name").Value = dr("last_name").ToString
                    End If
                Next

            Catch oException As OleDb.OleDbException
                MessageBox.Show("Error loading " & t & " data: " & oException.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Changing the view does not rebuild anything; SetUpList and, when paging, ResultsPerPage must
    ''' be run again afterwards.
    ''' </summary>
    Public Property MSG_ListView() As eML_View
        Get
            Return mMsgListView
        End Get
        Set(ByVal Value As eML_View)
            mMsgListView = Value
        End Set
    End Property
    ''' <summary>
    ''' Clicking any cell, including header cells whose row index is -1, goes through the event-args
    ''' overload.
    ''' </summary>
    Private Sub dgvMain_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMain.CellClick
        SelectRecord(e)
    End Sub
    ''' <summary>
    ''' When connected and the grid has rows, selects the clicked row (row 0 for a header click),
    ''' stores its id and index, notifies the bound view and raises Select_Row. Otherwise it does
    ''' nothing and the previous Selected_ID stays in place.
    ''' </summary>
    Public Sub SelectRecord(ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim intRowIndex As Integer = e.RowIndex
        If (WorkGroup.WGD.IsConnected AndAlso (dgvMain.Rows.Count > 0)) Then
            If (intRowIndex < 0) Then
                intRowIndex = 0
            End If
            dgvMain.Rows(intRowIndex).Selected = True
            Selected_ID = dgvMain.Rows(intRowIndex).Cells("id").Value.ToString()
            mSelected_Index = intRowIndex.ToString()
            If (mUsingMsgBind) Then
                mMsgView.RowSelected()
            End If
            RaiseEvent Select_Row(dgvMain, e)
        End If
    End Sub
    ''' <summary>
    ''' Index-based selection; i is used exactly as given, so it must be a valid row index. When
    ''' disconnected or empty, Selected_ID is blanked, unlike the click overload.
    ''' </summary>
    Public Sub SelectRecord(ByVal i As Integer, Optional ByVal blnDisplayRecord As Boolean = False)
        If (WorkGroup.WGD.IsConnected AndAlso (dgvMain.Rows.Count > 0)) Then
            Dim args As System.EventArgs = New System.EventArgs
            dgvMain.Rows(i).Selected = True
            Selected_ID = dgvMain.Rows(i).Cells("id").Value.ToString()
            mSelected_Index = i.ToString()
            If (mUsingMsgBind) Then
                mMsgView.RowSelected()
            End If
            If (blnDisplayRecord) Then
                RaiseEvent Select_Row_Tabbed(Me, args)
            End If
        Else
            Selected_ID = ""
        End If
    End Sub
    Public Function Get_Message() As String
        Dim strMsg As String = ""
        Return strMsg
    End Function

    Private Sub Clear_Rows()
        dgvMain.Rows.Clear()
    End Sub
    Private Sub Clear_Cols()
        dgvMain.Columns.Clear()
    End Sub
    ''' <summary>
    ''' Paging state: PagingEnabled switches the loaders to the page queries, ResultsPerPage sets
    ''' the page size and computes mNumOfResults and mNumOfPages, and CurrentPage picks the page
    ''' those queries build.
    ''' </summary>
    Private mPagingEnabled As Boolean
    Private mResultsPerPage As Integer
    Private mNumOfPages As Integer
    Private mCurPage As Integer
    Private mNumOfResults As Integer
    Public Property PagingEnabled() As Boolean
        Get
            Return mPagingEnabled
        End Get
        Set(ByVal vNewValue As Boolean)
            mPagingEnabled = vNewValue
        End Set
    End Property
    ''' <summary>
    ''' Setting the page size also counts the matching messages for the current view and derives the
    ''' page count, so the view must be set first. For example 23 messages at 10 per page give
    ''' Ceiling(2.3) = 3 pages. A zero or negative size leaves both counts as they were.
    ''' </summary>
    Public Property ResultsPerPage() As Integer
        Get
            Return mResultsPerPage
        End Get
        Set(ByVal vNewValue As Integer)
            mResultsPerPage = vNewValue
            'If the number of results per page is known, calculate the number of pages
            If mResultsPerPage > 0 Then
                Select Case mMsgListView
                    Case eML_View.ML_SentMsg
                        mNumOfResults = SentMsG_Count()
                    Case eML_View.ML_MyMsg
                        mNumOfResults = MyMSG_Count()
                    Case eML_View.ML_ManageMsg
                        mNumOfResults = WorkGroup.Messages.WGD.Count
                End Select
                ' The "/" operator is floating-point division here, so Math.Ceiling sees the
                ' fraction; integer division would drop the partial last page.
                mNumOfPages = Convert.ToInt32(Math.Ceiling(mNumOfResults / mResultsPerPage))
            End If
        End Set
    End Property
    ''' <summary>
    ''' Counts by fetching every active message sent by the current user into the shared DS and
    ''' taking the row count of the filled table.
    ''' </summary>
    Private Function SentMsG_Count() As Integer
        '10/20/2012
        Dim intNumOfMessages As Integer = 0
        Dim t As String = "messages"
        Dim strSQL As String

        strSQL = "SELECT * FROM messages WHERE sender_id = '" & Cur_UserID & "' AND archive_status = '" & WorkGroup.Messages.AS_Active & "'"
        DS.Clear()
        Try
            DA = New OleDb.OleDbDataAdapter(strSQL, WorkGroup.WGD.ConnStr)
            '12/03/2010
            DA.Fill(DS, t)
        Catch oException As OleDb.OleDbException
            MessageBox.Show("Error loading " & t & " data: " & oException.Message)
        End Try
        Try
            intNumOfMessages = DS.Tables(t).Rows.Count
        Catch oException As OleDb.OleDbException
            MessageBox.Show("Error loading " & t & " data: " & oException.Message)
        End Try
        Return intNumOfMessages
    End Function
    ''' <summary>
    ''' Same counting approach, for active messages received by the current user.
    ''' </summary>
    Private Function MyMSG_Count() As Integer
        '10/20/2012
        Dim intNumOfMessages As Integer = 0
        Dim t As String = "messages"
        Dim strSQL As String
        strSQL = "SELECT * FROM messages WHERE receiver_id = '" & Cur_UserID & "' AND archive_status = '" & WorkGroup.Messages.AS_Active & "'"
        DS.Clear()
        Try
            DA = New OleDb.OleDbDataAdapter(strSQL, WorkGroup.WGD.ConnStr)
            '12/03/2010
            DA.Fill(DS, t)
        Catch oException As OleDb.OleDbException
            MessageBox.Show("Error loading " & t & " data: " & oException.Message)
        End Try
        Try
            intNumOfMessages = DS.Tables(t).Rows.Count
        Catch oException As OleDb.OleDbException
            MessageBox.Show("Error loading " & t & " data: " & oException.Message)
        End Try
        Return intNumOfMessages
    End Function
    ''' <summary>
    ''' Assigning this overrides the count computed by ResultsPerPage, and the page queries compare
    ''' CurrentPage against it to decide which page is the last.
    ''' </summary>
    Public Property NumberOfPages() As Integer
        Get
            Return mNumOfPages
        End Get
        Set(ByVal vNewValue As Integer)
            mNumOfPages = vNewValue
        End Set
    End Property
    Public Property CurrentPage()
        Get
            Return mCurPage
        End Get
        Set(ByVal vNewValue)
            mCurPage = vNewValue
        End Set
    End Property
    ''' <summary>
    ''' Builds a paged query by nesting TOP clauses: the inner query takes the newest N rows, the
    ''' middle one keeps the last page-size of them by reversing the order, and the outer one puts
    ''' them back newest first. Page 1 wins when it is also the last page, because each later branch
    ''' checks blnExitFunction, and any other page that is not the last uses the middle-page form.
    ''' The filter must already end in a space, as LoadManageMsg makes it.
    ''' </summary>
    Public Function Get_ManageMSG_PageSQL(Optional ByVal strSQL_Filter As String = "") As String
        Dim blnExitFunction As Boolean
        Dim intStartRecord, intPageSize As Integer
        Dim intNumRecordLeftOver As Integer = 0
        Dim strSQL As String = ""
        intPageSize = 0
        intStartRecord = 0
        intNumRecordLeftOver = 0

        blnExitFunction = False

        'Obtain SQL string for first page
        If mCurPage = 1 Then
            'if the results per page is greater than the number of results, then the pagesize is equal to the numofresults
            If (mResultsPerPage >= mNumOfResults) Then
                intNumRecordLeftOver = mNumOfResults
            Else
                intNumRecordLeftOver = mResultsPerPage
            End If
            'Taking all available records in a single table, result in most recent date first 
            strSQL = "SELECT * FROM (SELECT TOP " & intNumRecordLeftOver & " * FROM (SELECT TOP " & intNumRecordLeftOver & " * FROM messages " & strSQL_Filter & "ORDER BY date_sent DESC) AS tbl1 ORDER BY date_sent ASC) AS tbl2 ORDER by date_sent DESC"
            blnExitFunction = True
        End If

        If (mCurPage <> 1) And (mCurPage <> mNumOfPages) And (Not blnExitFunction) Then
            'Setting variables needed to obtain sql for to query the correct page for given page size
            intStartRecord = mCurPage * mResultsPerPage
            intPageSize = mResultsPerPage
            'Taking all available records up to the page size of the current page , with record counter set to top, and in ascending order (last record first) 
            'Filtering the last inverted 0 to pagesize records, in ascending order (last record first), 
            strSQL = "SELECT * FROM (SELECT TOP " & intPageSize & " * FROM (SELECT TOP " & intStartRecord & " * FROM messages " & strSQL_Filter & "ORDER BY date_sent DESC) AS tbl1 ORDER BY date_sent ASC) AS tbl2 ORDER by date_sent DESC"
            blnExitFunction = True
        End If

        If (mCurPage = mNumOfPages) And (Not blnExitFunction) Then
            ' The inner TOP is capped at the result count so the last page takes only the leftover
            ' rows. With 23 results, 10 per page, page 3: start 30 becomes 23 and the page size is
            ' 23 - 20 = 3. With 30 results the start stays 30 and the page size is 10.
            intStartRecord = mCurPage * mResultsPerPage
            intPageSize = mResultsPerPage

            If (intStartRecord > mNumOfResults) Then
                intStartRecord = mNumOfResults
            End If

            intPageSize = intStartRecord - ((mCurPage - 1) * mResultsPerPage)
            ' A zero size arises only when the count leaves nothing beyond the previous page; the
            ' full page size is used in that case.
            If intPageSize = 0 Then
                intPageSize = mResultsPerPage
            End If

            ' On the last page the middle level orders by id rather than date_sent before keeping
            ' its top rows.
            strSQL = "SELECT * FROM (SELECT TOP " & intPageSize & " * FROM (SELECT TOP " & intStartRecord & " * FROM messages " & strSQL_Filter & "ORDER BY date_sent DESC) AS tbl1 ORDER BY id ASC) AS tbl2 ORDER by date_sent DESC"
            blnExitFunction = True
        End If
        Return strSQL
    End Function
    ''' <summary>
    ''' Same three-case paging as the manage version, but over the current user's active received
    ''' messages and ordered by id at every level, so page order follows id rather than date.
    ''' </summary>
    Public Function Get_MyList_PageSQL() As String
        Dim blnExitFunction As Boolean
        Dim intStartRecord, intPageSize As Integer
        Dim intNumRecordLeftOver As Integer = 0
        Dim strSQL As String = ""
        intPageSize = 0
        intStartRecord = 0
        intNumRecordLeftOver = 0

        blnExitFunction = False

        'Obtain SQL string for first page
        If mCurPage = 1 Then
            'if the results per page is greater than the number of results, then the pagesize is equal to the numofresults
            If (mResultsPerPage >= mNumOfResults) Then
                intNumRecordLeftOver = mNumOfResults
            Else
                intNumRecordLeftOver = mResultsPerPage
            End If
            'Taking all available records in a single table, result in most recent date first 
            strSQL = "SELECT * FROM (SELECT TOP " & intNumRecordLeftOver & " * FROM (SELECT TOP " & intNumRecordLeftOver & " * FROM messages WHERE receiver_id = '" & Cur_UserID & "' AND archive_status = '" & WorkGroup.Messages.AS_Active & "' ORDER BY id DESC) AS tbl1 ORDER BY id ASC) AS tbl2 ORDER BY id DESC"
            blnExitFunction = True
        End If

        If (mCurPage <> 1) And (mCurPage <> mNumOfPages) And (Not blnExitFunction) Then
            'Setting variables needed to obtain sql for to query the correct page for given page size
            intStartRecord = mCurPage * mResultsPerPage
            intPageSize = mResultsPerPage
            'Taking all available records up to the page size of the current page , with record counter set to top, and in ascending order (last record first) 
            'Filtering the last inverted 0 to pagesize records, in ascending order (last record first), 
            strSQL = "SELECT * FROM (SELECT TOP " & intPageSize & " * FROM (SELECT TOP " & intStartRecord & " * FROM messages WHERE receiver_id = '" & Cur_UserID & "' AND archive_status = '" & WorkGroup.Messages.AS_Active & "' ORDER BY id DESC) AS tbl1 ORDER BY id ASC) AS tbl2 ORDER BY id DESC"
            blnExitFunction = True
        End If

        ' Here the last page size comes from a remainder instead of a subtraction: with 23 results
        ' at 10 per page the start is capped to 23, 23 / 10 = 2.3 has a fraction, and DivRem
        ' leaves 3. With 30 results 3.0 has no fraction and the full page size of 10 stays.
        If (mCurPage = mNumOfPages) And (Not blnExitFunction) Then
            intStartRecord = mCurPage * mResultsPerPage
            intPageSize = mResultsPerPage

            If (intStartRecord > mNumOfResults) Then
                intStartRecord = mNumOfResults
            End If

            ' Get the current page multiple, 
            Dim dblNumber As Double = 0
            Dim dblOne As Double = 0
            Dim intRemainder As Integer = 0
            dblNumber = intStartRecord / mResultsPerPage
            dblOne = Math.Truncate(dblNumber)
            If dblNumber > dblOne Then
                Math.DivRem(intStartRecord, mResultsPerPage, intRemainder)
                intPageSize = intRemainder
            End If

            strSQL = "SELECT * FROM (SELECT TOP " & intPageSize & " * FROM (SELECT TOP " & intStartRecord & " * FROM messages WHERE receiver_id = '" & Cur_UserID & "' AND archive_status = '" & WorkGroup.Messages.AS_Active & "' ORDER BY id DESC) AS tbl1 ORDER BY id ASC) AS tbl2 ORDER BY id DESC"
            blnExitFunction = True
        End If
        Return strSQL
    End Function
    ''' <summary>
    ''' Sent-message counterpart of the received-list query, filtering on sender_id; its page
    ''' arithmetic is identical, so the same worked numbers apply.
    ''' </summary>
    Public Function Get_SentList_PageSQL() As String
        Dim blnExitFunction As Boolean
        Dim intStartRecord, intPageSize As Integer
        Dim intNumRecordLeftOver As Integer = 0
        Dim strSQL As String = ""
        intPageSize = 0
        intStartRecord = 0
        intNumRecordLeftOver = 0

        blnExitFunction = False

        'Obtain SQL string for first page
        If mCurPage = 1 Then
            'if the results per page is greater than the number of results, then the pagesize is equal to the numofresults
            If (mResultsPerPage >= mNumOfResults) Then
                intNumRecordLeftOver = mNumOfResults
            Else
                intNumRecordLeftOver = mResultsPerPage
            End If
            'Taking all available records in a single table, result in most recent date first 
            strSQL = "SELECT * FROM (SELECT TOP " & intNumRecordLeftOver & " * FROM (SELECT TOP " & intNumRecordLeftOver & " * FROM messages WHERE sender_id = '" & Cur_UserID & "' AND archive_status = '" & WorkGroup.Messages.AS_Active & "' ORDER BY id DESC) AS tbl1 ORDER BY id ASC) AS tbl2 ORDER BY id DESC"
            blnExitFunction = True
        End If
        If (mCurPage <> 1) And (mCurPage <> mNumOfPages) And (Not blnExitFunction) Then
            'Setting variables needed to obtain sql for to query the correct page for given page size
            intStartRecord = mCurPage * mResultsPerPage
            intPageSize = mResultsPerPage
            'Taking all available records up to the page size of the current page , with record counter set to top, and in ascending order (last record first) 
            'Filtering the last inverted 0 to pagesize records, in ascending order (last record first), 
            strSQL = "SELECT * FROM (SELECT TOP " & intPageSize & " * FROM (SELECT TOP " & intStartRecord & " * FROM messages WHERE sender_id = '" & Cur_UserID & "' AND archive_status = '" & WorkGroup.Messages.AS_Active & "' ORDER BY id DESC) AS tbl1 ORDER BY id ASC) AS tbl2 ORDER BY id DESC"
            blnExitFunction = True
        End If
        If (mCurPage = mNumOfPages) And (Not blnExitFunction) Then
            intStartRecord = mCurPage * mResultsPerPage
            intPageSize = mResultsPerPage

            If (intStartRecord > mNumOfResults) Then
                intStartRecord = mNumOfResults
            End If

            ' Get the current page multiple, 
            Dim dblNumber As Double = 0
            Dim dblOne As Double = 0
            Dim intRemainder As Integer = 0
            dblNumber = intStartRecord / mResultsPerPage
            dblOne = Math.Truncate(dblNumber)
            If dblNumber > dblOne Then
                Math.DivRem(intStartRecord, mResultsPerPage, intRemainder)
                intPageSize = intRemainder
            End If

            strSQL = "SELECT * FROM (SELECT TOP " & intPageSize & " * FROM (SELECT TOP " & intStartRecord & " * FROM messages WHERE sender_id = '" & Cur_UserID & "' AND archive_status = '" & WorkGroup.Messages.AS_Active & "' ORDER BY id DESC) AS tbl1 ORDER BY id ASC) AS tbl2 ORDER BY id DESC"
            blnExitFunction = True
        End If
        Return strSQL
    End Function
    ''' <summary>
    ''' Arrow keys are acted on at key-up, after the grid's own handling has moved the selection, so
    ''' the first selected row is the destination; both keys call SelectRecord with display on so
    ''' Select_Row_Tabbed fires. Other keys are ignored, as is any key when nothing is selected.
    ''' </summary>
    Private Sub dgvMain_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvMain.KeyUp
        If dgvMain.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        Dim intRowIndex As Integer = dgvMain.SelectedRows(0).Index
        Select Case e.KeyCode
            Case Keys.Up
                SelectRecord(intRowIndex, True)
            Case Keys.Down
                SelectRecord(intRowIndex, True)
            Case Else
        End Select
    End Sub
End Class

''' <summary>
''' A user control that shows one message's contact fields and keeps them hidden behind a mask panel
''' until the message has been read. MSG_ListBind must run before RowSelected or the Read button,
''' because both get the selected ID from the bound list. RowSelected uses the message's read date
''' to choose between the mask and the fields. The Read button stamps the read date, fills and
''' unmasks the fields, then refreshes the main form's lists and the alert form.
''' </summary>
Public Class ucMessageView
    Private mMsgList As ucMessageList
    Private mUsingMsgBind As Boolean
    Private mCurPage As Integer
    Public Event Selected()

    Public Sub New()


        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Width = 466
        Me.Height = 102
        '------------------------------------
        'Set Panels and controls so that we can
        ' resize them correctly
        '------------------------------------
        Me.pnlBack.Dock = DockStyle.Fill
        Me.pnlMask.Dock = DockStyle.Fill
        ' The control starts with the Read button disabled and the fields hidden; RowSelected
        ' turns the button on only for an unread message.
        Call PanelMask_Disable()
        Call PanelMask_Show()
        ' Add any initialization after the InitializeComponent() call.
        mUsingMsgBind = False
    End Sub
    ''' <summary>
    ''' Stores the list whose Selected_ID drives RowSelected and btnRead_Click.
    ''' </summary>
    Public Sub MSG_ListBind(ByRef MsgList As ucMessageList)
        mMsgList = MsgList
        mUsingMsgBind = True
    End Sub

    Private Sub btnRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim iID As String
        Dim iMSG As cMessage
        Dim Messages As cMessages
        Dim MSGCount As Integer
        Dim Old_MSG_Count As Integer

        iID = mMsgList.Selected_ID
        Messages = mGlobal.WorkGroup.Messages

        iMSG = Messages.Get_Record(iID)
        ' Setting Date_Read marks the message read, so a later RowSelected on it shows the fields
        ' directly instead of the mask.
        Messages.Date_Read(iID) = Date.Now
        Alerts.Send_CFN(iMSG.Sender_ID)
        With iMSG
            txtFirstName.Text = .First_Name
            txtLastName.Text = .Last_Name
            txtPhone.Text = .Phone
            txtCompany.Text = .Company
            txtNotes.Text = .Notes
        End With
        Messages.CheckNewMSG()
        Messages = Nothing
        '----------------------------------------------------------------
        ' REMOVE the pnlMask and show All of the data that was there
        '----------------------------------------------------------------
        Call PanelMask_Hide()
        '----------------------------------------------------------------
        ' Need to Update the AlertMSG Form Here to reflect Read/Unread
        '----------------------------------------------------------------
        If frmMSG_Alert.Visible = False Then

            frmMain.Refresh_MSG_Lists("")
        Else
            ' The alert form's count is taken before CountNewMSG so the two values can be
            ' compared; for example, 3 before and 2 after reading triggers a list refresh and an
            ' alert update, while equal counts skip both.
            Old_MSG_Count = frmMSG_Alert.MSG_Count
            MSGCount = frmMSG_Alert.CountNewMSG

            If Old_MSG_Count <> MSGCount Then
                frmMain.Refresh_MSG_Lists("")
                frmMSG_Alert.UpdateMSG()
            End If
        End If

        DelayAlert(1)
        frmMain.ibInfoBanner.ConnectTo_Ads()
    End Sub
    Public Sub RowSelected()
        Dim iID As String
        Dim iMSG As cMessage
        Dim Messages As cMessages

        iID = mMsgList.Selected_ID
        Messages = mGlobal.WorkGroup.Messages

        iMSG = Messages.Get_Record(iID)
        ' An empty Date_Read means unread: the fields stay masked, Read becomes usable, and the
        ' main form's Remove button is disabled.
        If iMSG.Date_Read = "" Then
            Call PanelMask_Show()
            Call PanelMask_Enable()
            frmMain.btnMyMSG_Remove.Enabled = False
        Else
            frmMain.btnMyMSG_Remove.Enabled = True
            Call PanelMask_Hide()
            With iMSG
                txtFirstName.Text = .First_Name
                txtLastName.Text = .Last_Name
                txtPhone.Text = .Phone
                txtCompany.Text = .Company
                txtNotes.Text = .Notes
            End With

        End If
        Messages = Nothing
    End Sub
    Private Sub PanelMask_Hide()

        pnlMask.Visible = False
        lblFirstName.Visible = True
        txtFirstName.Visible = True
        lblLastName.Visible = True
        txtLastName.Visible = True
        lblPhone.Visible = True
        txtPhone.Visible = True
        lblCompany.Visible = True
        txtCompany.Visible = True
        lblNotes.Visible = True
        txtNotes.Visible = True
    End Sub

    Private Sub PanelMask_Show()
        lblFirstName.Visible = False
        txtFirstName.Visible = False
        lblLastName.Visible = False
        txtLastName.Visible = False
        lblPhone.Visible = False
        txtPhone.Visible = False
        lblCompany.Visible = False
        txtCompany.Visible = False
        lblNotes.Visible = False
        txtNotes.Visible = False
        ' Docking and BringToFront make the mask cover the whole control above pnlBack.
        pnlMask.Dock = DockStyle.Fill
        pnlMask.BringToFront()
        pnlMask.Visible = True


    End Sub

    ''' <summary>
    ''' Declared without a type, so the property is Object, and an assigned value is converted to
    ''' Integer when stored in mCurPage.
    ''' </summary>
    Public Property CurrentPage()
        Get
            Return mCurPage
        End Get
        Set(ByVal value)
            mCurPage = value
        End Set
    End Property
    ''' <summary>
    ''' PanelMask_Disable and PanelMask_Enable change only the Read button, not the mask panel's
    ''' visibility.
    ''' </summary>
    Private Sub PanelMask_Disable()
        btnRead.Enabled = False
    End Sub
    Private Sub PanelMask_Enable()
        btnRead.Enabled = True
    End Sub
    Private Sub ucMessageView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class

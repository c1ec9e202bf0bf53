''' <summary>
''' One backed-up message: a key fixed at construction plus eight fields. The properties declare no
''' type, so they are Object and accept any value; cMessageBackup fills them with strings from its
''' XML file or from another item. Index is read-only, so the key chosen by cMessageBackup.Add
''' cannot change after the item is placed in the collection.
''' </summary>
Public Class cMessageBackupItem
    Private mIndex As String
    Private mFirst_Name As String
    Private mLast_Name As String
    Private mPhone As String
    Private mCompany As String
    Private mNotes As String
    Private mDate_Sent As String
    Private mSender_ID As String
    Private mReceiver_ID As String

    ''' <summary>
    ''' Despite its prefix the parameter is a String; callers passing 0 or 1 get the keys "0" or "1"
    ''' through implicit conversion.
    ''' </summary>
    Public Sub New(ByVal intIndex As String)
        mIndex = intIndex
    End Sub

	Public ReadOnly Property Index()
		Get
            ' Serves as the Collection key in cMessageBackup.
            Index = mIndex
		End Get
	End Property

    Public Property First_Name()
        Get
            First_Name = mFirst_Name
        End Get
        Set(ByVal value)
            mFirst_Name = value
        End Set
    End Property

    Public Property Last_Name()
        Get
            Last_Name = mLast_Name
        End Get
        Set(ByVal value)
            mLast_Name = value
        End Set
    End Property

    Public Property Phone()
        Get
            Phone = mPhone
        End Get
        Set(ByVal value)
            mPhone = value
        End Set
    End Property

    Public Property Company()
        Get
            Company = mCompany
        End Get
        Set(ByVal value)
            mCompany = value
        End Set
    End Property

    Public Property Notes()
        Get
            Notes = mNotes
        End Get
        Set(ByVal value)
            mNotes = value
        End Set
    End Property

    Public Property Date_Sent()
        Get
            Date_Sent = mDate_Sent
        End Get
        Set(ByVal value)
            mDate_Sent = value
        End Set
    End Property

    Public Property Sender_ID()
        Get
            Sender_ID = mSender_ID
        End Get
        Set(ByVal value)
            mSender_ID = value
        End Set
    End Property

    Public Property Receiver_ID()
        Get
            Receiver_ID = mReceiver_ID
        End Get
        Set(ByVal value)
            mReceiver_ID = value
        End Set
    End Property

End Class

Public Class cInputChecker
    Implements System.Collections.IEnumerable

    Private mErrorString As String
    Private mblnHasErrors As Boolean
    Private mCol As New Collection

    Public ReadOnly Property Count() As Integer
        Get
            Count = mCol.Count
        End Get
    End Property

    '************************************************************************
    '* Purpose.: Reports on the errors found within the list
    '* Inputs..:
    '* Outputs.:
    '* Calls...:
    '************************************************************************
    Public Sub Report()
        Dim ListItem As cInputItem

        mblnHasErrors = False
        mErrorString = ""
        For Each ListItem In Me
            If ListItem.Result = cInputItem.InputCheckResult.icrERROR Then
                mblnHasErrors = True
                AddMSGline(ListItem)
                Call ListItem.Mark()
            Else
                Call ListItem.UnMark()
            End If

        Next

        If mblnHasErrors Then
            Call MsgBox(mErrorString)
            Call UnMarkAll()
        End If

    End Sub

    Private Sub AddMSGline(ByRef rItem As cInputItem)
        Dim strFldType As String

        strFldType = ""
        If TypeOf rItem.IObject Is TextBox Then
            strFldType = "Text Box"
        End If
        Select Case rItem.CheckForWhat
            Case cInputItem.TypeOfCheck.tocIsEmpty
                Me.mErrorString = mErrorString & "The '" & rItem.Name & "' " & strFldType & " field can not be empty." & vbCr
            Case cInputItem.TypeOfCheck.tocIsEqualTo
                Me.mErrorString = mErrorString & "The '" & rItem.Name & "' " & strFldType & " field does not match the '" & rItem.Arg2 & "' field." & vbCr
            Case cInputItem.TypeOfCheck.tocInvalid
                Me.mErrorString = mErrorString & "The '" & rItem.Arg2 & "' does not match what's on file." & vbCr
        End Select
    End Sub

    Public Property HasErrors() As Boolean
        Get
            HasErrors = mblnHasErrors
        End Get
        Set(ByVal blnHasErrors As Boolean)
            mblnHasErrors = blnHasErrors
        End Set
    End Property

    '************************************************************************
    '* Purpose.: Resets the color scheme of all the marked items to default values
    '* Inputs..:
    '* Outputs.:
    '* Calls...:
    '************************************************************************
    Public Sub UnMarkAll()
        Dim ListItem As cInputItem

        For Each ListItem In Me
            Call ListItem.UnMark()
        Next
    End Sub

    '************************************************************************
    '* Purpose.: Adds a new InputObject to be monitored for errors
    '*           there are three error checks for textboxes
    '* Inputs..: strName is the name field of collection
    '*           InputObject is the object (text box) to be checked
    '*           CheckForWhat see the the property settings
    '*           Arg1 is an optional argument (string)
    '*           Arg2 is an optional argument (string)
    '* Outputs.:
    '************************************************************************
    Public Function Add(ByVal strName As String, ByRef InputObject As Object, ByVal CheckForWhat As cInputItem.TypeOfCheck, Optional ByVal Arg1 As String = "", Optional ByVal Arg2 As String = "") As cInputItem
        Dim objListItem As New cInputItem(strName, InputObject, CheckForWhat, Arg1, Arg2)
        With objListItem
            Call mCol.Add(objListItem, If(mCol.Contains(.Name), Nothing, .Name))
        End With
        Add = objListItem
    End Function

    Public Function Item(ByVal Index As Object) As cInputItem
        Item = mCol(Index)
    End Function

    Public Sub Remove(ByRef vntIndexKey As Object)
        mCol.Remove(vntIndexKey)
    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = mCol.GetEnumerator()
    End Function

End Class

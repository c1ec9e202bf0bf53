''' <summary>
''' Wraps one input control with a validation rule that is evaluated only once, in the constructor,
''' against the control's text at that moment; Result then reports OK or ERROR. Mark paints the
''' control red and UnMark restores the background captured at construction. Only TextBox controls
''' are read or recolored; for any other object the name, value and default color are never
''' captured. Changing CheckForWhat or Arg1 later does not re-run the check.
''' </summary>
Public Class cInputItem

    Public Enum TypeOfCheck
        tocIsEmpty = 0
        tocIsEqualTo = 1
        tocInvalid = 2
    End Enum

    Public Enum ObjectType
        otTextBox = 0
    End Enum

    Public Enum InputCheckResult
        icrOK = 0
        icrERROR = 1
    End Enum

    Private mMarkColor As Color = Color.Red
    ''' <summary>
    ''' Captured from the TextBox in the constructor and written back by UnMark.
    ''' </summary>
    Private mDefaultColor As Color
    Private mstrName As String
    Private mstrValue As String
    Private mInputObject As Object
    ''' <summary>
    ''' Starts as icrOK, the enum's zero value, and only the constructor's checks can change it to
    ''' icrERROR.
    ''' </summary>
    Private mInputCheckResult As cInputItem.InputCheckResult
    Private mObjectType As cInputItem.ObjectType
    Private mTypeOfCheck As cInputItem.TypeOfCheck
    Private mArg1 As String '       acts as the param 1 field for the tocInvalid check
    Private mArg2 As String '       acts as the param 2 field for the tocInvalid check

    Public Sub New(ByVal strName As String, _
                   ByRef InputObject As Object, _
                   ByVal CheckForWhat As cInputItem.TypeOfCheck, _
                   Optional ByVal Arg1 As String = "", _
                   Optional ByVal Arg2 As String = "")
        mTypeOfCheck = CheckForWhat
        mInputObject = InputObject
        mArg1 = Arg1
        mArg2 = Arg2
        ' Text and BackColor are late-bound on Object, which is why the type test guards each
        ' access.
        If (TypeOf mInputObject Is TextBox) Then
            mstrValue = InputObject.Text
            mstrName = strName
            mDefaultColor = mInputObject.BackColor
        End If
        Select Case mTypeOfCheck
            Case cInputItem.TypeOfCheck.tocIsEmpty
                ' VB string equality treats Nothing as "", so a value that was never read from a
                ' TextBox also counts as empty.
                If mstrValue = "" Then
                    mInputCheckResult = cInputItem.InputCheckResult.icrERROR
                End If
            Case cInputItem.TypeOfCheck.tocIsEqualTo
                ' Exact string comparison with no trimming: Arg1 "yes" against text "yes " gives
                ' icrERROR.
                If mstrValue <> Arg1 Then
                    mInputCheckResult = cInputItem.InputCheckResult.icrERROR
                End If
            Case cInputItem.TypeOfCheck.tocInvalid
                ' Same test as tocIsEqualTo: any text that differs from Arg1 gives icrERROR.
                If mstrValue <> Arg1 Then
                    mInputCheckResult = cInputItem.InputCheckResult.icrERROR
                End If
        End Select
    End Sub
    Public Function IObject() As Object
        ' Returns the same reference that was passed to the constructor.
        IObject = mInputObject
    End Function

    ''' <summary>
    ''' Does not look at Result; the caller decides which items to mark, and every check type paints
    ''' the same way.
    ''' </summary>
    Public Sub Mark()
        Select Case mTypeOfCheck
            Case cInputItem.TypeOfCheck.tocIsEmpty
                If TypeOf mInputObject Is TextBox Then
                    mInputObject.BackColor = mMarkColor
                End If
            Case cInputItem.TypeOfCheck.tocIsEqualTo
                If TypeOf mInputObject Is TextBox Then
                    mInputObject.BackColor = mMarkColor
                End If
            Case cInputItem.TypeOfCheck.tocInvalid
                If TypeOf mInputObject Is TextBox Then
                    mInputObject.BackColor = mMarkColor
                End If
        End Select
    End Sub

    Public Property CheckForWhat() As cInputItem.TypeOfCheck
        Get
            CheckForWhat = mTypeOfCheck
        End Get
        Set(ByVal CheckForWhat As cInputItem.TypeOfCheck)
            ' Only changes which branch Mark and UnMark take; Result keeps the value computed in
            ' the constructor.
            mTypeOfCheck = CheckForWhat
        End Set
    End Property

    Public Sub UnMark()
        Select Case mTypeOfCheck
            Case cInputItem.TypeOfCheck.tocIsEmpty
                If TypeOf mInputObject Is TextBox Then
                    mInputObject.BackColor = mDefaultColor
                End If
            Case cInputItem.TypeOfCheck.tocIsEqualTo
                If TypeOf mInputObject Is TextBox Then
                    mInputObject.BackColor = mDefaultColor
                End If
            Case cInputItem.TypeOfCheck.tocInvalid
                If TypeOf mInputObject Is TextBox Then
                    mInputObject.BackColor = mDefaultColor
                End If
        End Select
    End Sub

    Public Property Name() As String
        Get
            Name = mstrName
        End Get
        Set(ByVal Name As String)
            mstrName = Name
        End Set
    End Property

    Public Property Arg1() As String
        Get
            Arg1 = mArg1
        End Get
        Set(ByVal Arg1 As String)
            ' Setting Arg1 after construction does not re-evaluate Result.
            mArg1 = Arg1
        End Set
    End Property

    Public Property Arg2() As String
        Get
            Arg2 = mArg2
        End Get
        Set(ByVal Arg2 As String)
            mArg2 = Arg2
        End Set
    End Property

    Public ReadOnly Property Result() As cInputItem.InputCheckResult
        Get
            Result = mInputCheckResult
        End Get
    End Property
End Class

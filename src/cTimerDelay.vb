''' <summary>
''' Counts down from a set delay. Setting Delay loads the count, each Count call lowers it by one
''' until it rests at zero, and Stop_Count clears the on flag and reloads the count. The flag is
''' only stored: Count lowers the count whether or not the flag is set.
''' </summary>
Public Class cTimerDelay

#Region "Constructor"
    Public Sub New()
        mblnCounterOn = False
        mintCount = 0
        mintDelay = 0
    End Sub
#End Region

#Region "Variables"
    Private mintDelay As Integer
    Private mintCount As Integer
    Private mblnCounterOn As Boolean
#End Region

#Region "Properities"
    Public Property Delay() As Integer
        Get
            Return mintDelay
        End Get
        Set(ByVal Value As Integer)
            mintDelay = Value
            mintCount = mintDelay
        End Set
    End Property
#End Region

#Region "Functions"
    Public Sub Count()
        If mintCount > 0 Then
            mintCount = mintCount - 1
        Else
            mintCount = 0
        End If
    End Sub

    Public Sub Start_Count()
        mblnCounterOn = True
    End Sub

    Public Sub Stop_Count()
        mblnCounterOn = False
        mintCount = mintDelay
    End Sub

    Public Function CountPos() As Integer
        Return mintCount
    End Function

    Public Function IsCounterOn() As Boolean
        Return mblnCounterOn
    End Function
#End Region


End Class

' Parses a date/time string with Convert.ToDateTime under the current culture and returns only its
' date or only its time as text. A string that does not parse throws FormatException.
Option Explicit On
Option Strict On

#Region "Namespace_Declarations"
#End Region

#Region "Public Module DateTime_TimeSpan_Functions"
Module mDateTime

    ''' --------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Exctracts a date from the supplied string.
    ''' </summary>
    ''' --------------------------------------------------------------------------------------------------------------------
    Function Extract_Date(ByVal strDate As String) As String

        ' Month is zero-padded and day is not, so month 3 and day 5 give "03/5/" plus the
        ' four-digit year; "/" becomes the culture's date separator.
        Return Format(Convert.ToDateTime(strDate), "MM/d/yyyy")

    End Function

    ''' --------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Extracts time from the supplied string.
    ''' </summary>
    ''' --------------------------------------------------------------------------------------------------------------------
    Function Extract_Time(ByVal strDate As String) As String

        ' 12-hour clock with no leading zero on the hour, plus the culture's AM/PM designator; the
        ' date part is dropped.
        Return Format(Convert.ToDateTime(strDate), "h:mm tt")

    End Function
End Module
#End Region

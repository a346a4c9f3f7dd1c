' Turns database field values, where DBNull marks a missing value, into ordinary .NET values with
' fixed defaults. It also moves DateTime values between UTC and local time.
Option Strict On

<Serializable()> Public Class clsDBNullConvert

    Public Function Convert(DBField As Object) As Object
        If DBField Is DBNull.Value Then Return Nothing Else Return DBField
    End Function

    ''' <summary>
    ''' Only DBNull, "0", "" and "false" (in any case) give False; anything else, such as "no" or
    ''' "2", gives True.
    ''' </summary>
    Public Function ConvertBoolean(DBField As Object) As Boolean
        If DBField Is DBNull.Value _
        OrElse DBField.ToString = "0" _
        OrElse DBField.ToString = "" _
        OrElse DBField.ToString.ToLower = "false" _
            Then Return False Else Return True
    End Function

    ''' <summary>
    ''' "0" and "" return 0 directly; any other text goes through CDbl, which throws if the text is
    ''' not numeric.
    ''' </summary>
    Public Function ConvertNumeric(DBField As Object) As Double
        If DBField Is DBNull.Value OrElse DBField.ToString = "0" OrElse DBField.ToString = "" Then Return 0 Else Return CDbl(DBField)
    End Function

    Public Function ConvertDecimal(DBField As Object) As Decimal
        If DBField Is DBNull.Value OrElse DBField.ToString = "0" OrElse DBField.ToString = "" Then Return 0 Else Return CDec(DBField)
    End Function

    Public Function ConvertString(DBField As Object) As String
        If DBField Is DBNull.Value OrElse DBField Is Nothing Then Return "" Else Return CStr(DBField)
    End Function

    ''' <summary>
    ''' Nothing as a DateTime is DateTime.MinValue, so a DBNull field yields that value.
    ''' </summary>
    Public Function ConvertDate(DBField As Object) As DateTime
        If DBField Is DBNull.Value Then Return Nothing Else Return CDate(DBField)
    End Function

    Public Function ConvertDate2(DBField As Object) As DateTime
        If DBField Is DBNull.Value Then Return Nothing Else Return CDate(DBField)
    End Function

    ''' <summary>
    ''' Only Local values are converted, and Utc and Unspecified values pass through unchanged.
    ''' GetLocal likewise converts only Utc values.
    ''' </summary>
    Public Function GetUtc(time As DateTime) As DateTime
        If time.Kind = DateTimeKind.Local Then
            Return TimeZoneInfo.ConvertTimeToUtc(time)
        Else
            Return time
        End If
    End Function

    Public Function GetLocal(time As DateTime) As DateTime
        If time.Kind = DateTimeKind.Utc Then
            Return TimeZoneInfo.ConvertTime(time, TimeZoneInfo.Utc, TimeZoneInfo.Local)
        Else
            Return time
        End If
    End Function

End Class

''' <summary>
''' WCFData's database value conversions, plus the Shared integer one the client's classes call on the type.
''' </summary>
<Serializable()> Public Class clsDBNullConvert
    Inherits WCFData.clsDBNullConvert

    Public Shared Function ConvertInteger(ByVal DBField As Object) As Integer
        If DBField Is DBNull.Value OrElse DBField.ToString = "" Then Return 0 Else Return CInt(DBField)
    End Function
End Class

Namespace Lookup
    Partial Public Class Country
        ''' <summary>
        ''' Only Ste is created with each Country; the other fields start as Nothing, zero or False.
        ''' </summary>
        Protected scountryCode, scountryName, sfrontSymbol, sbackSymbol, _phoneMask, _PhoneCountryCode As String
        Protected drate As Double
        Protected dupdateDate As Date
        Protected iaddresstypeid As Integer
        Protected Ste As New ArrayList
        Protected _flag As Byte()
        Protected _flagExists As Boolean
    End Class
End Namespace

Namespace Lookup
    Partial Public Class State
        ''' <summary>
        ''' Z is created with each State; Parent starts as Nothing.
        ''' </summary>
        Protected Z As New ArrayList
        Protected Parent As BELRAVEL.BELRAVELInterfaces.ICountry
    End Class
End Namespace

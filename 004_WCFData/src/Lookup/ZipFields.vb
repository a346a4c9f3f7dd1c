Namespace Lookup
    Partial Public Class Zip
        ''' <summary>
        ''' Unlike in State and Country, C here has no initializer, so it starts as Nothing.
        ''' </summary>
        Protected C As ArrayList
        Protected sZip, sCountry, sState As String
        Protected dblLat, dblLng As Double
        Protected Parent As BELRAVEL.BELRAVELInterfaces.IState
    End Class
End Namespace

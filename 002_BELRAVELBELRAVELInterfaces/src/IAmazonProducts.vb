''' <summary>
''' Declares product search, single-product price lookup and cart URL building, with the market
''' country given on each call.
''' </summary>
Public Interface IAmazonProducts
    Function SearchProducts(ByVal Category As String, ByVal MaximumResult As Integer, ByVal Query As String, ByVal MarketCountry As String) As List(Of IProduct)
    Function SearchProductPrice(ByVal Product As IProduct) As Double
    Function GetCartURL(ByVal ASIN As String, ByVal MarketCountry As String) As String
End Interface

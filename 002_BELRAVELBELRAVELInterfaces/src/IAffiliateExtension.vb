''' <summary>
''' Declares a domain and extension pair owned by a price control search rule.
''' </summary>
Public Interface IAffiliateExtension
    Inherits ISingleBase

    Property ID() As Integer
    Property Domain() As String
    Property Extension() As String
    Property Parent() As IProductPriceControlSearchRule
End Interface

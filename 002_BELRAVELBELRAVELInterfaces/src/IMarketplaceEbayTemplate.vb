''' <summary>
''' Declares one named eBay HTML template holding raw HTML and a link to its list.
''' </summary>
Public Interface IMarketplaceEbayTemplate
    Inherits ISingleBase

    Property parent() As IMarketplaceEbayTemplateList

    Property ID() As Integer
    Property Name() As String
    Property RawHTML() As String

End Interface

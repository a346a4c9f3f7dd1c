''' <summary>
''' Holds badge settings and produces markup: Collect returns a String, and Render is overloaded for
''' a general page, for a product, and for an order with a configuration manager.
''' </summary>
Public Interface IGoogleTrustBadge
    Property StoreID() As String
    Property Position() As String
    Property Container() As String
    Property Language() As String
    Property GoogleShoppingID() As String
    Property GoogleShoppingLanguage() As String
    Property GoogleShoppingCountry() As String

    Function Collect() As String
    Function Render() As String
    Function Render(ByVal Product As IProduct) As String
    Function Render(ByVal Order As IOrder, ByVal Config As IConfigMgr) As String
End Interface

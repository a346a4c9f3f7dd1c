' Holds the marketplace products that belong to one IMarketplace, set through Parent. It offers
' lookup by integer ID, deletion, creation through NewProduct and an IsDirty flag.
Imports BELRAVEL.LegacyEnums

Public Interface IMarketplaceProductList

    Function Count() As Long

    Default ReadOnly Property Item(ByVal ID As Integer) As IMarketplaceProduct

    Function Delete(ByVal Item As IMarketplaceProduct) As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean

    Function NewProduct() As IMarketplaceProduct
    Property Parent() As IMarketplace
End Interface

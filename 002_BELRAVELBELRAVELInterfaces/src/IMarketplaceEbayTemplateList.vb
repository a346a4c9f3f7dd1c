''' <summary>
''' Declares the list of eBay templates, with load, save, delete, create and IsDirty members.
''' </summary>
Public Interface IMarketplaceEbayTemplateList
    Function Count() As Int64
    ''' <summary>
    ''' The indexer takes an Integer id where the other lists here take Int64.
    ''' </summary>
    ReadOnly Property [Item](ByVal ID As Integer) As IMarketplaceEbayTemplate

    Function Load() As Boolean
    Function Delete(ByVal Item As IMarketplaceEbayTemplate) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean

    Function NewMarketplaceTemplate() As IMarketplaceEbayTemplate
End Interface

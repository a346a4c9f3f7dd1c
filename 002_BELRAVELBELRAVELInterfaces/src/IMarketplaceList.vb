' Declares the contract for a collection of marketplace entries that callers load, change and save
' as a unit. Entries are reached through two default indexers, one by service type and one by
' integer ID. NewMarket creates an entry either for a given service or as a copy of an existing
' entry. IsDirty reports pending changes ahead of Save. The remaining functions return DataSet or
' DataTable results keyed by marketplace and product IDs.
Imports BELRAVEL

Public Interface IMarketplaceList
    Function Count() As Long

    Default ReadOnly Property Item(ByVal type As eMarketplaceService) As IMarketplace
    Default ReadOnly Property Item(ByVal ID As Integer) As IMarketplace
    Function Load() As Boolean
    Function Delete(ByVal Item As IMarketplace) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean

    Function NewMarket(ByVal Type As eMarketplaceService) As IMarketplace
    Function NewMarket(ByVal CopyFrom As IMarketplace) As IMarketplace

    ReadOnly Property ServiceTypes() As IDatafeedServiceTypeList
    Function PhoneNumber() As String

    Function GetProductApplication(ByVal ProductIds As String) As DataSet

Function GetMarketplaceProducteBay(ByVal MarketplaceId As Integer, ByVal ebayLoginId As String) As DataSet
''' <summary>
''' IsEnd is optional and defaults to 0, so callers that leave it out pass zero.
''' </summary>
Function SaveMarketplaceProducteBay(ByVal MarketplaceId As Integer, ByVal EntryId As String, ByVal eBayItemID As String, ByVal ListingFee As Double, ByVal Status As Int16, ByVal eBayLoginId As String, ByVal ProdID As Integer, ByVal opt As String, Optional ByVal IsEnd As Integer = 0) As Boolean
Function CheckMarketplaceProductIsLive(ByVal MarketplaceId As Integer, ByVal ProdID As Integer) As Boolean
Function GetMarketplaceMasterTemplates() As DataSet
Function GetMarketplaceMasterTemplateFields(ByVal TemplateID As Integer) As DataSet
    Function GetErrors(ByVal ID As Integer, ByVal Type As Integer, ByVal Count As Integer, msgCategory As Byte) As DataTable
    Function EraseErrors() As Boolean

End Interface

''' <summary>
''' Defines the contract for a list of stock entries tied to products. Callers load entries by
''' product, option, SKU and type, or load alerts, then look items up by product plus option or by a
''' single ID, and save with an eStockImportType. It also covers import and export, splitting a
''' quantity off an item, and saving or releasing reservations keyed by product, option, order and
''' warehouse. Inventory and overview queries hand back DataTable, DataSet or String results rather
''' than typed items.
''' </summary>
Public Interface IStockProductList
    Function Count() As Long
    Function GetList() As System.Collections.ArrayList
    Function GetListForProduct(ByVal prodID As Integer) As IEnumerable(Of IStockProduct)
    Function Load(ByVal Product As IProduct, ByVal Opt As String, ByVal SKU As String, ByVal Type As Integer) As Boolean
    Function LoadAlerts() As Boolean

    ReadOnly Property IsDirty() As Boolean
    Function Save(ByVal Type As eStockImportType) As Boolean
    ''' <summary>
    ''' Item has two overloads: one keyed by product ID plus option string, the other by a single
    ''' integer ID.
    ''' </summary>
    Function Item(ByVal ProdID As Integer, ByVal Opt As String) As IStockProduct
    Function Item(ByVal ID As Integer) As IStockProduct

    Function GetAvailableStockQty(ByVal Product As IProduct, ByVal Opt As String, ByVal IncludeDamaged As Boolean) As Integer
    ''' <summary>
    ''' ImportData takes the header order as an array, a header dictionary and the raw content
    ''' string, and returns an untyped ArrayList, so callers must cast its elements.
    ''' </summary>
    Function ImportData(ByVal HeadersOrder() As String, ByVal Headers As Dictionary(Of String, String), ByVal Content As String) As ArrayList
    Function ExportData(ByVal Filename As String) As Boolean
    Function FillOpt() As Boolean
    Function NewStockItem(ByVal ImportItem As IStockImportItem) As IStockProduct

    Function SplitQty(ByVal Item As IStockProduct, ByVal NewQty As Integer) As IStockProduct
    Function SaveStockReserved(ByVal ProdID As Integer, ByVal Opt As String, ByVal VisitorID As String, ByVal Qty As Integer, ByVal OrderID As Integer, ByVal SupplierID As Integer, ByVal WarehouseID As Integer) As Boolean
    ''' <summary>
    ''' Release identifies the reservation by product, option, order and warehouse plus a DateTime;
    ''' unlike the save call it takes no visitor, quantity or supplier.
    ''' </summary>
    Function ReleaseStockReserve(ByVal ProdID As Integer, ByVal Opt As String, ByVal OrderID As Integer, ByVal WarehouseID As Integer, ByVal DT As DateTime) As Boolean
    Function LoadStockReserve(ByVal Type As Integer) As DataTable

    Function GetProductsForInventory(ByVal ProdID As Integer) As DataSet
    Function GetProductsOptForInventory(ByVal ProdID As Integer, ByVal PartNo As String) As String

    Function GetStockOverview() As DataSet
End Interface

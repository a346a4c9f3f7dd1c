''' <summary>
''' Holds the items of one order, pointing back to its IOrder through Parent, and offers lookup,
''' counting, saving and dirty checks. A set of filters splits the items by shipping type, supplier,
''' warehouse, combinability, consolidation, flat rate or free shipping. Filters return either a new
''' IOrderItemList or a List(Of IOrderItem); only the former carries Parent and Save.
''' </summary>
Public Interface IOrderItemList

#Region " Properities of IOrderItemList "

    '  Parent of order item list
    Property [Parent]() As IOrder

#End Region


#Region " Methods of IOrderItemList "

    Function [Count]() As Long
    Function [Count](ByVal IncludeQty As Boolean) As Long

    Function [Delete](ByVal OrderItem As IOrderItem) As Boolean

    ''' <summary>
    ''' Item is the default property with three overloads: a numeric index goes to the Long form, a
    ''' single String to the PartNo form, and a String plus Integer to the PartNo and ProdID form.
    ''' So list(5) and list("5") reach different lookups.
    ''' </summary>
    Default ReadOnly Property [Item](ByVal id As Long) As IOrderItem
    Default ReadOnly Property [Item](ByVal PartNo As String) As IOrderItem
    Default ReadOnly Property [Item](ByVal PartNo As String, ByVal ProdID As Integer) As IOrderItem

    Function [Save]() As Boolean

    Function [GetList]() As ArrayList

    Function [NewOrderItem]() As IOrderItem

    ReadOnly Property [IsDirty](ByVal CheckOrder As Boolean) As Boolean

#End Region

    'NEW 
    Function Clone() As IOrderItemList
    Function FindShipType(ByVal ShipType As eOrderShipType, ByVal CompareMode As String) As Boolean
    ReadOnly Property TotalQuantity() As Integer
    ReadOnly Property TotalSplitQuantity() As Integer
    Sub Add(ByVal Item As IOrderItem)
    ReadOnly Property FindIdentical(ByVal Item As IOrderItem) As IOrderItem
    Function FindItemsBySupplier(ByVal Supplier As ISupplier) As IOrderItemList
    Function FindItemsByWarehouse(ByVal Warehouse As IWarehouse) As IOrderItemList
    Function CombinableItems() As List(Of IOrderItem)
    Function NonConsolidatableItems(ByVal Combinable As Boolean) As List(Of IOrderItem)
    Function CustomItems() As List(Of IOrderItem)
    Function FlatRateItems(ByVal Supplier As ISupplier) As List(Of IOrderItem)
    Function FindItemsForShipping() As IOrderItemList
    Function FreeShippingItems(ByVal ShipType As eOrderShipType, ByVal country As ICountry, ByVal isFreeShipping As Boolean, ByVal CameTo As String, ByVal CameFrom As String, ByVal CameFromFirst As String, ByVal CameFromFirstDate As Date, ByVal PostalCode As String) As IOrderItemList
    Function ConsolidatableItems() As List(Of IOrderItem)

End Interface

' Works out how an order's items are packed into boxes and shipped. Callers compute shipping with
' CalculateShipping or GetAvailableShippingServices and read the options through
' AvailableShippingService and ShippingService. Boxes are rebuilt with Repack, and tracking
' numbers are made, forced or voided per shipment. Stock lookups are not declared as members; the
' caller passes a GetStockQtyForWarehouse delegate that returns a DataTable. ShippingStatus,
' BoxCount, IsAllBoxesPacked and IsDirty report the current state.
Imports System
Imports System.Math
Imports System.Data

''' <summary>
''' The stock delegate is declared inside this interface, so outside code names it
''' IPacking.GetStockQtyForWarehouse and builds it with AddressOf over any function with the same
''' five parameters that returns a DataTable.
''' </summary>
Public Interface IPacking

#Region "Properties"
    Property ShippingService() As IShippingService
#End Region
#Region "Methods"

    ''''obsolete 
    Function TotalShippingCost() As Double

    ''''this is a gettter
    Function GetAvailableShippingServices(ByVal ShippingAddress As IAccountAddress, _
                                          ByVal SpecifigService As IShippingService, _
                                          ByVal QtyHelper As GetStockQtyForWarehouse, _
                                          ByVal shipItems As IOrderItemList, _
                                          ByVal ShippingTags As IShippingTagList) As List(Of IShippingService)

    Property AvailableShippingService() As List(Of IShippingService)

    ''' <summary>
    ''' There are two CalculateShipping forms. This one takes referral fields and a postal code, the
    ''' next an explicit company, postal code, country and state. Both need a config, the AlwaysPack
    ''' flag, a stock delegate and shipping tags.
    ''' </summary>
    Function CalculateShipping(ByVal Config As IConfigMgr, ByVal AlwaysPack As Boolean, _
                               ByVal QtyHelper As GetStockQtyForWarehouse, _
                               ByVal ShippingTags As IShippingTagList, _
                               ByVal CameTo As String, _
                               ByVal CameFrom As String, _
                               ByVal CameFromFirst As String, _
                               ByVal CameFromFirstDate As Date, _
                               ByVal PostalCode As String) As Boolean

    Function CalculateShipping(ByVal CompanyName As String, _
                               ByVal PostalCode As String, _
                               ByVal Country As ICountry, _
                               ByVal StateAbbr As String, _
                               ByVal Config As IConfigMgr, _
                               ByVal AlwaysPack As Boolean, _
                               ByVal QtyHelper As GetStockQtyForWarehouse, _
                               ByVal ShippingTags As IShippingTagList) As Boolean

    Function Repack() As Boolean
    Function Repack(ByVal BoxList As List(Of IShippingBoxType))
    Function MakeTrakcingNumbers() As Boolean
    ''' <summary>
    ''' Takes a dictionary from shipment to tracking String, so each shipment can appear only once
    ''' per call.
    ''' </summary>
    Function ForceManualTrackingNumber(ByVal Shipper As ISupplier, ByVal Shipments As Dictionary(Of IShipment, String)) As Boolean

    ''' <summary>
    ''' TrackingNumbers is the default property, so packing(ShipmentID) returns that shipment's
    ''' tracking number.
    ''' </summary>
    Default ReadOnly Property TrackingNumbers(ByVal ShipmentID As Integer) As String

    ReadOnly Property ShippingStatus() As eShippingStatus
    ReadOnly Property BoxCount() As Integer
    ReadOnly Property IsDirty() As Boolean

    'Extra

    Delegate Function GetStockQtyForWarehouse(ByVal WarehouseIDs As String, ByVal ProdID As Integer, ByVal prodOptID As String, ByVal destinationPostalCode As String, ByVal requiredQty As Integer) As DataTable

    Function VoidShipment(ByVal Shipmentid As Integer) As Boolean
    ReadOnly Property IsAllBoxesPacked() As Boolean

#End Region

End Interface

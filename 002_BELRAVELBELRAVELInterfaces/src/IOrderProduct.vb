''' <summary>
''' Carries per-product shipping settings used by an order item: default supplier and warehouse, a
''' set of flat shipping rates, flags for flat, combinable and consolidatable shipping, bundle
''' membership, shipping periods and box size. The combinable and consolidatable flags share names
''' with filters on IOrderItemList. The four box measures also appear read-only on IOrderItem.
''' </summary>
Public Interface IOrderProduct
    Property DefaultSupplierID() As Integer
    Property ID() As Integer
    Property WarehouseID() As Integer
    Property FlatSH2Day() As Double
    Property FlatSH3day() As Double
    Property FlatSHInternationalAF() As Double
    Property FlatSHInternationalAN() As Double
    Property FlatSHInternationalAS() As Double
    Property FlatSHInternationalEU() As Double
    Property FlatSHInternationalNA() As Double
    Property FlatSHInternationalOC() As Double
    Property FlatSHInternationalSA() As Double
    Property FlatSHNextDay() As Double
    Property UseFlatShipping() As Boolean
    Property CombinableShipping() As Boolean
    Property ConsolidatableShipping() As Boolean
    Property BundleProductID() As Integer
    Property BundleProductName() As String
    Property BundleProductOpt() As String
    Property FlatSHGround() As Double
    Property shippingPeriod() As Integer
    Property shippingPeriodExpedited() As Integer
    Property ShippingType() As eProductShipType
    ''' <summary>
    ''' Several supplier IDs are packed into one String, unlike the single Integer
    ''' DefaultSupplierID.
    ''' </summary>
    Property ShippingSupplierIDs() As String
    Property WeightBox() As Double
    Property LengthBox() As Double
    Property HeightBox() As Double
    Property WidthBox() As Double
End Interface

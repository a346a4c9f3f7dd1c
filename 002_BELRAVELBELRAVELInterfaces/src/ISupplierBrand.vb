''' <summary>
''' Mapping between one supplier and one product brand. It holds a discount with its eCostRelation
''' type, a shipping type, a handling fee and an origin postal code, with read-only text forms for
''' discount and shipping.
''' </summary>
Public Interface ISupplierBrand
    Inherits ISingleBase

    Property Parent() As ISupplierBrandList

    Property MappedSupplier() As ISupplier
    Property MappedBrand() As IProductBrand

    Property Discount() As Double
    ReadOnly Property DiscountText() As String
    Property DiscountType() As eCostRelation
    Property ShippingType() As eProductShipType
    ReadOnly Property ShippingText() As String
    Property HandlingFee() As Double
    Property OriginPostalCode() As String

    Property CreateDate() As DateTime
    Property CreateBy() As IUser
End Interface

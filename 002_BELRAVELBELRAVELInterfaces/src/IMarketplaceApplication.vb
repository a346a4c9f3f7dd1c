''' <summary>
''' Declares one priced variant of a marketplace product: the option choices, vehicle, model, wheel
''' or tire it applies to, plus read-only price, part number, inventory and listing text. Parent
''' links it to its IMarketplaceProduct.
''' </summary>
Public Interface IMarketplaceApplication

    Property Parent() As IMarketplaceProduct
    Property OptionChoice() As IProductOptionChoice
    Property SecondaryChoice() As IProductOptionChoice


    Property Car() As IProductCarApp
    Property CarModel() As IProductModel
    Property Wheel() As IProductWheel
    Property Tire() As IProductTire

    ''' <summary>
    ''' Price, Jobber and MSRP are read-only Doubles, so they hold binary floating values rather
    ''' than Decimal.
    ''' </summary>
    ReadOnly Property Price() As Double
    ReadOnly Property Jobber() As Double
    ReadOnly Property MSRP() As Double
    ReadOnly Property AuctionText() As String
    ReadOnly Property PartNo() As String
    ReadOnly Property ManufacturerPartNo() As String
    ReadOnly Property ApplicationRestrictions() As String
    ReadOnly Property Opt() As String
    ''' <summary>
    ''' Inventory is an Int32 and read-only here.
    ''' </summary>
    ReadOnly Property Inventory() As Int32
    ReadOnly Property MerchantSKU() As String

End Interface

''' <summary>
''' Declares a warranty option of some Years whose CalculatePrice works from the product's price,
''' MSRP and jobber values, given a Rule and an Amount.
''' </summary>
Public Interface IProductWarranty

#Region "Properties"
    Property Years() As Byte
    Property Rule() As eCostRelation
    Property Amount() As Decimal
    Property IsActive() As Boolean

    Function CalculatePrice(ByVal ProductPrice As Decimal, ByVal ProductMSRP As Decimal, ByVal ProductJobber As Decimal) As Decimal

#End Region

End Interface

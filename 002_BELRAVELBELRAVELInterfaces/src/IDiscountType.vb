''' <summary>
''' Discount type keyed by an eDiscountType, with a text form, a shipping flag and an owning list.
''' </summary>
Public Interface IDiscountType

    Property ID() As eDiscountType
    ReadOnly Property Type() As String
    Property Parent() As IDiscountTypeList

    ReadOnly Property IsShipping() As Boolean

End Interface

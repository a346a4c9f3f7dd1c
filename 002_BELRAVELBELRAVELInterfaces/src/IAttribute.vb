' Declares an attribute record with its own images, part number and price, plus read-only
' inventory and reserved quantities.
#Region "Attributes"

Public Interface IAttribute
    Property ID() As Integer

    Property Images() As IProductImageList

    Property PartNo() As String

    Property Price() As Double

    ReadOnly Property InventoryQty() As Integer
    ReadOnly Property ReservedQty() As Integer
End Interface
#End Region ' Attributes

''' <summary>
''' A payment type with a numeric id, its text name and the list that owns it.
''' </summary>
Public Interface IInvoicePaymentType
    Inherits ISingleBase

    Property ID() As Integer
    Property Type() As String
    Property Parent() As IInvoicePaymentTypeList
End Interface

''' <summary>
''' Loads, edits and saves the set of payment types, looked up by id or name.
''' </summary>
Public Interface IInvoicePaymentTypeList
    Function Count() As Long
    Function Delete(ByVal Type As IInvoicePaymentType) As Boolean

    Default ReadOnly Property Item(ByVal Id As Long) As IInvoicePaymentType
    Default ReadOnly Property Item(ByVal Name As String) As IInvoicePaymentType
    Function Load() As Boolean
    Function Save() As Boolean

    Function GetList() As ArrayList
    Function NewType() As IInvoicePaymentType
    ReadOnly Property IsDirty() As Boolean

End Interface

''' <summary>
''' Collection of IStockSKU entries owned by an IStockProduct, with lookup by Long ID, creation,
''' deletion, dirty tracking, cloning and joining into one string.
''' </summary>
Public Interface IStockSKUList
    Function Count() As Long
    Default ReadOnly Property Item(ByVal id As Long) As IStockSKU
    Property Parent() As IStockProduct
    Function GetList() As System.Collections.ArrayList

    ReadOnly Property IsDirty() As Boolean

    Function NewSKU() As IStockSKU
    Function Delete(ByVal SKU As IStockSKU) As Boolean

    ''' <summary>
    ''' The separator is passed in by the caller.
    ''' </summary>
    Function Combine(ByVal Separator As String) As String
    Function Clone() As IStockSKUList
End Interface

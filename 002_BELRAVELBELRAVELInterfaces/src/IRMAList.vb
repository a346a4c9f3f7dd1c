''' <summary>
''' Declares the RMA collection. Load takes a folder together with a supplier, a supplier type,
''' order and RMA numbers, a last name and a from/to date range. NewRMA is given the restocking fee.
''' </summary>
Public Interface IRMAList
    Function Count() As Int64
    Function Delete(ByVal RMA As IRMA) As Boolean
    ReadOnly Property Item(ByVal id As Int64) As IRMA
    Function Load(ByVal Folder As eRMAFolder, _
          ByVal Supplier As ISupplier, ByVal SupplierType As ISupplierType, _
          ByVal OrderNumber As Int32, ByVal RMANumber As Int32, ByVal LastName As String, _
          ByVal FromDate As Date, ByVal ToDate As Date) As Boolean
    Function GetList() As ArrayList
    Function NewRMA(ByVal RestockingFee As Double) As IRMA
    ReadOnly Property IsDirty() As Boolean
    Function Save() As Boolean
End Interface

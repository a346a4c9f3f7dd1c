' Supplier-to-brand mappings owned by a parent supplier and a parent brand, with two default
' indexers taking a Long ID or a name. It supports creation, deletion and dirty tracking.
' ResetParent sets both parents in one call, and IsLoaded and Load sit alongside.
Imports System.Collections

Public Interface ISupplierBrandList
    Function Count() As Long
    Default ReadOnly Property Item(ByVal id As Long) As ISupplierBrand
    Default ReadOnly Property Item(ByVal name As String) As ISupplierBrand
    Function GetList() As ArrayList
    Function NewMapping() As ISupplierBrand
    ReadOnly Property IsDirty() As Boolean
    Function Delete(ByVal Mapping As ISupplierBrand) As Boolean

    Property ParentSupplier() As ISupplier
    Property ParentBrand() As IProductBrand
    Sub ResetParent(ByVal NewParentSupplier As ISupplier, ByVal NewParentBrand As IProductBrand)

    ReadOnly Property IsLoaded() As Boolean
    Function Load() As Boolean
End Interface

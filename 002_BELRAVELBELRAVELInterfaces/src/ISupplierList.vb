' Supplier collection with search overloads, single-supplier lookups, creation, deletion, saving
' and an overview DataSet. Two default indexers take a Long ID or a name. Items returns the
' suppliers of one eSupplierType as an array.
Imports System.Collections

Public Interface ISupplierList
    ''' <summary>
    ''' The first two GetSuppliers overloads end with an Integer Type, whereas Items and
    ''' GetSuppliersByUserID take enums.
    ''' </summary>
    Function GetSuppliers(ByVal Title As String, ByVal Contact As String, ByVal Phone As String, ByVal Email As String, ByVal Type As Integer) As ArrayList
    Function GetSuppliers(ByVal OrderFilter As Boolean, ByVal StockFilter As Boolean, ByVal WorkflowFilter As Boolean, ByVal Type As Integer) As ArrayList
    Function GetSuppliers(ByVal Workflow As IWorkflow) As ArrayList
    Function GetSuppliers(ByVal IDs() As String) As ArrayList
    Function GetSupplier(ByVal ContactEmail As String) As ISupplier
    ''' <summary>
    ''' The two GetSupplier overloads differ only by argument type, String email versus Integer
    ''' product ID.
    ''' </summary>
    Function GetSupplier(ByVal ProductID As Integer) As ISupplier
    Function GetSuppliersByUserID(ByVal type As eBackOfficeSupplierType, ByVal UserID As Integer) As ArrayList
    Function GetSuppliersForTickets() As ArrayList

    Function NewSupplier() As ISupplier
    Function Count() As Long
    Function Delete(ByVal Supplier As ISupplier) As Boolean

    Default ReadOnly Property Item(ByVal id As Long) As ISupplier
    Default ReadOnly Property Item(ByVal Name As String) As ISupplier
    ReadOnly Property Items(ByVal Type As eSupplierType) As ISupplier()


    Function Save() As Boolean
    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean
    Function LoadOverview() As DataSet
End Interface

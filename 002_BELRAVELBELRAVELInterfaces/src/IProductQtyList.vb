' Imports the generic List returned by ItemsByOpt and defines the quantity entries of one
' IProduct. Entries are reachable by a Qty string or an integer ID, or as a List of the entries
' that share one Opt value.
Imports System.Collections.Generic

Public Interface IProductQtyList

    Function Count() As Long
    Property Parent() As IProduct
    Function Delete(ByVal Qty As IProductQty) As Boolean
    Default ReadOnly Property Item(ByVal Qty As String) As IProductQty
    Default ReadOnly Property Item(ByVal ID As Integer) As IProductQty

    ReadOnly Property ItemsByOpt(ByVal Opt As String) As List(Of IProductQty)

    Function GetList() As ArrayList
    Function NewQty() As IProductQty
    ReadOnly Property IsDirty() As Boolean

    'Tracks local changes
    ReadOnly Property IsDirtyLocal() As Boolean

    Function Clone() As IProductQtyList

    'Sets local unchanged flags
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProduct) As Boolean

End Interface

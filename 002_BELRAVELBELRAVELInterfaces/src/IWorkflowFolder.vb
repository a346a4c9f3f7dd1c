''' <summary>
''' Declares one workflow folder: its identity, parent list, entry and final flags, a Sequence
''' number, child folders, the order items and orders it holds, and a deep Clone. IComparable lets
''' folders be sorted, and NextFolderInRoute returns another IWorkflowFolder.
''' </summary>
Public Interface IWorkflowFolder : Inherits ISingleBaseValidator : Inherits IComparable

#Region " Properties Singleton"
    Property ID() As Integer
    Property Parent() As IWorkflowFolderList
    Property Name() As String

    Property EntryPoint As Boolean
    Property FinalPoint As Boolean

    Property Sequence() As Integer

    Property ChildFolders() As IWorkflowFolderList

    Property OrderItems() As IOrderItemList

    Property AffectedOrders() As IOrderList

#End Region

    ReadOnly Property OrderItemCount() As Integer

    Function NextFolderInRoute() As IWorkflowFolder

    ReadOnly Property IsCompletedFolder() As Boolean

    ''' <summary>
    ''' Creates a copy of this object including child folders and order items
    ''' </summary>
    Function Clone() As IWorkflowFolder

End Interface

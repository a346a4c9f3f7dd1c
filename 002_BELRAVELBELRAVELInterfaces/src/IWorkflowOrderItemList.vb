''' <summary>
''' A countable, Long-indexed list of workflow order items, also returned as an ArrayList.
''' </summary>
Public Interface IWorkflowOrderItemList
    'Functions

    Function Count() As Long
    Default ReadOnly Property Item(ByVal id As Long) As IWorkflowOrderItem

    Function GetList() As ArrayList
End Interface

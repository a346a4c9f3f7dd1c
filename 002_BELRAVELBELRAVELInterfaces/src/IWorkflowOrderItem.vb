''' <summary>
''' Declares an order item's place in a workflow: its folder, highlight, date, and read-only
''' IsDirty.
''' </summary>
Public Interface IWorkflowOrderItem

#Region " Properties Singleton"
    Property OrderItem() As IOrderItem
    Property Highlight() As IWorkflowHighlight
    Property Dt() As Date
    Property Folder() As IWorkflowFolder

    ReadOnly Property IsDirty() As Boolean
#End Region

End Interface

Public Interface IOrderItemWorkflowInfo
    Inherits ISingleBase

    Property [Dt]() As Date
    Property [RetrieveTimeStamp]() As Date
    Property [UpdatedBy]() As IUser
    ReadOnly Property [LastTimestamp]() As IOrderItemWorkflowInfo
    ReadOnly Property [Folder]() As IWorkflowFolder
    Property [Highlight]() As IWorkflowHighlight
    '  Parent of order item workflow info
    Property [Parent]() As IOrderItem

    Function [SetNextFolder](ByVal NewFolder As IWorkflowFolder) As Boolean
    Function [SetNextFolder]() As Boolean

    Property CompleteDate() As Date

End Interface

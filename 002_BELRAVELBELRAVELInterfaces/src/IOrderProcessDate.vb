''' <summary>
''' Groups order items under one processing date and handles passing them to suppliers. Items are
''' exposed as unassigned, assigned and processed lists, plus those waiting for auto-assignment. The
''' assign methods pair an item with a supplier and warehouse. RequestText, SendSupplierRequest,
''' SaveRequestFile and SendToWorkflow then hand a supplier its items. As an IComparable, dates can
''' be sorted.
''' </summary>
Public Interface IOrderProcessDate
    Inherits ISingleBase, IComparable

#Region " Properities of IOrderProcessDate "
    '  Parent of order process date list
    Property [Parent]() As IOrderProcessDateList

    ReadOnly Property [Date]() As Date

    ReadOnly Property [UnassingedOrders]() As IOrderItemList
    ReadOnly Property [AssignedOrders]() As IOrderItemList
    ReadOnly Property [ProcessedOrders]() As IOrderItemList
    ReadOnly Property [WaitingAutoAssignOrderItems]() As IOrderItem()

    ReadOnly Property [AssignedSuppliers]() As ISupplier()

#End Region

    Function [GetBackorderedOrderItems](ByVal Supplier As ISupplier) As IOrderItem()


    Function [PerformAutoAssign]() As Boolean
    ''' <summary>
    ''' PerformAssign has three forms, the shorter ones dropping FileQty and then FileDate. What the
    ''' short forms use for the missing values is left to the implementation, so call the
    ''' five-argument form when quantity or date matters.
    ''' </summary>
    Function [PerformAssign](ByVal Item As IOrderItem, ByVal Supplier As ISupplier, ByVal Warehouse As IWarehouse, ByVal FileDate As Date, ByVal FileQty As Integer) As Boolean
    Function [PerformAssign](ByVal Item As IOrderItem, ByVal Supplier As ISupplier, ByVal Warehouse As IWarehouse, ByVal FileDate As Date) As Boolean
    Function [PerformAssign](ByVal Item As IOrderItem, ByVal Supplier As ISupplier, ByVal Warehouse As IWarehouse) As Boolean
    Function [PerformReassign](ByVal Item As IOrderItem, ByVal Supplier As ISupplier, ByVal Warehouse As IWarehouse) As Boolean
    ''' <summary>
    ''' Each of the three Include flags names one of the state lists, and BackorderedOnly narrows
    ''' the result. The parameter is spelled IncludeAssinged, which callers must match when they use
    ''' named arguments.
    ''' </summary>
    Function [GetOrders](ByVal Supplier As ISupplier, ByVal IncludeUnassigned As Boolean, ByVal IncludeAssinged As Boolean, ByVal IncludeProcessed As Boolean, ByVal BackorderedOnly As Boolean) As IOrderItem()
    ''' <summary>
    ''' RequestText returns the request as a String and takes no mailbox, while SendSupplierRequest
    ''' takes an IMailbox and returns only a Boolean; both take the same method, items, supplier and
    ''' message.
    ''' </summary>
    Function [RequestText](ByVal SendMethod As eOrderRequestType, ByVal Items() As IOrderItem, ByVal Supplier As ISupplier, ByVal AdditionalMessage As String) As String
    Function [SendSupplierRequest](ByVal MailBox As IMailbox, ByVal Supplier As ISupplier, ByVal SendMethod As eOrderRequestType, ByVal Items() As IOrderItem, ByVal AdditionalMessage As String) As Boolean
    Function [AssignToSupplier](ByVal Supplier As ISupplier, ByVal Items() As IOrderItem, ByVal ApprovalNote As String) As Boolean
    Function [SendToWorkflow](ByVal Supplier As ISupplier, ByVal Items() As IOrderItem) As Boolean
    Function [SendToWorkflow](ByVal Supplier As ISupplier, ByVal Items() As IOrderItem, ByVal WorkflowID As Integer) As Boolean
    Function [SaveRequestFile](ByVal Filename As String, ByVal Supplier As ISupplier, ByVal Items() As IOrderItem) As Boolean

    'Send Full Shipping
    Function SendToShipstation(ByVal Items() As IOrderItem) As String
    Function LoadShipstationShipmentTrackNumbers(ByVal orderIds() As String, ByVal suppliers As List(Of ISupplier)) As String

    ''' <summary>
    ''' Items is passed ByRef, so the method may replace the caller's list reference, not only
    ''' change its contents.
    ''' </summary>
    Function SendToScoutOrderItems(ByRef Items As List(Of IOrderItem)) As String
    Function LoadScoutTrackingNumbers(ByVal days As Integer) As String
End Interface

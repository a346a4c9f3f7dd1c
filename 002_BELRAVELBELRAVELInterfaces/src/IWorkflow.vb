''' <summary>
''' A workflow of folders. Through ISingleBaseValidator, it takes part in the same validation as
''' IWorkflowFolder.
''' </summary>
Public Interface IWorkflow : Inherits ISingleBaseValidator

#Region " Properties Singleton"

    Property ID() As Integer
    Property Name() As String
    Property Strict() As Boolean

    ReadOnly Property Folders() As IWorkflowFolderList

    Property Parent() As IWorkflowList 'Added basically for validation purposes.. we need to test for active

    ReadOnly Property Supplier() As ISupplier

#End Region


    ''' <summary>
    ''' Creates a copy of this object including folders and order items
    ''' </summary>
    Function Clone() As IWorkflow

    ''' <summary>
    ''' Loads the orders for one supplier and warehouse between FromDate and ToDate. It returns
    ''' a Boolean success flag, and IsOrderLoaded is reported separately.
    ''' </summary>
    Function LoadOrders(ByVal Supplier As ISupplier, ByVal WarehouseID As Integer, ByVal FromDate As Date, ByVal ToDate As Date) As Boolean
    ReadOnly Property IsOrderLoaded As Boolean

    Function OrderItems(ByVal Folder As IWorkflowFolder) As IOrderItem()
    Function OrderItem(ByVal ID As Integer) As IOrderItem
    Function Order(ByVal ID As Integer) As IOrder

    ''' <summary>
    ''' Order changes have their own dirty flag and their own save. This interface has no Save
    ''' for the workflow itself; that is IWorkflowList.Save.
    ''' </summary>
    ReadOnly Property IsOrdersDirty As Boolean
    Function SaveOrders() As Boolean

    ReadOnly Property SupplierCount As Integer
    ReadOnly Property SupplierList As ISupplierList

    Sub ResetSuppliers()

    ''' <summary>
    ''' Takes a bare order ID and returns Boolean, so any failure to find the order is reported
    ''' through that result.
    ''' </summary>
    Function CheckOrderState(ByVal OrderID As Integer) As Boolean

End Interface

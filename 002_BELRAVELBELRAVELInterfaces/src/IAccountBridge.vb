''' <summary>
''' Data-access contract for accounts. Load by ids or by username and password returns a DataSet
''' array. Other members fetch franchises, orders in a date range, an invoice String, the last
''' update date and a public shopping list. Two Subs write abandon state and store type.
''' </summary>
Public Interface IAccountBridge
    Function Load(ByVal AccountID As Integer, ByVal ContactID As Integer) As DataSet()
    Function Load(ByVal Username As String, ByVal Password As String) As DataSet()
    Function LoadFranchises() As DataTable
    Function LoadOrders(ByVal Account As IAccount, ByVal FromDT As Date, ByVal ToDT As Date) As IOrderList
    Function GetOrderIvoice(ByVal AccountID As Integer, ByVal OrderID As Integer) As String
    Function GetUpdateDate(ByVal AccountID As Integer) As Date
    Function PublicShoppingList(ByVal AccID As Integer, ByVal LastName As String, ByVal FirstName As String, ByVal Email As String, ByVal CartID As Integer) As DataSet
    Sub SaveAbandonState(ByVal OrderID As Integer, ByVal Abandon As Boolean, ByVal AbandonReason As String)
    Sub SetStoreType(ByVal StoreType As eStoreType, ByVal SupportVehicles As Boolean, ByVal SupportWheels As Boolean)
End Interface

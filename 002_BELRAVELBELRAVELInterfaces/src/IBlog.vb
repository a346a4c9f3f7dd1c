' Declares a blog collection, IBlogList, and its element, IBlog, which carries posting settings
' and a set of items. The list is indexed by name or by integer ID and offers Load, Save and
' IsDirty. IBlog exposes its items only as a read-only DataRowCollection. Callers therefore change
' that set through AddItems, which takes an ArrayList, and RemoveItem, which takes a DataRow,
' rather than through typed item objects.
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
Public Interface IBlogList
    Function Count() As Long
    Function Delete(ByVal Blog As IBlog) As Boolean
    Default ReadOnly Property Item(ByVal Name As String) As IBlog
    Default ReadOnly Property Item(ByVal ID As Integer) As IBlog
    Function Load() As Boolean
    Function GetList() As ArrayList
    Function NewBlog() As IBlog
    ReadOnly Property IsDirty() As Boolean
    Function Save() As Boolean
End Interface

Public Interface IBlog
    Inherits ISingleBase
    Property ID As Integer
    Property Name As String
    Property Type As eBlogType
    Property Purpose As eBlogPurpose
    Property Mailbox As IMailbox
    Property URL As String
    Property Login As String
    Property Password As String
    Property Email As String
    Property WorkFrom As Date
    Property WorkTo As Date
    Property PostDelay As Integer
    Property PostDelayDecrease As Integer
    Property BeforeTitle As String
    Property AfterTitle As String
    Property FullStoreSubmit As Boolean
    Property IncludeApplications As Boolean
    Property VehicleModelID As Integer
    ReadOnly Property Submitted As Integer
    ReadOnly Property Waiting As Integer
    ReadOnly Property LastDelayMinutes As Integer
    ReadOnly Property Items As DataRowCollection
    ReadOnly Property IsItemsLoaded As Boolean
    ReadOnly Property StatusText As String
    Function RemoveItem(ByVal Item As DataRow) As Boolean
    Function AddItems(ByVal Items As ArrayList) As Boolean
    Function Template(ByVal Source As String) As String
End Interface

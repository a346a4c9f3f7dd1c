''' <summary>
''' Collection of IDatafeed objects for one IAccount, covering loading, saving, deletion and
''' creation of feeds. Feeds are looked up either by name or by a host store ID together with a
''' numeric ID. The list also tracks restricted IProductModel entries with add and remove members
''' and a changed flag, and it produces a client report as a DataTable.
''' </summary>
Public Interface IDatafeedList

    Function Count() As Long
    Function Count(ByVal OmitState As eStatus) As Long
    Function Delete(ByVal Feed As IDatafeed) As Boolean
    ReadOnly Property Item(HostStoreID As String, ByVal Id As Long) As IDatafeed
    ReadOnly Property Item(ByVal Name As String) As IDatafeed
    Function Load() As Boolean
    Function LoadAvailable() As Boolean
    ReadOnly Property IsAvailableLoaded As Boolean
    Function GetList() As ArrayList
    Function NewFeed() As IDatafeed
    ReadOnly Property IsDirty() As Boolean
    Function Save() As Boolean
    Function SaveDetails() As Boolean
    Property ParentAccount As IAccount

    'CC-940 - Feb 5, 2014
    ReadOnly Property RestrictedVehicles As IProductModel()
    ReadOnly Property RestrictedVehiclesChanged As Boolean
    Sub AddRestricedVehicle(ByVal Model As IProductModel)
    Sub RemoveRestrictedVehicle(ByVal Model As IProductModel)

    Function GetDatafeedClientReport() As DataTable

End Interface

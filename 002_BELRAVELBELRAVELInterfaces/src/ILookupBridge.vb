''' <summary>
''' Returns untyped DataTables, so callers read columns by name or index and cast each value.
''' </summary>
Public Interface ILookupBridge

    Function Get404Redirects() As System.Data.DataTable
    ''' <summary>
    ''' Unlike the other lookups here, returns the typed ISitemap rather than a DataTable, so
    ''' callers need no column-by-name casting.
    ''' </summary>
    Function GetSitemap() As ISitemap
    Function GetEntryPageIPs(ByVal StoreName As String) As System.Data.DataTable
    Function RecommendedTireSizes(ByVal modelID As Integer, ByVal subModelID As Integer, ByVal yr As Integer, ByVal OptionID As Integer, ByVal OE As Boolean) As Data.DataTable
    Function GetVisitorCampaigns() As System.Data.DataTable
    Function GetVisitorSource() As System.Data.DataTable

    ''' <summary>
    ''' Declared as a Sub, so callers get no result or confirmation back through this interface.
    ''' </summary>
    Sub Save404RedirectUrlHit(ByVal ID As Integer, ByVal URL As String)

    ''' <summary>
    ''' Takes the store type and both support flags in one call and returns nothing.
    ''' </summary>
    Sub SetStoreType(ByVal StoreType As eStoreType, ByVal SupportVehicles As Boolean, ByVal SupportWheels As Boolean)
    Function GetVisitorIPGroups(ByVal ipLimit As Integer, ByVal ipGroupLimit As Integer) As Data.DataTable

    Function GetBackofficeIPs() As Data.DataTable
End Interface

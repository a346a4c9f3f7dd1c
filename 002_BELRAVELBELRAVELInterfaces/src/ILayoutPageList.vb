''' <summary>
''' This is the top of the layout tree: pages hold templates, templates hold sections and sections
''' hold plugins, each linked back through Parent. The list loads all pages or one type, creates a
''' page that may be copied from an existing one, saves, and refreshes its cache.
''' </summary>
Public Interface ILayoutPageList

    Function GetList() As ArrayList
    Default ReadOnly Property Item(ByVal ID As Integer) As ILayoutPage
    Default ReadOnly Property Item(ByVal TabName As String) As ILayoutPage
    ''' <summary>
    ''' The two-argument indexer adds SearchCustomPages, so callers choose whether the lookup by tab
    ''' name also covers custom pages.
    ''' </summary>
    Default ReadOnly Property Item(ByVal TabName As String, ByVal SearchCustomPages As Boolean) As ILayoutPage
    ReadOnly Property Items(ByVal Type As eLayoutPageType) As ILayoutPage()
    ReadOnly Property AvailableTypes() As eLayoutPageType()
    ReadOnly Property AvailableTemplates() As ILayoutTemplate()

    Function Load() As Boolean
    Function Load(ByVal Type As eLayoutPageType) As Boolean
    Function Save() As Boolean

    Function NewPage(ByVal Type As eLayoutPageType, ByVal Name As String, ByVal CopyFromPage As ILayoutPage) As ILayoutPage
    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property IsSplashExists() As Boolean
    ReadOnly Property SplashPage() As ILayoutPage

    Function RefreshCache() As Boolean
End Interface

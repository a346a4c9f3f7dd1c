''' <summary>
''' Declares the top-level project collection. Load takes a FullLoad switch, Save acts on the whole
''' list, Item looks up by ID, GetList and GetListByName give two views, and three DataTable report
''' queries are included.
''' </summary>
Public Interface IProjectList
    Function Load(ByVal FullLoad As Boolean) As Boolean
    Function Save() As Boolean

    Function GetList() As List(Of IProject)
    Function GetListByName() As IProject()

    ReadOnly Property IsDirty() As Boolean

    Function NewProject() As IProject
    Function Item(ByVal ID As Integer) As IProject

    Function GetLockedProjects() As DataTable
    Function GetTicketsProjectNotes(ByVal Days As Integer) As DataTable
    Function GetTicketsProjectBudgets() As DataTable

End Interface

''' <summary>
''' Declares a loadable, savable set of workflows indexed by Long ID or by name, together with its
''' highlight list. It creates and deletes workflows, reports IsDirty, clones itself, and looks up a
''' folder by FolderID through FolderItem.
''' </summary>
Public Interface IWorkflowList
    'Functions
    Function Load(ByVal ID As Integer) As Boolean

    Function Count() As Long
    Default ReadOnly Property Item(ByVal id As Long) As IWorkflow
    Default ReadOnly Property Item(ByVal name As String) As IWorkflow

    Function GetList() As ArrayList

#Region " Properties Singleton"
    ReadOnly Property Highlights() As IWorkflowHighlightList
#End Region

    Function NewWorkflow() As IWorkflow
    ReadOnly Property IsDirty() As Boolean

    Function Delete(ByVal Workflow As IWorkflow) As Boolean
    Function Save() As Boolean

    Function Clone() As IWorkflowList

    ReadOnly Property FolderItem(ByVal FolderID As Integer) As IWorkflowFolder

End Interface

''' <summary>
''' The folders under one workflow. ParentFolder allows a list to belong to a folder as well, so
''' folders can nest.
''' </summary>
Public Interface IWorkflowFolderList
    'Functions

    Function Count() As Long
    ''' <summary>
    ''' There are two default indexers, one by Long id and one by name. An Integer argument
    ''' widens to the Long overload.
    ''' </summary>
    Default ReadOnly Property Item(ByVal id As Long) As IWorkflowFolder
    Default ReadOnly Property Item(ByVal name As String) As IWorkflowFolder

    Function GetList() As ArrayList

    Function NewFolder() As IWorkflowFolder
    Function Delete(ByVal Folder As IWorkflowFolder) As Boolean
    Function AddFolder(ByVal Folder As IWorkflowFolder) As Boolean

#Region " Properties Singleton"
    Property Parent() As IWorkflow
    Property ParentFolder() As IWorkflowFolder

    ''' <summary>
    ''' Read-only. The list exposes this folder directly instead of making callers search for it
    ''' by name.
    ''' </summary>
    ReadOnly Property CompleteFolder As IWorkflowFolder
#End Region

    ''' <summary>
    ''' Determines if the parent or any of the folders is marked as dirty
    ''' </summary>
    ReadOnly Property IsDirty As Boolean

End Interface

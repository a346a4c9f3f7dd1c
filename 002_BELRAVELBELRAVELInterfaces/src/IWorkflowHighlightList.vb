''' <summary>
''' Declares a loadable highlight collection indexed by Long ID or by name, with Count and GetList
''' returning an ArrayList.
''' </summary>
Public Interface IWorkflowHighlightList
    'Functions
    Function Load() As Boolean

    Function Count() As Long
    Default ReadOnly Property Item(ByVal id As Long) As IWorkflowHighlight
    Default ReadOnly Property Item(ByVal name As String) As IWorkflowHighlight

    Function GetList() As ArrayList

End Interface

''' <summary>
''' Declares a loadable list of search engines, indexed by name or by Long ID, where each engine has
''' a read-only Integer ID and Name and a settable Parent that points back to the list.
''' </summary>
Public Interface ISearchEngineList
    Function Count() As Long

    Default ReadOnly Property Item(ByVal name As String) As ISearchEngine
    Default ReadOnly Property Item(ByVal id As Long) As ISearchEngine

    Function Load() As Boolean

    Function GetList() As ArrayList

End Interface
''' <summary>
''' An engine's ID is Integer, while the list indexer takes Long; an Integer argument widens to
''' Long.
''' </summary>
Public Interface ISearchEngine
    Property Parent() As ISearchEngineList
    ReadOnly Property ID() As Integer
    ReadOnly Property Name() As String
End Interface

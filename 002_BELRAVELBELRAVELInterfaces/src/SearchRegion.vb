''' <summary>
''' Declares a loadable list of search regions, indexed by name or by Long ID, where each region has
''' a read-only Integer ID and Name and a settable Parent that points back to the list.
''' </summary>
Public Interface ISearchRegionList
    Function Count() As Long

    Default ReadOnly Property Item(ByVal name As String) As ISearchRegion
    Default ReadOnly Property Item(ByVal id As Long) As ISearchRegion

    Function Load() As Boolean

    Function GetList() As ArrayList

End Interface
''' <summary>
''' A region's ID is Integer, while the list indexer takes Long; an Integer argument widens to Long.
''' </summary>
Public Interface ISearchRegion
    Property Parent() As ISearchRegionList
    ReadOnly Property ID() As Integer
    ReadOnly Property Name() As String
End Interface

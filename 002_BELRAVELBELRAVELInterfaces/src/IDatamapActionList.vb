''' <summary>
''' Actions belonging to one IDatamapRule, reachable by a column ID string or by an integer ID.
''' Count and GetList each have a separate live variant, CountLive and GetListLive, and NewAction
''' creates entries.
''' </summary>
Public Interface IDatamapActionList
    Function Count() As Long
    Function CountLive() As Integer
    Property Parent() As IDatamapRule

    Function Delete(ByVal Action As IDatamapAction) As Boolean
    ReadOnly Property Item(ByVal ColumnID As String) As IDatamapAction
    ReadOnly Property Item(ByVal ID As Integer) As IDatamapAction
    Function GetList() As ArrayList
    Function GetListLive() As ArrayList
    Function NewAction() As IDatamapAction
    ReadOnly Property IsDirty() As Boolean

End Interface

''' <summary>
''' Collection of IDatamapCategory items loaded against an IDatamapColumnList and exposing
''' LoadedColumns. It tracks dirty state and saves. Clone copies the whole list. The Load overload
''' that takes a file name returns a single category rather than a Boolean.
''' </summary>
Public Interface IDatamapCategoryList
    Function Count() As Long
    Function Delete(ByVal Category As IDatamapCategory) As Boolean
    ReadOnly Property Item(ByVal Name As String) As IDatamapCategory
    ReadOnly Property Item(ByVal ID As Integer) As IDatamapCategory
    Function Load(ByVal DataColumns As IDatamapColumnList) As Boolean
    ReadOnly Property LoadedColumns() As IDatamapColumnList
    Function GetList() As ArrayList
    Function GetListLive() As ArrayList
    Function NewCategory() As IDatamapCategory

    ReadOnly Property IsDirty() As Boolean
    Function Save() As Boolean

    Function Clone() As IDatamapCategoryList
    Function Load(ByVal Filename As String) As IDatamapCategory

End Interface

''' <summary>
''' Set of IDatamapColumn definitions loaded for an eProductMainType. Columns are looked up by name,
''' by ID with an optional MustExist flag, or by header through ItemByBELRAVELColumn. They can be
''' listed whole or filtered by one column type or an array of them.
''' </summary>
Public Interface IDatamapColumnList

    Function Count() As Long
    ReadOnly Property Item(ByVal Name As String) As IDatamapColumn
    ReadOnly Property Item(ByVal ID As Integer) As IDatamapColumn
    ReadOnly Property Item(ByVal ID As Integer, ByVal MustExist As Boolean) As IDatamapColumn
    ReadOnly Property ItemByBELRAVELColumn(ByVal Header As String) As IDatamapColumn

    Function Load(ByVal Type As eProductMainType) As Boolean

    Function GetList() As ArrayList
    Function GetList(ByVal Type As eDatamapColumnType) As ArrayList
    Function GetList(ByVal Type() As eDatamapColumnType) As ArrayList

End Interface

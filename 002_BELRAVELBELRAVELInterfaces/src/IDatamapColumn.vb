''' <summary>
''' Data-mapping column with read-only metadata (ID, name, order, type, lookup, data type,
''' conversion, required and custom-data flags, background colour) and settable source name, source
''' value, highlight colour and drop-down index. Its three parent links reach a column list, a
''' result product or a result app. One Clone overload takes a new source value.
''' </summary>
Public Interface IDatamapColumn

    Property Parent As IDatamapColumnList
    Property ParentResultProduct() As IDatamapResultProduct
    Property ParentResultApp() As IDatamapResultApp

    ReadOnly Property ID As Integer
    ReadOnly Property Name As String
    ReadOnly Property DisplayOrder As Integer
    ReadOnly Property Type As eDatamapColumnType
    ReadOnly Property IsRequired As Boolean
    ReadOnly Property Lookup As eDataColumnLookup
    ReadOnly Property IsCustomDataAllowed As Boolean
    ReadOnly Property DataType As eDataType
    ReadOnly Property Conversion As eDatamapConversion

    ReadOnly Property BackgroundColor As Drawing.Color

    Property SourceColumnName As String
    Property SourceColumnValue As String
    ReadOnly Property SourceColumnValueID As String
    Property HighlightColor As Drawing.Color
    Property DropDownSelectedIndex As Integer

    Function Clone() As IDatamapColumn
    Function Clone(ByVal SourceValue As String) As IDatamapColumn

End Interface

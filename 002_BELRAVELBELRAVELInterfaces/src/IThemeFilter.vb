''' <summary>
''' Named, ordered filter entry that sorts through IComparable and belongs to an IThemeFilterList.
''' </summary>
Public Interface IThemeFilter
       Inherits ISingleBase
       Inherits IComparable

	Property ID() As Integer
	Property Name() As String
	Property DisplayOrder() As Integer
	Property Parent() As IThemeFilterList
End Interface

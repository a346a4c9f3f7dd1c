''' <summary>
''' Filters attached to one CSS entry. Parent is the IThemeCSS whose Filters property returns this
''' list, and items are found by name or id.
''' </summary>
Public Interface IThemeFilterList
	Function Count() As Long
	Default ReadOnly Property Item(ByVal Name As String) As IThemeFilter
	Default ReadOnly Property Item(ByVal id As Long) As IThemeFilter
	Function GetList() As ArrayList
	ReadOnly Property IsDirty() As Boolean
	Function NewFilter() As IThemeFilter
	Function Delete(ByVal Filter As IThemeFilter) As Boolean

	Property Parent() As IThemeCSS
End Interface

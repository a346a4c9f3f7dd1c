''' <summary>
''' Holds the CSS entries of one IThemeClass, looked up by name or id, created through NewCSS and
''' removed through Delete.
''' </summary>
Public Interface IThemeCSSList
	Function Count() As Long
	Default ReadOnly Property Item(ByVal Name As String) As IThemeCSS
	Default ReadOnly Property Item(ByVal id As Long) As IThemeCSS
	Function GetList() As ArrayList
	ReadOnly Property IsDirty() As Boolean
	Function NewCSS() As IThemeCSS
	Function Delete(ByVal CSS As IThemeCSS) As Boolean

	Property Parent() As IThemeClass
End Interface

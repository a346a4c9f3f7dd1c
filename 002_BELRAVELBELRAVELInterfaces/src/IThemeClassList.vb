''' <summary>
''' Parent is an ITheme whose Classes returns this list type, so the two reference each other. A
''' routine walking both ways must not follow Parent back down.
''' </summary>
Public Interface IThemeClassList
	Function Count() As Long
	'--- Help compare change for the theme categories like "CSS update"
	Function CountAll() As Long
	Default ReadOnly Property Item(ByVal Name As String) As IThemeClass
	Default ReadOnly Property Item(ByVal id As Long) As IThemeClass
	Function GetList() As ArrayList
	ReadOnly Property IsDirty() As Boolean
	Function NewClass() As IThemeClass
	Function Delete(ByVal ThemeClass As IThemeClass) As Boolean

	'--- Parent Theme
	Property Parent() As ITheme
End Interface

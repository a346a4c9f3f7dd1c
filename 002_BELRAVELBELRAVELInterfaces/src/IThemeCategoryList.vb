''' <summary>
''' Collection of theme categories, looked up by name or id, grown by NewCategory and shrunk by
''' Delete. Its Load takes no arguments and returns a Boolean.
''' </summary>
Public Interface IThemeCategoryList
	Function Count() As Long
	Default ReadOnly Property Item(ByVal Name As String) As IThemeCategory
	Default ReadOnly Property Item(ByVal id As Long) As IThemeCategory
	Function GetList() As ArrayList
	ReadOnly Property IsDirty() As Boolean
	Function NewCategory() As IThemeCategory
	Function Delete(ByVal Cat As IThemeCategory) As Boolean

       '--- Load Theme Strucutre
       Function Load() As Boolean
       '--- Load Theme Strucutre
End Interface

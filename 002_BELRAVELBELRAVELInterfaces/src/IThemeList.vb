''' <summary>
''' Top of the theme tree: it loads themes, creates them blank or from a source theme, deletes and
''' saves them, and exposes the default, active and system themes and the available master
''' templates.
''' </summary>
Public Interface IThemeList
	Function Count() As Long
	Default ReadOnly Property Item(ByVal Name As String) As ITheme
	Default ReadOnly Property Item(ByVal id As Long) As ITheme
	Function GetList() As ArrayList
	''' <summary>
	''' GetListLive sits beside GetList, and both return an untyped ArrayList, so items must be cast
	''' to ITheme.
	''' </summary>
	Function GetListLive() As ArrayList
	ReadOnly Property IsDirty() As Boolean

	'--- Objects
	Function NewTheme() As ITheme
	Function NewTheme(ByVal SourceTheme As ITheme) As ITheme
	Function Delete(ByVal Theme As ITheme) As Boolean

	'--- Cache'
	Function Load() As Boolean
       Function Load(ByVal ThemeID As Integer, ByVal ActiveOnly As Boolean) As Boolean
       Function Load(ByVal ThemeID As Integer) As Boolean

	Function Save() As Boolean
	'--- END Objects: Save needed

	'--- Caching
	ReadOnly Property DefaultTheme() As ITheme
	ReadOnly Property ActiveTheme() As ITheme

	ReadOnly Property SystemTheme() As ITheme
	'--- Caching

	ReadOnly Property MasterTemplates() As IThemeTempate()
End Interface

''' <summary>
''' View of a theme's extra images by name or id. Unlike the CSS, filter and category lists, it has
''' no New or Delete member.
''' </summary>
Public Interface IThemeImageList
	Function Count() As Long
	Default ReadOnly Property Item(ByVal Name As String) As IThemeImage
	Default ReadOnly Property Item(ByVal id As Long) As IThemeImage
	Function GetList() As ArrayList
	ReadOnly Property IsDirty() As Boolean
	Property Parent As ITheme

End Interface

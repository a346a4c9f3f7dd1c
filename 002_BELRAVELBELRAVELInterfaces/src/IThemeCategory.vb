''' <summary>
''' Named, ordered theme category that owns a subcategory list and links back to its own list.
''' </summary>
Public Interface IThemeCategory
	Inherits ISingleBase

	Property ID() As Integer
	Property Name() As String
	Property DisplayOrder() As Integer
	Property Parent() As IThemeCategoryList
	Property ChildCategories() As IThemeSubCategoryList
End Interface

''' <summary>
''' Named, ordered subcategory that links back to the list holding it.
''' </summary>
Public Interface IThemeSubCategory
	Inherits ISingleBase

	Property ID() As Integer
	Property Name() As String
	Property DisplayOrder() As Integer
	Property Parent As IThemeSubCategoryList
End Interface

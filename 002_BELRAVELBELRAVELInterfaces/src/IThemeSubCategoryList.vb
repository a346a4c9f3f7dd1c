''' <summary>
''' Subcategories of one category, as returned by IThemeCategory.ChildCategories, with name or id
''' lookup, creation and deletion.
''' </summary>
Public Interface IThemeSubCategoryList
	Function Count() As Long
	Default ReadOnly Property Item(ByVal Name As String) As IThemeSubCategory
	Default ReadOnly Property Item(ByVal id As Long) As IThemeSubCategory
	Function GetList() As ArrayList
	ReadOnly Property IsDirty() As Boolean
	Function NewSubCategory() As IThemeSubCategory
	Function Delete(ByVal SubCat As IThemeSubCategory) As Boolean
End Interface

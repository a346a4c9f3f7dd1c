Public Interface IThemeClass
       Inherits ISingleBaseValidator
       Inherits IComparable

	'--- Main Class Information
	Property Parent() As IThemeClassList
	Property ID() As Integer
	Property Category() As IThemeCategory
	Property SubCategory() As IThemeSubCategory
	Property Name() As String
	Property CSSname() As String
	''' <summary>
	''' RelatedTo points to another IThemeClass, and nothing here prevents a chain that loops
	''' back. Code following it needs a stop condition.
	''' </summary>
	Property RelatedTo() As IThemeClass
	Property CSS() As IThemeCSSList
	Property DisplayOrder() As Integer
	'--- Help compare change for the theme categories like "CSS update"
	Property HostClassID As Integer
End Interface

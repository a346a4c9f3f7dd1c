''' <summary>
''' IComparable here is the non-generic form, so CompareTo receives Object. ArrayList.Sort()
''' with no comparer relies on it.
''' </summary>
Public Interface IThemeCSS
       Inherits ISingleBaseValidator
       Inherits IComparable

	Property ID() As Integer
	Property Parent() As IThemeCSSList
	Property Name() As String
	Property CSSName() As String

	'--- Save & Load & Backup Web.Config
	Property CSSValue() As String
	Property CSSValueWrap() As String
	'--- Save & Load & Backup Web.Config

	Property Type() As eThemeCSSType
	Property UpdateDate() As Date

	'--- Image Only var
	Property ImageWidth() As Integer
	Property ImageHeight() As Integer
	Property StrictWidth() As Boolean
	Property StrictHeight() As Boolean
	'--- Image Only var

	Property ChildOf() As IThemeCSS
	Property Filters() As IThemeFilterList
	Property HostCSSID() As Integer

	'--- Color Only Var
	Property Color() As System.Drawing.Color
	'--- Color Only Var

	'--- Image Only Var
	Property LocalImage() As System.Drawing.Image
	'--- Image Only Var

	'--- Border Only Var
	Property BorderStyle() As String
	Property BorderWidth() As String
	Property BorderColor() As String
	''' <summary>
	''' BorderColor is a String, while BorderColorResolved is a read-only Color. Only the latter
	''' can be used where a System.Drawing.Color is required.
	''' </summary>
	ReadOnly Property BorderColorResolved() As System.Drawing.Color
	'--- Border Only Var

	ReadOnly Property Children() As IThemeCSS()

	ReadOnly Property CSSPreviousValue() As String
	ReadOnly Property CSSDefaultValue() As String

	ReadOnly Property ServerImage() As System.Drawing.Image
End Interface

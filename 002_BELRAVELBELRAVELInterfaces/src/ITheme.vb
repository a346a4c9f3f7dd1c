''' <summary>
''' Describes one site theme as a node in a tree: an IThemeList parent sits above it, and below it
''' are class, image and plugin lists. The class list's own Parent points back to the theme, so the
''' links run both ways. The theme reaches its CSS entries through the class level and offers
''' lookups over them by id, by a class and CSS name pair, or by filter text. It also loads and
''' saves either from a file name or from another theme, and holds layout template ids, banner link
''' arrays, user CSS, colours and sync collections.
''' </summary>
Public Interface ITheme
       Inherits ISingleBaseValidator
	''' <summary>
	''' Back-reference to the owning list, whose Item and NewTheme members return this type.
	''' </summary>
	Property Parent() As IThemeList
	Property ID() As Integer
	Property Name() As String
	Property DefaultTheme() As Boolean
	Property LockedBy() As Integer
	Property Active() As Boolean
	Property ActiveFrom() As Date
	Property ActiveTo() As Date
	''' <summary>
	''' Entry to the class level of the tree; IThemeClassList.Parent is typed as ITheme, so a class
	''' list leads back here.
	''' </summary>
	Property Classes() As IThemeClassList
	Property AdditionalImages() As IThemeImageList
	Property Plugins() As IWebsitePluginList
	Property DropdownStyle() As eThemeDropDownStyle
	Property ImageBackgroundColor() As System.Drawing.Color
	Property ImageBorderColor() As System.Drawing.Color
	Property DropdownHighlightColor() As System.Drawing.Color
	Property UpdateDate() As Date

	''' <summary>
	''' Returns a new ITheme; the Load overload that takes a source theme fills the current object
	''' instead.
	''' </summary>
	Function Clone() As ITheme

	'KEEP THESE!
	' --- Used By Smart Theme Update
	Default ReadOnly Property CSSList(ByVal IncludeChildren As Boolean) As IThemeCSS()
	''' <summary>
	''' Overloads of the Default CSSList member, so each can be called with indexer syntax on a
	''' theme object. The two-argument form narrows by a search string, and the five-argument form
	''' by category, subcategory, class name, CSS tag and value.
	''' </summary>
	Default ReadOnly Property CSSList(ByVal IncludeChildren As Boolean, ByVal SearchTerm As String) As IThemeCSS()
	Default ReadOnly Property CSSList(ByVal Category As String, ByVal SubCategory As String, ByVal ClassName As String, ByVal CSSTag As String, ByVal CSSValue As String) As IThemeCSS()
	''' <summary>
	''' Single-entry lookups beside the array-returning CSSList: one by numeric id, one by class
	''' name and CSS name together.
	''' </summary>
	ReadOnly Property CSSItem(ByVal ID As Integer) As IThemeCSS
	ReadOnly Property CSSItem(ByVal ClassName As String, ByVal CSSName As String) As IThemeCSS
	' --- Used By Smart Theme Update


       '* Used to help distinguishing system and user-created Themes
	ReadOnly Property IsSystem() As Boolean

	'--- Server Path Properties
	ReadOnly Property ServerThemePath() As String
	''' <summary>
	''' Both path properties are read-only, so SetServerThemePath is the interface's only way to
	''' change the path.
	''' </summary>
	ReadOnly Property ServerThemeCSS() As String
	Sub SetServerThemePath(ByVal Path As String)
	'--- Server Path Properties

	'--- CSS
	Sub GenerateThemeCSS()
	'--- CSS

	'--- Save & Load
	Function Save(ByVal Filename As String) As Boolean
	''' <summary>
	''' One Load overload reads from a file name, matching Save; the other takes another ITheme as
	''' its source.
	''' </summary>
	Function Load(ByVal Filename As String) As Boolean
	Function Load(ByVal SourceTheme As BELRAVEL.BELRAVELInterfaces.ITheme) As Boolean
	'--- Save & Load

	'--- Area Links
	Property HeaderLinks() As IAreaButton()
	''' <summary>
	''' Each banner slot has its own IAreaButton array: twelve home slider slots and eight header
	''' slider slots, besides the header and home banner arrays.
	''' </summary>
	Property HomeBannerLinks() As IAreaButton()
	Property HomeSliderBanner1Links() As IAreaButton()
	Property HomeSliderBanner2Links() As IAreaButton()
	Property HomeSliderBanner3Links() As IAreaButton()
	Property HomeSliderBanner4Links() As IAreaButton()
	Property HomeSliderBanner5Links() As IAreaButton()
	Property HomeSliderBanner6Links() As IAreaButton()
	Property HomeSliderBanner7Links() As IAreaButton()
	Property HomeSliderBanner8Links() As IAreaButton()
	Property HomeSliderBanner9Links() As IAreaButton()
	Property HomeSliderBanner10Links() As IAreaButton()
	Property HomeSliderBanner11Links() As IAreaButton()
	Property HomeSliderBanner12Links() As IAreaButton()
	Property HeaderSliderBanner1Links() As IAreaButton()
	Property HeaderSliderBanner2Links() As IAreaButton()
	Property HeaderSliderBanner3Links() As IAreaButton()
	Property HeaderSliderBanner4Links() As IAreaButton()
	Property HeaderSliderBanner5Links() As IAreaButton()
	Property HeaderSliderBanner6Links() As IAreaButton()
	Property HeaderSliderBanner7Links() As IAreaButton()
	Property HeaderSliderBanner8Links() As IAreaButton()
	'--- Area Links

	'--- Master Template Layout
	Property MasterTemplateHeaderID() As Integer
	Property MasterTemplateFooterID() As Integer
	Property MasterTemplateSideID() As Integer
	Property MasterTemplateBodyID() As Integer
	Property MasterTemplateGeneralID() As Integer
	'--- Master Template Layout

	'--- User CSS
	Property UserCSS() As String
	Property UserCSSMobile() As String
	'--- User CSS

	'--- Sync
	Property RenderThemes() As Boolean
	''' <summary>
	''' MasterTemplateSyncNeeded can be set, while the collections below are read-only references
	''' whose contents can still be changed through the returned HashSet and Dictionary.
	''' </summary>
	Property MasterTemplateSyncNeeded() As Boolean
	''' <summary>
	''' A HashSet holds each entry at most once; desktop and mobile entries are kept in separate
	''' sets.
	''' </summary>
	ReadOnly Property TemplateDesktopCSS() As HashSet(Of String)
	ReadOnly Property TemplateMobileCSS() As HashSet(Of String)
	ReadOnly Property TemplateDesktopJS() As HashSet(Of String)
	ReadOnly Property TemplateMobileJS() As HashSet(Of String)
	''' <summary>
	''' String keys map to one HTML string each, so adding an existing key through the indexer
	''' replaces its value.
	''' </summary>
	ReadOnly Property TemplateHTML() As Dictionary(Of String, String)
	'--- Sync

	'--- Affiliate Properties
	Property AffiliateHeaderColor() As System.Drawing.Color
	Property AffiliateBackgroundColor() As System.Drawing.Color
	'--- Affiliate Properties

	'--- Header and Home Banner Rotate Options
	Property RotateHeaderBanner() As Integer
	''' <summary>
	''' Typed as Integer rather than Boolean, so each rotate option can store more than on or off.
	''' </summary>
	Property RotateHomeBanner() As Integer
	'--- Header and Home Banner Rotate Options

	Property UseWideSlider() As Boolean

	'--- Product Images Size
	Property ProductImageSize() As Integer
	'--- Product Images Size
End Interface

' Describes one node of the product category tree: its own fields, its children, its parent and
' the products filed under it. A category points up through Parent and ParentList and down through
' ChildCategories and AddChildCategory, so code can walk the tree both ways. Read-only members
' such as MainCategory, Level and FullPath describe where the node sits. Because it inherits
' IComparable, an ArrayList of categories can be ordered with ArrayList.Sort without a comparer.
' System.Drawing is imported for the Bitmap and Color types of the image members.
Imports System.Drawing

Public Interface IProductCategory
    Inherits ISingleBase, IComparable

    Property ID() As Integer
    Property Name() As String
    ReadOnly Property UrlName() As String
    Property Extras() As String
    Property ExtrasTop() As String
    Property Hidden() As Boolean
    Property ForceCarAppSearch() As eProductSearchRule
    Property ForceBrandSearch() As eProductSearchRule
    Property ShowOnSideMenu() As Boolean
    Property FullName() As String
    Property LocalFilename() As String
    Property TaxCatID() As Integer
    Property CrawlerURL() As String
    Property IsFeatured() As Boolean
    Property Productview() As Integer

    ''' <summary>
    ''' ChildCategories has five overloads. The argument-free form is read-write and returns an
    ''' ArrayList, and the Boolean forms take SideMenu and optionally LiveProductsOnly. The Integer
    ''' and String forms return a single category. Index is an Integer position, whereas ChildItem
    ''' below takes a Long ID.
    ''' </summary>
    Property ChildCategories() As System.Collections.ArrayList
    ReadOnly Property ChildCategories(ByVal SideMenu As Boolean, ByVal LiveProductsOnly As Boolean) As System.Collections.ArrayList
    ReadOnly Property ChildCategories(ByVal SideMenu As Boolean) As System.Collections.ArrayList
    ReadOnly Property ChildCategories(ByVal Index As Integer) As IProductCategory
    ReadOnly Property ChildCategories(ByVal Name As String) As IProductCategory
    Sub AddChildCategory(ByVal Child As IProductCategory)

    Property Parent() As IProductCategory
    Property ParentList() As IProductCategoryList

    ''' <summary>
    ''' Both Products forms return an IProductList rather than an ArrayList, so the result carries
    ''' its own Count, Save and dirty members.
    ''' </summary>
    ReadOnly Property Products(ByVal ApprovedOnly As Boolean) As IProductList
    ReadOnly Property Products() As IProductList
    ''' <summary>
    ''' These counters are plain read-write Integers, so nothing in this contract ties them to
    ''' Products.Count().
    ''' </summary>
    Property ProductCount() As Integer
    Property ProductCountOnlineAll() As Integer
    Property ProductCountOnline() As Integer
    Property ProductCountOnlineRelated() As Integer
    Property ProductUpdateDate() As Date

    Property GoogleShoppingCategory() As String

    ''' <summary>
    ''' From here to TheFindCategory, each property is a free-text String naming a category for one
    ''' outside listing target; the type puts no limit on the text.
    ''' </summary>
    Property AmazonCategory() As String
    Property AmazonCategoryID() As String
    Property EbayCategory() As String
    Property EbayStoreCategory() As String
    Property BingCategory() As String
    Property AmazonAdsCategory() As String
    Property AmazonItemType() As String
    Property DropshipDesignCategory() As String
    Property OodleCategory() As String
    Property ShopzillaCategory() As String
    Property PriceGrabberCategory() As String
    Property DobaCategory() As String
    Property BecomeCategory() As String
    Property ShoppingCategory() As String
    Property NextagCategory() As String
    Property SearsCategory() As String
    Property NeweggCategory() As String
    Property PricefallsCategory() As String
    Property ProntoCategory() As String
    Property SmarterCategory() As String
    Property TheFindCategory() As String
    Property METATitle() As String
    Property METADescription() As String
    Property METAKeywords() As String
    Property ShortDescription() As String
    ''' <summary>
    ''' Image is the full read-write Bitmap. The ImageThumbnail overloads below take a pixel Size
    ''' plus optional background and border Colors.
    ''' </summary>
    Property Image() As Bitmap
    Property DefaultSort() As eProductSort
    Property DisplayOrder() As Integer


    ReadOnly Property Level() As eProductCategoryLevel
    ReadOnly Property DisplayText() As String
    ReadOnly Property IsProductDirty() As Boolean
    ReadOnly Property IsImageDirty() As Boolean
    ''' <summary>
    ''' ChildItem takes a Long ID or a name, each with a SkipDeleted flag, and returns one category.
    ''' FindItem below returns an array and takes a DeepCrawl flag instead.
    ''' </summary>
    ReadOnly Property ChildItem(ByVal ChildID As Long, ByVal SkipDeleted As Boolean) As IProductCategory
    ReadOnly Property ChildItem(ByVal ChildName As String, ByVal SkipDeleted As Boolean) As IProductCategory
    ReadOnly Property ImageThumbnail(ByVal Size As Integer, ByVal BackgroundColor As Color, ByVal BorderColor As Color) As Bitmap
    ReadOnly Property ImageThumbnail(ByVal Size As Integer, ByVal BackgroundColor As Color) As Bitmap
    ReadOnly Property ImageThumbnail(ByVal Size As Integer) As Bitmap
    ReadOnly Property FindItem(ByVal Id As Long, ByVal DeepCrawl As Boolean) As IProductCategory()
    ReadOnly Property FindItem(ByVal Name As String, ByVal DeepCrawl As Boolean) As IProductCategory()
    ReadOnly Property MainCategory() As IProductCategory
    ReadOnly Property IsProductsLoaded() As Boolean
    ReadOnly Property FullPath() As String
    ''' <summary>
    ''' The result is an array, not an IProductImageList, so list members such as Delete and IsDirty
    ''' are not available on it.
    ''' </summary>
    Function GetProductImages() As IProductImage()
    Property RakutenCatID() As String
End Interface

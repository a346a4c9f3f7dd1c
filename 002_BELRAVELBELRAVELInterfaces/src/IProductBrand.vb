' Declares a product brand and the list that holds brands for one website. A brand carries text
' details, a Bitmap logo with a thumbnail view and dirty flag, MAP settings, supplier mappings and
' a lookup of its products. The list loads by website, from an XML source or by name with a notes
' filter, imports from a file and saves with or without a filename. System.Drawing supplies Bitmap
' and Color.
Imports System.Drawing

Public Interface IProductBrand
    Inherits BELRAVEL.BELRAVELInterfaces.ISingleBaseValidator, IComparable

    Property ID() As Integer
    Property Brand() As String
    Property Description() As String
    Property Website() As String
    Property SupportsPhone() As String
    Property Parent() As IProductBrandList
    Property ProductCount() As Integer
	Property ProductCountOnline() As Integer
    Property ProductUpdateDate() As Date

    Property Image() As Bitmap
    ''' <summary>
    ''' A read-only property keyed by an Integer Size and a background Color, so each pair of
    ''' arguments reads its own Bitmap.
    ''' </summary>
    ReadOnly Property ImageThumbnail(ByVal Size As Integer, ByVal BackgroundColor As System.Drawing.Color) As Bitmap
    ReadOnly Property IsImageDirty() As Boolean
    Function Clone() As IProductBrand

    Property MappedSuppliers() As ISupplierBrandList
    Function MappedProducts() As IProductList
    ''' <summary>
    ''' Has the same name as the parameterless MappedProducts but adds a ForceRefresh flag.
    ''' </summary>
    Function MappedProducts(ByVal ForceRefresh As Boolean) As IProductList

    Property MAP() As eCostRelation
    Property MAPAmount() As Double
    ''' <summary>
    ''' MAPText has no setter, while MAP and MAPAmount are settable.
    ''' </summary>
    ReadOnly Property MAPText() As String

    Property Address() As IAddress 'Address
    Property Notes() As String
    Property IsFeatured() As Boolean 'IsFeatured

    Property CrawlerURL() As String
    Property METATitle() As String
    Property METADescription() As String
    Property METAKeywords() As String

    ReadOnly Property URLName() As String

End Interface

Public Interface IProductBrandList

    Function Count() As Long
    Function Delete(ByVal Brand As IProductBrand) As Boolean
    ReadOnly Property Item(ByVal Name As String) As IProductBrand
    ReadOnly Property Item(ByVal Id As Long) As IProductBrand

    Function Load(ByVal Website As IWebsite) As Boolean
    Function Load(ByVal Website As IWebsite, ByVal XmlSource As String) As Boolean
    Function Load(ByVal Website As IWebsite, ByVal Name As String, ByVal WithNotesOnly As Boolean) As Boolean
    Function Import(ByVal Filename As String) As Boolean

    Function LoadFeatured() As Boolean

    Function Save() As Boolean
    Function Save(ByVal Filename As String) As Boolean

    Function GetList() As ArrayList
    Function GetList(ByVal OmitStatus As eStatus, ByVal FeaturedOnly As Boolean) As ArrayList
    Function NewBrand() As IProductBrand
    ReadOnly Property Website() As IWebsite

    ReadOnly Property LastUpdateDate() As Date

End Interface

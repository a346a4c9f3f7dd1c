''' <summary>
''' Holds a category tree and is the entry point for loading, saving, importing and exporting it.
''' The tree is filled either from a website, optionally with a supplier lookup and an extra
''' category, or from an XML string. It is written back with Save, or to a named file. Single
''' categories are reached by name or ID through Item, and through FindItem, which can also take a
''' target eProductCategoryLevel.
''' </summary>
Public Interface IProductCategoryList
    Function Count() As Long
    Function Delete(ByVal Category As IProductCategory) As Boolean
    Default ReadOnly Property Item(ByVal Name As String) As IProductCategory
    Default ReadOnly Property Item(ByVal Id As Long) As IProductCategory
    ReadOnly Property FindItem(ByVal Id As Long) As IProductCategory
    ReadOnly Property FindItem(ByVal Name As String) As IProductCategory
    ReadOnly Property FindItem(ByVal Id As Long, ByVal TargetLevel As eProductCategoryLevel) As IProductCategory
    ReadOnly Property FindItem(ByVal Name As String, ByVal TargetLevel As eProductCategoryLevel) As IProductCategory
    Sub AddChildCategory(ByVal Child As IProductCategory)

    ''' <summary>
    ''' The Load overloads add one argument at a time, and Load(String) is the XML source form.
    ''' Website and SupplierLookup below are read-only, and in this contract only these Load
    ''' overloads accept values of those types.
    ''' </summary>
    Function Load(ByVal Website As IWebsite, ByVal SupplierLookup As ISupplierList, ByVal AdditionalCategory As IProductCategory) As Boolean
    Function Load(ByVal Website As IWebsite, ByVal SupplierLookup As ISupplierList) As Boolean
    Function Load(ByVal Website As IWebsite) As Boolean
    Function Load() As Boolean
    Function Load(ByVal XmlSource As String) As Boolean
    Function Import(ByVal Filename As String) As String()
    Function Export(ByVal Filename As String) As Boolean
    Function Save() As Boolean
    Function Save(ByVal Filename As String) As Boolean
    Function GetList() As System.Collections.ArrayList
    Function GetList(ByVal SideMenu As Boolean) As System.Collections.ArrayList
    Function NewCategory(ByVal ParentCategory As IProductCategory) As IProductCategory
    ReadOnly Property Website() As IWebsite
    ReadOnly Property SupplierLookup() As ISupplierList

    Function GetLookupCategories() As IProductLookupCategoryFolder()
    Function Clone() As IProductCategoryList
    ReadOnly Property IsDirty() As Boolean
    Sub Sort(ByVal PriorityCat As IProductCategory)
    ReadOnly Property LastUpdateDate() As Date
    Sub ReindexImages()
End Interface

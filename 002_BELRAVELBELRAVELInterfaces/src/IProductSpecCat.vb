' Imports generic collections and defines named specification categories and their list. A
' category owns an IProductSpecList and renders it as HTML or plain text. The category list can
' hang off a product, a car application, an option choice, a wheel or a tire, which is why it has
' five parent properties and its ResetLocalStatus takes all five.
Imports System.Collections.Generic

Public Interface IProductSpecCat
    Inherits ISingleBase, System.IComparable

    'Field Declarations
    Property ID() As Integer
    Property Name() As String
    Property DisplayOrder() As Integer
    Property Parent() As IProductSpecCatList


    ReadOnly Property List() As IProductSpecList
    ''' <summary>
    ''' The default indexed property: its flag controls whether manufacturer part numbers are
    ''' included in the HTML.
    ''' </summary>
    Default ReadOnly Property HTML(ByVal IncludeManufacturerPartNo As Boolean) As String
    ReadOnly Property PlainText() As String


    'Tracks local changes
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductSpecCatList) As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean

    Function Clone() As IProductSpecCat

End Interface

Public Interface IProductSpecCatList

    Function Count() As Long
    Function Delete(ByVal Cat As IProductSpecCat) As Boolean
    Default ReadOnly Property Item(ByVal Name As String) As IProductSpecCat
    Default ReadOnly Property Item(ByVal Id As Long) As IProductSpecCat


    Function List() As IProductSpecCat()
    Function SpecList() As IProductSpec()
    Function ProductSpec(ByVal Name As String) As IProductSpec
    Sub AddItem(ByVal Cat As IProductSpecCat)
    ''' <summary>
    ''' AddItem by name returns the created category, while the Sub overload adds an existing one.
    ''' </summary>
    Function AddItem(ByVal Name As String) As IProductSpecCat
    Sub RemoveItem(ByVal Cat As IProductSpecCat)

    ''' <summary>
    ''' Builds categories from a raw string and reports success as a Boolean.
    ''' </summary>
    Function Load(ByVal RawString As String) As Boolean

    Function NewCategory() As IProductSpecCat
    Property Parent() As IProduct
    Property ParentCar() As IProductCarApp
    Property ParentChoice() As IProductOptionChoice
    Property ParentWheel() As IProductWheel
    Property ParentTire() As IProductTire

    ReadOnly Property IsDirty() As Boolean

    'Tracks local changes
    ReadOnly Property IsDirtyLocal() As Boolean

    'Sets local unchanged flags
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProduct, ByVal ParentCar As IProductCarApp, ByVal ParentChoice As IProductOptionChoice, ByVal ParentWheel As IProductWheel, ByVal ParentTire As IProductTire) As Boolean

    Sub MoveDown(ByVal Item As IProductSpecCat)
    Sub MoveUp(ByVal Item As IProductSpecCat)

    Function Clone() As IProductSpecCatList
    Function Duplicate() As IProductSpecCatList

    ReadOnly Property HTML(ByVal IncludeCSS As Boolean) As String
    ''' <summary>
    ''' The full HTML overload lets callers include CSS, MSRP, Jobber, part number, manufacturer
    ''' part number, dimensions and brand. The table start, end and placeholder pieces are exposed
    ''' separately.
    ''' </summary>
    ReadOnly Property HTML(ByVal IncludeCSS As Boolean, ByVal IncludeMSRP As Boolean, ByVal IncludeJobber As Boolean, ByVal IncludePartNo As Boolean, ByVal IncludeManufacturerPartNo As Boolean, ByVal IncludeDimentions As Boolean, ByVal IncludeBrand As Boolean) As String
    ReadOnly Property HTMLTableStart() As String
    ReadOnly Property HTMLTableEnd() As String
    ReadOnly Property HTMLTablePlaceholder(ByVal IncludeBrand As Boolean) As String
    ReadOnly Property PlainText() As String


    Property Name() As String

End Interface

''' <summary>
''' Collection of dependancy entries that can hang off a product, a car application, an option
''' choice, a tire or a wheel, each reached through its own Parent property. Entries are looked up
''' by name, by ID or by Opt value. They are created with NewDependancy and removed with Delete. The
''' list-level MSRP, price and size properties mirror the per-entry ones.
''' </summary>
Public Interface IProductDependancyList
    Function Count() As Long
    Function Delete(ByVal Dependancy As IProductDependancy) As Boolean
    Default ReadOnly Property Item(ByVal Name As String) As IProductDependancy
    Default ReadOnly Property Item(ByVal Id As Long) As IProductDependancy
    ReadOnly Property ItemByOpt(ByVal Opt As String) As IProductDependancy
    Function GetList() As System.Collections.ArrayList
    Function NewDependancy() As IProductDependancy
    ReadOnly Property IsDirty() As Boolean
    ReadOnly Property IsDirtyLocal() As Boolean
    ''' <summary>
    ''' Unlike the entry-level reset methods, these take only the new state and no parent argument.
    ''' </summary>
    Function ResetLocalStatus(ByVal NewState As eStatus) As Boolean
    Function ResetStatus(ByVal NewState As eStatus) As Boolean
    'Property to reference the load product
    Property Parent() As IProduct
    'Property to reference the loaded CarApp
    Property ParentCarApp() As IProductCarApp
    'Property to reference the loaded OptionChoice
    Property ParentOptionChoice() As IProductOptionChoice
    'Property to reference the loaded Tire
    Property ParentTire() As IProductTire
    'Property to reference the loaded Wheel
    Property ParentWheel() As IProductWheel

    ''' <summary>
    ''' IsFullyLoaded and LoadChildren form a check-then-load pair.
    ''' </summary>
    ReadOnly Property IsFullyLoaded() As Boolean
    Function LoadChildren() As Boolean

    ReadOnly Property MSRP() As Double
    ReadOnly Property Jobber() As Double
    ReadOnly Property Cost() As Double
    ReadOnly Property Price() As Double

    ReadOnly Property Weight() As Double
    ReadOnly Property WeightBox() As Double
    ReadOnly Property Length() As Double
    ReadOnly Property LengthBox() As Double
    ReadOnly Property Height() As Double
    ReadOnly Property HeightBox() As Double
    ReadOnly Property Width() As Double
    ReadOnly Property WidthBox() As Double

    Function Clone() As IProductDependancyList

End Interface

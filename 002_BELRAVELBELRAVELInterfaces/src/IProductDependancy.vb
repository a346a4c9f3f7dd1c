''' <summary>
''' Describes one dependancy entry inside an IProductDependancyList. It names a child product by ID,
''' crawler URL or direct reference, together with a quantity and a discount. Its money and size
''' figures have no setters here. The settable inputs are ChildProd, Qty, Discount and DiscountType.
''' </summary>
Public Interface IProductDependancy
    Inherits ISingleBase

    Property Parent() As IProductDependancyList
    Property ID() As Integer
    Property Name() As String
    Property Category() As String
    Property Opt() As String
    Property Qty() As Integer
    Property IsCarApp() As Boolean
    Property OptDescription() As String
    ReadOnly Property IsDirtyLocal() As Boolean
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductDependancyList) As Boolean
    Function ResetStatus(ByVal NewState As eStatus, ByVal Parent As IProductDependancyList) As Boolean

    Property ChildProdID() As Integer
    Property ChildProdCrawlerURL() As String
    Property Discount() As Double
    ''' <summary>
    ''' DiscountType uses eCostRelation, the same kind IProductCostRelation pairs with amounts, and
    ''' Discount is the amount that goes with it.
    ''' </summary>
    Property DiscountType() As eCostRelation
    Property ChildProd() As IProduct

    ReadOnly Property MSRP() As Double
    ReadOnly Property Jobber() As Double
    ReadOnly Property Cost() As Double
    ReadOnly Property Price() As Double

    Property ImageFile() As String

    ReadOnly Property Weight() As Double
    ReadOnly Property WeightBox() As Double
    ReadOnly Property Width() As Double
    ReadOnly Property WidthBox() As Double
    ReadOnly Property Length() As Double
    ReadOnly Property LengthBox() As Double
    ReadOnly Property Height() As Double
    ReadOnly Property HeightBox() As Double
End Interface

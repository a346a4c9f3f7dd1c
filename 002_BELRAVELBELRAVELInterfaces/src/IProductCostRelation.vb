''' <summary>
''' Holds pricing rules as pairs of an eCostRelation kind and a Double amount: one pair each for
''' price, jobber and cost. The three pairs are repeated for four groups: options, cars, wheels and
''' tires. ResultPrice takes a source figure with a kind and an amount and returns a Double.
''' ResultMSRPPrice does the same with the separate eMSRPRelation kind. PriceText and CostText read
''' the rules back as text.
''' </summary>
Public Interface IProductCostRelation
    Property OptionPrice() As eCostRelation
    Property OptionPriceAmount() As Double
    Property OptionJobber() As eCostRelation
    Property OptionJobberAmount() As Double
    Property OptionCost() As eCostRelation
    Property OptionCostAmount() As Double

    Property CarPrice As eCostRelation
    Property CarPriceAmount() As Double
    Property CarJobber() As eCostRelation
    Property CarJobberAmount() As Double
    Property CarCost() As eCostRelation
    Property CarCostAmount() As Double

    Property WheelPrice As eCostRelation
    Property WheelPriceAmount() As Double
    Property WheelJobber() As eCostRelation
    Property WheelJobberAmount() As Double
    Property WheelCost() As eCostRelation
    Property WheelCostAmount() As Double

    Property TirePrice As eCostRelation
    Property TirePriceAmount() As Double
    Property TireJobber() As eCostRelation
    Property TireJobberAmount() As Double
    Property TireCost() As eCostRelation
    Property TireCostAmount() As Double

    ''' <summary>
    ''' Both take their controls as Object, so the compiler does not constrain what is passed;
    ''' FillPrice takes the same kind and amount as ResultPrice.
    ''' </summary>
    Sub ChangeButtonText(ByVal Button As Object, ByVal Relation As eCostRelation, ByVal Value As Double)
    Sub FillPrice(ByVal Source As Object, ByVal Target As Object, ByVal Type As eCostRelation, ByVal Amount As Double)

    Function ResultPrice(ByVal Source As Double, ByVal Type As eCostRelation, ByVal Amount As Double) As Double
    Function ResultMSRPPrice(ByVal Source As Double, ByVal Type As eMSRPRelation, ByVal Amount As Double) As Double

    ReadOnly Property PriceText() As String
    ReadOnly Property CostText() As String
End Interface

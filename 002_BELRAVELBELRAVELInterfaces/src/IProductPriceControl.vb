''' <summary>
''' One search rule for competitor price monitoring. ExecutionOrder, MoveUp and MoveDown set the
''' order in which rules run.
''' </summary>
Public Interface IProductPriceControlSearchRule
    Inherits System.IComparable

    Property ID() As Integer
    Property Name() As String
    Property ExecutionOrder() As Integer
    Property SearchPhrases() As String()

    Property PagesToSearch() As Integer
    ''' <summary>
    ''' The price bounds are Decimal, while the amounts on IProductPriceControl are Double.
    ''' </summary>
    Property MinimumPriceRange() As Decimal
    Property MaximumPriceRange() As Decimal
    Property ExcludeIrrelevantResults() As Boolean

    Property SearchKeyword() As String

    Property Parent() As IProductPriceControlSearchRuleList

    ''' <summary>
    ''' Read-only. The only place shown where a rule is chosen as custom or not is the
    ''' CustomRule argument of NewRule.
    ''' </summary>
    ReadOnly Property IsCustomSearch() As Boolean

    ''' <summary>
    ''' AvailablePhrases cannot be set. SearchPhrases is replaced whole or changed through
    ''' AddPhrase, RemovePhrase and the MovePhrase calls.
    ''' </summary>
    ReadOnly Property AvailablePhrases() As String()
    Function MoveUp() As IProductPriceControlSearchRule
    Function MoveDown() As IProductPriceControlSearchRule
    Function SearchPhraseExists(ByVal Phrase As String) As Boolean
    Sub MovePhraseUp(ByVal Phrase As String)
    Sub MovePhraseDown(ByVal Phrase As String)
    Sub AddPhrase(ByVal Phrase As String)
    Sub RemovePhrase(ByVal Phrase As String)

    ''' <summary>
    ''' Default property, so rule(app) gives the search text for that application.
    ''' </summary>
    Default ReadOnly Property SearchText(ByVal Application As ISingleBase) As String

    'Affiliate Extensions
    ReadOnly Property SellerBlackList() As ArrayList
    ''' <summary>
    ''' Sellers are added with an eStringMatch mode but removed by name only, and the same holds
    ''' for the seller list below.
    ''' </summary>
    Sub AddBlackListSeller(ByVal Seller As String, ByVal Mode As eStringMatch)
    Sub RemoveBlackListSeller(ByVal Seller As String)

    ReadOnly Property SellerList() As ArrayList
    Sub AddListSeller(ByVal Seller As String, ByVal Mode As eStringMatch)
    Sub RemoveListSeller(ByVal Seller As String)

    ReadOnly Property AffiliateExtensions() As ArrayList
    Sub AddAffiliateExtension(ByVal E As IAffiliateExtension)
    Sub RemoveAffiliateExtension(ByVal E As IAffiliateExtension)

    Property ExcludePhrases() As String()
    Sub AddExcludePhrase(ByVal Phrase As String)
    Sub RemoveExcludePhrase(ByVal Phrase As String)

End Interface

Public Interface IProductPriceControlSearchRuleList

    Function Count() As Long
    Function Delete(ByVal SearchRule As IProductPriceControlSearchRule) As Boolean
    Default ReadOnly Property Item(ByVal Id As Long) As IProductPriceControlSearchRule
    Function GetList() As ArrayList
    ''' <summary>
    ''' With LiveOnly, some rules can be left out; GetList() takes no filter.
    ''' </summary>
    Function GetList(ByVal LiveOnly As Boolean) As ArrayList
    Function NewRule(ByVal CustomRule As Boolean) As IProductPriceControlSearchRule

    Property Parent() As IProduct

    ReadOnly Property IsDirty() As Boolean


    Function Clone() As IProductPriceControlSearchRuleList

    ReadOnly Property SearchText(ByVal Application As ISingleBase) As String

    Function ResetStatus(ByVal NewState As eStatus, ByVal Parent As IProduct) As Boolean

End Interface

''' <summary>
''' Price-control settings of a product. The low and high margins each pair an eCostRelation
''' with an amount.
''' </summary>
Public Interface IProductPriceControl
    Property IsActive() As Boolean
    Property Target() As eProductPriceControlTarget
    Property PriceTarget() As eProductPriceControlPrice
    Property Amount() As Double

    Property CompetitorName() As String
    Property LowMargin() As eCostRelation
    Property LowMarginAmount() As Double
    Property HideProduct() As Boolean
    Property HighMargin() As eCostRelation
    Property HighMarginAmount() As Double

    Property LastRun() As DateTime

    ReadOnly Property RuleText() As String
    ReadOnly Property TargetText() As String

    Function Clone() As IProductPriceControl
End Interface

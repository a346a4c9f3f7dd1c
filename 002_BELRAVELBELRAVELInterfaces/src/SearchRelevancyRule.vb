''' <summary>
''' Declares a list of named search relevancy rules that can be loaded, saved and checked with
''' IsDirty, and is indexed by name or by Long ID. Each rule holds eight integer ranks for product
''' traits.
''' </summary>
Public Interface ISearchRelevancyRuleList

    Function Count() As Long
    Default ReadOnly Property Item(ByVal name As String) As ISearchRelevancyRule
    Default ReadOnly Property Item(ByVal id As Long) As ISearchRelevancyRule

    Function Load() As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean

End Interface
Public Interface ISearchRelevancyRule
    Inherits ISingleBase

    Property ID() As Integer
    Property Name() As String
    ''' <summary>
    ''' Each trait, such as on sale, featured, profit margin or in stock, gets its own settable
    ''' Integer rank.
    ''' </summary>
    Property onSaleRank() As Integer
    Property featuredRank() As Integer
    Property profitMarginRank() As Integer
    Property purchasedRank() As Integer
    Property viewedRank() As Integer
    Property lowPriceRank() As Integer
    Property inStockRank() As Integer
    Property newArrivalRank() As Integer

    ''' <summary>
    ''' The rule definition is a read-only eSearchRuleID array.
    ''' </summary>
    ReadOnly Property SearchRuleDefinition() As eSearchRuleID()

    ''' <summary>
    ''' CopyFrom takes another rule as its source.
    ''' </summary>
    Sub CopyFrom(ByVal Source As ISearchRelevancyRule)
End Interface

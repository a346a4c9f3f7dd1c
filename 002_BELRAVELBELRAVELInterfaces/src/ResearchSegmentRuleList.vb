''' <summary>
''' Declares the rules that make up a research segment. Each rule compares one column against a
''' string Value through an eEmailMarketingCondition and is joined to its neighbours by an
''' eEmailMarketingLogicalLinkType, with DisplayOrder as an integer position. The list runs its
''' rules to produce a List(Of IResearchWebsite), and each rule can test a single website through
''' IsValidWebsite.
''' </summary>
Public Interface IResearchSegmentRuleList

    Property Parent() As IResearchSegment

    Function Count() As Long
    ''' <summary>
    ''' This overload takes an eStatus to leave out of the count, whereas the parameterless Count
    ''' takes none.
    ''' </summary>
    Function Count(ByVal OmitStatus As eStatus) As Long
    Default ReadOnly Property Item(ByVal id As Long) As IResearchSegmentRule
    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean
    Function NewRule() As IResearchSegmentRule
    Function Delete(ByVal Segment As IResearchSegmentRule) As Boolean

    ReadOnly Property IsRefreshNeeded() As Boolean

    ''' <summary>
    ''' The RunRules overloads take the same kinds of arguments as IResearchSegment's two default
    ''' Websites properties: a FullList flag or a source segment.
    ''' </summary>
    Overloads Function RunRules(ByVal FullList As Boolean) As List(Of IResearchWebsite)
    Overloads Function RunRules(ByVal SourceSegment As IResearchSegment) As List(Of IResearchWebsite)

    Overloads Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResearchSegment)

    ''' <summary>
    ''' SetRules takes an untyped ArrayList, so its element types are not checked at compile time.
    ''' </summary>
    Sub SetRules(ByVal List As ArrayList)
End Interface

Public Interface IResearchSegmentRule
    Inherits ISingleBaseValidator
    Property ID() As Integer
    Property OldID() As Integer

    Property Parent() As IResearchSegmentRuleList
    Property ColumnID() As Integer
    Property LogicalOperator() As eEmailMarketingLogicalLinkType
    Property Condition() As eEmailMarketingCondition
    Property Value() As String
    Property DisplayOrder() As Integer

    ''' <summary>
    ''' These return text forms of the LogicalOperator and Condition enum values above.
    ''' </summary>
    Function LogicalOperatorString() As String
    Function ConditionString() As String
    Function Clone() As IResearchSegmentRule
    Function IsValidWebsite(ByVal W As IResearchWebsite) As Boolean

    Overloads Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResearchSegmentRuleList)

    Overloads Function Duplicate(ByVal parentList As IResearchSegmentRuleList) As IResearchSegmentRule

End Interface

''' <summary>
''' Declares the conditions list of one action rule, with create, delete, IsDirty and binary
''' WriteTo/ReadFrom members.
''' </summary>
Public Interface IMailRuleConditionList
    Function Count() As Int64

    ''' <summary>
    ''' This indexer takes an id only; conditions have no Name property.
    ''' </summary>
    ReadOnly Property [Item](ByVal id As Int64) As IMailRuleCondition

    Function Delete(ByVal Action As IMailRuleCondition) As Boolean
    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean

    Property Parent() As IMailActionRule

    Function NewCondition() As IMailRuleCondition

    Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IMailActionRule)
End Interface

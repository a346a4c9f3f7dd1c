''' <summary>
''' Declares the mailbox-owned list of action rules, serialized through the same
''' BinaryWriter/BinaryReader pair as the rules. GetActionRuleForEmail takes a message's sender,
''' subject and body and returns one IMailActionRule.
''' </summary>
Public Interface IMailActionRuleList
    Property Parent() As IMailbox
    Function Count() As Int64

    ReadOnly Property [Item](ByVal name As String) As IMailActionRule
    ReadOnly Property [Item](ByVal id As Int64) As IMailActionRule

    Function Delete(ByVal ActionRule As IMailActionRule) As Boolean
    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean

    Function NewActionRule() As IMailActionRule
    Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IMailbox)
    ''' <summary>
    ''' The return type is a single rule, not a list.
    ''' </summary>
    Function GetActionRuleForEmail(ByVal fromAddress As String, ByVal subject As String, ByVal body As String) As IMailActionRule
End Interface

''' <summary>
''' Declares the mail rule model: action rules hold a list of conditions and may name a target
''' folder, and folders and conditions each point back to their owning list. Every type carries an
''' ID and an OldID and a WriteTo/ReadFrom pair over a BinaryWriter and BinaryReader. Action rules
''' and folders inherit IComparable; conditions do not.
''' </summary>
Public Interface IMailActionRule
    Inherits ISingleBaseValidator
    Inherits IComparable

    Property Parent() As IMailActionRuleList
    Property ID() As Integer
    Property OldID() As Integer
    Property Name() As String
    Property DeleteAction() As Boolean
    Property ForwardAction() As Boolean
    Property ForwardEmailList() As String
    Property SaveToFolderAction() As Boolean
    ''' <summary>
    ''' Typed as IMailFolder, and it sits beside the SaveToFolderAction flag.
    ''' </summary>
    Property Folder() As IMailFolder
    ''' <summary>
    ''' Uses the same enum type as IMarketingSegment.LogicalOperator.
    ''' </summary>
    Property LogicalOperator As eEmailMarketingLogicalLinkType
    ReadOnly Property Conditions() As IMailRuleConditionList

    Function Clone() As IMailActionRule
    ''' <summary>
    ''' BinaryReader reads fields in sequence, so ReadFrom must consume exactly what WriteTo
    ''' emitted, in the same order. ReadFrom takes no DetailLevel argument, so the caller does not
    ''' supply one when reading.
    ''' </summary>
    Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IMailActionRuleList)

End Interface

Public Interface IMailFolder
    Inherits ISingleBaseValidator
    Inherits IComparable

    Property Parent() As IMailFolderList
    Property ID() As Integer
    Property OldID() As Integer
    Property Name() As String
    ReadOnly Property MessageCount() As Integer
    ReadOnly Property Actions() As IFolderActionList
    ''' <summary>
    ''' Settable, unlike MessageCount, so code outside the folder can change it.
    ''' </summary>
    Property isMessagesLoaded() As Boolean
    Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IMailFolderList)
End Interface

Public Interface IMailRuleCondition
    Inherits ISingleBaseValidator

    Property Parent() As IMailRuleConditionList
    Property ID() As Integer
    Property OldID() As Integer
    Property ObjectType() As eEmailObjectType
    Property ConditionalOperator() As eEmailMarketingCondition
    Property ConditionalValue() As String
    Function Clone() As IMailRuleCondition
    Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IMailRuleConditionList)

End Interface

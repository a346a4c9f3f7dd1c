' Holds the mail action rules for a mailbox and decides, from an incoming email's sender, subject
' and body, which delete, forward and save-to-folder actions apply. GetActionRuleForEmail walks
' every rule, CheckConditions combines a rule's conditions with its And or Or operator, and
' CheckCondition evaluates a single condition as a lowercase string comparison. The mailbox
' reference is kept out of serialization; ReadFrom restores it, clears the list and reads an Int32
' count of rule records, and WriteTo writes the same layout. New rules get negative IDs below any
' existing one.
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml.Serialization

Namespace Email
  <Serializable()> _
  Public Class MailActionRuleList
    Implements BELRAVEL.BELRAVELInterfaces.IMailActionRuleList

#Region "  Member variables  "
    ' ===============================================================
    Protected all As New ArrayList()
    ''' <summary>
    ''' Excluded from binary and XML serialization, so it is Nothing after deserialization until
    ''' Parent or ReadFrom sets it.
    ''' </summary>
    <NonSerialized(), XmlIgnore()> _
    Protected _parent As IMailbox
#End Region

#Region "  Properties  "
    ' ===============================================================


#End Region

#Region "  Methods   "
    ' ===============================================================
#End Region

#Region "  Interface implementations  "
    ' ===============================================================

    Public Function Count() As Long Implements IMailActionRuleList.Count
      Return all.Count
    End Function
    ''' <summary>
    ''' Only sets the rule's status to Deleted; the rule stays in the list and the result is always
    ''' True.
    ''' </summary>
    Public Function Delete(ByVal ActionRule As IMailActionRule) As Boolean Implements IMailActionRuleList.Delete
      DirectCast(ActionRule, SingleBase).Status = eStatus.Deleted
      Return True
    End Function
    Public Function GetList() As System.Collections.ArrayList Implements IMailActionRuleList.GetList
      Return all
    End Function
    ''' <summary>
    ''' Each entry is typed as MailActionRule here, so any other IMailActionRule implementation in
    ''' the list would throw InvalidCastException.
    ''' </summary>
    ReadOnly Property IsDirty() As Boolean Implements IMailActionRuleList.IsDirty
      Get
        For Each item As MailActionRule In all
          If item.IsDirty Then
            Return True
          End If
        Next
        Return False
      End Get
    End Property
    Public ReadOnly Property Item(ByVal id As Long) As BELRAVEL.BELRAVELInterfaces.IMailActionRule Implements BELRAVEL.BELRAVELInterfaces.IMailActionRuleList.Item
      Get
        For Each rule As MailActionRule In all
          If rule.ID = id Then Return rule
        Next
        Return Nothing
      End Get
    End Property
    ''' <summary>
    ''' Returns the first rule whose Name matches under VB string equality, or Nothing.
    ''' </summary>
    Public ReadOnly Property Item(ByVal name As String) As BELRAVEL.BELRAVELInterfaces.IMailActionRule Implements BELRAVEL.BELRAVELInterfaces.IMailActionRuleList.Item
      Get
        For Each rule As MailActionRule In all
          If rule.Name = name Then Return rule
        Next
        Return Nothing
      End Get
    End Property
    ''' <summary>
    ''' Assigns the ID before linking the parent; the rule is not added to the list.
    ''' </summary>
    Public Overridable Function NewActionRule() As BELRAVEL.BELRAVELInterfaces.IMailActionRule Implements BELRAVEL.BELRAVELInterfaces.IMailActionRuleList.NewActionRule
      Dim item As New MailActionRule
      item.ID = GetNewID()
      item.Parent = Me
      Return item
    End Function
    ''' <summary>
    ''' Takes the smallest current ID, capped at zero, and subtracts one: IDs 3, -1 and -5 give -6,
    ''' and an empty list gives -1.
    ''' </summary>
    Protected Function GetNewID() As Integer
      Dim newID As Int32 = 0
      For Each item As MailActionRule In GetList()
        If item.ID < newID Then
          newID = item.ID
        End If
      Next
      newID = newID - 1
      Return newID
    End Function
    Property Parent() As BELRAVEL.BELRAVELInterfaces.IMailbox Implements BELRAVEL.BELRAVELInterfaces.IMailActionRuleList.Parent
      Get
        Return _parent
      End Get
      Set(ByVal Value As BELRAVEL.BELRAVELInterfaces.IMailbox)
        _parent = Value
      End Set
    End Property
    ''' <summary>
    ''' DirtyOnly writes only rules that report IsDirty and counts only those.
    ''' </summary>
    Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements IMailActionRuleList.WriteTo
      Dim lSave As New ArrayList
      If DetailLevel = eDetailLevel.DirtyOnly Then
        For Each item As IMailActionRule In all
          If item.IsDirty Then
            lSave.Add(item)
          End If
        Next
      Else
        lSave = all
      End If
      bw.Write(lSave.Count)
      For Each item As IMailActionRule In lSave
        item.WriteTo(bw, DetailLevel)
      Next
    End Sub
    ''' <summary>
    ''' Clears the list first, so reading replaces the rules rather than appending; as a result,
    ''' GetNewID numbering restarts at -1 for the first record read.
    ''' </summary>
    Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BELRAVEL.BELRAVELInterfaces.IMailbox) Implements BELRAVEL.BELRAVELInterfaces.IMailActionRuleList.ReadFrom
      _parent = parent
      all.Clear()
      Dim count As Integer = br.ReadInt32
      For i As Integer = 0 To count - 1
        Dim item As IMailActionRule = NewActionRule()
        item.ReadFrom(br, Me)
        all.Add(item)
      Next
    End Sub

    ''' <summary>
    ''' Returns a MailActionRule object based on the criteria for the params
    ''' </summary>
    Function GetActionRuleForEmail(ByVal fromAddress As String, _
                                  ByVal subject As String, _
                                  ByVal body As String) As BELRAVEL.BELRAVELInterfaces.IMailActionRule Implements IMailActionRuleList.GetActionRuleForEmail

      ' A fresh rule collects the combined result, so the caller always receives an object, never
      ' Nothing; when no rule matches, it carries whatever a new MailActionRule holds.
      Dim fillAgainst As New MailActionRule


      For Each item As MailActionRule In Me.GetList
        'For this one, we need to check the conditions, and any negations, if the rule checks out to
        'be true, then we combine it with the property which will be loaded with a instance of a rule 
        'initialized with false failed as the value. 
        If CheckConditions(item, fromAddress, subject, body) Then
          ' Flags are only ever turned on, so a single matching rule that deletes is enough. For
          ' forwarding and folders the last matching rule wins: if rules A and B both match and
          ' both forward, B's ForwardEmailList replaces A's.
          If item.DeleteAction = True Then
            fillAgainst.DeleteAction = True
          End If
          If item.ForwardAction = True Then
            fillAgainst.ForwardAction = True
            fillAgainst.ForwardEmailList = item.ForwardEmailList
          End If
          If item.SaveToFolderAction = True Then
            fillAgainst.SaveToFolderAction = True
            fillAgainst.Folder = item.Folder
          End If
        End If
      Next

      Return fillAgainst

    End Function

    ''' <summary>
    ''' With And, the first failing condition returns False; with Or, the first passing one returns
    ''' True. Falling out of the loop gives True for And and False otherwise, so a rule with no
    ''' conditions matches every email under And and none under Or. For example, Or with results
    ''' False then True returns True at the second condition.
    ''' </summary>
    Protected Function CheckConditions(ByVal actionRule As MailActionRule, _
                                       ByVal fromAddress As String, _
                                       ByVal subject As String, ByVal body As String) As Boolean

      For Each condition As MailRuleCondition In actionRule.Conditions.GetList
        Dim cond As Boolean = CheckCondition(condition, fromAddress, subject, body)
        If cond = False AndAlso actionRule.LogicalOperator = eEmailMarketingLogicalLinkType.And Then
          Return False
        End If

        If cond = True AndAlso actionRule.LogicalOperator = eEmailMarketingLogicalLinkType.Or Then
          Return True
        End If
      Next
      Return CBool(actionRule.LogicalOperator = eEmailMarketingLogicalLinkType.And)
    End Function

    ''' <summary>
    ''' Both the email part and ConditionalValue are lowered with ToLower, so matching ignores case.
    ''' If the part this condition selects (sender, subject or body) is Nothing, ToLower throws
    ''' NullReferenceException.
    ''' </summary>
    Protected Function CheckCondition(ByVal condition As MailRuleCondition, _
                                      ByVal fromAddress As String, _
                                      ByVal subject As String, ByVal body As String) As Boolean
      Dim strComp As String

      Select Case condition.ObjectType
        Case eEmailObjectType.EmailAddress
          strComp = fromAddress.ToLower
        Case eEmailObjectType.Subject
          strComp = subject.ToLower
        Case eEmailObjectType.EmailBody
          strComp = body.ToLower
        ' Unknown object types compare against an empty string, so IsEmpty is True, and
        ' ContainsString with an empty value is also True.
        Case Else
          strComp = ""
      End Select

      Select Case condition.ConditionalOperator
        Case eEmailMarketingCondition.EqualTo
          Return (strComp = condition.ConditionalValue.ToLower)
        Case eEmailMarketingCondition.NotEqualTo
          Return (strComp <> condition.ConditionalValue.ToLower)
        Case eEmailMarketingCondition.ContainsString
          Return (strComp.Contains(condition.ConditionalValue.ToLower))
        Case eEmailMarketingCondition.DoesNotContainString
          Return (strComp.Contains(condition.ConditionalValue.ToLower) = False)
        Case eEmailMarketingCondition.StartsWith
          Return (strComp.StartsWith(condition.ConditionalValue.ToLower))
        Case eEmailMarketingCondition.EndsWith
          Return (strComp.EndsWith(condition.ConditionalValue.ToLower))
        Case eEmailMarketingCondition.IsEmpty
          Return (String.IsNullOrEmpty(strComp) = True)
        Case eEmailMarketingCondition.IsNotEmpty
          Return (String.IsNullOrEmpty(strComp) = False)
        ' These ordering checks compare strings, not numbers: "10" is less than "9" because "1"
        ' sorts before "9".
        Case eEmailMarketingCondition.GreaterThan
          Return (strComp > condition.ConditionalValue.ToLower)
        Case eEmailMarketingCondition.GreaterThanOrEqualTo
          Return (strComp >= condition.ConditionalValue.ToLower)
        Case eEmailMarketingCondition.LessThan
          Return (strComp < condition.ConditionalValue.ToLower)
        Case eEmailMarketingCondition.LessThanOrEqualTo
          Return (strComp <= condition.ConditionalValue.ToLower)
        Case Else
          Return False
      End Select
    End Function

#End Region

  End Class
End Namespace

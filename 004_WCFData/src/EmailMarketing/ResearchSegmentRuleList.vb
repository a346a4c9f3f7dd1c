' Holds a research segment's rules in insertion order and evaluates them against websites. Delete
' never removes a rule from the list. Instead, rules carry Status and LocalStatus flags that
' IsDirty, IsRefreshNeeded, Count and WriteTo read. GetRuleGroups splits the list into
' OR-separated groups, and both RunRules overloads keep a website when every rule in at least one
' group accepts it. New rules get negative temporary IDs from GetNewID. ReadFrom later matches
' incoming records to local rules by OldID, and each match either takes the record's IDs or is
' dropped if it was deleted locally.
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces


Namespace EmailMarketing


<Serializable()> _
Public Class ResearchSegmentRuleList

    Implements IResearchSegmentRuleList

#Region " Member Variables and properties "

    ''' <summary>
    ''' Untyped list of IResearchSegmentRule objects in evaluation order. Every loop casts its
    ''' entries, and GetNewID requires them to be ResearchSegmentRule instances.
    ''' </summary>
    Protected all As New ArrayList()

    ''' <summary>
    ''' Back reference to the owning segment, excluded from both binary and XML serialization, so it
    ''' is Nothing after deserializing until set again. RunRules(FullList) dereferences it and its
    ''' ancestors.
    ''' </summary>
    <NonSerialized(), Xml.Serialization.XmlIgnore()> _
    Protected _parent As IResearchSegment

#End Region

    Public Function Count() As Int64 Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRuleList.Count

        Return all.Count

    End Function

    ''' <summary>
    ''' Soft delete: the rule stays in the list with Status Deleted, which makes IsDirty and
    ''' IsRefreshNeeded report True. ReadFrom drops it once a record with a matching OldID is read.
    ''' Always returns True.
    ''' </summary>
    Public Function Delete(ByVal Rule As IResearchSegmentRule) As Boolean Implements IResearchSegmentRuleList.Delete

        Rule.Status = eStatus.Deleted
        Rule.LocalStatus = eStatus.Changed

        Return True

    End Function

    Public Function GetList() As System.Collections.ArrayList Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRuleList.GetList

        Return all

    End Function

    ''' <summary>
    ''' True as soon as any rule's Status differs from UpToDate; an empty list is not dirty.
    ''' </summary>
    Public ReadOnly Property IsDirty() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRuleList.IsDirty

        Get

            For Each X As IResearchSegmentRule In all
                If X.Status <> eStatus.UpToDate Then
                    Return True
                End If
            Next

            Return False

        End Get

    End Property

    ''' <summary>
    ''' Same scan as IsDirty but over LocalStatus, which Delete sets to Changed.
    ''' </summary>
    Public ReadOnly Property IsRefreshNeeded() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRuleList.IsRefreshNeeded

        Get

            For Each X As IResearchSegmentRule In all
                If X.LocalStatus <> eStatus.UpToDate Then
                    Return True
                End If
            Next

            Return False

        End Get

    End Property

    ''' <summary>
    ''' Linear search by ID that returns the first match, or Nothing when no rule has that ID.
    ''' Deleted rules are still found.
    ''' </summary>
    Public ReadOnly Property Item(ByVal id As Long) As BELRAVEL.BELRAVELInterfaces.IResearchSegmentRule Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRuleList.Item

        Get

            For Each X As IResearchSegmentRule In all
                If X.ID = id Then Return X
            Next

            Return Nothing

        End Get

    End Property

    ''' <summary>
    ''' Returns one less than the smallest ID in the list, with 0 as the starting minimum, so the
    ''' result is always negative. For example, IDs 5, -2, -3 give -4, and an empty list gives -1. A
    ''' rule counts only if it is already in the list.
    ''' </summary>
    Protected Friend Function GetNewID() As Integer

        Dim min As Integer = 0

        For Each Rule As ResearchSegmentRule In GetList()
            If Rule.ID < min Then min = Rule.ID
        Next

        min -= 1

        Return min

    End Function

    ''' <summary>
    ''' Creates a rule with a fresh negative ID and a DisplayOrder one past the number of
    ''' non-deleted rules (3 rules with 1 deleted gives 3). The rule is not added to the list;
    ''' callers append it themselves, and until then another call returns the same ID.
    ''' </summary>
    Public Overridable Function NewRule() As IResearchSegmentRule Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRuleList.NewRule

        Dim tmp As IResearchSegmentRule = DirectCast(New ResearchSegmentRule(), IResearchSegmentRule)

        tmp.ID = GetNewID()

        tmp.Parent = Me
        tmp.DisplayOrder = Count(eStatus.Deleted) + 1

        Return tmp

    End Function

    Public Property Parent() As BELRAVELInterfaces.IResearchSegment Implements BELRAVELInterfaces.IResearchSegmentRuleList.Parent

        Get
            Return _parent
        End Get
        Set(ByVal value As BELRAVELInterfaces.IResearchSegment)
            _parent = value
        End Set

    End Property

    ''' <summary>
    ''' Splits the rules, in list order, into groups. A new group starts at the first rule and at
    ''' each rule whose LogicalOperator is OR, so other rules join the group before them. For A,
    ''' B(AND), C(OR), D(AND) the result is [A, B] and [C, D]. The first rule's operator has no
    ''' effect, and an empty list yields no groups.
    ''' </summary>
    Private Function GetRuleGroups() As List(Of List(Of IResearchSegmentRule))
        Dim AllRuleGroups As New List(Of List(Of IResearchSegmentRule))
        Dim CurrentRuleGroup As List(Of IResearchSegmentRule) = Nothing

        Dim Item As IResearchSegmentRule

        For Each Item In all
            If CurrentRuleGroup Is Nothing OrElse Item.LogicalOperator = eEmailMarketingLogicalLinkType.OR Then
                If Not CurrentRuleGroup Is Nothing Then AllRuleGroups.Add(CurrentRuleGroup)
                CurrentRuleGroup = New List(Of IResearchSegmentRule)
            End If

            CurrentRuleGroup.Add(Item)
        Next

        If Not CurrentRuleGroup Is Nothing AndAlso CurrentRuleGroup.Count > 0 Then AllRuleGroups.Add(CurrentRuleGroup)

        Return AllRuleGroups
    End Function

    ''' <summary>
    ''' A website is kept if every rule of some group accepts it: AND inside a group, OR across
    ''' groups, and the first passing group ends the check. With no rules there are no groups and
    ''' the result is empty. Dictionary.Add throws if the source list holds two websites with the
    ''' same ID.
    ''' </summary>
    Public Function RunRules(ByVal SourceSegment As IResearchSegment) As List(Of BELRAVELInterfaces.IResearchWebsite) Implements BELRAVELInterfaces.IResearchSegmentRuleList.RunRules

        Dim websites As List(Of IResearchWebsite) = SourceSegment.Websites(False, False)
        Dim newWebsites As New Dictionary(Of Integer, IResearchWebsite)
        Dim ruleGroups As List(Of List(Of IResearchSegmentRule)) = GetRuleGroups()

        For Each web As IResearchWebsite In websites
            For Each ruleGroup As List(Of IResearchSegmentRule) In ruleGroups
                Dim pass As Boolean = True

                For Each rule As IResearchSegmentRule In ruleGroup
                    If Not rule.IsValidWebsite(web) Then
                        pass = False
                        Exit For
                    End If
                Next

                If pass Then
                    newWebsites.Add(web.ID, web)
                    Exit For
                End If
            Next
        Next

        Return newWebsites.Values.ToList()
    End Function

    ''' <summary>
    ''' Skips websites that belong to the campaign's blacklist or private-list segment. The
    ''' blacklist segment applies neither filter, and the private-list segment applies only the
    ''' blacklist. Each filtering segment runs its own rules, and a website is skipped when it is in
    ''' the segment's WebsiteIDs or passes those rules.
    ''' </summary>
    Public Function RunRules(ByVal FullList As Boolean) As List(Of BELRAVELInterfaces.IResearchWebsite) Implements BELRAVELInterfaces.IResearchSegmentRuleList.RunRules
        Dim newWebsites As New Dictionary(Of Integer, IResearchWebsite)
        Dim ruleGroups As List(Of List(Of IResearchSegmentRule)) = GetRuleGroups()
        Dim BlackList As IResearchSegment = Nothing
        Dim PrivateList As IResearchSegment = Nothing
        Dim partialList As List(Of IResearchWebsite)
        Dim listedIDs As New HashSet(Of Integer)

        ' Websites that the blacklist segment's own rules accept are collected here so they are
        ' excluded below, in addition to its explicit WebsiteIDs.
        If Not Parent.IsBlackList Then
            BlackList = Parent.Parent.BlackListSegment
            If Not BlackList Is Nothing Then listedIDs.UnionWith(BlackList.Rules.RunRules(True).Select(Function(w) w.ID))
        End If

        If Not Parent.IsPrivateList AndAlso Not Parent.IsBlackList Then
            PrivateList = Parent.Parent.PrivateListSegment
            If Not PrivateList Is Nothing Then listedIDs.UnionWith(PrivateList.Rules.RunRules(True).Select(Function(w) w.ID))
        End If

        partialList = Parent.Parent.Parent.Websites(Not FullList, Parent)

        ' All exclusions are checked before any rule runs, so excluded websites never reach
        ' IsValidWebsite.
        For Each web As IResearchWebsite In partialList
            If Not BlackList Is Nothing AndAlso BlackList.WebsiteIDs.Contains(web.ID) Then Continue For
            If Not PrivateList Is Nothing AndAlso PrivateList.WebsiteIDs.Contains(web.ID) Then Continue For
            If listedIDs.Contains(web.ID) Then Continue For

            For Each ruleGroup As List(Of IResearchSegmentRule) In ruleGroups
                Dim pass As Boolean = True

                For Each rule As IResearchSegmentRule In ruleGroup
                    If Not rule.IsValidWebsite(web) Then
                        pass = False
                        Exit For
                    End If
                Next

                If pass Then
                    newWebsites.Add(web.ID, web)
                    Exit For
                End If
            Next
        Next

        Return newWebsites.Values.ToList()
    End Function

    ''' <summary>
    ''' Reads an Int32 count and then that many rule records, each into a rule from NewRule, and
    ''' matches it by OldID against local rules. A locally deleted match is removed from the list,
    ''' any other match takes the record's OldID and ID, and an unmatched record is appended.
    ''' </summary>
    Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResearchSegment) Implements IResearchSegmentRuleList.ReadFrom

        Dim cnt As Integer = br.ReadInt32()

        For i As Integer = 0 To cnt - 1
            Dim tempRule As IResearchSegmentRule
            Dim tmp As IResearchSegmentRule = NewRule()

            tmp.ReadFrom(br, Me)

            tempRule = Item(tmp.OldID)
            If Not tempRule Is Nothing Then
                If tempRule.Status = eStatus.Deleted Then
                    all.Remove(tempRule)
                Else
                    tempRule.OldID = tmp.OldID
                    tempRule.ID = tmp.ID
                End If

            Else
                all.Add(tmp)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes an Int32 count and then each rule, the layout ReadFrom reads. At Full and Simple
    ''' detail only rules whose IsDirty is True are written; at any other level all rules are
    ''' written.
    ''' </summary>
    Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements IResearchSegmentRuleList.WriteTo

        Dim templist As ArrayList

        If DetailLevel = eDetailLevel.Full OrElse DetailLevel = eDetailLevel.Simple Then
            templist = New ArrayList

            For Each x As IResearchSegmentRule In all
                If x.IsDirty Then templist.Add(x)
            Next
        Else
            templist = all
        End If

        bw.Write(templist.Count)

        For Each x As IResearchSegmentRule In templist
            x.WriteTo(bw, DetailLevel)
        Next

    End Sub

    ''' <summary>
    ''' Appends each rule, re-parents it, marks it Added and numbers it. Because the rule is already
    ''' in the list when GetNewID runs, its own incoming ID counts toward the minimum, so successive
    ''' rules get distinct, decreasing IDs.
    ''' </summary>
    Public Sub SetRules(ByVal List As ArrayList) Implements BELRAVELInterfaces.IResearchSegmentRuleList.SetRules

        For Each x As IResearchSegmentRule In List
            all.Add(x)
            x.Parent = Me
            x.Status = eStatus.Added
            x.ID = GetNewID()
        Next

    End Sub

    ''' <summary>
    ''' Counts rules whose Status is not OmitStatus; Count(eStatus.Deleted) gives the number of live
    ''' rules, as NewRule uses.
    ''' </summary>
    Public Function Count(ByVal OmitStatus As eStatus) As Long Implements BELRAVEL.BELRAVELInterfaces.IResearchSegmentRuleList.Count

        Dim res As Integer = 0

        For Each x As IResearchSegmentRule In all
            If x.Status <> OmitStatus Then res += 1
        Next

        Return res

    End Function

End Class


End Namespace

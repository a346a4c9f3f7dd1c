' Keeps research campaigns in an ArrayList, creates new ones with temporary negative IDs and two
' default segments, and reconciles campaigns read from a binary stream with those already held.
' WriteTo and ReadFrom(br) share one layout: an Int32 count followed by each campaign's own data.
' When reading, a campaign whose OldID matches an existing ID either updates that entry's IDs or,
' if the entry is marked Deleted, removes it; any other campaign is added. Delete only flags a
' campaign, so this reconciliation is the only place a campaign leaves the list.
Imports System.IO
Imports BELRAVEL

Namespace EmailMarketing
<Serializable()> _
Public Class ResearchCampaignList
    Implements BELRAVELInterfaces.IResearchCampaignList

    Protected all As New ArrayList

    Public Function Count() As Long Implements BELRAVELInterfaces.IResearchCampaignList.Count

        Return all.Count

    End Function

    Public Function Delete(ByVal Campaign As BELRAVELInterfaces.IResearchCampaign) As Boolean Implements BELRAVELInterfaces.IResearchCampaignList.Delete

        Campaign.Status = eStatus.Deleted
        Return True

    End Function

    Public Function GetList() As System.Collections.ArrayList Implements BELRAVELInterfaces.IResearchCampaignList.GetList

        Return all

    End Function

    Public ReadOnly Property IsDirty() As Boolean Implements BELRAVELInterfaces.IResearchCampaignList.IsDirty
        Get
            For Each x As BELRAVELInterfaces.IResearchCampaign In all
                If x.IsDirty Then Return True
            Next
            Return False
        End Get
    End Property


    Public ReadOnly Property Item(ByVal id As Long) As BELRAVELInterfaces.IResearchCampaign Implements BELRAVELInterfaces.IResearchCampaignList.Item
        Get
            For Each x As BELRAVELInterfaces.IResearchCampaign In all
                If x.ID = id Then Return x
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Item(ByVal Name As String) As BELRAVELInterfaces.IResearchCampaign Implements BELRAVELInterfaces.IResearchCampaignList.Item
        Get
            ' Only the argument is trimmed and lowercased; stored names are lowercased but not
            ' trimmed, and a Nothing argument throws.
            Name = Name.ToLower.Trim
            For Each x As BELRAVELInterfaces.IResearchCampaign In all
                If x.Name.ToLower = Name Then Return x
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Load(ID) returns Nothing, and the parameterless Load and Save have no body, so they return
    ''' False; all three are Overridable.
    ''' </summary>
    Public Overridable Function Load(ByVal ID As Integer) As BELRAVELInterfaces.IResearchCampaign Implements BELRAVELInterfaces.IResearchCampaignList.Load

        Return Nothing

    End Function

    Public Overridable Function Load() As Boolean Implements BELRAVELInterfaces.IResearchCampaignList.Load

    End Function

    Public Overridable Function Save() As Boolean Implements BELRAVELInterfaces.IResearchCampaignList.Save

    End Function

    ''' <summary>
    ''' Returns one below the smallest ID, never above -1: IDs 3 and -2 give -3, and an empty list
    ''' gives -1.
    ''' </summary>
    Protected Function GetNewID() As Integer

        Dim ii As Integer = 0

        For Each searchSource As ResearchCampaign In Me.GetList
            If searchSource.ID < ii Then ii = searchSource.ID
        Next

        ii -= 1

        Return ii

    End Function

    Public Overridable Function NewCampaign() As BELRAVELInterfaces.IResearchCampaign Implements BELRAVELInterfaces.IResearchCampaignList.NewCampaign

        ' The campaign is not added to all; ReadFrom and other callers decide whether to keep it.
        Dim c As New ResearchCampaign
        c.ID = GetNewID()
        c.Parent = Me
        c.Status = eStatus.Draft
        ' NewSegment(True) yields a segment with ID -9999 named Black List, which is added to the
        ' campaign's segments.
        Dim s As BELRAVELInterfaces.IResearchSegment = c.Segments.NewSegment(True)
        c.Segments.GetList.Add(s)

        ' A second segment is made the same way, then renamed Private List and given one rule per
        ' listed term.
        s = c.Segments.NewSegment(True)
        s.Name = "Private List"
        ' Each rule is a Contains test of column 7 against one term, and the rules are linked with
        ' Or.
        For Each search As String In Split("private|privacy|proxy|whois|registration|hosting|domaindiscreet|bluehost|fastdomain|hostmonster|netfirms|1and1", "|")
            Dim r As BELRAVELInterfaces.IResearchSegmentRule = s.Rules.NewRule
            r.LogicalOperator = eEmailMarketingLogicalLinkType.Or
            r.Condition = eEmailMarketingCondition.Contains
            r.ColumnID = 7
            r.Value = search
            s.Rules.GetList.Add(r)
        Next
        c.Segments.GetList.Add(s)

        Return c

    End Function

    Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal Campaign As BELRAVELInterfaces.IResearchCampaign)

        ' Reads count entries into the same given campaign, one after another; nothing is added to
        ' all.
        Dim c1 As Integer = br.ReadInt32
        For c2 As Integer = 0 To c1 - 1
            Campaign.ReadFrom(br, Me)
        Next

    End Sub

    Public Sub ReadFrom(ByVal br As System.IO.BinaryReader) Implements BELRAVELInterfaces.IResearchCampaignList.ReadFrom

        Dim c1 As Integer = br.ReadInt32
        For c2 As Integer = 0 To c1 - 1
            ' NewCampaign adds the two default segments, so they are cleared before reading and
            ' only the segments from the stream remain.
            Dim t As BELRAVELInterfaces.IResearchCampaign = Me.NewCampaign
            t.Segments.GetList.Clear()
            t.ReadFrom(br, Me)
            ' Matches on the incoming OldID, the ID this list knew the campaign by: if local
            ' campaign -1 comes back with OldID -1 and ID 42, the local entry becomes ID 42. Only
            ' the IDs are copied, and t is then dropped.
            Dim target As BELRAVELInterfaces.IResearchCampaign = Me.Item(t.OldID)
            If target IsNot Nothing Then
                If target.Status = eStatus.Deleted Then
                    all.Remove(target)
                Else
                    target.OldID = t.OldID
                    target.ID = t.ID
                End If
            Else
                all.Add(t)
            End If
        Next
    End Sub

    Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements BELRAVELInterfaces.IResearchCampaignList.WriteTo
        Dim list As System.Collections.ArrayList
        ' At Dirty detail only dirty campaigns are written; other levels write all of them,
        ' including Deleted ones.
        If DetailLevel = eDetailLevel.Dirty Then
            list = New ArrayList
            For Each searchSource As BELRAVELInterfaces.IResearchCampaign In Me.all
                If searchSource.IsDirty Then
                    list.Add(searchSource)
                End If
            Next
        Else
            list = Me.all
        End If

        bw.Write(list.Count)
        For Each searchSource As BELRAVELInterfaces.IResearchCampaign In list
            searchSource.WriteTo(bw, DetailLevel)
        Next
    End Sub

End Class
End Namespace

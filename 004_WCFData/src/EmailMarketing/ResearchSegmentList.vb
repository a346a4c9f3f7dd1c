' Holds a campaign's research segments in an ArrayList and builds new ones of three kinds:
' ordinary segments with temporary negative IDs, black-list segments with the fixed ID -9999, and
' copies of an existing segment with fresh IDs for it and its rules. BlackListSegment and
' PrivateListSegment return the first non-deleted segment that carries the matching flag. WriteTo
' and ReadFrom use an Int32 count followed by each segment, and ReadFrom reconciles incoming
' segments by OldID the same way the campaign list does. None of the NewSegment overloads add to
' the list.
Imports System.IO
Imports BELRAVEL
Imports System.Xml.Serialization


Namespace EmailMarketing
<Serializable()> _
Public Class ResearchSegmentList
    Implements BELRAVELInterfaces.IResearchSegmentList

    Protected all As New ArrayList
    ''' <summary>
    ''' Excluded from both binary and XML serialization, so the list is stored without its campaign,
    ''' and Parent stays Nothing after binary deserialization until it is set again.
    ''' </summary>
    <NonSerialized()> _
    <XmlIgnore()> _
    Protected _parent As BELRAVELInterfaces.IResearchCampaign


    Public Function Count() As Long Implements BELRAVELInterfaces.IResearchSegmentList.Count

        Return all.Count

    End Function

    Public Function Delete(ByVal Segment As BELRAVELInterfaces.IResearchSegment) As Boolean Implements BELRAVELInterfaces.IResearchSegmentList.Delete

        ' Only flags the segment. BlackListSegment and PrivateListSegment then skip it, but Count,
        ' Item and WriteTo still see it.
        Segment.Status = eStatus.Deleted
        Return True

    End Function

    Public Function GetList() As System.Collections.ArrayList Implements BELRAVELInterfaces.IResearchSegmentList.GetList

        Return all

    End Function
    Public ReadOnly Property IsDirty() As Boolean Implements BELRAVELInterfaces.IResearchSegmentList.IsDirty
        Get
            For Each x As BELRAVELInterfaces.IResearchSegment In all
                If x.IsDirty Then Return True
            Next
            Return False
        End Get
    End Property


    Public ReadOnly Property Item(ByVal id As Long) As BELRAVELInterfaces.IResearchSegment Implements BELRAVELInterfaces.IResearchSegmentList.Item
        Get
            For Each x As BELRAVELInterfaces.IResearchSegment In all
                If x.ID = id Then Return x
            Next
            Return Nothing
        End Get
    End Property
    Public ReadOnly Property Item(ByVal Name As String) As BELRAVELInterfaces.IResearchSegment Implements BELRAVELInterfaces.IResearchSegmentList.Item
        Get
            ' Only the argument is trimmed and lowercased; stored names are lowercased but not
            ' trimmed, and a Nothing argument throws.
            Name = Name.ToLower.Trim
            For Each x As BELRAVELInterfaces.IResearchSegment In all
                If x.Name.ToLower = Name Then Return x
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Black-list segments are skipped so that their fixed -9999 does not pull new IDs down:
    ''' segments -9999 (black list), -1 and -2 give -3, not -10000.
    ''' </summary>
    Protected Friend Function GetNewID() As Integer

        Dim ii As Integer = 0

        For Each searchSource As ResearchSegment In Me.GetList
            If searchSource.ID < ii AndAlso Not searchSource.IsBlackList Then ii = searchSource.ID
        Next

        ii -= 1

        Return ii

    End Function

    Public Overridable Function NewSegment() As BELRAVELInterfaces.IResearchSegment Implements BELRAVELInterfaces.IResearchSegmentList.NewSegment

        Return NewSegment(False)

    End Function

    Public Overridable Function NewSegment(ByVal BlackList As Boolean) As BELRAVELInterfaces.IResearchSegment Implements BELRAVELInterfaces.IResearchSegmentList.NewSegment

        Dim x As BELRAVELInterfaces.IResearchSegment = New ResearchSegment
        ' Every black-list segment gets the same ID -9999 and the name Black List, so the second
        ' default segment in NewCampaign, later renamed Private List, also starts with IsBlackList
        ' set and ID -9999.
        If BlackList Then
            DirectCast(x, ResearchSegment).IsBlackList = True
            x.ID = -9999
            x.Name = "Black List"
        Else
            x.ID = GetNewID()
        End If
        ' The segment is returned without being added to all; the caller adds it.
        x.Parent = Me
        Return x

    End Function

    Public Property Parent() As BELRAVELInterfaces.IResearchCampaign Implements BELRAVELInterfaces.IResearchSegmentList.Parent
        Get
            Return _parent
        End Get
        Set(ByVal value As BELRAVELInterfaces.IResearchCampaign)
            _parent = value
        End Set
    End Property

    Public ReadOnly Property BlackListSegment() As BELRAVELInterfaces.IResearchSegment Implements BELRAVELInterfaces.IResearchSegmentList.BlackListSegment
        Get
            ' Returns the first non-deleted segment with the flag; for a campaign built by
            ' NewCampaign that is the Black List segment, because it was added first.
            For Each x As BELRAVELInterfaces.IResearchSegment In all
                If x.Status <> eStatus.Deleted Then
                    If x.IsBlackList Then Return x
                End If
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property PrivateListSegment() As BELRAVELInterfaces.IResearchSegment Implements BELRAVELInterfaces.IResearchSegmentList.PrivateListSegment
        Get
            For Each x As BELRAVELInterfaces.IResearchSegment In all
                If x.Status <> eStatus.Deleted Then
                    If x.IsPrivateList Then Return x
                End If
            Next
            Return Nothing
        End Get
    End Property

#Region "Custom Serialization"

    Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BELRAVELInterfaces.IResearchCampaign) Implements BELRAVELInterfaces.IResearchSegmentList.ReadFrom

        Dim c1 As Integer = br.ReadInt32
        For c2 As Integer = 0 To c1 - 1
            ' NewSegment() gives t a fresh negative ID before ReadFrom fills it. A local segment
            ' whose ID equals the incoming OldID then has its IDs replaced, or is removed if
            ' marked Deleted, and in both cases t is discarded.
            Dim t As BELRAVELInterfaces.IResearchSegment = NewSegment()
            t.ReadFrom(br, Me)
            Dim target As BELRAVELInterfaces.IResearchSegment = Me.Item(t.OldID)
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

    Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements BELRAVELInterfaces.IResearchSegmentList.WriteTo
        Dim list As System.Collections.ArrayList
        ' Dirty detail writes only dirty segments; otherwise every segment is written, Deleted
        ' ones included.
        If DetailLevel = eDetailLevel.Dirty Then
            list = New ArrayList
            For Each searchSource As BELRAVELInterfaces.IResearchSegment In Me.all
                If searchSource.IsDirty Then
                    list.Add(searchSource)
                End If
            Next
        Else
            list = Me.all
        End If

        bw.Write(list.Count)
        For Each searchSource As BELRAVELInterfaces.IResearchSegment In list
            searchSource.WriteTo(bw, DetailLevel)
        Next
    End Sub

#End Region

    Public Function NewSegment(ByVal CopyFrom As BELRAVELInterfaces.IResearchSegment) As BELRAVELInterfaces.IResearchSegment Implements BELRAVELInterfaces.IResearchSegmentList.NewSegment

        Dim n As BELRAVELInterfaces.IResearchSegment
        ' Clone supplies the copy, and CopyFrom must not be Nothing. The copy gets a fresh ID from
        ' this list and Draft status but is not added to all.
        n = CopyFrom.Clone
        n.ID = GetNewID()
        n.Status = eStatus.Draft
        n.Parent = Me
        ' Each cloned rule is re-pointed at the copy's rule list, set to Draft and renumbered
        ' through that list's GetNewID, so no rule keeps the original segment's rule list as its
        ' parent.
        For Each r As BELRAVELInterfaces.IResearchSegmentRule In n.Rules.GetList

            r.Parent = n.Rules
            r.Status = eStatus.Draft
            r.ID = DirectCast(n.Rules, ResearchSegmentRuleList).GetNewID()

        Next
        Return n

    End Function


End Class
End Namespace

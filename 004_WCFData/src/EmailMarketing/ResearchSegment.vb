' A research segment whose website membership comes from running its rule list, cached as website
' objects in _Websites and as an ID set in _WebsiteIDs. The Websites getters re-run the rules when
' the cache is missing, stale or forced, rebuild the ID set, mark the segment dirty and record
' where the websites came from in _lastSourceID. ReadFrom and WriteTo share one field order:
' detail-level byte, ID, OldID, the full-detail fields, the rules, three counted ID lists and the
' email text. ReadFrom resolves website IDs through parent.Parent.Websites, so the parent chain
' must be in place. Clone copies the object graph through a BinaryFormatter round trip, while
' Duplicate fills a fresh segment from the target list field by field.
Option Explicit On
Option Strict On

Imports BELRAVEL.BELRAVELInterfaces
Imports BELRAVEL

Namespace EmailMarketing
''' <summary>
''' Needed because Clone round-trips the whole object through BinaryFormatter, which requires every
''' reachable field to be serializable.
''' </summary>
<Serializable()> _
Public Class ResearchSegment
    Inherits SingleBaseValidator
    Implements IResearchSegment

    ''' <summary>
    ''' The three ID sets are created here so ReadFrom, Duplicate and the Websites getters can add
    ''' to them directly, while _Websites and _Rules stay Nothing until first needed.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        _serviceBoards = New HashSet(Of Integer)
        _autoresponders = New HashSet(Of Integer)
        _WebsiteIDs = New HashSet(Of Integer)
    End Sub

    ''' <summary>
    ''' The key is ID as decimal text; setting it parses with Convert.ToInt32, so non-numeric text
    ''' throws a FormatException and Nothing gives 0.
    ''' </summary>
    Public Overrides Property UniqueKey() As String
        Get
            Return ID.ToString
        End Get
        Set(ByVal value As String)
            ID = System.Convert.ToInt32(value)
        End Set
    End Property

    ''' <summary>
    ''' Always returns True; no field is checked.
    ''' </summary>
    Public Overrides Function Validate() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Derived types and the assembly can set the name here without going through the Name setter,
    ''' which marks the segment dirty.
    ''' </summary>
    Protected Friend _Name As String
    Private _Rules As IResearchSegmentRuleList
    Private _Websites As List(Of IResearchWebsite)
    ''' <summary>
    ''' Member website IDs; WriteTo persists this set rather than _Websites, and after loading it
    ''' can hold IDs that had no website object.
    ''' </summary>
    Private _WebsiteIDs As HashSet(Of Integer)
    Private _serviceBoards As HashSet(Of Integer)
    Private _autoresponders As HashSet(Of Integer)

    Public Property ID As Integer Implements IResearchSegment.ID
    Public Property IsBlackList As Boolean Implements IResearchSegment.IsBlackList

    Public ReadOnly Property IsPrivateList As Boolean Implements IResearchSegment.IsPrivateList
        Get
            ' An exact match on the name is required in addition to the black-list flag.
            Return IsBlackList AndAlso _Name = "Private List"
        End Get
    End Property

    Public Property Name As String Implements IResearchSegment.Name
        Set(ByVal value As String)
            _Name = value
            Status = eStatus.Dirty
        End Set
        Get
            Return _Name
        End Get
    End Property

    Public Property OldID As Integer Implements IResearchSegment.OldID

    Public ReadOnly Property Owners As List(Of IResearchWebsiteOwner) Implements IResearchSegment.Owners
        Get
            ' Owners are deduplicated by Owner.ID, keeping the first instance seen; reading this
            ' may re-run the rules through Websites(False, False).
            Dim dictOwners As New Dictionary(Of Integer, IResearchWebsiteOwner)
            For Each w As IResearchWebsite In Websites(False, False)
                If Not dictOwners.ContainsKey(w.Owner.ID) Then dictOwners.Add(w.Owner.ID, w.Owner)
            Next
            Return dictOwners.Values.ToList
        End Get
    End Property

    Public Property Parent As IResearchSegmentList Implements IResearchSegment.Parent
    Public ReadOnly Property Rules As IResearchSegmentRuleList Implements IResearchSegment.Rules
        Get
            ' The rule list is created lazily by the overridable factory and given this segment as
            ' its parent.
            If _Rules Is Nothing Then
                _Rules = NewResearchSegmentRuleList()
                _Rules.Parent = Me
            End If
            Return _Rules
        End Get
    End Property

    Public ReadOnly Property Websites(ForceRun As Boolean, FullList As Boolean) As List(Of IResearchWebsite) Implements IResearchSegment.Websites
        Get
            ' The cache is returned unless it is missing, the rules report that a refresh is
            ' needed, or ForceRun is set.
            If Not _Websites Is Nothing AndAlso Not Rules.IsRefreshNeeded AndAlso Not ForceRun Then Return _Websites
            _Websites = New List(Of IResearchWebsite)
            _Websites = Rules.RunRules(FullList)
            ' Only a full-list run resets the ID set; a partial run adds to the existing IDs. For
            ' example, IDs {1,2} and a run yielding 2 and 3 give {1,2,3}, but the same run with
            ' FullList True gives {2,3}.
            If FullList OrElse _WebsiteIDs Is Nothing Then
                _WebsiteIDs = New HashSet(Of Integer)
            End If
            For Each w As IResearchWebsite In _Websites
                ' Websites with status Deleted stay in the returned list but are left out of the
                ' ID set.
                If Not _WebsiteIDs.Contains(w.ID) AndAlso w.Status <> eStatus.Deleted Then WebsiteIDs.Add(w.ID)
            Next
            ' A rerun changes membership, so the segment is marked dirty, and each rule's
            ' LocalStatus is set to Saved once its results are applied.
            Status = eStatus.Dirty
            For Each r As IResearchSegmentRule In Rules.GetList
                r.LocalStatus = eStatus.Saved
            Next
            ' Sentinel origin codes read back by LastSourceName and ToString: -9999 marks a
            ' full-list run and -999 a non-segment run.
            If FullList Then
                _lastSourceID = -9999
            Else
                _lastSourceID = -999
            End If
            Return _Websites
        End Get
    End Property

    Public ReadOnly Property Websites(ForceRun As Boolean, doMove As Boolean, SourceSegment As IResearchSegment) As List(Of IResearchWebsite) Implements IResearchSegment.Websites
        Get
            ' This overload runs the rules against another segment. SourceSegment must not be
            ' Nothing, because its ID is read unconditionally at the end.
            If Not _Websites Is Nothing AndAlso Not Rules.IsRefreshNeeded AndAlso Not ForceRun Then Return _Websites
            _Websites = Rules.RunRules(SourceSegment)
            ' Unlike the other overload, the ID set is always rebuilt here.
            _WebsiteIDs = New HashSet(Of Integer)
            For Each w As IResearchWebsite In _Websites
                If Not _WebsiteIDs.Contains(w.ID) AndAlso w.Status <> eStatus.Deleted Then
                    WebsiteIDs.Add(w.ID)
                    ' With doMove, each newly accepted ID is taken out of the source's ID set, so
                    ' websites move instead of being copied; the source's cached website list is
                    ' not touched.
                    If doMove Then SourceSegment.WebsiteIDs.Remove(w.ID)
                End If
            Next
            Status = eStatus.Dirty
            If doMove Then SourceSegment.Status = eStatus.Dirty

            For Each r As IResearchSegmentRule In Rules.GetList
                r.LocalStatus = eStatus.Saved
            Next
            ' The source segment's ID becomes the origin code, and LastSource and LastSourceName
            ' later resolve it through Parent.
            _lastSourceID = SourceSegment.ID
            Return _Websites
        End Get
    End Property

    Public ReadOnly Property WebsiteURLs As String() Implements IResearchSegment.WebsiteURLs
        Get
            Dim colURLs As New ArrayList
            ' URLs follow the order of the cached list, including any deleted websites in it.
            For Each W As IResearchWebsite In Websites(False, False)
                colURLs.Add(W.URL)
            Next
            Return CType(colURLs.ToArray(GetType(System.String)), String())
        End Get
    End Property

    Public ReadOnly Property WebsiteIDs As HashSet(Of Integer) Implements IResearchSegment.WebsiteIDs
        Get
            ' The live set is returned, so changes made by callers alter what WriteTo saves
            ' without marking the segment dirty.
            Return _WebsiteIDs
        End Get
    End Property

    Public Overrides ReadOnly Property IsDirty As Boolean Implements IResearchSegment.IsDirty
        Get
            If MyBase.IsDirty Then Return True
            ' A rule list that was never created counts as clean, and this check does not create
            ' one.
            If Not _Rules Is Nothing AndAlso _Rules.IsDirty Then Return True
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Rules calls this on first access, so an override here swaps in a derived rule list type.
    ''' </summary>
    Protected Overridable Function NewResearchSegmentRuleList() As IResearchSegmentRuleList
        Return New ResearchSegmentRuleList
    End Function

    Protected Overridable Function NewResearchWebsite() As IResearchWebsite
        Return New ResearchWebsite
    End Function

    Public Overrides Function ToString() As String
        ' Black lists show only their name.
        If IsBlackList Then Return Name
        ' LastSource scans Parent.GetList, so Parent must be set before any non-black-list segment
        ' is displayed.
        Dim ls As IResearchSegment = LastSource
        ' Checks run in order: a found source segment, then the full-list code, then -999 or 0,
        ' which LastSourceName shows as "Non-Segment". For example, name "A" with 12 websites, 5
        ' owners and source "B" gives "A (12 domains / 5 emails) -> B". Reading the counts may
        ' re-run the rules.
        If Not ls Is Nothing Then Return Name & " (" & Websites(False, False, ls).Count & " domains / " & Owners.Count & " emails) -> " & ls.Name Else If LastSourceID = -9999 Then Return Name & " (" & Websites(False, True).Count & " domains / " & Owners.Count & " emails) -> " & LastSourceName Else If LastSourceID = -999 Or LastSourceID = 0 Then Return Name & " (" & Websites(False, False).Count & " domains / " & Owners.Count & " emails) -> " & LastSourceName
        Return Name & " (" & Websites(False, False).Count & " domains / " & Owners.Count & " emails)"
    End Function

    Public Sub ReadFrom(ByVal br As IO.BinaryReader, parent As IResearchSegmentList) Implements IResearchSegment.ReadFrom
        Me._Parent = parent
        Dim c As Integer
        ' The first byte tells whether the name, flags, status and transfer settings follow;
        ' LoadState records whether they were read.
        Dim dl As eDetailLevel = CType(br.ReadByte(), eDetailLevel)
        _ID = br.ReadInt32
        _OldID = br.ReadInt32
        If dl <> eDetailLevel.Partial Then
            _Name = br.ReadString
            _IsBlackList = br.ReadBoolean
            Status = CType(br.ReadInt32(), eStatus)
            _ticketsPerDay = br.ReadInt32
            _TicketTransferType = CType(br.ReadByte(), eMarketingResearchTransfer)
            _accountsPerDay = br.ReadInt32
            _AutoresponderTransferType = CType(br.ReadByte(), eMarketingResearchTransfer)
            LoadState = eState.Complete
        Else
            LoadState = eState.Partial
        End If

        ' The rules are read next, so they must come right after the segment header in the stream.
        Rules.ReadFrom(br, Me)

        c = br.ReadInt32
        Dim wlist As New List(Of IResearchWebsite)
        If c > 0 Then
            For i As Integer = 0 To c - 1
                Dim ID As Integer = br.ReadInt32
                ' Duplicate IDs are skipped, and an ID whose lookup gives Nothing is still kept in
                ' the ID set but has no website object.
                If Not _WebsiteIDs.Contains(ID) Then
                    WebsiteIDs.Add(ID)
                    Dim w As IResearchWebsite = parent.Parent.Websites.Item(ID)
                    If Not w Is Nothing Then wlist.Add(w)
                End If
            Next
        End If
        c = br.ReadInt32
        If c > 0 Then
            For i As Integer = 0 To c - 1
                _serviceBoards.Add(br.ReadInt32)
            Next
        End If

        c = br.ReadInt32
        If c > 0 Then
            For i As Integer = 0 To c - 1
                _autoresponders.Add(br.ReadInt32)
            Next
        End If

        _email = br.ReadString

        ' Loaded websites are appended to any existing cache instead of replacing it.
        If _Websites Is Nothing Then _Websites = New List(Of IResearchWebsite)
        _Websites.AddRange(wlist)

    End Sub

    Public Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements IResearchSegment.WriteTo
        ' The detail level is written first so ReadFrom knows whether the full-detail fields
        ' follow.
        bw.Write(CType(DetailLevel, Byte))
        bw.Write(_ID)
        bw.Write(_OldID)
        If DetailLevel <> eDetailLevel.Partial Then
            If String.IsNullOrEmpty(_Name) Then bw.Write("") Else bw.Write(_Name) 'If string is empty/nothing, write an empty string - never write nothing
            bw.Write(IsBlackList)
            bw.Write(CType(Status, Integer))

            'Marketing Research transfer
            bw.Write(_ticketsPerDay)
            bw.Write(CType(_TicketTransferType, Byte))
            bw.Write(_accountsPerDay)
            bw.Write(CType(_AutoresponderTransferType, Byte))

        End If

        ' The rules are written between the header and the ID lists, matching the order ReadFrom
        ' reads them in.
        Rules.WriteTo(bw, DetailLevel)

        If _Websites Is Nothing Then _Websites = New List(Of IResearchWebsite)

        Dim eID As Integer
        If Not _WebsiteIDs Is Nothing Then
            ' Each list is written as its count and then the values; a missing set writes count 0,
            ' which ReadFrom treats as empty.
            bw.Write(_WebsiteIDs.Count)
            For Each eID In _WebsiteIDs
                bw.Write(eID)
            Next
        Else
            bw.Write(0)
        End If

        Dim eServiceBoard As Integer
        If Not _serviceBoards Is Nothing Then
            bw.Write(_serviceBoards.Count)
            For Each eServiceBoard In _serviceBoards
                bw.Write(eServiceBoard)
            Next
        Else
            bw.Write(0)
        End If

        Dim eAuto As Integer
        If Not _autoresponders Is Nothing Then
            bw.Write(_autoresponders.Count)
            For Each eAuto In _autoresponders
                bw.Write(eAuto)
            Next
        Else
            bw.Write(0)
        End If

        ' As with the name, Nothing is written as an empty string, so it reads back as "" rather
        ' than Nothing.
        If String.IsNullOrEmpty(_email) Then bw.Write("") Else bw.Write(_email)

    End Sub

    Public Function Clone() As IResearchSegment Implements IResearchSegment.Clone
        ' The in-memory round trip copies the object graph; the copy is then given its own
        ' identity below.
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ms As New IO.MemoryStream()
        Dim newSegment As ResearchSegment = Nothing
        Try
            bf.Serialize(ms, Me)
            ms.Position = 0
            newSegment = CType(bf.Deserialize(ms), ResearchSegment)
        Finally
            ms.Close()
            ms.Dispose()
        End Try
        newSegment._IsBlackList = False 'User will never clone blacklists - but it may break things if it happens
        ' The copy joins the same parent list, and that list must be a ResearchSegmentList because
        ' the cast for GetNewID fails otherwise.
        newSegment.Parent = Me.Parent
        With newSegment
            .Name &= " copy"
            .Status = eStatus.Copied
            .ID = CType(Parent, ResearchSegmentList).GetNewID()
            .Rules.Parent = newSegment
            Dim i As Integer = 0
            ' The index advances only when a rule is kept. Removing a deleted rule shifts the next
            ' one into index i, so each remaining rule is visited once and gets a new ID and
            ' status Copied.
            While i < .Rules.Count
                Dim r As IResearchSegmentRule = CType(.Rules.GetList(i), IResearchSegmentRule)
                If r.Status <> eStatus.Deleted Then
                    r.Parent = .Rules
                    r.Status = eStatus.Copied
                    r.ID = CType(.Rules, ResearchSegmentRuleList).GetNewID()
                    i += 1
                Else
                    .Rules.GetList.Remove(r)
                End If
            End While
        End With
        Return newSegment
    End Function

    ''' <summary>
    ''' Origin code: -9999 means a full-list run, -999 or 0 a non-segment run, and a positive value
    ''' the ID of the source segment.
    ''' </summary>
    Private _lastSourceID As Integer

    Public Property LastSourceID As Integer Implements IResearchSegment.LastSourceID
        Get
            Return _lastSourceID
        End Get
        Set(ByVal value As Integer)
            _lastSourceID = value
        End Set
    End Property

    Public ReadOnly Property LastSourceName As String Implements IResearchSegment.LastSourceName
        Get
            ' Positive codes are looked up in Parent. A missing segment, or any other negative
            ' code, gives an empty string.
            Select Case _lastSourceID
                Case -9999
                    Return "Full List" 'From a Full List Import
                Case -999, 0
                    Return "Non-Segment" 'From a List Import
                Case Is > 0
                    Dim s As IResearchSegment = Parent.Item(_lastSourceID)
                    If Not s Is Nothing Then Return s.Name
            End Select
            Return ""
        End Get
    End Property

    Public ReadOnly Property LastSource As IResearchSegment Implements IResearchSegment.LastSource
        Get
            ' Linear scan that needs Parent to be set. Returns Nothing when no segment has
            ' LastSourceID, and for the full-list code -9999 that black lists also hold as ID.
            If _lastSourceID = -9999 Then Return Nothing
            For Each s As IResearchSegment In Parent.GetList
                If s.ID = LastSourceID Then Return s
            Next
            Return Nothing
        End Get
    End Property

    Private _email As String

    Public Property EmailResults As String Implements IResearchSegment.EmailResults
        Get
            Return _email
        End Get
        Set(ByVal value As String)
            _email = value
            Status = eStatus.Dirty
        End Set
    End Property

    Public ReadOnly Property ServiceBoardIDs As HashSet(Of Integer) Implements IResearchSegment.ServiceBoardIDs
        Get
            Return _serviceBoards
        End Get
    End Property

    Private _ticketsPerDay As Integer

    Public Property TicketsPerDay As Integer Implements IResearchSegment.TicketsPerDay
        Get
            Return _ticketsPerDay
        End Get
        Set(ByVal value As Integer)
            _ticketsPerDay = value
            Status = eStatus.Dirty
        End Set
    End Property

    Private _TicketTransferType As eMarketingResearchTransfer

    Public Property TicketTransferType As eMarketingResearchTransfer Implements IResearchSegment.TicketTransferType
        Get
            Return _TicketTransferType
        End Get
        Set(ByVal value As eMarketingResearchTransfer)
            _TicketTransferType = value
            Status = eStatus.Dirty
        End Set
    End Property

    Private _accountsPerDay As Integer

    Public Property AccountsPerDay As Integer Implements IResearchSegment.AccountsPerDay
        Get
            Return _accountsPerDay
        End Get
        Set(ByVal value As Integer)
            _accountsPerDay = value
            Status = eStatus.Dirty
        End Set
    End Property


    Public ReadOnly Property AutoresponderIDs As HashSet(Of Integer) Implements IResearchSegment.AutoresponderIDs
        Get
            Return _autoresponders
        End Get
    End Property

    Private _AutoresponderTransferType As eMarketingResearchTransfer

    Public Property AutoresponderTransferType As eMarketingResearchTransfer Implements IResearchSegment.AutoresponderTransferType
        Get
            Return _AutoresponderTransferType
        End Get
        Set(ByVal value As eMarketingResearchTransfer)
            _AutoresponderTransferType = value
            Status = eStatus.Dirty
        End Set
    End Property

#Region "Utility functions"
    Public Sub Empty() Implements IResearchSegment.Empty
        ' Clears the IDs and the cached websites only; status, rules and other settings stay as
        ' they are.
        _WebsiteIDs.Clear()
        _Websites.Clear()
    End Sub

    Public Function Duplicate(parentList As IResearchSegmentList) As IResearchSegment Implements IResearchSegment.Duplicate
        ' Unlike Clone, this builds a new segment from parentList.NewSegment and copies fields
        ' explicitly, with the source ID kept as OldID.
        Dim newSegment As ResearchSegment = CType(parentList.NewSegment, ResearchSegment)
        newSegment.OldID = Me.ID
        newSegment.Name = Me.Name 'never a blacklist here
        newSegment._IsBlackList = Me.IsBlackList
        newSegment.LastSourceID = Me.LastSourceID
        newSegment._email = _email
        newSegment._TicketTransferType = _TicketTransferType
        newSegment._AutoresponderTransferType = _AutoresponderTransferType
        newSegment._ticketsPerDay = _ticketsPerDay
        newSegment._accountsPerDay = _accountsPerDay
        newSegment._serviceBoards.UnionWith(_serviceBoards)
        newSegment._autoresponders.UnionWith(_autoresponders)
        ' Each rule is duplicated into the new rule list with a fresh ID and status Copied,
        ' including rules marked Deleted.
        For Each r As IResearchSegmentRule In Rules.GetList()
            Dim newRule As IResearchSegmentRule = r.Duplicate(newSegment.Rules)
            newRule.ID = CType(newSegment.Rules, ResearchSegmentRuleList).GetNewID
            newRule.Status = eStatus.Copied
            newSegment.Rules.GetList.Add(newRule)
        Next
        Dim rList As ResearchWebsiteList = CType(parentList.Parent.Websites, ResearchWebsiteList)
        ' Only websites found in the target list's dictAll are carried over, as those instances.
        ' The ID set is rebuilt from them, not copied.
        ' A segment that never ran or loaded has no website list, and nothing is carried over.
        If _Websites Is Nothing Then Return newSegment
        newSegment._Websites = New List(Of IResearchWebsite)
        For Each w As IResearchWebsite In Me._Websites
            If rList.dictAll.ContainsKey(w.ID) Then
                newSegment._Websites.Add(rList.dictAll(w.ID))
                newSegment._WebsiteIDs.Add(w.ID)
            End If
        Next
        Return newSegment
    End Function
#End Region

End Class
End Namespace

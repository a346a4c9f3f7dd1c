''' <summary>
''' Declares the segments of one research campaign. Each segment filters the campaign's websites
''' through an IResearchSegmentRuleList and can also pass websites on to service boards and
''' autoresponders. The list exposes a black-list segment and a private-list segment alongside
''' ordinary ones. Segments link to their list through Parent, the list links to its campaign, and
''' both levels stream through WriteTo and ReadFrom.
''' </summary>
Public Interface IResearchSegmentList
    Property Parent() As IResearchCampaign

    Function Count() As Long
    Default ReadOnly Property Item(ByVal id As Long) As IResearchSegment
    Default ReadOnly Property Item(ByVal Name As String) As IResearchSegment
    ''' <summary>
    ''' Both properties are read-only and return a single IResearchSegment; the matching IsBlackList
    ''' and IsPrivateList flags live on the segment itself.
    ''' </summary>
    ReadOnly Property BlackListSegment() As IResearchSegment
    ReadOnly Property PrivateListSegment() As IResearchSegment

    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean

    ''' <summary>
    ''' The three overloads create a plain segment, one with a BlackList flag, or one based on an
    ''' existing segment passed as CopyFrom.
    ''' </summary>
    Overloads Function NewSegment() As IResearchSegment
    Overloads Function NewSegment(ByVal BlackList As Boolean) As IResearchSegment
    Overloads Function NewSegment(ByVal CopyFrom As IResearchSegment) As IResearchSegment

    Function Delete(ByVal Segment As IResearchSegment) As Boolean

    Overloads Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResearchCampaign)

End Interface

Public Interface IResearchSegment
    Inherits ISingleBaseValidator

    Property ID() As Integer
    Property OldID() As Integer
    Property Parent() As IResearchSegmentList
    Property Name() As String
    Property EmailResults() As String

    ''' <summary>
    ''' These flags are read-only here; among these interfaces, the only BlackList input is the
    ''' NewSegment(Boolean) overload.
    ''' </summary>
    ReadOnly Property IsBlackList() As Boolean
    ReadOnly Property IsPrivateList() As Boolean
    ''' <summary>
    ''' A HashSet holds each website ID at most once.
    ''' </summary>
    ReadOnly Property WebsiteIDs() As HashSet(Of Integer)
    ReadOnly Property Rules() As IResearchSegmentRuleList
    ''' <summary>
    ''' The two default overloads differ in argument count, so seg(True, False) calls this one and
    ''' seg(True, False, other) calls the three-argument version that takes a source segment.
    ''' </summary>
    Default ReadOnly Property Websites(ByVal ForceRun As Boolean, ByVal FullList As Boolean) As List(Of IResearchWebsite)
    Default ReadOnly Property Websites(ByVal ForceRun As Boolean, ByVal doMove As Boolean, ByVal SourceSegment As IResearchSegment) As List(Of IResearchWebsite)
    ReadOnly Property WebsiteURLs() As String()
    ReadOnly Property Owners() As List(Of IResearchWebsiteOwner)

    ''' <summary>
    ''' Only LastSourceID is settable; LastSourceName and LastSource are read-only.
    ''' </summary>
    Property LastSourceID() As Integer
    ReadOnly Property LastSourceName() As String
    ReadOnly Property LastSource() As IResearchSegment

    Function Clone() As IResearchSegment


    Overloads Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResearchSegmentList)

    Sub Empty()

    ''' <summary>
    ''' Each transfer target follows one pattern: a read-only ID set, a per-day count and an
    ''' eMarketingResearchTransfer type. ServiceBoardIDs goes with TicketsPerDay, and
    ''' AutoresponderIDs goes with AccountsPerDay.
    ''' </summary>
    ReadOnly Property ServiceBoardIDs() As HashSet(Of Integer)
    Property TicketsPerDay() As Integer
    Property TicketTransferType() As eMarketingResearchTransfer
    ReadOnly Property AutoresponderIDs() As HashSet(Of Integer)
    Property AccountsPerDay() As Integer
    Property AutoresponderTransferType() As eMarketingResearchTransfer

    ''' <summary>
    ''' Duplicate takes the list that should receive the copy, unlike Clone, which takes no
    ''' arguments.
    ''' </summary>
    Overloads Function Duplicate(ByVal parentList As IResearchSegmentList) As IResearchSegment

End Interface

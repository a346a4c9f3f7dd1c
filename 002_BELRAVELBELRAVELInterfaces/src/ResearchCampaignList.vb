''' <summary>
''' Declares the top of a research tree. The campaign list holds IResearchCampaign objects, and each
''' campaign owns a segment list, a website list and an owner list, each of which links back to it
''' through Parent. Every level has a WriteTo and ReadFrom pair for BinaryWriter and BinaryReader
''' streams. ReadFrom below the list takes the owning object, which matches each member's Parent
''' property.
''' </summary>
Public Interface IResearchCampaignList

    Function Count() As Long
    ''' <summary>
    ''' The ID indexer takes a Long while IResearchCampaign.ID is an Integer; an Integer argument
    ''' widens to Long, so it still resolves here rather than to the name overload.
    ''' </summary>
    Default ReadOnly Property Item(ByVal id As Long) As IResearchCampaign
    Default ReadOnly Property Item(ByVal Name As String) As IResearchCampaign

    Function Load() As Boolean
    ''' <summary>
    ''' Unlike the parameterless Load, which returns a Boolean, this overload returns the campaign
    ''' for the given ID.
    ''' </summary>
    Function Load(ByVal ID As Integer) As IResearchCampaign
    Function Save() As Boolean
    Function GetList() As ArrayList

    ReadOnly Property IsDirty() As Boolean

    Function NewCampaign() As IResearchCampaign
    Function Delete(ByVal Campaign As IResearchCampaign) As Boolean

    Overloads Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    ''' <summary>
    ''' The list-level ReadFrom takes no DetailLevel and no parent, unlike WriteTo and the ReadFrom
    ''' methods of the members.
    ''' </summary>
    Overloads Sub ReadFrom(ByVal br As System.IO.BinaryReader)
End Interface

Public Interface IResearchCampaign
    Inherits ISingleBaseValidator
    Property ID() As Integer
    Property OldID() As Integer
    Property Parent() As IResearchCampaignList
    Property Name() As String
    Property LastDomainAdded() As Date
    Property NameServers() As String
    Property DailyScanNameServers() As Boolean
    Property LastScan() As Date
    Property UseCommonProxySchedule() As Boolean
    Property doWhois() As Boolean
    Property doSpyFu() As Boolean
    Property doPipl() As Boolean
    Property doFB() As Boolean
    Property doCompete() As Boolean
    Property whoisUser() As String
    Property whoisKey() As String
    Property DailyScanUserID() As Integer

    Property LockUserID() As Integer
    ''' <summary>
    ''' LockDate has no setter, whereas LockUserID does; locking is done through Lock, which returns
    ''' an Integer, and Unlock, which takes the same user ID.
    ''' </summary>
    ReadOnly Property LockDate() As Date
    ''' <summary>
    ''' scanOptions is a single Byte, so it holds values from 0 to 255.
    ''' </summary>
    Property scanOptions() As Byte
    Property scanAdded() As Boolean
    Property scanDeleted() As Boolean
    Property runSegmentRules() As Boolean
    Property TransferToSupportDesk() As Boolean
    Property TransferToAutoresponder() As Boolean
    Property DeleteDeadDomains() As Boolean
    Property UsedProxies() As Integer

    ReadOnly Property Segments() As IResearchSegmentList
    ReadOnly Property Websites() As IResearchWebsiteList
    ''' <summary>
    ''' This overload returns a plain List(Of IResearchWebsite) filtered by its two arguments rather
    ''' than the campaign's IResearchWebsiteList.
    ''' </summary>
    ReadOnly Property Websites(ByVal NoSegment As Boolean, ByVal SkipSegment As IResearchSegment) As List(Of IResearchWebsite)
    ReadOnly Property Owners() As IResearchWebsiteOwnerList

    ''' <summary>
    ''' Shadows hides any same-named members of the inherited interfaces, so calls through
    ''' IResearchCampaign bind to these signatures, and ReadFrom receives the owning list.
    ''' </summary>
    Shadows Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Shadows Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResearchCampaignList)

    Function Lock(ByVal userID As Integer) As Integer
    Sub Unlock(ByVal userID As Integer)

    ''' <summary>
    ''' Duplicate takes a start and end date pair, unlike the child Duplicate methods, which take a
    ''' target parent list.
    ''' </summary>
    Overloads Function Duplicate(ByVal dtFrom As Date, ByVal dtTo As Date) As IResearchCampaign
End Interface

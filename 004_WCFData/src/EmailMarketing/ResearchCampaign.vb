' Holds one research campaign: its scan and lookup settings, a byte of option flags, lock fields,
' and three lazily created child lists of owners, websites and segments that point back to it.
' Property setters mark the campaign Changed through Status, and IsDirty also asks each child list
' that has already been created. ReadFrom and WriteTo stream the campaign, then its owners,
' websites and segments, in one fixed binary order, so the two must change together. Duplicate
' builds a copy through the parent list and remaps each copied website to its copied owner.
#Region " Imports "

Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces
Imports System.IO

#End Region

Namespace EmailMarketing
   ''' <summary>
   ''' Marked Serializable so the campaign and the child lists held in its fields can also go
   ''' through .NET serialization, apart from the hand-written binary format below.
   ''' </summary>
   <Serializable()> _
   Public Class ResearchCampaign
      Inherits SingleBaseValidator
      Implements IResearchCampaign, IComparable

#Region " Construction "

      Public Sub New()

      End Sub

#End Region

#Region " ISingleBase Implementation "

      ''' <summary>
      ''' The key is the numeric ID as text; setting it parses with Convert.ToInt32, so "42" gives
      ''' ID 42 and a non-numeric string throws FormatException.
      ''' </summary>
      Public Overrides Property UniqueKey() As String
         Get
            Return ID.ToString()
         End Get
         Set(ByVal value As String)
            ID = System.Convert.ToInt32(value)
         End Set
      End Property

      ''' <summary>
      ''' No field is checked here, so every campaign state passes validation.
      ''' </summary>
      Public Overloads Overrides Function Validate() As Boolean
         Return True
      End Function

      ''' <summary>
      ''' Auto-implemented, so its hidden backing field _id is what ReadFrom and WriteTo read and
      ''' write directly.
      ''' </summary>
      Public Property ID() As Integer Implements IResearchCampaign.ID
      ''' <summary>
      ''' A child list that was never created counts as clean; testing the fields instead of
      ''' Segments, Websites or Owners avoids creating empty lists just to ask whether they changed.
      ''' </summary>
      Public Overrides ReadOnly Property IsDirty() As Boolean
         Get
            If MyBase.IsDirty Then Return True
            If _segments IsNot Nothing Then
               If _segments.IsDirty Then Return True
            End If
            If _websites IsNot Nothing Then
               If _websites.IsDirty Then Return True
            End If
            If _owners IsNot Nothing Then
               If _owners.IsDirty Then Return True
            End If
            Return False
         End Get
      End Property

      Private _name As String
      ''' <summary>
      ''' Also the text used by ToString and therefore by CompareTo, so changing a name changes the
      ''' sort order of campaigns.
      ''' </summary>
      Public Property Name() As String Implements IResearchCampaign.Name
         Get
            Return _name
         End Get
         Set(ByVal value As String)
            _name = value
            Me.Status = eStatus.Changed
         End Set
      End Property

      Private _lastDomainAdded As Date
      ''' <summary>
      ''' Unlike most setters here, this one, OldID and Parent leave Status untouched, so setting
      ''' them alone does not make the campaign dirty.
      ''' </summary>
      Public Property LastDomainAdded() As Date Implements IResearchCampaign.LastDomainAdded
         Get
            Return _lastDomainAdded
         End Get
         Set(ByVal value As Date)
            _lastDomainAdded = value
         End Set
      End Property

      Private _oldID As Integer
      Public Property OldID() As Integer Implements IResearchCampaign.OldID
         Get
            Return _oldID
         End Get
         Set(ByVal value As Integer)
            _oldID = value
         End Set
      End Property

      Private _parent As IResearchCampaignList
      Public Property Parent() As IResearchCampaignList Implements IResearchCampaign.Parent
         Get
            Return _parent
         End Get
         Set(ByVal value As IResearchCampaignList)
            _parent = value
         End Set
      End Property

      Private _segments As IResearchSegmentList
      ''' <summary>
      ''' Created on first read with Parent set to this campaign, so callers never see Nothing;
      ''' Websites and Owners follow the same pattern.
      ''' </summary>
      Public ReadOnly Property Segments() As IResearchSegmentList Implements IResearchCampaign.Segments
         Get
            If _segments Is Nothing Then
               _segments = NewResearchSegmentList()
               _segments.Parent = Me
            End If
            Return _segments
         End Get
      End Property

      Private _websites As IResearchWebsiteList
      Public ReadOnly Property Websites() As IResearchWebsiteList  Implements IResearchCampaign.Websites
         Get
            If _websites Is Nothing Then
               _websites = NewResearchWebsiteList()
               _websites.Parent = Me
            End If
            Return _websites
         End Get
      End Property

      ''' <summary>
      ''' With NoSegment False this returns every website not marked Deleted. With True it also
      ''' drops websites whose lowercased URL is listed by any segment other than SkipSegment
      ''' (matched by ID) whose rules need no refresh.
      ''' </summary>
      Public ReadOnly Property Websites(ByVal NoSegment As Boolean, ByVal SkipSegment As IResearchSegment) As List(Of IResearchWebsite) Implements IResearchCampaign.Websites
         Get
            If NoSegment = False Then
               Dim Returnlist As New List(Of IResearchWebsite)
               For Each w As IResearchWebsite In Me.Websites.GetList
                  If w.Status <> eStatus.Deleted Then
                     Returnlist.Add(w)
                  End If
               Next
               Return Returnlist
            Else
               Dim Returnlist As New List(Of IResearchWebsite)
               Dim UniqueURLs As New HashSet(Of String)
               ' Segments are only scanned when there is at least one website, because with none
               ' the result is empty anyway.
               If Me.Websites.GetList.Count > 0 Then
                  For Each s As IResearchSegment In Segments.GetList
                     If SkipSegment Is Nothing OrElse SkipSegment.ID <> s.ID Then
                        ' A segment whose rules still need a refresh adds no URLs, so its websites
                        ' stay in the result as if no segment claimed them.
                        If s.Rules.IsRefreshNeeded = False Then
                           UniqueURLs.UnionWith(s.WebsiteURLs)
                        End If
                     End If
                  Next
               End If
               For Each w As IResearchWebsite In Me.Websites.GetList
                  ' The HashSet uses the default case-sensitive comparer and only the website side
                  ' is lowercased, so a URL hides a website only when the segment's WebsiteURLs
                  ' already hold it in lowercase.
                  If UniqueURLs.Contains(w.URL.ToLower()) = False Then
                     If w.Status <> eStatus.Deleted Then
                        Returnlist.Add(w)
                     End If
                  End If
               Next
               Return Returnlist
            End If
         End Get
      End Property

      ''' <summary>
      ''' Overridable factories let a derived campaign supply its own list types; Duplicate casts to
      ''' ResearchWebsiteOwnerList, ResearchWebsiteList and ResearchSegmentList, so an override must
      ''' still return those types or Duplicate throws InvalidCastException.
      ''' </summary>
      Protected Overridable Function NewResearchWebsiteOwnerList() As IResearchWebsiteOwnerList
         Return New ResearchWebsiteOwnerList
      End Function
      Protected Overridable Function NewResearchWebsiteList() As IResearchWebsiteList
         Return New ResearchWebsiteList
      End Function
      Protected Overridable Function NewResearchSegmentList() As IResearchSegmentList
         Return New ResearchSegmentList()
      End Function

      ''' <summary>
      ''' Reads the layout written by WriteTo: a detail-level byte, ID, OldID, the full field block
      ''' unless the level is Minimal, then owners, websites and segments. Fields are assigned
      ''' directly so setters do not overwrite the stored Status.
      ''' </summary>
      Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResearchCampaignList) Implements IResearchCampaign.ReadFrom
         _parent = parent

         Dim dl As eDetailLevel = CType(br.ReadByte, eDetailLevel)

         _id = br.ReadInt32
         _oldID = br.ReadInt32

         ' A Minimal record carries only the two IDs, so the other fields keep their current
         ' values and LoadState records that only a partial load happened.
         If dl <> eDetailLevel.Minimal Then
            _name = br.ReadString
            ' Dates travel as Int64 from Date.ToBinary, which keeps the Kind (local, UTC or
            ' unspecified) across the round trip.
            _lastDomainAdded = Date.FromBinary(br.ReadInt64)
            _nameServers = br.ReadString()
            _dailyScanNameServers = br.ReadBoolean()
            _lastScan = Date.FromBinary(br.ReadInt64())
            _useCommonProxySchedule = br.ReadBoolean()
            _doWhois = br.ReadBoolean()
            _doSpyFu = br.ReadBoolean()
            _doPipl = br.ReadBoolean()
            _doFB = br.ReadBoolean()
            _doCompete = br.ReadBoolean
            _whoisUser = br.ReadString
            _whoisKey = br.ReadString
            _dailyScanUserID = br.ReadInt32()
            _lockUserID = br.ReadInt32()
            _lockDate = Date.FromBinary(br.ReadInt64())
            _scanOptions = br.ReadByte
            ' The stored status is restored last, after all field reads, so the loaded object
            ' reports the same status it had when written.
            Me.Status = CType(br.ReadInt32, eStatus)

            LoadState = eState.Loaded
         Else
            LoadState = eState.LoadedMinimal
         End If

         ' The child lists are read even for Minimal records, and in this exact order; the lazy
         ' getters create each list with Parent already set before it reads.
         Me.Owners.ReadFrom(br, Me)
         Me.Websites.ReadFrom(br, Me)
         Me.Segments.ReadFrom(br, Me)
      End Sub

      ''' <summary>
      ''' Every value is written in the same order ReadFrom reads it, and the detail level goes
      ''' first so the reader knows whether the full field block follows.
      ''' </summary>
      Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements IResearchCampaign.WriteTo
         bw.Write(CType(DetailLevel, Byte))

         bw.Write(_id)
         bw.Write(_oldID)
         If DetailLevel <> eDetailLevel.Minimal Then
            ' BinaryWriter.Write(String) throws on Nothing, so empty or missing strings are
            ' written as "" and come back from ReadFrom as "" rather than Nothing.
            If String.IsNullOrEmpty(_name) Then
               bw.Write("")
            Else
               bw.Write(_name)
            End If
            bw.Write(_lastDomainAdded.ToBinary)
            If String.IsNullOrEmpty(_nameServers) Then
               bw.Write("")
            Else
               bw.Write(_nameServers)
            End If
            bw.Write(_dailyScanNameServers)
            bw.Write(_lastScan.ToBinary())
            bw.Write(_useCommonProxySchedule)
            bw.Write(_doWhois)
            bw.Write(_doSpyFu)
            bw.Write(_doPipl)
            bw.Write(_doFB)
            bw.Write(_doCompete)
            If String.IsNullOrEmpty(_whoisUser) Then
               bw.Write("")
            Else
               bw.Write(_whoisUser)
            End If
            If String.IsNullOrEmpty(_whoisKey) Then
               bw.Write("")
            Else
               bw.Write(_whoisKey)
            End If
            bw.Write(_dailyScanUserID)
            bw.Write(_lockUserID)
            bw.Write(_lockDate.ToBinary())
            bw.Write(_scanOptions)
            bw.Write(CType(Me.Status, Integer))
         End If

         ' The detail level is passed on so each child list writes in the mode its own ReadFrom
         ' will expect.
         Me.Owners.WriteTo(bw, DetailLevel)
         Me.Websites.WriteTo(bw, DetailLevel)
         Me.Segments.WriteTo(bw, DetailLevel)
      End Sub

#End Region

#Region " IResearchCampaign Implementation "

      Private _owners As IResearchWebsiteOwnerList
      Public ReadOnly Property Owners() As IResearchWebsiteOwnerList Implements IResearchCampaign.Owners
         Get
            If _owners Is Nothing Then
               _owners = NewResearchWebsiteOwnerList()
               _owners.Parent = Me
            End If
            Return _owners
         End Get
      End Property

      Public Overrides Function ToString() As String
         Return Name
      End Function

      ''' <summary>
      ''' Orders campaigns by their names with culture-sensitive String.Compare on the two ToString
      ''' results.
      ''' </summary>
      Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
         Return String.Compare(Me.ToString(), obj.ToString)
      End Function

      Private _dailyScanNameServers As Boolean
      Public Property DailyScanNameServers() As Boolean Implements IResearchCampaign.DailyScanNameServers
         Get
            Return _dailyScanNameServers
         End Get
         Set(ByVal value As Boolean)
            _dailyScanNameServers = value
            Me.Status = eStatus.Changed
         End Set
      End Property

      Private _nameServers As String
      Public Property NameServers() As String Implements IResearchCampaign.NameServers
         Get
            Return _nameServers
         End Get
         Set(ByVal value As String)
            _nameServers = value
            Me.Status = eStatus.Changed
         End Set
      End Property

      Private _lastScan As Date
      Public Property LastScan() As Date Implements IResearchCampaign.LastScan
         Get
            Return _lastScan
         End Get
         Set(ByVal value As Date)
            _lastScan = value
            Me.Status = eStatus.Changed
         End Set
      End Property

      Private _useCommonProxySchedule As Boolean
      ''' <summary>
      ''' Allocate same number of Proxy to all users
      ''' </summary>
      Public Property UseCommonProxySchedule() As Boolean Implements IResearchCampaign.UseCommonProxySchedule
         Get
            Return _useCommonProxySchedule
         End Get
         Set(ByVal value As Boolean)
            _useCommonProxySchedule = value
            Me.Status = eStatus.Changed
         End Set
      End Property

      Private _doSpyFu As Boolean
      Public Property doSpyFu() As Boolean Implements IResearchCampaign.doSpyFu
         Get
            Return _doSpyFu
         End Get
         Set(ByVal value As Boolean)
            _doSpyFu = value
            Me.Status = eStatus.Changed
         End Set
      End Property

      Private _doWhois As Boolean
      Public Property doWhois() As Boolean Implements IResearchCampaign.doWhois
         Get
            Return _doWhois
         End Get
         Set(ByVal value As Boolean)
            _doWhois = value
            Me.Status = eStatus.Changed
         End Set
      End Property

      Private _whoisKey As String
      Public Property whoisKey() As String Implements IResearchCampaign.whoisKey
         Get
            Return _whoisKey
         End Get
         Set(ByVal value As String)
            _whoisKey = value
            Me.Status = eStatus.Changed
         End Set
      End Property

      Private _whoisUser As String
      Public Property whoisUser() As String Implements IResearchCampaign.whoisUser
         Get
            Return _whoisUser
         End Get
         Set(ByVal value As String)
            _whoisUser = value
            Me.Status = eStatus.Changed
         End Set
      End Property

      Private _doCompete As Boolean
      Public Property doCompete() As Boolean Implements IResearchCampaign.doCompete
         Get
            Return _doCompete
         End Get
         Set(ByVal value As Boolean)
            _doCompete = value
            Me.Status = eStatus.Changed
         End Set
      End Property

      Private _doFB As Boolean
      Public Property doFB() As Boolean Implements IResearchCampaign.doFB
         Get
            Return _doFB
         End Get
         Set(ByVal value As Boolean)
            _doFB = value
            Me.Status = eStatus.Changed
         End Set
      End Property

      Private _doPipl As Boolean
      Public Property doPipl() As Boolean Implements IResearchCampaign.doPipl
         Get
            Return _doPipl
         End Get
         Set(ByVal value As Boolean)
            _doPipl = value
            Me.Status = eStatus.Changed
         End Set
      End Property

      Private _dailyScanUserID As Integer
      Public Property DailyScanUserID() As Integer Implements IResearchCampaign.DailyScanUserID
         Get
            Return _dailyScanUserID
         End Get
         Set(ByVal value As Integer)
            _dailyScanUserID = value
            Me.Status = eStatus.Changed
         End Set
      End Property

      ''' <summary>
      ''' Setting the lock user does not mark the campaign Changed; LockDate has no setter and is
      ''' filled only by ReadFrom.
      ''' </summary>
      Private _lockUserID As Integer
      Public Property LockUserID() As Integer Implements IResearchCampaign.LockUserID
         Get
            Return _lockUserID
         End Get
         Set(ByVal value As Integer)
            _lockUserID = value
         End Set
      End Property

      Private _lockDate As Date
      Public ReadOnly Property LockDate() As Date Implements IResearchCampaign.LockDate
         Get
            Return _lockDate
         End Get
      End Property

      ''' <summary>
      ''' The base version takes no lock and returns -1; derived types override Lock and Unlock to
      ''' supply the real behaviour.
      ''' </summary>
      Public Overridable Function Lock(ByVal userID As Integer) As Integer Implements IResearchCampaign.Lock
         'Do Nothing
         Return -1
      End Function

      Public Overridable Sub Unlock(ByVal userID As Integer) Implements IResearchCampaign.Unlock
         'Do Nothing
      End Sub

      ''' <summary>
      ''' One byte holds six flags: &amp;H1 scanAdded, &amp;H2 scanDeleted, &amp;H4 runSegmentRules,
      ''' &amp;H8 TransferToSupportDesk, &amp;H10 TransferToAutoresponder, &amp;H20
      ''' DeleteDeadDomains.
      ''' </summary>
      Private _scanOptions As Byte
      ''' <summary>
      ''' True when bit &amp;H1 is set or when neither &amp;H1 nor &amp;H2 is set. With &amp;H0 or
      ''' &amp;H4 the result is True, with &amp;H2 it is False, and with &amp;H3 it is True.
      ''' </summary>
      Public Property scanAdded() As Boolean Implements IResearchCampaign.scanAdded
         Get
            'default is added
            If (_scanOptions And &H3) = 0 OrElse (_scanOptions And &H1) = &H1 Then
               Return True
            End If
            Return False
         End Get
         Set(ByVal value As Boolean)
            If value = True Then
               ' Each flag setter changes only its own bit and leaves the other five as they were.
               _scanOptions = _scanOptions Or &H1
            Else
               _scanOptions = _scanOptions And Not &H1
            End If
            Me.Status = eStatus.Changed
         End Set
      End Property

      Public Property scanDeleted() As Boolean Implements IResearchCampaign.scanDeleted
         Get
            If (_scanOptions And &H2) = &H2 Then
               Return True
            End If
            Return False
         End Get
         Set(ByVal value As Boolean)
            If value = True Then
               _scanOptions = _scanOptions Or &H2
            Else
               _scanOptions = _scanOptions And Not &H2
            End If
            Me.Status = eStatus.Changed
         End Set
      End Property

      ''' <summary>
      ''' Assigning the whole byte replaces every flag at once; Duplicate copies the options this
      ''' way.
      ''' </summary>
      Public Property scanOptions() As Byte Implements IResearchCampaign.scanOptions
         Get
            Return _scanOptions
         End Get
         Set(ByVal value As Byte)
            _scanOptions = value
            Me.Status = eStatus.Changed
         End Set
      End Property

      Public Property runSegmentRules() As Boolean Implements IResearchCampaign.runSegmentRules
         Get
            If (_scanOptions And &H4) = &H0 Then
               Return False
            End If
            Return True
         End Get
         Set(ByVal value As Boolean)
            If value = True Then
               _scanOptions = _scanOptions Or &H4
            Else
               _scanOptions = _scanOptions And Not &H4
            End If
            Me.Status = eStatus.Changed
         End Set
      End Property

      Public Property TransferToSupportDesk() As Boolean Implements IResearchCampaign.TransferToSupportDesk
         Get
            If (_scanOptions And &H8) = &H0 Then
               Return False
            End If
            Return True
         End Get
         Set(ByVal value As Boolean)
            If value = True Then
               _scanOptions = _scanOptions Or &H8
            Else
               _scanOptions = _scanOptions And Not &H8
            End If
            Me.Status = eStatus.Changed
         End Set
      End Property

      Public Property TransferToAutoresponder() As Boolean Implements IResearchCampaign.TransferToAutoresponder
         Get
            If (_scanOptions And &H10) = &H0 Then
               Return False
            End If
            Return True
         End Get
         Set(ByVal value As Boolean)
            If value = True Then
               _scanOptions = _scanOptions Or &H10
            Else
               _scanOptions = _scanOptions And Not &H10
            End If
            Me.Status = eStatus.Changed
         End Set
      End Property

      Public Property DeleteDeadDomains() As Boolean Implements IResearchCampaign.DeleteDeadDomains
         Get
            If (_scanOptions And &H20) = &H0 Then
               Return False
            End If
            Return True
         End Get
         Set(ByVal value As Boolean)
            If value = True Then
               _scanOptions = _scanOptions Or &H20
            Else
               _scanOptions = _scanOptions And Not &H20
            End If
            Me.Status = eStatus.Changed
         End Set
      End Property

      ''' <summary>
      ''' Needs Parent set, since the copy comes from Parent.NewCampaign. Settings are copied
      ''' through the interface setters, every owner and segment is copied, and only websites whose
      ''' CreateDate falls between dtFrom and dtTo inclusive are copied.
      ''' </summary>
      Public Function Duplicate(ByVal dtFrom As Date, ByVal dtTo As Date) As IResearchCampaign Implements IResearchCampaign.Duplicate
         ' The new campaign's OldID records this campaign's ID, linking the copy to its source.
         Dim ok As IResearchCampaign = Parent.NewCampaign
         ok.OldID = ID
         ok.Name = Name
         ok.LastDomainAdded = LastDomainAdded
         ok.NameServers = NameServers
         ' The copy starts with daily name-server scanning off and LockUserID -1, whatever this
         ' campaign has.
         ok.DailyScanNameServers = False
         ok.LastScan = LastScan
         ok.UseCommonProxySchedule = UseCommonProxySchedule
         ok.doWhois = doWhois
         ok.doSpyFu = doSpyFu
         ok.doPipl = doPipl
         ok.doFB = doFB
         ok.doCompete = doCompete
         ok.whoisUser = whoisUser
         ok.whoisKey = whoisKey
         ok.DailyScanUserID = DailyScanUserID
         ok.LockUserID = -1
         ok.scanOptions = scanOptions
         ok.UsedProxies = UsedProxies
         ' The copy's segment list is emptied first, so only the segments copied below end up in
         ' it.
         ok.Segments.GetList.Clear()

         Dim oldNew As New List(Of IResearchWebsiteOwner)
         ' Each copied owner keeps the ID that o.Duplicate gave it in OldID and then takes a fresh
         ' ID; oldNew is the lookup used to point copied websites at copied owners.
         For Each o As IResearchWebsiteOwner In Me.Owners.GetList
            Dim newO As IResearchWebsiteOwner = o.Duplicate(ok.Owners)
            newO.OldID = newO.ID
            newO.ID = CType(ok.Owners, ResearchWebsiteOwnerList).GetNewID()
            newO.Status = eStatus.Added
            ok.Owners.GetList.Add(newO)
            oldNew.Add(newO)
         Next
         For Each w As IResearchWebsite In Me.Websites.GetList
            ' Both ends are inclusive, so a website created exactly at dtFrom or dtTo is copied.
            If w.CreateDate >= dtFrom AndAlso w.CreateDate <= dtTo Then
               Dim new_w As IResearchWebsite = w.Duplicate(ok.Websites)
               new_w.OldID = new_w.ID
               new_w.ID = CType(ok.Websites, ResearchWebsiteList).GetNewID()

               ' A website owner with ID 7 is remapped to the copied owner whose OldID is 7.
               ' Without such a match FirstOrDefault gives Nothing, and a website with no owner or
               ' an owner ID of 0 or less keeps whatever owner w.Duplicate gave it.
               If w.Owner IsNot Nothing AndAlso w.Owner.ID > 0 Then
                  new_w.Owner = oldNew.FirstOrDefault(Function(x As IResearchWebsiteOwner) x.OldID = w.Owner.ID)
               End If
               new_w.Status = eStatus.Added
               ' Websites go into the concrete list's all collection keyed by URL, through the
               ' copy's _websites field, so this needs NewCampaign to return a ResearchCampaign
               ' whose website list already exists.
               CType(CType(ok, ResearchCampaign)._websites, ResearchWebsiteList).all.Add(new_w.URL, new_w)
            End If
         Next
         ' Every segment is copied regardless of dates, and each one gets a new ID and Added
         ' status; unlike owners and websites, its OldID is not set here.
         For Each s As IResearchSegment In Me.Segments.GetList
            Dim news As IResearchSegment = s.Duplicate(ok.Segments)
            news.ID = CType(ok.Segments, ResearchSegmentList).GetNewID()
            news.Status = eStatus.Added
            ok.Segments.GetList.Add(news)
         Next
         Return ok
      End Function

      ''' <summary>
      ''' Neither this value nor LockUserID is part of the binary format written by WriteTo, and its
      ''' setter leaves Status unchanged.
      ''' </summary>
      Private _usedProxies As Integer
      Public Property UsedProxies() As Integer Implements IResearchCampaign.UsedProxies
         Get
            Return _usedProxies
         End Get
         Set(ByVal value As Integer)
            _usedProxies = value
         End Set
      End Property


#End Region
   End Class

End Namespace

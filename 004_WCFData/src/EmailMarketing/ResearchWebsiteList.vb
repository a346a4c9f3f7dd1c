' Keeps a campaign's research websites in two indexes that must stay in step. The all index is
' keyed by lowercased URL, or by the ID as text when a website has no URL; dictAll is keyed by ID.
' Import turns tab-separated text into new websites with owners, and NewWebsite and GetNewID hand
' out decreasing negative IDs for new objects. ReadFrom merges incoming records into both indexes
' by OldID, and WriteTo writes either the dirty websites or all of them as a count followed by
' records. ChangeID moves a website's entry in dictAll when its ID changes.
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces


Namespace EmailMarketing


<Serializable()> _
Public Class ResearchWebsiteList

    Implements IResearchWebsiteList

#Region "Member Variables and properties"

    ''' <summary>
    ''' Main index, keyed by lowercased URL or, for websites without a URL, by ID.ToString. It is
    ''' the only serialized index; Count, GetList, IsDirty, WriteTo and IsWebsiteExists all read it.
    ''' </summary>
    Protected Friend all As New Generic.Dictionary(Of String, IResearchWebsite)

    ''' <summary>
    ''' Counter behind GetNewID; starts at 0 and only decreases.
    ''' </summary>
    <NonSerialized(), Xml.Serialization.XmlIgnore()> Protected NewID As Integer = 0
    ''' <summary>
    ''' ID index used by Item(id) and by ReadFrom's OldID matching. It is marked NonSerialized, so
    ''' it is not carried through serialization along with all.
    ''' </summary>
    <NonSerialized(), Xml.Serialization.XmlIgnore()> Friend dictAll As New System.Collections.Generic.Dictionary(Of Integer, IResearchWebsite)

    <NonSerialized(), Xml.Serialization.XmlIgnore()> Protected _parent As IResearchCampaign

#End Region

    Function Count() As Long Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsiteList.Count
        Return all.Count
    End Function

    ''' <summary>
    ''' Soft delete: only sets Status, and the website stays in both indexes until ReadFrom meets a
    ''' record whose OldID matches it. Always returns True.
    ''' </summary>
    Public Function [Delete](ByVal Website As BELRAVEL.BELRAVELInterfaces.IResearchWebsite) As Boolean Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsiteList.Delete

        Website.Status = eStatus.Deleted
        Return True

    End Function

    ''' <summary>
    ''' Builds the key the same way entries are added (lowercased URL, else ID text) and removes
    ''' only from all; dictAll still resolves the website by ID.
    ''' </summary>
    Public Sub Remove(ByVal Website As BELRAVELInterfaces.IResearchWebsite) Implements BELRAVELInterfaces.IResearchWebsiteList.Remove
        all.Remove(If(Website.URL Is Nothing, Website.ID.ToString, Website.URL.ToLower))

    End Sub

    Public Function GetList() As BELRAVEL.BELRAVELInterfaces.IResearchWebsite() Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsiteList.GetList
        Return all.Values.ToArray
    End Function

    Public ReadOnly Property IsDirty() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsiteList.IsDirty
        Get
            For Each x As IResearchWebsite In all.Values
                If x.IsDirty Then Return True
            Next

            Return False
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing for an unknown ID instead of throwing.
    ''' </summary>
    Public ReadOnly Property Item(ByVal id As Integer) As BELRAVEL.BELRAVELInterfaces.IResearchWebsite Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsiteList.Item
        Get
            If Not dictAll.ContainsKey(id) Then Return Nothing

            Return dictAll(id)

        End Get
    End Property

    ''' <summary>
    ''' A missing key throws inside the Try and yields Nothing. A Nothing url throws at ToLower,
    ''' before the Try is reached.
    ''' </summary>
    Public ReadOnly Property Item(ByVal url As String) As BELRAVEL.BELRAVELInterfaces.IResearchWebsite Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsiteList.Item
        Get
            url = url.ToLower

            Try
                Return all.Item(url.ToLower)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Locked on the list so concurrent callers never receive the same value; the first call
    ''' returns -1, the next -2, and so on.
    ''' </summary>
    Friend Function GetNewID() As Integer
        SyncLock Me
            NewID -= 1
            Return NewID
        End SyncLock
    End Function

    ''' <summary>
    ''' Creates a website with a fresh negative ID, the current time and Status Added. It is not
    ''' placed in either index, so the caller adds it: Import always does, ReadFrom only for
    ''' unmatched records.
    ''' </summary>
    Public Overridable Function NewWebsite() As IResearchWebsite Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsiteList.NewWebsite
        Dim tmp As IResearchWebsite = DirectCast(New ResearchWebsite(), IResearchWebsite)

        tmp.ID = GetNewID()
        tmp.CreateDate = Now
        tmp.Status = eStatus.Added

        ' Return the new object
        Return tmp
    End Function

    ''' <summary>
    ''' Same as NewWebsite() but with the caller's creation date; the dated Import uses it.
    ''' </summary>
    Public Overridable Function NewWebsite(ByVal createDate As Date) As IResearchWebsite Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsiteList.NewWebsite
        Dim tmp As IResearchWebsite = DirectCast(New ResearchWebsite(), IResearchWebsite)

        tmp.ID = GetNewID()
        tmp.CreateDate = createDate
        tmp.Status = eStatus.Added

        ' Return the new object
        Return tmp
    End Function

    Public Property Parent() As BELRAVELInterfaces.IResearchCampaign Implements BELRAVELInterfaces.IResearchWebsiteList.Parent
        Get
            Return _parent
        End Get
        Set(ByVal value As BELRAVELInterfaces.IResearchCampaign)
            _parent = value
        End Set
    End Property


    ''' <summary>
    ''' Reads an Int32 count and that many website records, each into a website from NewWebsite,
    ''' matched by OldID through the ID index. An unmatched record is added to both indexes under
    ''' its URL key and ID, and a key already present there makes Dictionary.Add throw.
    ''' </summary>
    Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IResearchCampaign) Implements IResearchWebsiteList.ReadFrom

        Dim cnt As Integer = br.ReadInt32

        For i As Integer = 0 To cnt - 1
            Dim tempWebsite As IResearchWebsite
            Dim tmp As IResearchWebsite = NewWebsite()

            tmp.ReadFrom(br, Me)

            tempWebsite = Item(tmp.OldID)
            If Not tempWebsite Is Nothing Then
                If tempWebsite.Status = eStatus.Deleted Then
                    ' The user Deleted this object
                    all.Remove(If(tempWebsite.URL Is Nothing, tempWebsite.ID.ToString, tempWebsite.URL.ToLower))
                    ' The ID entry is removed under OldID, the key the match was found by.
                    dictAll.Remove(tmp.OldID)
                Else
                    ' The existing object takes the new ID, and its ID setter moves the ID index
                    ' to it through ChangeID. Both indexes keep the existing object.
                    tempWebsite.OldID = tmp.OldID
                    tempWebsite.ID = tmp.ID
                End If

            Else
                ' This key rule must match Remove and IsWebsiteExists: lowercased URL, else ID
                ' text.
                If Not tmp.URL Is Nothing Then
                    all.Add(tmp.URL.ToLower, tmp)
                Else
                    all.Add(tmp.ID.ToString, tmp)
                End If

                dictAll.Add(tmp.ID, tmp)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes an Int32 count and then the websites. Full and Simple keep only those whose IsDirty
    ''' is True; any other detail level writes every website.
    ''' </summary>
    Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements BELRAVELInterfaces.IResearchWebsiteList.WriteTo

        Dim templist As List(Of IResearchWebsite)

        If DetailLevel = eDetailLevel.Full OrElse DetailLevel = eDetailLevel.Simple Then
            templist = New List(Of IResearchWebsite)

            For Each x As IResearchWebsite In all.Values
                If x.IsDirty Then templist.Add(x)
            Next
        Else
            templist = all.Values.ToList
        End If

        bw.Write(templist.Count)

        For Each x As IResearchWebsite In templist
            x.WriteTo(bw, DetailLevel)
        Next

    End Sub

    Public Function Import(ByVal Text As String, ByVal GlobalUnique As Boolean) As Boolean Implements BELRAVELInterfaces.IResearchWebsiteList.Import
        Dim campaigns As System.Collections.ArrayList = Nothing

        ' Every non-deleted campaign from the parent's list is loaded first, so the uniqueness
        ' check below sees its websites.
        If GlobalUnique Then ' Load all campaigns for this customer
            campaigns = Me.Parent.Parent.GetList

            For Each subCamp As IResearchCampaign In campaigns
                If subCamp.Status <> eStatus.Deleted Then subCamp.Parent.Load(subCamp.ID)
            Next
        End If

        For Each row As String In Split(Text, vbCrLf)
            If row = "" Then Continue For

            Try
                Dim X() As String, strURL As String

                X = Split(row, vbTab)

                If Left(X(0), 5) <> "http:" AndAlso Left(X(0), 6) <> "https:" Then
                    X(0) = "http://" & X(0)
                End If

                Dim u As New System.Uri(X(0))
                strURL = u.Host.ToLower
                Dim addOwner As Boolean = True

                ' X.Length is tested first because with fewer than five columns X(1) to X(4) would
                ' be out of range. Owner fields are copied only when all four exist and at least
                ' one is non-empty; otherwise the owner is marked Unmodified.
                If X.Length < 5 OrElse (String.IsNullOrEmpty(X(1)) AndAlso String.IsNullOrEmpty(X(2)) AndAlso String.IsNullOrEmpty(X(3)) AndAlso String.IsNullOrEmpty(X(4))) Then
                    addOwner = False
                End If

                ' Without GlobalUnique, a host is skipped only when this list already holds it.
                If Not GlobalUnique Then
                    ' Check to see if this domain name already exists
                    If Not all.ContainsKey(strURL) Then
                        Dim tmp As IResearchWebsite

                        tmp = NewWebsite()
                        tmp.Owner = Me.Parent.Owners.NewOwner

                        If addOwner Then
                            tmp.Owner.Email = X(1)
                            tmp.Owner.FirstName = X(2)
                            tmp.Owner.LastName = X(3)
                            tmp.Owner.Phone = X(4)
                            tmp.Owner.Status = eStatus.Added
                        Else
                            tmp.Owner.Status = eStatus.Unmodified
                        End If

                        ' The new owner is appended to the campaign's owner list whether or not
                        ' owner fields were given.
                        Me.Parent.Owners.GetList.Add(tmp.Owner)

                        tmp.URL = strURL
                        tmp.Parent = Me

                        ' Add to the list of websites
                        all.Add(tmp.URL, tmp)
                        dictAll.Add(tmp.ID, tmp)
                    End If

                Else
                    ' Check to see if this URL already exists in any other campaign
                    If Not campaigns.Cast(Of IResearchCampaign).Any(Function(subCamp) subCamp.Status <> eStatus.Deleted AndAlso subCamp.Websites.IsWebsiteExists(strURL)) Then
                            ' This is unique for this campaign.  Add it
                            Dim tmp As IResearchWebsite

                            ' Reached only when no non-deleted campaign in the loaded list already
                            ' has this host.
                            tmp = NewWebsite()
                            tmp.Owner = Me.Parent.Owners.NewOwner

                            If addOwner Then
                                tmp.Owner.Email = X(1)
                                tmp.Owner.FirstName = X(2)
                                tmp.Owner.LastName = X(3)
                                tmp.Owner.Phone = X(4)
                                tmp.Owner.Status = eStatus.Added
                            Else
                                tmp.Owner.Status = eStatus.Unmodified
                            End If

                            Me.Parent.Owners.GetList.Add(tmp.Owner)

                            tmp.URL = strURL
                            tmp.Parent = Me

                            ' Add to the list of websites
                            all.Add(tmp.URL, tmp)
                            dictAll.Add(tmp.ID, tmp)
                    End If
                End If

                ' Set for every line that parses, including lines skipped as duplicates.
                Me.Parent.LastDomainAdded = Now

            Catch ex As Exception
                Continue For
            End Try
        Next

        Return True
    End Function

    ''' <summary>
    ''' Same as Import(Text, GlobalUnique) except that new websites take createDate instead of the
    ''' current time; LastDomainAdded still uses Now.
    ''' </summary>
    Public Function Import(ByVal Text As String, ByVal GlobalUnique As Boolean, ByVal createDate As Date) As Boolean Implements BELRAVELInterfaces.IResearchWebsiteList.Import
        Dim campaigns As System.Collections.ArrayList = Nothing

        If GlobalUnique Then ' Load all campaigns for this customer
            campaigns = Me.Parent.Parent.GetList

            For Each subCamp As IResearchCampaign In campaigns
                If subCamp.Status <> eStatus.Deleted Then subCamp.Parent.Load(subCamp.ID)
            Next
        End If

        For Each row As String In Split(Text, vbCrLf)
            If row = "" Then Continue For

            Try
                Dim X() As String, strURL As String

                X = Split(row, vbTab)

                If Left(X(0), 5) <> "http:" AndAlso Left(X(0), 6) <> "https:" Then
                    X(0) = "http://" & X(0)
                End If

                Dim u As New System.Uri(X(0))
                strURL = u.Host.ToLower
                Dim addOwner As Boolean = True

                If X.Length < 5 OrElse (String.IsNullOrEmpty(X(1)) AndAlso String.IsNullOrEmpty(X(2)) AndAlso String.IsNullOrEmpty(X(3)) AndAlso String.IsNullOrEmpty(X(4))) Then
                    addOwner = False
                End If

                If Not GlobalUnique Then
                    ' Check to see if this domain name already exists
                    If Not all.ContainsKey(strURL) Then
                        Dim tmp As IResearchWebsite

                        tmp = NewWebsite(createDate)
                        tmp.Owner = Me.Parent.Owners.NewOwner

                        If addOwner Then
                            tmp.Owner.Email = X(1)
                            tmp.Owner.FirstName = X(2)
                            tmp.Owner.LastName = X(3)
                            tmp.Owner.Phone = X(4)
                            tmp.Owner.Status = eStatus.Added
                        Else
                            tmp.Owner.Status = eStatus.Unmodified
                        End If

                        Me.Parent.Owners.GetList.Add(tmp.Owner)

                        tmp.URL = strURL
                        tmp.Parent = Me

                        ' Add to the list of websites
                        all.Add(tmp.URL, tmp)
                        dictAll.Add(tmp.ID, tmp)
                    End If

                Else
                    ' Check to see if this URL already exists in any other campaign
                    If Not campaigns.Cast(Of IResearchCampaign).Any(Function(subCamp) subCamp.Status <> eStatus.Deleted AndAlso subCamp.Websites.IsWebsiteExists(strURL)) Then
                            ' This is unique for this campaign.  Add it
                            Dim tmp As IResearchWebsite

                            tmp = NewWebsite(createDate)
                            tmp.Owner = Me.Parent.Owners.NewOwner

                            If addOwner Then
                                tmp.Owner.Email = X(1)
                                tmp.Owner.FirstName = X(2)
                                tmp.Owner.LastName = X(3)
                                tmp.Owner.Phone = X(4)
                                tmp.Owner.Status = eStatus.Added
                            Else
                                tmp.Owner.Status = eStatus.Unmodified
                            End If

                            Me.Parent.Owners.GetList.Add(tmp.Owner)

                            tmp.URL = strURL
                            tmp.Parent = Me

                            ' Add to the list of websites
                            all.Add(tmp.URL, tmp)
                            dictAll.Add(tmp.ID, tmp)
                    End If
                End If

                Me.Parent.LastDomainAdded = Now

            Catch ex As Exception
                Continue For
            End Try
        Next

        Return True
    End Function

    ''' <summary>
    ''' Matches against all's keys, which Import fills with lowercased host names, so a URL with a
    ''' scheme or path will not match an imported entry.
    ''' </summary>
    Public ReadOnly Property IsWebsiteExists(ByVal url As String) As Boolean Implements BELRAVELInterfaces.IResearchWebsiteList.IsWebsiteExists
        Get
            Return all.ContainsKey(url.ToLower)
        End Get
    End Property

    ''' <summary>
    ''' Moves the ID index entry. If newID is already present, Add throws after oldID has been
    ''' removed. The all index is keyed by URL and is not touched.
    ''' </summary>
    Friend Sub ChangeID(ByVal oldID As Integer, ByVal newID As Integer, ByVal X As IResearchWebsite)
        dictAll.Remove(oldID)
        dictAll.Add(newID, X)
    End Sub

    ''' <summary>
    ''' Interface implementation that forwards to the Friend ChangeID.
    ''' </summary>
    Private Sub ChangeID1(ByVal oldID As Integer, ByVal newID As Integer, ByVal X As BELRAVELInterfaces.IResearchWebsite) Implements BELRAVELInterfaces.IResearchWebsiteList.ChangeID
        ChangeID(oldID, newID, X)
    End Sub

End Class


End Namespace

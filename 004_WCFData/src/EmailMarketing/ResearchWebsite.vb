' Holds one researched website record (traffic and ad metrics, domain registration details and a
' link to an owner) and exposes it through the research-website interface. Most setters mark the
' record Changed, while an ID change is first reported to the parent list so it can re-key the
' entry. ReadFrom and WriteTo share one fixed binary layout. Its leading detail-level byte decides
' whether only the two IDs follow or every field does, and Duplicate copies a record by running
' that pair back to back. Shared tables, filled once on first use, map display column names to
' positions, to data field names and to owner-only columns.
Imports WCFData.Tools
Imports BELRAVEL.BELRAVELInterfaces
Imports System.IO

Namespace EmailMarketing
    ''' <summary>
    ''' The Serializable attribute concerns runtime serialization only; the binary format used by
    ''' ReadFrom and WriteTo is written by hand and does not depend on it.
    ''' </summary>
    <Serializable()> Public Class ResearchWebsite
        Inherits SingleBase
        Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite

        Public Overrides Property UniqueKey() As String
            Get
                ' The key is just the numeric ID as text, e.g. ID 42 gives "42".
                Return ID.ToString
            End Get
            Set(ByVal value As String)
                ' Goes through the ID property, so the parent list is told about the change;
                ' Convert.ToInt32 turns Nothing into 0 and throws for text that is not a whole
                ' number or lies outside the Int32 range.
                ID = System.Convert.ToInt32(value)
            End Set
        End Property

        ''' <summary>
        ''' Starts at -1 rather than 0, so an instance nobody has filled in differs from one that
        ''' was given zero; a full ReadFrom overwrites it. The other numeric metrics below start the
        ''' same way.
        ''' </summary>
        Private _ADSpending As Double = -1
        Public Property ADSpending() As Double Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.ADSpending
            Get
                Return _ADSpending
            End Get
            Set(ByVal value As Double)
                _ADSpending = value
                ' Marks the record Changed on every assignment, even when the new value equals the
                ' old one.
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _ADSpendingOrganic As Double = -1
        Public Property ADSpendingOrganic() As Double Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.ADSpendingOrganic
            Get
                Return _ADSpendingOrganic
            End Get
            Set(ByVal value As Double)
                _ADSpendingOrganic = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _BackLinks As Integer = -1
        Public Property BackLinks() As Integer Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.BackLinks
            Get
                Return _BackLinks
            End Get
            Set(ByVal value As Integer)
                _BackLinks = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        ''' <summary>
        ''' Left at Date.MinValue until assigned or read; it is still written and read through
        ''' ToBinary and FromBinary in that state.
        ''' </summary>
        Private _CreateDate As Date
        Public Property CreateDate() As Date Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.CreateDate
            Get
                Return _CreateDate
            End Get
            Set(ByVal value As Date)
                _CreateDate = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _Description As String
        Public Property Description() As String Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.Description
            Get
                Return _Description
            End Get
            Set(ByVal value As String)
                ' Nothing is stored as an empty string; the backing field itself is only Nothing
                ' before the first assignment or read, which WriteTo handles separately.
                If value Is Nothing Then value = ""
                _Description = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _HightLight As Integer
        Public Property HightLight() As Integer Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.HightLight
            Get
                Return _HightLight
            End Get
            Set(ByVal value As Integer)
                _HightLight = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _ID As Integer
        Public Property ID() As Integer Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.ID
            Get
                Return _ID
            End Get
            Set(ByVal value As Integer)
                ' The parent is told before _ID changes, so inside ChangeID the record still
                ' reports the old ID while both values are passed in; with no parent only the
                ' field is updated. Unlike most setters here it leaves Status untouched.
                If Parent IsNot Nothing Then
                    Parent.ChangeID(_ID, value, Me)
                End If
                _ID = value
            End Set
        End Property

        Private _Industry1 As String
        Public Property Industry1() As String Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.Industry1
            Get
                Return _Industry1
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                _Industry1 = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _Industry2 As String
        Public Property Industry2() As String Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.Industry2
            Get
                Return _Industry2
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                _Industry2 = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _ipAddress As String
        Public Property ipAddress() As String Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.ipAddress
            Get
                Return _ipAddress
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                _ipAddress = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _NameServer As String
        Public Property NameServer() As String Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.NameServer
            Get
                Return _NameServer
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                _NameServer = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        ''' <summary>
        ''' Read and written next to ID even at the name-only detail level; the setter changes
        ''' neither Status nor the parent list.
        ''' </summary>
        Private _OldID As Integer
        Public Property OldID() As Integer Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.OldID
            Get
                Return _OldID
            End Get
            Set(ByVal value As Integer)
                _OldID = value
            End Set
        End Property

        Private _OrganicKeywords As Integer = -1
        Public Property OrganicKeywords() As Integer Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.OrganicKeywords
            Get
                Return _OrganicKeywords
            End Get
            Set(ByVal value As Integer)
                _OrganicKeywords = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        ''' <summary>
        ''' Only an owner with a non-empty Email takes part in dirty tracking and in WriteTo; any
        ''' other owner link is written as 0.
        ''' </summary>
        Private _Owner As BELRAVEL.BELRAVELInterfaces.IResearchWebsiteOwner
        Public Property Owner() As BELRAVEL.BELRAVELInterfaces.IResearchWebsiteOwner Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.Owner
            Get
                Return _Owner
            End Get
            Set(ByVal value As BELRAVEL.BELRAVELInterfaces.IResearchWebsiteOwner)
                _Owner = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _Parent As BELRAVEL.BELRAVELInterfaces.IResearchWebsiteList
        Public Property Parent() As BELRAVEL.BELRAVELInterfaces.IResearchWebsiteList Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.Parent
            Get
                Return _Parent
            End Get
            Set(ByVal value As BELRAVEL.BELRAVELInterfaces.IResearchWebsiteList)
                ' Assigning Parent does not mark the record Changed; ReadFrom sets this backing
                ' field directly from its argument.
                _Parent = value
            End Set
        End Property

        Private _PPCKeywords As Integer = -1
        Public Property PPCKeywords() As Integer Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.PPCKeywords
            Get
                Return _PPCKeywords
            End Get
            Set(ByVal value As Integer)
                _PPCKeywords = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _ReferringDomains As Integer = -1
        Public Property ReferringDomains() As Integer Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.ReferringDomains
            Get
                Return _ReferringDomains
            End Get
            Set(ByVal value As Integer)
                _ReferringDomains = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _RegisterDate As Date
        Public Property RegisterDate() As Date Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.RegisterDate
            Get
                Return _RegisterDate
            End Get
            Set(ByVal value As Date)
                _RegisterDate = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _Registrar As String
        Public Property Registrar() As String Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.Registrar
            Get
                Return _Registrar
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                _Registrar = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _Title As String
        Public Property Title() As String Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.Title
            Get
                Return _Title
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                _Title = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _UniqueVisitors As Integer = -1
        Public Property UniqueVisitors() As Integer Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.UniqueVisitors
            Get
                Return _UniqueVisitors
            End Get
            Set(ByVal value As Integer)
                _UniqueVisitors = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _URL As String
        Public Property URL() As String Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.URL
            Get
                Return _URL
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                _URL = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _ExpireDate As Date
        Public Property ExpireDate() As Date Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.ExpireDate
            Get
                Return _ExpireDate
            End Get
            Set(ByVal value As Date)
                _ExpireDate = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Public Overrides ReadOnly Property IsDirty() As Boolean
            Get
                ' The record's own base state is checked first; the owner is only consulted when
                ' that is clean.
                If MyBase.IsDirty Then Return True
                ' The owner counts only when it has an email, matching WriteTo, which drops owners
                ' without one. The owner must also implement ISingleBase, or DirectCast throws
                ' InvalidCastException.
                Return Owner IsNot Nothing AndAlso Not String.IsNullOrEmpty(Owner.Email) AndAlso DirectCast(Owner, BELRAVEL.ISingleBase).IsDirty
            End Get
        End Property

        ''' <summary>
        ''' Reads the layout produced by WriteTo field for field and assigns backing fields
        ''' directly, so no setter marks the record Changed while loading. The parent argument must
        ''' be set and its own Parent must expose Owners, because the owner is resolved through that
        ''' chain.
        ''' </summary>
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, _
                            ByVal parent As BELRAVEL.BELRAVELInterfaces.IResearchWebsiteList) Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.ReadFrom
            _Parent = parent
            ' The detail level comes from the stream, not the caller, so the reader always follows
            ' whatever level the writer chose.
            Dim mDetailLevel As BELRAVEL.eDetailLevel = CType(br.ReadByte(), BELRAVEL.eDetailLevel)
            _ID = br.ReadInt32
            _OldID = br.ReadInt32
            ' At name-only level nothing follows the two IDs; every other field keeps its current
            ' value and LoadState becomes NameLoaded.
            If Not mDetailLevel = BELRAVEL.eDetailLevel.NameOnly Then
                Dim ownerID As Integer = br.ReadInt32()
                ' The stored owner ID is looked up in the owner list reached through the parent
                ' chain.
                _Owner = parent.Parent.Owners.Item(ownerID)
                ' When no owner matched and the ID is 0 or less, which is what WriteTo emits for a
                ' missing owner or one without email, a fresh owner is attached and marked
                ' Unchanged so it does not make the record dirty.
                If _Owner Is Nothing AndAlso ownerID <= 0 Then
                    _Owner = parent.Parent.Owners.NewOwner
                    DirectCast(_Owner, BELRAVEL.ISingleBase).Status = BELRAVEL.eStatus.Unchanged
                ElseIf _Owner Is Nothing AndAlso ownerID > 0 Then
                    ' A positive ID with no matching owner gets a placeholder owner carrying that
                    ' ID with status Deleted; for example, a stream naming owner 42, read into a
                    ' list with no owner 42, yields a Deleted owner whose ID is 42.
                    _Owner = parent.Parent.Owners.NewOwner
                    _Owner.ID = ownerID
                    DirectCast(_Owner, BELRAVEL.ISingleBase).Status = BELRAVEL.eStatus.Deleted
                End If
                ' FromBinary reverses the ToBinary value written by WriteTo, keeping the date's
                ' Kind as well as its ticks.
                _CreateDate = Date.FromBinary(br.ReadInt64)
                _HightLight = br.ReadInt32
                _URL = br.ReadString
                _Title = br.ReadString
                _Description = br.ReadString
                _ipAddress = br.ReadString
                _NameServer = br.ReadString
                _RegisterDate = Date.FromBinary(br.ReadInt64)
                _ExpireDate = Date.FromBinary(br.ReadInt64)
                _Registrar = br.ReadString
                _Industry1 = br.ReadString
                _Industry2 = br.ReadString
                _ADSpending = br.ReadDouble
                _ADSpendingOrganic = br.ReadDouble
                _PPCKeywords = br.ReadInt32
                _OrganicKeywords = br.ReadInt32
                _UniqueVisitors = br.ReadInt32
                _ReferringDomains = br.ReadInt32
                _BackLinks = br.ReadInt32
                _adwords = br.ReadBoolean
                _doubleclick = br.ReadBoolean
                ' The status saved in the stream is restored after all fields, so a record written
                ' as Unchanged is read back as Unchanged.
                Status = CType(br.ReadInt32, BELRAVEL.eStatus)
                LoadState = BELRAVEL.eState.Loaded
            Else
                LoadState = BELRAVEL.eState.NameLoaded
            End If
        End Sub

        ''' <summary>
        ''' Writes the layout ReadFrom expects; any field added, removed or reordered here must
        ''' change at the same position in ReadFrom, or every later field is read from the wrong
        ''' bytes.
        ''' </summary>
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.WriteTo
            ' The level goes first so ReadFrom can take the same branch without being told.
            bw.Write(CByte(DetailLevel))
            bw.Write(_ID)
            bw.Write(_OldID)
            If Not DetailLevel = BELRAVEL.eDetailLevel.NameOnly Then
                ' A missing owner or one with no email is written as 0, which ReadFrom turns into
                ' a fresh Unchanged owner.
                If _Owner Is Nothing OrElse String.IsNullOrEmpty(_Owner.Email) Then
                    bw.Write(0)
                Else
                    bw.Write(_Owner.ID)
                End If
                bw.Write(_CreateDate.ToBinary)
                bw.Write(_HightLight)
                ' BinaryWriter.Write(String) throws ArgumentNullException for Nothing, so unset or
                ' empty text fields are written as an empty string instead.
                If String.IsNullOrEmpty(_URL) Then bw.Write("") Else bw.Write(_URL)
                If String.IsNullOrEmpty(_Title) Then bw.Write("") Else bw.Write(_Title)
                If String.IsNullOrEmpty(_Description) Then bw.Write("") Else bw.Write(_Description)
                If String.IsNullOrEmpty(_ipAddress) Then bw.Write("") Else bw.Write(_ipAddress)
                If String.IsNullOrEmpty(_NameServer) Then bw.Write("") Else bw.Write(_NameServer)
                bw.Write(_RegisterDate.ToBinary)
                bw.Write(_ExpireDate.ToBinary)
                If String.IsNullOrEmpty(_Registrar) Then bw.Write("") Else bw.Write(_Registrar)
                If String.IsNullOrEmpty(_Industry1) Then bw.Write("") Else bw.Write(_Industry1)
                If String.IsNullOrEmpty(_Industry2) Then bw.Write("") Else bw.Write(_Industry2)
                bw.Write(_ADSpending)
                bw.Write(_ADSpendingOrganic)
                bw.Write(_PPCKeywords)
                bw.Write(_OrganicKeywords)
                bw.Write(_UniqueVisitors)
                bw.Write(_ReferringDomains)
                bw.Write(_BackLinks)
                bw.Write(_adwords)
                bw.Write(_doubleclick)
                ' Status is written as a 32-bit integer to match the ReadInt32 in ReadFrom.
                bw.Write(CInt(Status))
            End If
        End Sub

        ''' <summary>
        ''' Shared by all instances: display column name to its 1-based position, e.g. "Website" to
        ''' 2.
        ''' </summary>
        Private Shared columnList As New Dictionary(Of String, Integer)
        ''' <summary>
        ''' Display column name to the name of the data field behind it, e.g. "Website" to "URL";
        ''' some names, such as FirstName, have no matching property in this class.
        ''' </summary>
        Private Shared dataColumnList As New Dictionary(Of String, String)
        ''' <summary>
        ''' Positions of columns whose data belongs to the owner rather than to the website.
        ''' </summary>
        Private Shared ownerColumns As New HashSet(Of Integer)
        ''' <summary>
        ''' Dictionary.Add throws ArgumentException on a duplicate key, so this must run only once;
        ''' the Columns and DataColumns getters call it only while columnList is empty, and only
        ''' under a lock.
        ''' </summary>
        Private Sub PopulateColumns()
            columnList.Add("Date", 1)
            columnList.Add("Website", 2)
            columnList.Add("Website Title", 3)
            columnList.Add("Website Description", 4)
            columnList.Add("First Name", 5)
            columnList.Add("Last Name", 6)
            columnList.Add("Email", 7)
            columnList.Add("Phone", 8)
            columnList.Add("Mobile", 9)
            columnList.Add("Registration Date", 10)
            columnList.Add("Expiration Date", 11)
            columnList.Add("Registrar", 12)
            columnList.Add("Address", 13)
            columnList.Add("City", 14)
            columnList.Add("State", 15)
            columnList.Add("Zip", 16)
            columnList.Add("Country", 17)
            columnList.Add("AD Spending", 18)
            columnList.Add("Organic AD Spending", 19)
            columnList.Add("PPC Keywords", 20)
            columnList.Add("Organic Keywords", 21)
            columnList.Add("Industry 1", 22)
            columnList.Add("Industry 2", 23)
            columnList.Add("Unique Visitors", 24)
            columnList.Add("Twitter", 25)
            columnList.Add("Facebook", 26)
            columnList.Add("LinkedIn", 27)
            columnList.Add("IP Address", 28)
            columnList.Add("Name Server", 29)
            columnList.Add("Referring Domains", 30)
            columnList.Add("External Backlinks", 31)
            columnList.Add("Gender", 32)
            columnList.Add("Age", 33)
            columnList.Add("Marital Status", 34)
            columnList.Add("House Value", 35)
            columnList.Add("Neighborhood", 36)
            columnList.Add("Ethnicity", 37)
            columnList.Add("Nationality", 38)
            columnList.Add("Wealth", 39)
            columnList.Add("Household Income", 40)
            columnList.Add("Email 1", 41)
            columnList.Add("Email 2", 42)
            columnList.Add("Email 3", 43)
            columnList.Add("Email 4", 44)
            columnList.Add("Email 5", 45)
            columnList.Add("Adwords", 46)
            columnList.Add("Doubleclick", 47)


            ' Keys here must match the columnList keys exactly, since both tables are looked up by
            ' the same display name.
            dataColumnList.Add("Date", "CreateDate")
            dataColumnList.Add("Website", "URL")
            dataColumnList.Add("Website Title", "Title")
            dataColumnList.Add("Website Description", "Description")
            dataColumnList.Add("First Name", "FirstName")
            dataColumnList.Add("Last Name", "LastName")
            dataColumnList.Add("Email", "Email")
            dataColumnList.Add("Phone", "Phone")
            dataColumnList.Add("Mobile", "Mobile")
            dataColumnList.Add("Registration Date", "RegisterDate")
            dataColumnList.Add("Expiration Date", "ExpireDate")
            dataColumnList.Add("Registrar", "Registrar")
            dataColumnList.Add("Address", "Address")
            dataColumnList.Add("City", "City")
            dataColumnList.Add("State", "State")
            dataColumnList.Add("Zip", "Zip")
            dataColumnList.Add("Country", "Country")
            dataColumnList.Add("AD Spending", "ADSpending")
            dataColumnList.Add("Organic AD Spending", "ADSpendingOrganic")
            dataColumnList.Add("PPC Keywords", "PPCKeywords")
            dataColumnList.Add("Organic Keywords", "OrganicKeywords")
            dataColumnList.Add("Industry 1", "Industry1")
            dataColumnList.Add("Industry 2", "Industry2")
            dataColumnList.Add("Unique Visitors", "UniqueVisitors")
            dataColumnList.Add("Twitter", "Twitter")
            dataColumnList.Add("Facebook", "Facebook")
            dataColumnList.Add("LinkedIn", "LinkedIn")
            dataColumnList.Add("IP Address", "ipAddress")
            dataColumnList.Add("Name Server", "NameServer")
            dataColumnList.Add("Referring Domains", "ReferringDomains")
            dataColumnList.Add("External Backlinks", "BackLinks")
            dataColumnList.Add("Gender", "Gender")
            dataColumnList.Add("Age", "Age")
            dataColumnList.Add("Marital Status", "MaritalStatus")
            dataColumnList.Add("House Value", "HouseVAlue")
            dataColumnList.Add("Neighborhood", "Neighborhood")
            dataColumnList.Add("Ethnicity", "Ethnicity")
            dataColumnList.Add("Nationality", "Nationality")
            dataColumnList.Add("Wealth", "Wealth")
            dataColumnList.Add("Household Income", "HouseIncome")
            dataColumnList.Add("Email 1", "Email1")
            dataColumnList.Add("Email 2", "Email2")
            dataColumnList.Add("Email 3", "Email3")
            dataColumnList.Add("Email 4", "Email4")
            dataColumnList.Add("Email 5", "Email5")
            dataColumnList.Add("Adwords", "Adwords")
            dataColumnList.Add("Doubleclick", "Doubleclick")

            ' Positions are taken from columnList rather than typed again, so renumbering a column
            ' above keeps this set in step; for example "Email" maps to 7, so IsOwnerColumn(7) is
            ' True, while "Website" at 2 is not an owner column.
            ownerColumns.Add(columnList("First Name"))
            ownerColumns.Add(columnList("Last Name"))
            ownerColumns.Add(columnList("Email"))
            ownerColumns.Add(columnList("Phone"))
            ownerColumns.Add(columnList("Mobile"))
            ownerColumns.Add(columnList("Address"))
            ownerColumns.Add(columnList("City"))
            ownerColumns.Add(columnList("State"))
            ownerColumns.Add(columnList("Zip"))
            ownerColumns.Add(columnList("Country"))
            ownerColumns.Add(columnList("Twitter"))
            ownerColumns.Add(columnList("Facebook"))
            ownerColumns.Add(columnList("LinkedIn"))
            ownerColumns.Add(columnList("Gender"))
            ownerColumns.Add(columnList("Age"))
            ownerColumns.Add(columnList("Marital Status"))
            ownerColumns.Add(columnList("House Value"))
            ownerColumns.Add(columnList("Neighborhood"))
            ownerColumns.Add(columnList("Ethnicity"))
            ownerColumns.Add(columnList("Nationality"))
            ownerColumns.Add(columnList("Wealth"))
            ownerColumns.Add(columnList("Household Income"))
            ownerColumns.Add(columnList("Email 1"))
            ownerColumns.Add(columnList("Email 2"))
            ownerColumns.Add(columnList("Email 3"))
            ownerColumns.Add(columnList("Email 4"))
            ownerColumns.Add(columnList("Email 5"))
        End Sub

        Public ReadOnly Property Columns() As Dictionary(Of String, Integer) Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.Columns
            'Dictionary of columns and the associated location of the column, Displayed Columns
            Get
                ' PopulateColumns fills all three tables in one pass, so testing columnList alone
                ' shows whether the others are filled; the lock keeps two threads from both seeing
                ' an empty table and adding twice.
                SyncLock columnList
                    If columnList.Count = 0 Then
                        PopulateColumns()
                    End If
                End SyncLock
                ' The shared dictionary itself is returned, so anything a caller adds or removes
                ' is seen by every record.
                Return columnList
            End Get
        End Property

        Public ReadOnly Property DataColumns() As Dictionary(Of String, String) Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.DataColumns
            'Dictionary of columns and the associated name of the data field
            Get
                ' Locks and checks columnList, not dataColumnList, since the tables are filled
                ' together and share one guard.
                SyncLock columnList
                    If columnList.Count = 0 Then
                        PopulateColumns()
                    End If
                End SyncLock
                Return dataColumnList
            End Get
        End Property

        Public ReadOnly Property IsOwnerColumn(ByVal ID As Integer) As Boolean Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.IsOwnerColumn
            Get
                ' Reads the shared set without filling it, so the answer is False for every
                ' position until Columns or DataColumns has been read once.
                Return ownerColumns.Contains(ID)
            End Get
        End Property

        Public ReadOnly Property Domain() As String Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.Domain
            Get
                Dim retval As String = If(URL, "")
                ' Works on the raw text with no scheme or path handling, so any dot in the stored
                ' URL counts.
                Dim i As Integer = retval.LastIndexOf("."c)
                If i >= 0 Then
                    retval = retval.Substring(0, i)
                    i = retval.LastIndexOf("."c)
                    If i >= 0 Then
                        Return retval.Substring(i + 1)
                    Else
                        Return retval
                    End If
                Else
                    Return retval
                End If
            End Get
        End Property

        ''' <summary>
        ''' Serialized just before Status, after the numeric metrics.
        ''' </summary>
        Private _adwords As Boolean
        Public Property Adwords() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.Adwords
            Get
                Return _adwords
            End Get
            Set(ByVal value As Boolean)
                _adwords = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        Private _doubleclick As Boolean
        Public Property Doubleclick() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.Doubleclick
            Get
                Return _doubleclick
            End Get
            Set(ByVal value As Boolean)
                _doubleclick = value
                Status = BELRAVEL.eStatus.Changed
            End Set
        End Property

        ''' <summary>
        ''' Copies the record by writing it at Full detail into memory and reading it back, so every
        ''' field in the binary layout is carried over, including Status and both IDs. The owner is
        ''' looked up again by ID through parentList.
        ''' </summary>
        Public Function Duplicate(ByVal parentList As BELRAVEL.BELRAVELInterfaces.IResearchWebsiteList) As BELRAVEL.BELRAVELInterfaces.IResearchWebsite Implements BELRAVEL.BELRAVELInterfaces.IResearchWebsite.Duplicate
            Dim ms As New System.IO.MemoryStream()
            Dim bw As New System.IO.BinaryWriter(ms)
            WriteTo(bw, BELRAVEL.eDetailLevel.Full)
            bw.Flush()
            ' Rewinds so the reader starts at the detail-level byte just written.
            ms.Position = 0
            Dim br As New BinaryReader(ms)
            ' The new item is created by this record's own Parent, which must therefore be set,
            ' but it is read with parentList. ReadFrom sets _ID directly, so the copy's ID is
            ' never reported through ChangeID.
            Dim newItem As BELRAVEL.BELRAVELInterfaces.IResearchWebsite = Parent.NewWebsite
            newItem.ReadFrom(br, parentList)
            ms.Dispose()
            Return newItem
        End Function

    End Class

End Namespace

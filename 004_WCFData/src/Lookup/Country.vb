' Models a country record together with its shipping rule, continent and child states, and
' serializes all of it to and from a compact binary stream. WriteTo and ReadFrom must stay in
' lockstep. Each scalar field, the nested ShippingRule byte, the continent and the optional state
' list go out and come back in the same order, and the leading detail-level byte decides whether
' states follow. Property setters mark the object Updated, and IsDirty also takes in the shipping
' rule and each state. Postal-code lookups gather every state's zip list into one sorted list and
' binary-search it, normalizing CA and US codes first; state lookups sort the live States list in
' place before searching.
Imports System.IO
Imports System.Drawing

Namespace Lookup
    <Serializable()> _
    Partial Public Class Country
        Inherits SingleBase
        Implements BELRAVEL.BELRAVELInterfaces.ICountry
        Implements IComparable
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Returns the country name. CompareTo uses the other object's ToString when it compares
        ''' names.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return scountryName
        End Function
        ''' <summary>
        ''' The country is dirty when the base object, the shipping rule or any child state is
        ''' dirty. The state walk goes through States, so a country with no backing list counts its
        ''' states as clean.
        ''' </summary>
        Public Overrides ReadOnly Property IsDirty() As Boolean
            Get
                Dim st As BELRAVEL.BELRAVELInterfaces.IState
                If MyBase.IsDirty Then Return True
                If CType(ShippingRestriction, BELRAVEL.ISingleBase).IsDirty Then Return True
                For Each st In States
                    If CType(st, BELRAVEL.ISingleBase).IsDirty Then
                        Return True
                    End If
                Next
                Return False
            End Get
        End Property
        ''' <summary>
        ''' The detail-level byte comes first so ReadFrom knows whether a state list follows. Null
        ''' strings are written as empty strings, so a round trip turns Nothing into an empty
        ''' string. The shipping rule and continent are written without a null check, so both must
        ''' be set before calling.
        ''' </summary>
        Public Overridable Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVEL.BELRAVELInterfaces.ICountry.WriteTo
            Dim i As Integer
            bw.Write(CByte(DetailLevel))
            If String.IsNullOrEmpty(scountryCode) Then
                bw.Write("")
            Else
                bw.Write(scountryCode)
            End If

            If String.IsNullOrEmpty(scountryName) Then
                bw.Write("")
            Else
                bw.Write(scountryName)
            End If
            bw.Write(drate)
            If String.IsNullOrEmpty(sfrontSymbol) Then
                bw.Write("")
            Else
                bw.Write(sfrontSymbol)
            End If
            If String.IsNullOrEmpty(sbackSymbol) Then
                bw.Write("")
            Else
                bw.Write(sbackSymbol)
            End If
            ' ToBinary keeps the DateTime kind, and ReadFrom reverses it with DateTime.FromBinary.
            bw.Write(dupdateDate.ToBinary)
            bw.Write(iaddresstypeid)

            bw.Write(_tax)
            bw.Write(_taxSh)

            ' The nested rule writes exactly one flag byte at this point in the stream.
            Me._shippingRestriction.WriteTo(bw, DetailLevel)
            If String.IsNullOrEmpty(_phoneMask) Then
                bw.Write("")
            Else
                bw.Write(_phoneMask)
            End If

            If String.IsNullOrEmpty(_PhoneCountryCode) Then
                bw.Write("")
            Else
                bw.Write(_PhoneCountryCode)
            End If

            ' The continent sits after the phone fields and before the state count, the same
            ' position ReadFrom expects.
            Me._continent.WriteTo(bw, DetailLevel)
            ' States are collected into a separate list first because their count must be written
            ' before them. With FullDetailSwitch every state goes out; at any other level except
            ' NoSubObjects only dirty states do. For example, three states with one dirty at a
            ' non-full level writes count 1 and then that state.
            If DetailLevel <> BELRAVEL.eDetailLevel.NoSubObjects Then
                Dim st As BELRAVEL.BELRAVELInterfaces.IState
                Dim s As New ArrayList
                For i = 0 To Ste.Count - 1
                    st = CType(Ste(i), BELRAVEL.BELRAVELInterfaces.IState)
                    If DetailLevel = BELRAVEL.eDetailLevel.FullDetailSwitch _
                        OrElse CType(st, BELRAVEL.ISingleBase).IsDirty Then
                        s.Add(st)
                    End If
                Next
                bw.Write(s.Count)
                For i = 0 To s.Count - 1
                    st = CType(s(i), BELRAVEL.BELRAVELInterfaces.IState)
                    st.WriteTo(bw, DetailLevel)
                Next
            End If
            ' The flag is length-prefixed. A missing flag writes length 0 and no bytes.
            If _flag IsNot Nothing Then
                bw.Write(_flag.Length)
                bw.Write(_flag)
            Else
                bw.Write(0)
            End If
            bw.Write(_flagExists)
            ' ReadFrom reads this value back with ReadInt32.
            bw.Write(Status)
        End Sub
        ''' <summary>
        ''' Reads fields in exactly the order WriteTo emits them; reordering either side shifts
        ''' every later field. Fresh ShippingRule and Continent objects are created and filled from
        ''' the stream, replacing any existing ones.
        ''' </summary>
        Public Overridable Sub ReadFrom(ByVal br As System.IO.BinaryReader) Implements BELRAVEL.BELRAVELInterfaces.ICountry.ReadFrom
            Dim DetailLevel As BELRAVEL.eDetailLevel = CType(br.ReadByte, BELRAVEL.eDetailLevel)
            scountryCode = br.ReadString
            scountryName = br.ReadString
            drate = br.ReadDouble
            sfrontSymbol = br.ReadString
            sbackSymbol = br.ReadString
            dupdateDate = DateTime.FromBinary(br.ReadInt64)
            iaddresstypeid = br.ReadInt32
            _tax = br.ReadDouble
            _taxSh = br.ReadBoolean

            Me._shippingRestriction = New ShippingRule
            Me._shippingRestriction.ReadFrom(br)

            _phoneMask = br.ReadString
            _PhoneCountryCode = br.ReadString

            Me._continent = New Continent
            Me._continent.ReadFrom(br)

            Dim i As Integer
            Dim cnt As Integer
            Dim s As State
            If DetailLevel <> BELRAVEL.eDetailLevel.NoSubObjects Then
                cnt = br.ReadInt32
                ' Existing states are cleared only when at least one state is read, so a zero
                ' count leaves the current list untouched. Each State is read with this country
                ' passed in as its owner.
                If cnt > 0 Then
                    Me.Ste.Clear()
                    For i = 0 To cnt - 1
                        s = New State
                        s.ReadFrom(br, Me)
                        Ste.Add(s)
                    Next
                End If
            End If
            cnt = br.ReadInt32
            ' A zero length reads no bytes and leaves any existing flag bytes in place.
            If cnt > 0 Then
                _flag = br.ReadBytes(cnt)
            End If
            _flagExists = br.ReadBoolean
            Status = CType(br.ReadInt32, BELRAVEL.eStatus)
        End Sub


        ''' <summary>
        ''' The country code serves as the key; assignments to this property are ignored.
        ''' </summary>
        Public Overrides Property UniqueKey() As String
            Get
                Return scountryCode
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        Dim _tax As Double
        ''' <summary>
        ''' Serialized as a single Boolean right after the tax rate.
        ''' </summary>
        Dim _taxSh As Boolean
        Dim _shippingRestriction As ShippingRule

        ''' <summary>
        ''' Every setter in this class sets Status to Updated, even when the new value equals the
        ''' old one.
        ''' </summary>
        Public Property Tax() As Double Implements BELRAVEL.BELRAVELInterfaces.ICountry.Tax
            Get
                Return _tax
            End Get
            Set(ByVal Value As Double)
                _tax = Value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property

        Public Property TaxShipping() As Boolean Implements BELRAVEL.BELRAVELInterfaces.ICountry.TaxShipping
            Get
                Return _taxSh
            End Get
            Set(ByVal Value As Boolean)
                _taxSh = Value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property

        Public Property ShippingRestriction() As BELRAVEL.BELRAVELInterfaces.IShippingRule Implements BELRAVEL.BELRAVELInterfaces.ICountry.ShippingRestriction
            Get
                Return _shippingRestriction
            End Get
            Set(ByVal Value As BELRAVEL.BELRAVELInterfaces.IShippingRule)
                _shippingRestriction = Value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property


        Public Property backSymbol() As String Implements BELRAVEL.BELRAVELInterfaces.ICountry.backSymbol
            Get
                Return sbackSymbol
            End Get
            Set(ByVal value As String)
                sbackSymbol = value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property
        Public Property countryCode() As String Implements BELRAVEL.BELRAVELInterfaces.ICountry.countryCode
            Get
                Return scountryCode
            End Get
            Set(ByVal value As String)
                scountryCode = value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property
        Public Property countryName() As String Implements BELRAVEL.BELRAVELInterfaces.ICountry.countryName
            Get
                Return scountryName
            End Get
            Set(ByVal value As String)
                scountryName = value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property
        Public Property frontSymbol() As String Implements BELRAVEL.BELRAVELInterfaces.ICountry.frontSymbol
            Get
                Return sfrontSymbol
            End Get
            Set(ByVal value As String)
                sfrontSymbol = value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property
        Public Property rate() As Double Implements BELRAVEL.BELRAVELInterfaces.ICountry.rate
            Get
                Return drate
            End Get
            Set(ByVal value As Double)
                drate = value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property
        Public Property updateDate() As Date Implements BELRAVEL.BELRAVELInterfaces.ICountry.updateDate
            Get
                Return dupdateDate
            End Get
            Set(ByVal value As Date)
                dupdateDate = value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property
        ''' <summary>
        ''' When the backing list is Nothing, a fresh empty list is returned on each call and
        ''' nothing is stored. Otherwise the live list is returned, so sorting or adding through it
        ''' changes this country.
        ''' </summary>
        Public Overridable ReadOnly Property States() As ArrayList Implements BELRAVEL.BELRAVELInterfaces.ICountry.States
            Get
                If Ste Is Nothing Then Return New ArrayList
                Return Ste
            End Get
        End Property
        ''' <summary>
        ''' Puts US, CA, GB and AU ahead of all other codes, in that order, then falls back to the
        ''' name. Equal codes compare names, using the other country's ToString, which is its name.
        ''' For example, AU against GB: neither is US or CA and this one is not GB, but the other
        ''' is, so the result is 1 and GB sorts first. A non-Country object is compared by name
        ''' against its ToString.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            If TypeOf obj Is Country Then
                Dim c As Country = CType(obj, Country)
                If countryCode = c.countryCode Then
                    Return String.Compare(countryName, obj.ToString)
                End If
                If countryCode = "US" Then
                    Return -1
                End If
                If c.countryCode = "US" Then
                    Return 1
                End If
                If countryCode = "CA" AndAlso c.countryCode <> "US" Then
                    Return -1
                End If
                If c.countryCode = "CA" Then
                    Return 1
                End If
                If countryCode = "GB" AndAlso c.countryCode <> "US" AndAlso c.countryCode <> "CA" Then
                    Return -1
                End If
                If c.countryCode = "GB" Then
                    Return 1
                End If
                If countryCode = "AU" AndAlso c.countryCode <> "US" AndAlso c.countryCode <> "CA" AndAlso c.countryCode <> "GB" Then
                    Return -1
                End If
                If c.countryCode = "AU" Then
                    Return 1
                End If
                Return String.Compare(countryName, obj.ToString)
            End If

            Return String.Compare(countryName, obj.ToString)
        End Function
        ''' <summary>
        ''' The gathered, normalized and sorted zip list that both postal-code lookups share. It
        ''' stays Nothing until first built.
        ''' </summary>
        Private _zipsLookup As ArrayList = Nothing
        ''' <summary>
        ''' Collects every state's Zip objects and rewrites their Zip values in place, so the
        ''' states' own entries change too. CA keeps the first three characters, lowercased (K1A 0B1
        ''' becomes k1a). US cuts anything longer than five characters to five, lowercased
        ''' (33101-1234 becomes 33101). Other countries keep their codes as they are. Sorting with
        ''' Zip.compareZipCode is what makes the later binary searches valid.
        ''' </summary>
        Private Sub PopulateZipLookup()
            _zipsLookup = New ArrayList
            Dim st As State
            Dim z As Zip
            For Each st In States
                _zipsLookup.AddRange(st.ZipCodes)
            Next
            For Each z In _zipsLookup
                If countryCode = "CA" Then
                    z.Zip = Left(z.Zip, 3).ToLower
                ElseIf countryCode = "US" Then

                    If Len(z.Zip) > 5 Then
                        z.Zip = Left(z.Zip, 5).ToLower
                    End If

                End If
            Next
            _zipsLookup.Sort(New Zip.compareZipCode)
        End Sub

        ''' <summary>
        ''' Finds city based on more than 2 letters of zip.
        ''' </summary>
        ''' <param name="PostalCode"></param>
        ''' <returns></returns>
        Public Overridable Function FindCitiesByPostalCode(ByVal PostalCode As String) As String() Implements BELRAVEL.BELRAVELInterfaces.ICountry.FindCitiesByPostalCode

            ' Rebuilds the lookup on every call. The key is lowercased and stripped of spaces as in
            ' FindStateByPostalCode; apart from the CA trim it is not shortened.
            PopulateZipLookup()
            ' For CA only the first three characters form the key, matching the trimmed entries;
            ' for example, K1A 0B1 searches for k1a.
            If countryCode = "CA" Then
                PostalCode = Left(PostalCode, 3)
            End If
            ' A negative index means no match and yields Nothing. When several entries share a
            ' key, any one of them may be the one found.
            Dim i As Integer = _zipsLookup.BinarySearch(PostalCode.ToLower.Replace(" ", ""), New Zip.compareZipCode)
            If i < 0 Then Return Nothing
            Dim z As Zip = CType(_zipsLookup(i), Zip)
            Return CType(z.Cities.ToArray(GetType(String)), String())
        End Function

        ''' <summary>
        ''' Finds state based on more than 2 letters of zip.
        ''' </summary>
        ''' <param name="PostalCode"></param>
        ''' <returns></returns>
        Public Overridable Function FindStateByPostalCode(ByVal PostalCode As String) As BELRAVEL.BELRAVELInterfaces.IState Implements BELRAVEL.BELRAVELInterfaces.ICountry.FindStateByPostalCode
            ' Unlike FindCitiesByPostalCode, this method builds the lookup once and then reuses
            ' it, so zips added later are not seen here until FindCitiesByPostalCode rebuilds the
            ' list.
            If _zipsLookup Is Nothing Then
                PopulateZipLookup()
            End If
            ' Keys are trimmed to the same lengths PopulateZipLookup uses; for example, 33101-1234
            ' in the US becomes 33101 before lowercasing and space removal.
            If countryCode = "CA" Then
                PostalCode = Left(PostalCode, 3)
            ElseIf countryCode = "US" Then
                PostalCode = Left(PostalCode, 5)
            End If
            Dim ar As Array
            Dim i As Integer
            Dim al As New ArrayList
            ar = _zipsLookup.ToArray
            i = _zipsLookup.BinarySearch(PostalCode.ToLower.Replace(" ", ""), New Zip.compareZipCode)
            If i < 0 Then Return Nothing
            ' Returns the state that owns the matched zip entry.
            Return CType(_zipsLookup(i), Zip).State
        End Function
        ''' <summary>
        ''' Returns Nothing for a null abbreviation. On every call it sorts the live States list by
        ''' abbreviation and leaves it in that order, then searches without regard to case through
        ''' State.compareByAbbr.
        ''' </summary>
        Function FindeStatebyAbbr(ByVal StateAbbreviation As String) As BELRAVEL.BELRAVELInterfaces.IState Implements BELRAVEL.BELRAVELInterfaces.ICountry.FindeStatebyAbbr
            If StateAbbreviation Is Nothing Then Return Nothing
            States.Sort(New State.compareByAbbr)
            Dim i As Integer = States.BinarySearch(StateAbbreviation.ToUpper, New State.compareByAbbr)
            If i < 0 Then Return Nothing
            Return CType(States.Item(i), BELRAVEL.BELRAVELInterfaces.IState)
        End Function
        ''' <summary>
        ''' Tries the text as an abbreviation first, so an abbreviation match wins over a name
        ''' match. Otherwise it sorts States with the default comparer, which calls State.CompareTo
        ''' and orders by full name ignoring case, then searches for the name. Either path reorders
        ''' the live list.
        ''' </summary>
        Function FindeState(ByVal State As String) As BELRAVEL.BELRAVELInterfaces.IState Implements BELRAVEL.BELRAVELInterfaces.ICountry.FindeState
            If String.IsNullOrEmpty(State) Then Return Nothing
            Dim sta As BELRAVEL.BELRAVELInterfaces.IState = FindeStatebyAbbr(State)
            If sta IsNot Nothing Then
                Return sta
            End If
            States.Sort()
            Dim i As Integer = States.BinarySearch(State)
            If i < 0 Then Return Nothing

            Return CType(States.Item(i), BELRAVEL.BELRAVELInterfaces.IState)
        End Function
        ''' <summary>
        ''' Copies scalar fields through setters, which mark the copy Updated, and then restores the
        ''' source Status at the end. Without DeepClone the copy gets no continent, flag, phone
        ''' country code, shipping rule or states. With DeepClone the continent and the flag byte
        ''' array are shared with the source, the shipping rule is rebuilt flag by flag and keeps
        ''' the source rule's status, and each state is cloned.
        ''' </summary>
        Public Function Clone(ByVal DeepClone As Boolean) As BELRAVEL.BELRAVELInterfaces.ICountry Implements BELRAVEL.BELRAVELInterfaces.ICountry.Clone
            Dim rez As New Country
            rez.countryCode = countryCode
            rez.countryName = countryName
            rez.rate = rate
            rez.frontSymbol = frontSymbol
            rez.backSymbol = backSymbol
            rez.updateDate = updateDate
            rez.Tax = Tax
            rez.TaxShipping = TaxShipping
            rez.PhoneMask = PhoneMask
            If DeepClone Then
                rez.Continent = Continent
                rez._flag = _flag
                rez.PhoneCountryCode = PhoneCountryCode
                If ShippingRestriction IsNot Nothing Then
                    Dim sr As New ShippingRule
                    With ShippingRestriction
                        sr.Allow2Day = .Allow2Day
                        sr.Allow3Day = .Allow3Day
                        sr.AllowGround = .AllowGround
                        sr.AllowInternational = .AllowInternational
                        sr.AllowNextDay = .AllowNextDay
                        sr.Status = CType(_shippingRestriction, BELRAVEL.ISingleBase).Status
                    End With
                    rez.ShippingRestriction = sr
                End If
                If Ste IsNot Nothing Then
                    Dim s As State
                    For Each s In Ste
                        rez.States.Add(s.Clone)
                    Next
                End If
            End If
            rez.Status = Status
            Return rez
        End Function
        ''' <summary>
        ''' Default states that were chosen for this country
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        Public Overridable ReadOnly Property DefaultStates() As ArrayList Implements BELRAVEL.BELRAVELInterfaces.ICountry.DefaultStates
            Get
                Return Nothing
            End Get
        End Property
        Public Property PhoneMask() As String Implements BELRAVEL.BELRAVELInterfaces.ICountry.PhoneMask
            Get
                Return _phoneMask
            End Get
            Set(ByVal value As String)
                _phoneMask = value
                Status = BELRAVEL.eStatus.Updated
            End Set
        End Property

        ''' <summary>
        ''' Decodes the stored flag bytes into a new Bitmap on every read. Returns Nothing when no
        ''' bytes are stored.
        ''' </summary>
        Public Overridable ReadOnly Property FlagImage() As Bitmap Implements BELRAVEL.BELRAVELInterfaces.ICountry.FlagImage
            Get
                If _flag IsNot Nothing Then
                    Dim msFlg As New MemoryStream(_flag)
                    Dim ImgFlag As Bitmap = CType(Image.FromStream(msFlg), Bitmap)
                    Return ImgFlag
                End If
                Return Nothing
            End Get
        End Property

        Public Property PhoneCountryCode() As String Implements BELRAVEL.BELRAVELInterfaces.ICountry.PhoneCountryCode
            Get
                Return _PhoneCountryCode
            End Get
            Set(ByVal value As String)
                _PhoneCountryCode = value
                Status = BELRAVEL.eStatus.Updated
            End Set
        End Property

        ''' <summary>
        ''' Returns the separately serialized flag-exists value, which is read from the stream
        ''' rather than worked out from the flag bytes.
        ''' </summary>
        Public ReadOnly Property FlagImageExists() As Boolean Implements BELRAVEL.BELRAVELInterfaces.ICountry.FlagImageExists
            Get
                Return _flagExists
            End Get
        End Property
        Public Overridable Function LoadCountryValues(ByVal Credentials As Object) As Boolean Implements BELRAVEL.BELRAVELInterfaces.ICountry.LoadCountryValues
            Return False
        End Function

        Dim _continent As BELRAVEL.BELRAVELInterfaces.IContinent
        Public Property Continent() As BELRAVEL.BELRAVELInterfaces.IContinent Implements BELRAVEL.BELRAVELInterfaces.ICountry.Continent
            Get
                Return _continent
            End Get
            Set(ByVal Value As BELRAVEL.BELRAVELInterfaces.IContinent)
                _continent = Value
                Status = BELRAVEL.eStatus.Updated
            End Set
        End Property

        ''' <summary>
        ''' Returns True as soon as any state reports coordinates; a country with no states gives
        ''' False.
        ''' </summary>
        Public ReadOnly Property hasGeoCoordinates() As Boolean Implements BELRAVEL.BELRAVELInterfaces.ICountry.hasGeoCoordinates
            Get
                Dim s As BELRAVEL.BELRAVELInterfaces.IState
                For Each s In States
                    If s.hasGeoCoordinates Then Return True
                Next
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Compares a Country with either another Country or a plain code string, so a code can be
        ''' used as the search key; x must always be a Country. String.Compare here is
        ''' culture-sensitive and case-sensitive.
        ''' </summary>
        Public Class compareByCode
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
                If TypeOf y Is Country Then
                    Dim cx As Country = CType(x, Country)
                    Dim cy As Country = CType(y, Country)
                    Compare = String.Compare(cx.countryCode, cy.countryCode)
                Else
                    Dim cx As Country = CType(x, Country)
                    Dim sy As String = y.ToString
                    Compare = String.Compare(cx.countryCode, sy)
                End If
            End Function
        End Class

        Public Overridable Function LoadZipCodes() As Boolean Implements BELRAVEL.BELRAVELInterfaces.ICountry.LoadZipCodes
            Return False
        End Function
    End Class
End Namespace

Namespace Lookup
    ''' <summary>
    ''' Holds five shipping permissions, which are packed into a single byte when serialized.
    ''' </summary>
    <Serializable(), System.Runtime.Serialization.DataContractAttribute()> _
    Public Class ShippingRule
        Inherits SingleBase
        Implements BELRAVEL.BELRAVELInterfaces.IShippingRule
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Packs the flags as bits: ground 1, 3-day 2, 2-day 4, next-day 8, international 16. For
        ''' example, ground plus next-day gives 9. DetailLevel is ignored, so exactly one byte is
        ''' written every time.
        ''' </summary>
        Public Overridable Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVEL.BELRAVELInterfaces.IShippingRule.WriteTo
            Dim bval As Byte = 0
            bval += If(_AllowGround, 1, 0)
            bval += If(_Allow3Day, 2, 0)
            bval += If(_Allow2Day = True, 4, 0)
            bval += If(_AllowNextDay = True, 8, 0)
            bval += If(_AllowInternational = True, 16, 0)
            bw.Write(bval)
        End Sub
        ''' <summary>
        ''' Unpacks the byte WriteTo produced; bits above 16 are ignored. Status and Parent are not
        ''' part of the stream.
        ''' </summary>
        Public Overridable Sub ReadFrom(ByVal br As System.IO.BinaryReader) Implements BELRAVEL.BELRAVELInterfaces.IShippingRule.ReadFrom
            Dim bval As Byte
            bval = br.ReadByte
            _AllowGround = If((bval And 1) = 0, False, True)
            _Allow3Day = If((bval And 2) = 0, False, True)
            _Allow2Day = If((bval And 4) = 0, False, True)
            _AllowNextDay = If((bval And 8) = 0, False, True)
            _AllowInternational = If((bval And 16) = 0, False, True)
        End Sub
        Dim _Allow2Day As Boolean
        Dim _Allow3Day As Boolean
        Dim _AllowGround As Boolean
        Dim _AllowInternational As Boolean
        Dim _AllowNextDay As Boolean
        ''' <summary>
        ''' The product whose shipping type and per-continent flat international rates the
        ''' destination check reads.
        ''' </summary>
        Dim _Parent As BELRAVEL.BELRAVELInterfaces.IProduct

        ''' <summary>
        ''' 2 day shipping
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>

        Public Property Allow2Day() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IShippingRule.Allow2Day
            Get
                Return _Allow2Day
            End Get
            Set(ByVal Value As Boolean)
                _Allow2Day = Value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property

        ''' <summary>
        ''' 3 day shipping
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>

        Public Property Allow3Day() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IShippingRule.Allow3Day
            Get
                Return _Allow3Day
            End Get
            Set(ByVal Value As Boolean)
                _Allow3Day = Value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property

        ''' <summary>
        ''' Usual shipping
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>

        Public Property AllowGround() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IShippingRule.AllowGround
            Get
                Return _AllowGround
            End Get
            Set(ByVal Value As Boolean)
                _AllowGround = Value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property

        ''' <summary>
        ''' Another country
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>

        Public Property AllowInternational() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IShippingRule.AllowInternational
            Get
                Return _AllowInternational
            End Get
            Set(ByVal Value As Boolean)
                _AllowInternational = Value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property

        ''' <summary>
        ''' Próximo dia shipping
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>

        Public Property AllowNextDay() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IShippingRule.AllowNextDay
            Get
                Return _AllowNextDay
            End Get
            Set(ByVal Value As Boolean)
                _AllowNextDay = Value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property

        ''' <summary>
        ''' The key is always an empty string; assignments are ignored.
        ''' </summary>
        Public Overrides Property UniqueKey() As String
            Get
                Return ""
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' True if object is locally changed
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property IsDirtyLocal() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IShippingRule.IsDirtyLocal
            Get
                ' Driven by the base LocalStatus: only OK counts as clean.
                Return LocalStatus <> BELRAVEL.eStatus.OK
            End Get
        End Property

        ''' <summary>
        ''' Returns False whenever the international flag is off. A GlobalFlatRate parent product
        ''' allows every destination. Otherwise the destination's continent code, compared without
        ''' regard to case, selects the parent's flat rate for that continent, and a zero rate or an
        ''' unknown code means not allowed. Parent and the destination's Continent must both be set.
        ''' </summary>
        Public ReadOnly Property AllowInternational(ByVal DestinationCountry As BELRAVEL.BELRAVELInterfaces.ICountry) As Boolean Implements BELRAVEL.BELRAVELInterfaces.IShippingRule.AllowInternational
            Get
                If _AllowInternational = False Then Return False
                If Me.Parent.ShippingType = BELRAVEL.eProductShipType.GlobalFlatRate Then Return True
                Select Case DestinationCountry.Continent.Code.ToUpper
                    Case "AF"
                        Return Parent.FlatSHInternationalAF <> 0
                    Case "AN"
                        Return Parent.FlatSHInternationalAN <> 0
                    Case "AS"
                        Return Parent.FlatSHInternationalAS <> 0
                    Case "OC"
                        Return Parent.FlatSHInternationalOC <> 0
                    Case "EU"
                        Return Parent.FlatSHInternationalEU <> 0
                    Case "NA"
                        Return Parent.FlatSHInternationalNA <> 0
                    Case "SA"
                        Return Parent.FlatSHInternationalSA <> 0
                    Case Else
                        Return False
                End Select
            End Get
        End Property
        Public Property Parent() As BELRAVEL.BELRAVELInterfaces.IProduct Implements BELRAVEL.BELRAVELInterfaces.IShippingRule.Parent
            Get
                Return _Parent
            End Get
            Set(ByVal Value As BELRAVEL.BELRAVELInterfaces.IProduct)
                _Parent = Value
            End Set
        End Property

    End Class
End Namespace

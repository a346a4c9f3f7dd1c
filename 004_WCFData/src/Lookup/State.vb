' Models a state or province with its own tax settings, shipping rule and zip codes, serialized in
' the same ordered binary format the country uses for its child states. ReadFrom takes the owning
' country so it can set the parent link and copy the country code. It then reads each zip, passing
' in both the country and this state. Zip lookups sort the zip list once and binary-search it. The
' name and abbreviation comparisons defined here back the country's state lookups.
Namespace Lookup
    <Serializable()> _
    Partial Public Class State
        Inherits SingleBase
        Implements BELRAVEL.BELRAVELInterfaces.IState
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Returns the full state name; CompareTo compares against this value.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return _State
        End Function
        ''' <summary>
        ''' Unlike the country's check, a missing shipping rule is tested for and counts as clean.
        ''' Zip codes play no part in dirtiness.
        ''' </summary>
        Public Overrides ReadOnly Property IsDirty() As Boolean
            Get
                If MyBase.IsDirty Then Return True
                If _ShippingRestriction IsNot Nothing AndAlso CType(ShippingRestriction, BELRAVEL.ISingleBase).IsDirty Then Return True
                Return False
            End Get
        End Property
        ''' <summary>
        ''' The field order must match ReadFrom. A missing shipping rule is created here before
        ''' writing, so a state without one gets a default rule with all flags off, written as byte
        ''' 0, and keeps that rule afterwards.
        ''' </summary>
        Public Overridable Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVEL.BELRAVELInterfaces.IState.WriteTo
            Dim i As Integer
            bw.Write(CByte(DetailLevel))
            If String.IsNullOrEmpty(_Abbr) Then
                bw.Write("")
            Else
                bw.Write(_Abbr)
            End If
            If String.IsNullOrEmpty(_Region) Then
                bw.Write("")
            Else
                bw.Write(_Region)
            End If
            If String.IsNullOrEmpty(_State) Then
                bw.Write("")
            Else
                bw.Write(_State)
            End If
            bw.Write(_Tax)
            bw.Write(_TaxShipping)

            If _ShippingRestriction Is Nothing Then
                _ShippingRestriction = New ShippingRule
            End If
            _ShippingRestriction.WriteTo(bw, DetailLevel)

            ' With NoSubObjects no zip count is written at all. FullDetailSwitch writes every zip;
            ' other levels write only zips whose Status is Updated. These are gathered first
            ' because their count precedes them.
            If DetailLevel <> BELRAVEL.eDetailLevel.NoSubObjects Then
                Dim zc As BELRAVEL.BELRAVELInterfaces.IZip
                Dim zp As New List(Of BELRAVEL.BELRAVELInterfaces.IZip)

                For i = 0 To Z.Count - 1
                    zc = CType(Z(i), BELRAVEL.BELRAVELInterfaces.IZip)
                    If DetailLevel = BELRAVEL.eDetailLevel.FullDetailSwitch _
                         OrElse CType(zc, BELRAVEL.ISingleBase).Status = BELRAVEL.eStatus.Updated Then
                        zp.Add(zc)
                    End If
                Next
                bw.Write(zp.Count)
                For i = 0 To zp.Count - 1
                    zc = zp(i)
                    zc.WriteTo(bw, DetailLevel)
                Next
            End If
            ' ReadFrom reads this value back with ReadInt32.
            bw.Write(Status)
        End Sub
        ''' <summary>
        ''' The country must not be Nothing: its code is copied into this state, and it is passed as
        ''' the parent of each zip read.
        ''' </summary>
        Public Overridable Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal country As BELRAVEL.BELRAVELInterfaces.ICountry) Implements BELRAVEL.BELRAVELInterfaces.IState.ReadFrom
            Me.Parent = country
            Dim DetailLevel As BELRAVEL.eDetailLevel = CType(br.ReadByte, BELRAVEL.eDetailLevel)
            _Abbr = br.ReadString
            _Country = country.countryCode
            _Region = br.ReadString
            _State = br.ReadString
            _Tax = br.ReadDouble
            _TaxShipping = br.ReadBoolean
            _ShippingRestriction = New ShippingRule
            _ShippingRestriction.ReadFrom(br)
            Dim i As Integer
            Dim cnt As Integer
            Dim zc As Zip
            ' The zip list is cleared and marked unsorted even when no zips follow, so
            ' FindZipByCode sorts the new list before searching it.
            Z.Clear()
            zipSorted = False
            If DetailLevel <> BELRAVEL.eDetailLevel.NoSubObjects Then
                Z.Clear()
                cnt = br.ReadInt32
                For i = 0 To cnt - 1
                    zc = New Zip
                    zc.ReadFrom(br, Parent, Me)
                    Me.Z.Add(zc)
                Next
            End If
            Status = CType(br.ReadInt32, BELRAVEL.eStatus)
        End Sub


        ''' <summary>
        ''' The abbreviation serves as the key; assignments are ignored.
        ''' </summary>
        Public Overrides Property UniqueKey() As String
            Get
                Return _Abbr
            End Get
            Set(ByVal value As String)

            End Set
        End Property


        ''' <summary>
        ''' Abbreviation of the state (e.g. 'FL')
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        Public Property Abbr() As String Implements BELRAVEL.BELRAVELInterfaces.IState.Abbr
            Get
                Return _Abbr
            End Get
            Set(ByVal Value As String)
                _Abbr = Value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property
        Dim _Abbr As String
        Dim _Country As String
        Dim _Region As String


        ''' <summary>
        ''' The shipping rule is rebuilt through its setters, so the copy's rule ends up marked
        ''' Updated, and the source must have a rule. Zip objects are shared with the source rather
        ''' than copied, and Parent is not assigned on the copy.
        ''' </summary>
        Public Overridable Function Clone() As BELRAVEL.BELRAVELInterfaces.IState Implements BELRAVEL.BELRAVELInterfaces.IState.Clone
            Dim rez As New State
            rez._Abbr = Me._Abbr
            rez._Country = Me._Country
            rez._Region = Me._Region
            rez._ShippingRestriction = New ShippingRule
            rez._ShippingRestriction.Allow2Day = Me._ShippingRestriction.Allow2Day
            rez._ShippingRestriction.Allow3Day = Me._ShippingRestriction.Allow3Day
            rez._ShippingRestriction.AllowGround = Me._ShippingRestriction.AllowGround
            rez._ShippingRestriction.AllowInternational = Me._ShippingRestriction.AllowInternational
            rez._ShippingRestriction.AllowNextDay = Me._ShippingRestriction.AllowNextDay
            rez._State = Me._State
            rez._Tax = Me._Tax
            rez._TaxShipping = Me._TaxShipping
            rez.Z.AddRange(Me.Z)
            rez.Status = Me.Status
            Return rez
        End Function

#Region "Country relationship"

        ''' <summary>
        ''' Reads and writes Parent directly.
        ''' </summary>
        Public Property Country() As BELRAVEL.BELRAVELInterfaces.ICountry Implements BELRAVEL.BELRAVELInterfaces.IState.Country
            Get
                Return Parent
            End Get
            Set(ByVal value As BELRAVEL.BELRAVELInterfaces.ICountry)
                Parent = value
            End Set
        End Property

#End Region

        ''' <summary>
        ''' Set once the zip list has been sorted; ReadFrom resets it.
        ''' </summary>
        Dim zipSorted As Boolean = False
        ''' <summary>
        ''' Sorts on the first call only, then binary-searches with the code exactly as given, with
        ''' no trimming or lowercasing. Returns Nothing when the code is absent.
        ''' </summary>
        Public Overridable Function FindZipByCode(ByVal ZipCode As String) As BELRAVEL.BELRAVELInterfaces.IZip Implements BELRAVEL.BELRAVELInterfaces.IState.FindZipByCode
            Dim i As Integer
            If ZipCodes Is Nothing Then Return Nothing
            If zipSorted = False Then ZipCodes.Sort(New Zip.compareZipCode) : zipSorted = True
            i = ZipCodes.BinarySearch(ZipCode, New Zip.compareZipCode)
            If i < 0 Then Return Nothing
            Return CType(ZipCodes(i), BELRAVEL.BELRAVELInterfaces.IZip)
        End Function


        Public Property Region() As String Implements BELRAVEL.BELRAVELInterfaces.IState.Region
            Get
                Return _Region
            End Get
            Set(ByVal Value As String)
                _Region = Value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property

        ''' <summary>
        ''' Maps region names without regard to case: East to EST, West to PST, Central to CST.
        ''' Anything else, or an empty region, gives an empty string.
        ''' </summary>
        ReadOnly Property RegionAbbr() As String Implements BELRAVEL.BELRAVELInterfaces.IState.RegionAbbr
            Get
                If String.IsNullOrEmpty(Region) Then Return ""
                Select Case Region.ToUpper
                    Case "EAST"
                        Return "EST"
                    Case "WEST"
                        Return "PST"
                    Case "CENTRAL"
                        Return "CST"
                    Case Else
                        Return ""
                End Select
            End Get
        End Property

        Dim _ShippingRestriction As ShippingRule
        Public Property ShippingRestriction() As BELRAVEL.BELRAVELInterfaces.IShippingRule Implements BELRAVEL.BELRAVELInterfaces.IState.ShippingRestriction
            Get
                Return _ShippingRestriction
            End Get
            Set(ByVal Value As BELRAVEL.BELRAVELInterfaces.IShippingRule)
                _ShippingRestriction = Value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property


        Private _State As String

        ''' <summary>
        ''' Description of the state (e.g. 'Florida')
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        Public Property State() As String Implements BELRAVEL.BELRAVELInterfaces.IState.State
            Get
                Return _State
            End Get
            Set(ByVal Value As String)
                _State = Value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property

        Private _Tax As Double

        ''' <summary>
        ''' The tax collected for this state.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        Public Property Tax() As Double Implements BELRAVEL.BELRAVELInterfaces.IState.Tax
            Get
                Return _Tax
            End Get
            Set(ByVal Value As Double)
                _Tax = Value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property


        Private _TaxShipping As Boolean

        ''' <summary>
        ''' True if shipping is taxed for this state.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        Public Property TaxShipping() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IState.TaxShipping
            Get
                Return _TaxShipping
            End Get
            Set(ByVal Value As Boolean)
                _TaxShipping = Value
                MyBase.Status = BELRAVEL.eStatus.Updated
            End Set
        End Property


        ''' <summary>
        ''' Zip codes for this state
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        Public ReadOnly Property ZipCodes() As ArrayList Implements BELRAVEL.BELRAVELInterfaces.IState.ZipCodes
            Get
                Return Z
            End Get
        End Property


        ''' <summary>
        ''' Compares by abbreviation without regard to case. y may be a State or a plain key string,
        ''' while x must be a State.
        ''' </summary>
        Public Class compareByAbbr
            Implements IComparer
            Public Overloads Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
                If TypeOf y Is State Then
                    Return String.Compare(CType(x, State)._Abbr, CType(y, State)._Abbr, True)
                Else
                    Return String.Compare(CType(x, State)._Abbr, y.ToString, True)
                End If
            End Function
        End Class

        ''' <summary>
        ''' Orders by full state name ignoring case, against another IState's name or any other
        ''' object's ToString. Country.FindeState relies on this for its default sort and its name
        ''' search.
        ''' </summary>
        Public Overloads Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            If TypeOf obj Is BELRAVEL.BELRAVELInterfaces.IState Then
                Dim st As BELRAVEL.BELRAVELInterfaces.IState = CType(obj, BELRAVEL.BELRAVELInterfaces.IState)
                Return String.Compare(Me.State, st.State, True)
            Else
                Return String.Compare(Me.State, obj.ToString, True)
            End If
        End Function

        ''' <summary>
        ''' Returns True when any zip reports coordinates; an empty zip list gives False.
        ''' </summary>
        Public ReadOnly Property hasGeoCoordinates() As Boolean Implements BELRAVEL.BELRAVELInterfaces.IState.hasGeoCoordinates
            Get
                Dim zc As BELRAVEL.BELRAVELInterfaces.IZip
                For Each zc In ZipCodes
                    If zc.hasGeoCoordinates Then Return True
                Next
                Return False
            End Get
        End Property


    End Class
End Namespace

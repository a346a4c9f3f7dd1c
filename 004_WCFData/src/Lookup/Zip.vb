' Holds one postal-code lookup entry: the code, a latitude/longitude pair and a list of city
' names, with binary save and load through WriteTo and ReadFrom. WriteTo puts a detail-level byte
' first, and ReadFrom uses that byte to decide whether a city list follows, so both methods must
' keep the same field order. Setting the code, coordinates or cities marks the entry LoadedChild.
Imports System.IO

Namespace Lookup
<Serializable()> _
Partial Public Class Zip
    Inherits SingleBase
    Implements BELRAVEL.BELRAVELInterfaces.IZip

    Sub New()
        MyBase.New()

        ' C starts empty, so Cities and WriteTo can read Count without checking for Nothing.
        C = New System.Collections.ArrayList
    End Sub

    Public Overrides Function ToString() As String
        Return sZip
    End Function

    Public Overridable Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVEL.BELRAVELInterfaces.IZip.WriteTo
        ' Stream layout is the detail byte, code, lat, lng, then the city count and names when
        ' allowed, then Status as an Int32.
        bw.Write(CByte(DetailLevel))
        bw.Write(sZip)
        bw.Write(dblLat)
        bw.Write(dblLng)

        ' At NamesOnly the count and names are left out entirely, not written as zero.
        If Not DetailLevel = BELRAVEL.eDetailLevel.NamesOnly Then
            bw.Write(C.Count)

            For i As Integer = 0 To C.Count - 1
                ' DirectCast needs every element to be a String; any other type throws
                ' InvalidCastException.
                bw.Write(DirectCast(C(i), String))
            Next i
        End If
        bw.Write(CInt(Status))
    End Sub

    Public Overridable Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal country As BELRAVEL.BELRAVELInterfaces.ICountry, ByVal state As BELRAVEL.BELRAVELInterfaces.IState) Implements BELRAVEL.BELRAVELInterfaces.IZip.ReadFrom
        ' Country and state come from the caller, not the stream, and both are dereferenced below,
        ' so neither may be Nothing.
        Parent = state
        Dim DetailLevel As BELRAVEL.eDetailLevel = br.ReadByte

        sZip = br.ReadString
        dblLat = br.ReadDouble
        dblLng = br.ReadDouble

        sCountry = country.countryCode
        sState = state.Abbr

        ' Clearing the list stops a reused instance from keeping old cities; at NamesOnly the list
        ' stays empty.
        C.Clear()

        If Not DetailLevel = BELRAVEL.eDetailLevel.NamesOnly Then
            Dim iCount As Int32 = br.ReadInt32
            For i As Integer = 0 To iCount - 1
                C.Add(br.ReadString)
            Next i
        End If
        ' Status is read last, matching WriteTo, and replaces any value set earlier in this
        ' method.
        Status = br.ReadInt32
    End Sub

    Public Overrides Property UniqueKey As String
        Get
            Return sZip
        End Get
        Set(value As String)
            sZip = value
            Status = BELRAVEL.eStatus.LoadedChild
        End Set
    End Property

    Public Property Cities As System.Collections.ArrayList Implements BELRAVEL.BELRAVELInterfaces.IZip.Cities
        Get
            Return C
        End Get
        Set(ByVal value As System.Collections.ArrayList)
            C = value
            Status = BELRAVEL.eStatus.LoadedChild
        End Set
    End Property

    Public Property countryCode As String Implements BELRAVEL.BELRAVELInterfaces.IZip.countryCode
        Get
            Return sCountry
        End Get
        Set(ByVal value As String)
            sCountry = value
        End Set
    End Property

    Public Property State As BELRAVEL.BELRAVELInterfaces.IState Implements BELRAVEL.BELRAVELInterfaces.IZip.State
        Get
            Return Parent
        End Get
        Set(ByVal value As BELRAVEL.BELRAVELInterfaces.IState)
            Parent = value
        End Set
    End Property

    Public Property Zip As String Implements BELRAVEL.BELRAVELInterfaces.IZip.Zip
        Get
            Return sZip
        End Get
        Set(ByVal value As String)
            sZip = value
            Status = BELRAVEL.eStatus.LoadedChild
        End Set
    End Property

    Public Property Lat As Double Implements BELRAVEL.BELRAVELInterfaces.IZip.Lat
        Get
            Return dblLat
        End Get
        Set(ByVal value As Double)
            dblLat = value
            Status = BELRAVEL.eStatus.LoadedChild
        End Set
    End Property

    Public Property Lng As Double Implements BELRAVEL.BELRAVELInterfaces.IZip.Lng
        Get
            Return dblLng
        End Get
        Set(ByVal value As Double)
            dblLng = value
            Status = BELRAVEL.eStatus.LoadedChild
        End Set
    End Property

    Public ReadOnly Property hasGeoCoordinates As Boolean Implements BELRAVEL.BELRAVELInterfaces.IZip.hasGeoCoordinates
        Get
            ' A point at exactly 0,0 counts as having no coordinates; for example, Lat 0 and Lng 5
            ' gives True.
            Return (Lat <> 0 OrElse Lng <> 0)
        End Get
    End Property

    Public Class compareZipCode
        Implements System.Collections.IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            ' When y is not an IZip, its ToString is compared, so a plain string can serve as the
            ' search key; x must still convert to IZip.
            If TypeOf y Is BELRAVEL.BELRAVELInterfaces.IZip Then
                Dim l As BELRAVEL.BELRAVELInterfaces.IZip = x
                Dim r As BELRAVEL.BELRAVELInterfaces.IZip = y
                Return String.Compare(l.Zip, r.Zip)
            Else
                Dim l As BELRAVEL.BELRAVELInterfaces.IZip = x
                Dim r As String = y.ToString
                Return String.Compare(l.Zip, r)
            End If
        End Function
    End Class
End Class
End Namespace

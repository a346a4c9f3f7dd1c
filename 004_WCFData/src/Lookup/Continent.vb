Namespace Lookup
    ''' <summary>
    ''' A continent by its two-letter code (AF, AN, AS, EU, NA, OC, SA), as ShippingRule.AllowInternational reads it.
    ''' </summary>
    <Serializable()> _
    Public Class Continent
        Inherits SingleBase
        Implements BELRAVEL.BELRAVELInterfaces.IContinent

        Public Property Code As String Implements BELRAVEL.BELRAVELInterfaces.IContinent.Code
        Public Property Name As String Implements BELRAVEL.BELRAVELInterfaces.IContinent.Name

        ''' <summary>
        ''' Code is the key, so setting UniqueKey replaces Code, and two continents with the same
        ''' code have the same key.
        ''' </summary>
        Public Overrides Property UniqueKey() As String
            Get
                Return Code
            End Get
            Set(ByVal value As String)
                Code = value
            End Set
        End Property

        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVEL.BELRAVELInterfaces.IContinent.WriteTo
            ' Nothing is written as an empty string because BinaryWriter.Write(String) throws on
            ' Nothing. ReadFrom then returns "" rather than Nothing.
            bw.Write(If(Code, ""))
            bw.Write(If(Name, ""))
        End Sub

        ''' <summary>
        ''' The two length-prefixed strings are read in WriteTo's order. DetailLevel does not change
        ''' the layout.
        ''' </summary>
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader) Implements BELRAVEL.BELRAVELInterfaces.IContinent.ReadFrom
            Code = br.ReadString
            Name = br.ReadString
        End Sub

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Throw New NotSupportedException
        End Function
    End Class
End Namespace

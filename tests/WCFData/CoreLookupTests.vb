Imports System.IO
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies

''' <summary>Jobs of WCFData.Lookup: country/state/zip lookups, their binary round trip, continent shipping rules.</summary>
Public Class CoreLookupTests
    ''' <summary>
    ''' Each entry is split on spaces into abbreviation, name, the two halves of the postal code,
    ''' and a city. An underscore stands for a space in the name, so "BC British_Columbia V5K 0A1
    ''' Vancouver" becomes "British Columbia" with zip "V5K 0A1".
    ''' </summary>
    Private Shared Function Canada() As WCFData.Lookup.Country
        Dim c As New WCFData.Lookup.Country With {.countryCode = "CA", .countryName = "Canada", .ShippingRestriction = New WCFData.Lookup.ShippingRule, .Continent = New WCFData.Lookup.Continent With {.Code = "NA"}}
        For Each s In {"ON Ontario K1A 0B1 Ottawa", "BC British_Columbia V5K 0A1 Vancouver"}
            Dim p = s.Split(" "c)
            Dim st As New WCFData.Lookup.State With {.Abbr = p(0), .State = p(1).Replace("_", " "), .ShippingRestriction = New WCFData.Lookup.ShippingRule}
            Dim z As New WCFData.Lookup.Zip With {.Zip = p(2) & " " & p(3), .State = st}
            z.Cities.Add(p(4))
            st.ZipCodes.Add(z)
            c.States.Add(st)
        Next
        Return c
    End Function

    <Fact>
    Public Sub CountryStatesAndZipsSurviveWriteAndRead()
        Dim ms As New MemoryStream
        Canada.WriteTo(New BinaryWriter(ms), eDetailLevel.Full)
        ' The stream is rewound so that ReadFrom starts at the first byte written.
        ms.Position = 0
        Dim back As New WCFData.Lookup.Country
        back.ReadFrom(New BinaryReader(ms))
        Assert.Equal("Canada", back.countryName)
        Assert.Equal("NA", back.Continent.Code)
        ' The cast to IZip is needed to reach Cities from the list item.
        Assert.Equal("Vancouver", CType(back.FindeStatebyAbbr("BC").ZipCodes(0), IZip).Cities(0))
        ' Reading back also links each state to the country it was read into.
        Assert.Same(back, back.FindeStatebyAbbr("ON").Country)
    End Sub

    <Fact>
    Public Sub StatesAndCitiesAreFoundByAbbreviationNameAndPostalCode()
        Dim c = Canada()
        ' Both lookups ignore case: "on" finds Ontario and "british columbia" finds BC.
        Assert.Equal("Ontario", c.FindeStatebyAbbr("on").State)
        Assert.Equal("BC", c.FindeState("british columbia").Abbr)
        Assert.Equal("ON", c.FindStateByPostalCode("K1A 0B1").Abbr)
        Assert.Equal({"Ottawa"}, c.FindCitiesByPostalCode("K1A 0B1"))
        ' An unknown postal code gives Nothing rather than throwing.
        Assert.Null(c.FindStateByPostalCode("H0H 0H0"))
    End Sub

    ''' <summary>An IProduct whose properties answer from a table (anything else gives its default).</summary>
    Private Class ProductProxy
        Inherits RealProxy
        Private ReadOnly _values As Dictionary(Of String, Object)
        Public Sub New(ByVal values As Dictionary(Of String, Object))
            MyBase.New(GetType(IProduct))
            _values = values
        End Sub
        Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
            Dim m = CType(msg, IMethodCallMessage)
            Dim ret As Object = Nothing
            ' Property reads arrive as "get_" plus the property name, so the prefix is stripped to
            ' find the table key; a missing key leaves ret as Nothing.
            _values.TryGetValue(m.MethodName.Replace("get_", ""), ret)
            ' The reply carries only the return value and no out arguments.
            Return New ReturnMessage(ret, Nothing, 0, Nothing, m)
        End Function
    End Class

    <Fact>
    Public Sub InternationalShippingFollowsTheDestinationContinentRate()
        Dim values As New Dictionary(Of String, Object) From {{"ShippingType", eProductShipType.FlatRate}, {"FlatSHInternationalEU", 12.5}, {"FlatSHInternationalAS", 0.0}}
        ' The proxy keeps the same dictionary, so later changes to values are seen by the rule.
        Dim rule As New WCFData.Lookup.ShippingRule With {.Parent = CType(New ProductProxy(values).GetTransparentProxy, IProduct)}
        Dim dest = Function(code As String) New WCFData.Lookup.Country With {.Continent = New WCFData.Lookup.Continent With {.Code = code}}
        ' International shipping is refused until AllowInternational is set.
        Assert.False(rule.AllowInternational(dest("eu")))
        rule.AllowInternational = True
        ' The lower-case code "eu" still finds the FlatSHInternationalEU rate of 12.5.
        Assert.True(rule.AllowInternational(dest("eu")))
        ' Under FlatRate, the AS rate of 0.0 refuses Asia; GlobalFlatRate allows it despite that
        ' rate.
        Assert.False(rule.AllowInternational(dest("AS")))
        values("ShippingType") = eProductShipType.GlobalFlatRate
        Assert.True(rule.AllowInternational(dest("AS")))
    End Sub
End Class

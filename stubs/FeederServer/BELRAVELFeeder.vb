' Stand-in for the feeder web service behind BELRAVELFeeder.asmx: answers the web methods ClientDomain's proxy
' (ClientDomain.feederService.BELRAVELFeeder) calls, from the data in feeder-data.xml beside it.
Imports System.Web.Services
Imports System.Xml

<WebService([Namespace]:="http://tempuri.org/")> _
Partial Public Class BELRAVELFeeder
    Inherits WebService

    ''' <summary>The data file, read on each call so edits show at once.</summary>
    Private Shared Function Data() As XmlDocument
        Dim d As New XmlDocument
        d.Load(Path.Combine(HttpRuntime.AppDomainAppPath, "feeder-data.xml"))
        Return d
    End Function

    <WebMethod()> _
    Public Function GetAuctionTemplateDefault() As String
        Return Data().SelectSingleNode("/feeder/auctionTemplateDefault").InnerText
    End Function

    <WebMethod()> _
    Public Function GetLatestLauncherVersion() As String
        Return Data().SelectSingleNode("/feeder/launcher/@version").Value
    End Function

    <WebMethod()> _
    Public Function GetLatestLauncherPackage() As String
        Return Data().SelectSingleNode("/feeder/launcher/@package").Value
    End Function
End Class

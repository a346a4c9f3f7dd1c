Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace feederService
    ''' <summary>
    ''' Client proxy of the BELRAVELFeeder.asmx SOAP service, written by hand in the form a web reference takes.
    ''' Holds only the web methods ClientDomain calls; CurrentConfiguration.WrapService sets Url, proxy and identity.
    ''' </summary>
    <WebServiceBinding(Name:="BELRAVELFeederSoap", [Namespace]:="http://tempuri.org/")> _
    Partial Public Class BELRAVELFeeder
        Inherits SoapHttpClientProtocol

        <SoapDocumentMethod("http://tempuri.org/GetAuctionTemplateDefault")> _
        Public Function GetAuctionTemplateDefault() As String
            Return CStr(Invoke("GetAuctionTemplateDefault", New Object() {})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/GetLatestLauncherVersion")> _
        Public Function GetLatestLauncherVersion() As String
            Return CStr(Invoke("GetLatestLauncherVersion", New Object() {})(0))
        End Function

        <SoapDocumentMethod("http://tempuri.org/GetLatestLauncherPackage")> _
        Public Function GetLatestLauncherPackage() As String
            Return CStr(Invoke("GetLatestLauncherPackage", New Object() {})(0))
        End Function
    End Class

    ''' <summary>The service's records, with the fields ClientDomain converts.</summary>
    Public Class GiftCard
        Public ID As Integer
        Public Name As String
        Public Price As Double
        Public DependantOrderCount As Integer
        Public Status As BELRAVEL.eStatus
    End Class

    Public Class MarketplaceSupplier
        Public Id As Integer
        Public SupplierId As Integer
        Public Status As BELRAVEL.eStatus
    End Class

    Public Class MarketplaceTemplate
        Public ID As Integer
        Public Name As String
        Public RawHTML As String
        Public Status As BELRAVEL.eStatus
    End Class
End Namespace

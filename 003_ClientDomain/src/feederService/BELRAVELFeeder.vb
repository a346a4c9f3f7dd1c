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

        ''' <summary>
        ''' Mono's HttpRuntime, which its web service client starts, puts ASP.NET's configuration in place of the program's,
        ''' so that the appSettings the launcher reads after a login are gone. Put the program's back before the first call
        ''' (the old settings system it keeps as oldConfig, a new client system); .NET has no such fields and needs nothing.
        ''' </summary>
        Shared Sub New()
            Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static
            Dim kept As Reflection.FieldInfo = GetType(Web.Configuration.WebConfigurationManager).GetField("oldConfig", flags)
            Dim settings As Reflection.FieldInfo = GetType(Global.System.Configuration.ConfigurationSettings).GetField("config", flags)
            Dim manager As Reflection.FieldInfo = GetType(Global.System.Configuration.ConfigurationManager).GetField("configSystem", flags)
            Dim client As Type = manager?.DeclaringType.Assembly.GetType("System.Configuration.ClientConfigurationSystem")
            If kept Is Nothing OrElse settings Is Nothing OrElse client Is Nothing Then Return
            Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(Web.HttpRuntime).TypeHandle)
            settings.SetValue(Nothing, kept.GetValue(Nothing))
            manager.SetValue(Nothing, Activator.CreateInstance(client))
        End Sub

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

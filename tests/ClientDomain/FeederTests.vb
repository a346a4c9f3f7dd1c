Imports ClientDomain
Imports ClientDomain.Business.Config
Imports ClientDomain.Business.Marketplace

''' <summary>
''' The settings and the calls to the feeder stand-in, which stubs/FeederServer/start.sh starts.
''' </summary>
<Collection("Feeder")>
Public Class FeederTests
    ''' <summary>
    ''' The tests build the address of the service's WSDL from this constant, and UseFeeder stores
    ''' it as the "webservice" setting.
    ''' </summary>
    Private Const Url As String = "http://127.0.0.1:8765"

    ''' <summary>
    ''' UseFeeder first fetches the WSDL, so that a service that is not running fails here with a
    ''' message naming the start script. It then installs a new ConfigManager, with "webservice" set
    ''' to Url, as CurrentConfiguration.Settings, where the domain objects read it, and returns that
    ''' ConfigManager so a test can query it.
    ''' </summary>
    Private Shared Function UseFeeder() As ConfigManager
        Try
            ' Call with New discards the downloaded text, because only the fact that the server
            ' answers matters; only a WebException is wrapped.
            Call New Net.WebClient().DownloadString(Url & "/BELRAVELFeeder.asmx?wsdl")
        Catch ex As Net.WebException
            Throw New InvalidOperationException("The feeder stand-in does not answer at " & Url & ": run stubs/FeederServer/start.sh first.", ex)
        End Try
        Dim c As New ConfigManager
        c.SetValue("webservice", Url)
        CurrentConfiguration.Settings = c
        Return c
    End Function

    <Fact>
    Public Sub BlankTemplateTakesTheServiceDefaultAndSavesIt()
        UseFeeder()
        ' The True constructor takes its RawHTML from the service, which is why UseFeeder runs
        ' first. The listing div is expected in that default.
        Dim t As New MarketplaceTemplate(True)
        Assert.Contains("<div id=""listing"">", t.RawHTML)
        Dim file = IO.Path.GetTempFileName()
        ' Save returns True on success and writes RawHTML as it stands, so the file reads back
        ' equal to it.
        Assert.True(t.Save(file))
        Assert.Equal(t.RawHTML, IO.File.ReadAllText(file))
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub LatestLauncherComesFromTheService()
        Dim c = UseFeeder()
        Assert.Equal(New Version(1, 0, 0, 0), c.LatestLauncherVersion)
        Assert.EndsWith("/elraRenSetup.exe", c.LatestLauncherPackage)
    End Sub

    <Fact>
    Public Sub SettingsAreSavedBesideTheProgramAndReadBack()
        ' No UseFeeder call is needed here: saving and reading settings touch only the local file.
        Dim c As New ConfigManager
        c.SetValue("username", "tester")
        Try
            ' Save writes LocalSettings.txt in FileLocation, and a second, fresh ConfigManager
            ' reads it back. That is also why Finally deletes the file, so other tests start with
            ' no saved settings.
            c.Save()
            Dim read As New ConfigManager
            Assert.Equal("tester", read.GetValue("username"))
            ' The default property gives True for a key that holds a value, while an unset key
            ' such as proxyServer reads back as "".
            Assert.True(read("username"))
            Assert.Equal("", read.GetValue("proxyServer"))
        Finally
            IO.File.Delete(IO.Path.Combine(c.FileLocation, "LocalSettings.txt"))
        End Try
    End Sub

    <Fact>
    Public Sub ProxyComesFromTheProxySettings()
        Dim c As New ConfigManager
        CurrentConfiguration.Settings = c
        Assert.Null(CurrentConfiguration.ProxyObject)
        c.SetValue("proxyServer", "127.0.0.1") : c.SetValue("proxyPort", "3128") : c.SetValue("proxyUser", "u") : c.SetValue("proxyPass", "p")
        Dim p = CurrentConfiguration.ProxyObject
        Assert.Equal("http://127.0.0.1:3128/", p.Address.ToString)
        Assert.Equal("p", p.Credentials.GetCredential(p.Address, "Basic").Password)
    End Sub
End Class

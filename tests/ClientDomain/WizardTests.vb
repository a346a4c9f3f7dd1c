Imports ClientDomain
Imports ClientDomain.Business.Config
Imports ClientDomain.Business.Lookup

''' <summary>
''' The sign-up wizard's lookups and requests through the feeder stand-in (stubs/FeederServer/start.sh starts it).
''' </summary>
<Collection("Feeder")>
Public Class WizardTests
    Private Const Url As String = "http://127.0.0.1:8765"
    ''' <summary>
    ''' All launcher requests share one Credentials, whose Uri carries the sn and uid query values.
    ''' </summary>
    Private Shared ReadOnly Creds As New Credentials("000", "launcherRequest", New Uri(Url & "/BELRAVELFeeder.asmx?sn=launcher&uid=0"))

    ''' <summary>
    ''' Each test gets fresh settings aimed at Url before any lookup or upload.
    ''' </summary>
    Public Sub New()
        CurrentConfiguration.Settings = New ConfigManager
        CurrentConfiguration.Settings.SetValue("webservice", Url)
    End Sub

    ''' <summary>
    ''' Upload sends action, aid, cid and nid as key~value pairs, with Ids(0) to Ids(2) in that
    ''' order, and returns the service's reply array. Ids takes either three numbers, where -1 asks
    ''' for new ids, or a reply array from an earlier call.
    ''' </summary>
    Private Shared Function Upload(ByVal Action As Integer, ParamArray Ids As String()) As String()
        Return New ConfigManager().UploadLauncherData(Creds, {"action~" & Action, "aid~" & Ids(0), "cid~" & Ids(1), "nid~" & Ids(2), "company~Test"})
    End Function

    <Fact>
    Public Sub CountriesComeSortableWithTheirStates()
        ' ArrayList.Sort relies on the countries' own comparison. The expected order puts United
        ' States before Canada, so it is not alphabetical by name.
        Dim list As New ArrayList(LookupMgr.GetCountries().Values)
        list.Sort()
        Dim us As ICountry = list(0)
        Assert.Equal({"United States", "Canada"}, {us.ToString, list(1).ToString})
        Assert.Contains("FL", us.States.Cast(Of IState).Select(Function(s) s.Abbr))
    End Sub

    <Fact>
    Public Sub CardTypesComeSortableWithIdAndMask()
        Dim list As New ArrayList(LookupMgr.GetAccountCCNames(Creds).Values)
        list.Sort()
        Dim amex As IAccountCCName = list(0)
        Assert.Equal("American Express", amex.ToString)
        Assert.Equal(3, CInt(amex.ID))
        Assert.Equal("9999 999999 99999", amex.Mask)
    End Sub

    <Fact>
    Public Sub ContactUploadAssignsIdsAndKeepsThemWhenSentBack()
        ' Sending the returned ids back returns the same ids, while a second request with -1 gets
        ' a different account id.
        Dim ids = Upload(1, -1, -1, -1)
        Assert.Equal(ids, Upload(1, ids))
        Assert.NotEqual(ids(0), Upload(1, -1, -1, -1)(0))
    End Sub

    <Fact>
    Public Sub CreatedStoreIsReportedDoneOnceItsBuildTimeHasPassed()
        Dim ids = Upload(1, -1, -1, -1)
        ' Action 2 replies with the build time in seconds. Action 4 replies with a non-"0" value
        ' until that time has passed, and "0" after it.
        Dim seconds As Integer = Upload(2, ids)(0)
        Assert.NotEqual("0", Upload(4, ids)(0))
        Threading.Thread.Sleep(seconds * 1000)
        Assert.Equal("0", Upload(4, ids)(0))
    End Sub

    <Fact>
    Public Sub UnknownAccountsAndActionsAreRefused()
        ' Action 2 is refused for account -1, action 4 is refused before any action 2 for the
        ' account, and action 3 is refused as unknown.
        Assert.Contains("No account -1", Assert.ThrowsAny(Of Exception)(Function() Upload(2, -1, -1, -1)).Message)
        Assert.Contains("No store build", Assert.ThrowsAny(Of Exception)(Function() Upload(4, Upload(1, -1, -1, -1))).Message)
        Assert.Contains("Unknown action 3", Assert.ThrowsAny(Of Exception)(Function() Upload(3, Upload(1, -1, -1, -1))).Message)
    End Sub
End Class

Imports BELRAVEL.BELRAVELInterfaces

''' <summary>
''' The settings and user the client layer works with, and the wrapping of service proxies with them.
''' </summary>
Public NotInheritable Class CurrentConfiguration
    Public Shared Property Settings As IConfigMgr
    Public Shared Property CurrentUser As IUser

    Public Shared ReadOnly Property ProxyObject As System.Net.WebProxy
        Get
            If Settings Is Nothing Then Return Nothing
            Return Settings.ProxyObject
        End Get
    End Property

    ''' <summary>
    ''' Points the proxy at "webservice"/BELRAVELFeeder.asmx through the configured proxy server, naming the
    ''' store (sn) and user (uid) in the address the way the launcher's own service address does.
    ''' </summary>
    Public Shared Sub WrapService(ByVal f As feederService.BELRAVELFeeder)
        Dim uid As Integer = 0
        If CurrentUser IsNot Nothing Then uid = CurrentUser.ID
        f.Url = Settings.GetValue("webservice") & "/BELRAVELFeeder.asmx?sn=" & Settings.StoreID & "&uid=" & uid
        f.Proxy = ProxyObject
    End Sub
End Class

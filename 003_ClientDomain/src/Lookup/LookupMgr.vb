Imports BELRAVEL.BELRAVELInterfaces

Namespace Business.Lookup
    ''' <summary>
    ''' The lookup lists the feeder service serves: countries with their states, and the card types accounts pay with.
    ''' </summary>
    Public NotInheritable Class LookupMgr
        ''' <summary>
        ''' Countries by code from the service CurrentConfiguration points at, each a data-library country holding its
        ''' states; they sort United States, Canada first and show their names.
        ''' </summary>
        Public Shared Function GetCountries() As Dictionary(Of String, ICountry)
            Dim f As New feederService.BELRAVELFeeder
            CurrentConfiguration.WrapService(f)
            Dim list As New Dictionary(Of String, ICountry)
            For Each fc As feederService.Country In f.GetCountries()
                Dim c As New WCFData.Lookup.Country
                c.countryCode = fc.Code
                c.countryName = fc.Name
                For Each fs As feederService.State In fc.States
                    Dim s As New WCFData.Lookup.State
                    s.Abbr = fs.Abbr
                    s.State = fs.Name
                    s.Country = c
                    c.States.Add(s)
                Next
                list.Add(c.countryCode, c)
            Next
            Return list
        End Function

        ''' <summary>
        ''' Card types by name from the service the credentials name, through the configured proxy server.
        ''' </summary>
        Public Shared Function GetAccountCCNames(ByVal Credentials As Credentials) As Dictionary(Of String, IAccountCCName)
            Dim f As New feederService.BELRAVELFeeder
            f.Url = Credentials.ServiceUri.AbsoluteUri
            f.Proxy = CurrentConfiguration.ProxyObject
            Dim list As New Dictionary(Of String, IAccountCCName)
            For Each fn As feederService.AccountCCName In f.GetAccountCCNames()
                list.Add(fn.Name, New AccountCCName(fn))
            Next
            Return list
        End Function
    End Class
End Namespace

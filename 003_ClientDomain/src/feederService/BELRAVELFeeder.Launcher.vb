Imports System.Web.Services.Protocols

Namespace feederService
    ''' <summary>The web methods the launcher's sign-up wizard calls: its lookups and its requests.</summary>
    Partial Public Class BELRAVELFeeder
        ''' <summary>
        ''' Each method calls Invoke with the web method's name and argument array, then casts the
        ''' first element of the returned array to its declared result type.
        ''' </summary>
        <SoapDocumentMethod("http://tempuri.org/GetCountries")> _
        Public Function GetCountries() As Country()
            Return CType(Invoke("GetCountries", New Object() {})(0), Country())
        End Function

        <SoapDocumentMethod("http://tempuri.org/GetAccountCCNames")> _
        Public Function GetAccountCCNames() As AccountCCName()
            Return CType(Invoke("GetAccountCCNames", New Object() {})(0), AccountCCName())
        End Function

        ''' <summary>
        ''' Sends the given lines in one call and returns the service's array of strings.
        ''' </summary>
        <SoapDocumentMethod("http://tempuri.org/UploadLauncherData")> _
        Public Function UploadLauncherData(ByVal Lines As String()) As String()
            Return CType(Invoke("UploadLauncherData", New Object() {Lines})(0), String())
        End Function
    End Class

    ''' <summary>
    ''' The serializer fills these public fields from the response by name. Each Country carries its
    ''' own States array.
    ''' </summary>
    Public Class Country
        Public Code As String
        Public Name As String
        Public States As State()
    End Class

    Public Class State
        Public Abbr As String
        Public Name As String
    End Class

    Public Class AccountCCName
        Public ID As Integer
        Public Name As String
        Public Mask As String
    End Class
End Namespace

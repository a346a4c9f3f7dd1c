Imports System.Web.Services.Protocols

Namespace feederService
    ''' <summary>
    ''' The service's user methods: login, logoff and saving users.
    ''' </summary>
    Partial Public Class BELRAVELFeeder

        ''' <summary>
        ''' The object array passes the arguments in this method's parameter order. The result is
        ''' cast to the service's User shape, which User.Login reads.
        ''' </summary>
        <SoapDocumentMethod("http://tempuri.org/UserLogin")> _
        Public Function UserLogin(ByVal Username As String, ByVal Password As String, ByVal CheckUserOnly As Boolean, ByVal ClearPreviousSessions As Boolean, ByVal IgnorePassword As Boolean) As User
            Return CType(Invoke("UserLogin", New Object() {Username, Password, CheckUserOnly, ClearPreviousSessions, IgnorePassword})(0), User)
        End Function

        <SoapDocumentMethod("http://tempuri.org/UserLogoff")> _
        Public Function UserLogoff(ByVal SessionID As String) As Boolean
            ' CBool converts the service's answer, and User.Logoff passes it straight back to its
            ' caller.
            Return CBool(Invoke("UserLogoff", New Object() {SessionID})(0))
        End Function

        ''' <summary>
        ''' ConvertToFeeder fills only ID, Username, Password, SessionID and TempPasswordChanged, so
        ''' every other field of each sent user goes at its default.
        ''' </summary>
        <SoapDocumentMethod("http://tempuri.org/SaveUsers")> _
        Public Function SaveUsers(ByVal Users As User()) As Boolean
            Return CBool(Invoke("SaveUsers", New Object() {Users})(0))
        End Function
    End Class

    ''' <summary>A user as the service sends and takes it; ID 0 = login refused.</summary>
    Public Class User
        Public ID As Integer
        Public Username As String
        Public Password As String
        Public SessionID As String
        ''' <summary>
        ''' User.Login parses this with Enum.Parse into eUserAccessLevel, so any text that is not
        ''' one of that enum's names makes Login throw ArgumentException.
        ''' </summary>
        Public AccessLevel As String
        ''' <summary>
        ''' User.Login stores this before checking ID, so it is kept on a refused login too.
        ''' </summary>
        Public LoginAttemptsAllowed As Integer
        Public TempPasswordChanged As Boolean
        Public SecretQuestion As String
        Public SecretAnswer As String
        ''' <summary>
        ''' May be Nothing. AddMenus then adds nothing, leaving SelectedMenus empty.
        ''' </summary>
        Public Menus As UserMenu()
    End Class

    Public Class UserMenu
        Public ID As String
        Public Name As String
        Public Path As String
        Public LatestVersion As String
        Public RequiredNewestVersion As Boolean
        Public DownloadPath As String
        ''' <summary>
        ''' Nested to any depth. AddMenus recurses through ChildMenus, giving each menu its parent
        ''' and the root list.
        ''' </summary>
        Public ChildMenus As UserMenu()
    End Class
End Namespace

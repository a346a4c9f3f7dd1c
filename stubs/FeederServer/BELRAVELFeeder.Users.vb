' Stand-in for the feeder web service's user methods: logs users in against the <users> of feeder-data.xml (password,
' attempts left, deactivation, one session each), ends sessions, saves changed passwords there, and hands every user
' the <menus> of the file.
Imports System.Web.Services
Imports System.Xml

Partial Public Class BELRAVELFeeder

    Private Shared ReadOnly DataFile As String = Path.Combine(HttpRuntime.AppDomainAppPath, "feeder-data.xml")

    ''' <summary>The data file for a change, kept as it is written.</summary>
    Private Shared Function Editable() As XmlDocument
        Dim d As New XmlDocument With {.PreserveWhitespace = True}
        d.Load(DataFile)
        Return d
    End Function

    ''' <summary>Writes the data file back as it was laid out (UTF-8 without a byte order mark).</summary>
    Private Shared Sub Save(ByVal d As XmlDocument)
        Using w As XmlWriter = XmlWriter.Create(DataFile, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
            d.Save(w)
        End Using
    End Sub

    Private Shared Function FindUser(ByVal d As XmlDocument, ByVal Match As Func(Of XmlElement, Boolean)) As XmlElement
        Return d.SelectNodes("/feeder/users/user").Cast(Of XmlElement).FirstOrDefault(Match)
    End Function

    ''' <summary>
    ''' The user with its access level, session and menus; ID 0 with the attempts left when the username is unknown or
    ''' the password wrong (each wrong password takes one attempt; none left refuses even the right one).
    ''' CheckUserOnly checks without opening a session; an open session refuses unless ClearPreviousSessions.
    ''' </summary>
    <WebMethod()> _
    Public Function UserLogin(ByVal Username As String, ByVal Password As String, ByVal CheckUserOnly As Boolean, ByVal ClearPreviousSessions As Boolean, ByVal IgnorePassword As Boolean) As User
        Dim d As XmlDocument = Editable()
        Dim attempts As String = CType(d.SelectSingleNode("/feeder/users"), XmlElement).GetAttribute("loginAttempts")
        Dim u As XmlElement = FindUser(d, Function(x) String.Equals(x.GetAttribute("username"), Username, StringComparison.OrdinalIgnoreCase))
        Dim r As New User With {.LoginAttemptsAllowed = CInt(attempts)}
        If u Is Nothing Then Return r
        If u.GetAttribute("active") = "false" Then Throw New Exception("Username was deactivated")
        Dim left As Integer = CInt(u.GetAttribute("attemptsLeft"))
        If Not IgnorePassword AndAlso (left <= 0 OrElse u.GetAttribute("password") <> Password) Then
            r.LoginAttemptsAllowed = Math.Max(left - 1, 0)
            u.SetAttribute("attemptsLeft", r.LoginAttemptsAllowed.ToString)
            Save(d)
            Return r
        End If
        If Not CheckUserOnly Then
            If u.GetAttribute("session") <> "" AndAlso Not ClearPreviousSessions Then Throw New Exception("Username is already in use")
            u.SetAttribute("session", Guid.NewGuid.ToString)
        End If
        u.SetAttribute("attemptsLeft", attempts)
        Save(d)
        r.ID = CInt(u.GetAttribute("id"))
        r.Username = u.GetAttribute("username")
        r.SessionID = u.GetAttribute("session")
        r.AccessLevel = u.GetAttribute("accessLevel")
        r.TempPasswordChanged = u.GetAttribute("tempPasswordChanged") <> "false"
        r.SecretQuestion = u.GetAttribute("secretQuestion")
        r.SecretAnswer = u.GetAttribute("secretAnswer")
        r.LoginAttemptsAllowed = CInt(attempts)
        r.Menus = Menus(d.SelectSingleNode("/feeder/menus"))
        Return r
    End Function

    Private Shared Function Menus(ByVal Parent As XmlNode) As UserMenu()
        Return Parent.SelectNodes("menu").Cast(Of XmlElement).Select(Function(m) New UserMenu With {
            .ID = m.GetAttribute("id"), .Name = m.GetAttribute("name"), .Path = m.GetAttribute("path"),
            .LatestVersion = m.GetAttribute("latestVersion"), .RequiredNewestVersion = m.GetAttribute("required") = "true",
            .DownloadPath = m.GetAttribute("downloadPath"), .ChildMenus = Menus(m)}).ToArray
    End Function

    ''' <summary>Ends the session; False when no user has it.</summary>
    <WebMethod()> _
    Public Function UserLogoff(ByVal SessionID As String) As Boolean
        Dim d As XmlDocument = Editable()
        Dim u As XmlElement = FindUser(d, Function(x) SessionID <> "" AndAlso x.GetAttribute("session") = SessionID)
        If u Is Nothing Then Return False
        u.SetAttribute("session", "")
        Save(d)
        Return True
    End Function

    ''' <summary>Saves each user's password and temporary-password flag, within the user's open session.</summary>
    <WebMethod()> _
    Public Function SaveUsers(ByVal Users As User()) As Boolean
        Dim d As XmlDocument = Editable()
        For Each r As User In Users
            Dim u As XmlElement = FindUser(d, Function(x) x.GetAttribute("id") = r.ID.ToString)
            If u Is Nothing OrElse u.GetAttribute("session") = "" OrElse u.GetAttribute("session") <> r.SessionID Then Throw New Exception("The session of " & r.Username & " has ended")
            u.SetAttribute("password", r.Password)
            u.SetAttribute("tempPasswordChanged", r.TempPasswordChanged.ToString.ToLower)
        Next
        Save(d)
        Return True
    End Function
End Class

''' <summary>A user as the service sends and takes it.</summary>
Public Class User
    Public ID As Integer
    Public Username As String
    Public Password As String
    Public SessionID As String
    Public AccessLevel As String
    Public LoginAttemptsAllowed As Integer
    Public TempPasswordChanged As Boolean
    Public SecretQuestion As String
    Public SecretAnswer As String
    Public Menus As UserMenu()
End Class

''' <summary>A menu with its component's latest version, whether that version is required, and its zip.</summary>
Public Class UserMenu
    Public ID As String
    Public Name As String
    Public Path As String
    Public LatestVersion As String
    Public RequiredNewestVersion As Boolean
    Public DownloadPath As String
    Public ChildMenus As UserMenu()
End Class

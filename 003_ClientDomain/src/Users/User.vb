Imports System.Globalization
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces

Namespace Business.Users
    ''' <summary>
    ''' A user of the store. Login asks the feeder service, which answers with the user's access level, session, secret
    ''' question and menus; the launcher hands the user, serialized, to the framework it starts.
    ''' </summary>
    <Serializable()> _
    Partial Public Class User
        Inherits SingleBaseValidator
        Implements IUserExt

        Private _password As String = ""
        Private _tempPasswordChanged As Boolean
        Private _loginAttemptsAllowed As Integer
        Private _sessionID As String = ""
        Private _selectedMenus As New WCFData.Users.UserMenuList

        Public Sub New(ByVal Username As String, ByVal Password As String)
            Me.Username = Username
            _password = Password
        End Sub

        Public Sub New(ByVal ID As Integer, ByVal Name As String)
            Me.ID = ID
            Username = Name
        End Sub

        Public Property ID As Integer Implements ISimpleUser.ID
        Public Property Username As String Implements ISimpleUser.Username
        Public Property ClassVersion As Integer Implements IUserExt.ClassVersion
        Public Property AccessLevel As IUserAccessLevel Implements IUser.AccessLevel
        Public Property Culture As CultureInfo Implements IUser.Culture
        Public Property PrevPassword As String Implements IUser.PrevPassword

        Public Property Password As String Implements IUser.Password
            Get
                Return _password
            End Get
            Set(ByVal value As String)
                _password = value
                Status = eStatus.Updated
            End Set
        End Property

        ''' <summary>False while the user still has the password he was given and must choose his own.</summary>
        Public Property TempPasswordChanged As Boolean Implements IUser.TempPasswordChanged
            Get
                Return _tempPasswordChanged
            End Get
            Set(ByVal value As Boolean)
                _tempPasswordChanged = value
                Status = eStatus.Updated
            End Set
        End Property

        ''' <summary>How many more times a wrong password may be tried, as the service said at the last login.</summary>
        Public ReadOnly Property LoginAttemptsAllowed As Integer Implements IUser.LoginAttemptsAllowed
            Get
                Return _loginAttemptsAllowed
            End Get
        End Property

        ''' <summary>The session the last login opened; "" when none is open.</summary>
        Public ReadOnly Property LoginSessionID As String Implements IUser.LoginSessionID
            Get
                Return _sessionID
            End Get
        End Property

        Public Property SecretQuestion As String = "" Implements IUser.SecretQuestion
        Public Property SecretAnswer As String = "" Implements IUser.SecretAnswer

        ''' <summary>The user's menus as a tree (each menu's ChildMenus), as the last login brought them.</summary>
        Public ReadOnly Property SelectedMenus As IUserMenuList Implements IUser.SelectedMenus
            Get
                Return _selectedMenus
            End Get
        End Property

        Public Function Login() As IUserAccessLevel Implements IUser.Login
            Return Login(False, False, False)
        End Function

        Public Function Login(ByVal CheckUserOnly As Boolean) As IUserAccessLevel Implements IUser.Login
            Return Login(CheckUserOnly, False, False)
        End Function

        Public Function Login(ByVal CheckUserOnly As Boolean, ByVal ClearPreviousSessions As Boolean) As IUserAccessLevel Implements IUser.Login
            Return Login(CheckUserOnly, ClearPreviousSessions, False)
        End Function

        ''' <summary>
        ''' Logs in through the service and returns the user's access level; Nothing when the username or password is
        ''' wrong (LoginAttemptsAllowed then tells the attempts left). The service's refusals ("Username was deactivated",
        ''' "Username is already in use" while another session is open and ClearPreviousSessions is False, ...) come as
        ''' exceptions carrying its text. CheckUserOnly checks without opening a session; IgnorePassword only asks
        ''' whether the user exists.
        ''' </summary>
        Public Function Login(ByVal CheckUserOnly As Boolean, ByVal ClearPreviousSessions As Boolean, ByVal IgnorePassword As Boolean) As IUserAccessLevel Implements IUser.Login
            Dim f As New feederService.BELRAVELFeeder
            CurrentConfiguration.WrapService(f)
            Dim r As feederService.User = f.UserLogin(Username, _password, CheckUserOnly, ClearPreviousSessions, IgnorePassword)
            _loginAttemptsAllowed = r.LoginAttemptsAllowed
            If r.ID = 0 Then Return Nothing

            ID = r.ID
            Username = r.Username
            _sessionID = r.SessionID
            _tempPasswordChanged = r.TempPasswordChanged
            SecretQuestion = r.SecretQuestion
            SecretAnswer = r.SecretAnswer
            _selectedMenus = New WCFData.Users.UserMenuList With {.Parent = Me}
            AddMenus(r.Menus, Nothing, _selectedMenus.GetList)
            Status = eStatus.Unchanged

            Dim level As New UserAccessLevel
            level.Name = r.AccessLevel
            level.Level = [Enum].Parse(GetType(eUserAccessLevel), r.AccessLevel)
            level.ID = level.Level
            Return level
        End Function

        Private Sub AddMenus(ByVal Menus As feederService.UserMenu(), ByVal Parent As WCFData.Users.UserMenu, ByVal List As ArrayList)
            If Menus Is Nothing Then Return
            For Each m As feederService.UserMenu In Menus
                Dim mnu As New WCFData.Users.UserMenu With {.ID = m.ID, .Name = m.Name, .Path = m.Path, .LatestVersion = m.LatestVersion,
                    .RequiredNewestVersion = m.RequiredNewestVersion, .DownloadPath = m.DownloadPath, .Parent = Parent, .RootParent = _selectedMenus}
                List.Add(mnu)
                AddMenus(m.ChildMenus, mnu, mnu.ChildMenus)
            Next
        End Sub

        ''' <summary>Ends the session the login opened; False when the service knew no such session.</summary>
        Public Function Logoff() As Boolean Implements IUser.Logoff
            Dim f As New feederService.BELRAVELFeeder
            CurrentConfiguration.WrapService(f)
            Logoff = f.UserLogoff(_sessionID)
            _sessionID = ""
        End Function

        ''' <summary>Username and password may not be blank.</summary>
        Public Overrides Function Validate() As Boolean
            ResetErrors()
            If Trim(Username) = "" Then Errors.Add(New WCFData.ValidationError("Username can't be blank"))
            If Trim(_password) = "" Then Errors.Add(New WCFData.ValidationError("Password can't be blank"))
            _isValidated = True
            Return IsValid
        End Function

        Friend Function ConvertToFeeder() As feederService.User
            Return New feederService.User With {.ID = ID, .Username = Username, .Password = _password, .SessionID = _sessionID, .TempPasswordChanged = _tempPasswordChanged}
        End Function
    End Class
End Namespace

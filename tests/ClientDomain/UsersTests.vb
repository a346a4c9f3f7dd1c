Imports System.IO.Compression
Imports System.Runtime.Serialization.Formatters.Binary
Imports ClientDomain
Imports ClientDomain.Business.Config
Imports ClientDomain.Business.Users

''' <summary>
''' Login, logoff, password change and components against the users of the feeder stand-in (stubs/FeederServer/start.sh
''' starts it); each test puts the stand-in's data file back as it found it. Tests that set CurrentConfiguration or log
''' in share the collection "Feeder", so that none runs alongside another's settings, sessions and password changes.
''' </summary>
<Collection("Feeder")>
Public Class UsersTests
    Implements IDisposable

    ''' <summary>
    ''' DataFile is found by climbing from the test binaries' folder. Data is a snapshot taken when
    ''' each test's instance is made, and Dispose writes it back.
    ''' </summary>
    Private ReadOnly DataFile As String = FindDataFile(AppDomain.CurrentDomain.BaseDirectory)
    Private ReadOnly Data As Byte() = IO.File.ReadAllBytes(DataFile)

    ''' <summary>
    ''' Each call goes up one folder. TrimEnd drops a trailing separator so that GetDirectoryName
    ''' yields the parent rather than the same folder.
    ''' </summary>
    Private Shared Function FindDataFile(ByVal Folder As String) As String
        Dim f As String = IO.Path.Combine(Folder, "stubs", "FeederServer", "feeder-data.xml")
        Return If(IO.File.Exists(f), f, FindDataFile(IO.Path.GetDirectoryName(Folder.TrimEnd(IO.Path.DirectorySeparatorChar))))
    End Function

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test starts with settings aimed at the
    ''' service.
    ''' </summary>
    Public Sub New()
        Dim c As New ConfigManager
        c.SetValue("webservice", "http://127.0.0.1:8765")
        CurrentConfiguration.Settings = c
    End Sub

    ''' <summary>
    ''' Restoring the snapshot after each test keeps logins, attempt counts and password changes
    ''' from carrying into the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Replaced whole, so that the stand-in never reads a half-written file.
        IO.File.WriteAllBytes(DataFile & ".tmp", Data)
        IO.File.Replace(DataFile & ".tmp", DataFile, Nothing)
    End Sub

    <Fact>
    Public Sub LoginGivesTheAccessLevelAndASessionThatLogoffEnds()
        ' Login returns the access level and fills ID, TempPasswordChanged and LoginSessionID.
        ' Logoff returns True and sets the session ID back to "".
        Dim u As New User("admin", "admin123")
        Dim level As UserAccessLevel = u.Login()
        Assert.Equal(eUserAccessLevel.Administrator, level.Level)
        Assert.Equal(1, u.ID)
        Assert.True(u.TempPasswordChanged)
        Assert.NotEqual("", u.LoginSessionID)
        Assert.True(u.Logoff())
        Assert.Equal("", u.LoginSessionID)
    End Sub

    <Fact>
    Public Sub WrongPasswordFailsAndCountsTheAttemptsDown()
        ' Failed attempts count per user name, not per User object: the first wrong login (a
        ' separate User) takes 3 to 2, and this one takes it to 1. A correct login resets the
        ' count to 3.
        Assert.Null(New User("admin", "wrong").Login())
        Dim u As New User("admin", "wrong")
        Assert.Null(u.Login())
        Assert.Equal(1, u.LoginAttemptsAllowed)
        u = New User("admin", "admin123")
        Assert.NotNull(u.Login())
        Assert.Equal(3, u.LoginAttemptsAllowed)
    End Sub

    <Fact>
    Public Sub DeactivatedUserIsRefusedWithItsMessage()
        ' ToString is checked rather than Message, so the text is found even if it sits in an
        ' inner exception.
        Dim ex = Assert.ThrowsAny(Of Exception)(Function() New User("olduser", "old123").Login())
        Assert.Contains("Username was deactivated", ex.ToString)
    End Sub

    <Fact>
    Public Sub SessionInUseIsRefusedUntilCleared()
        ' The first login holds the session, so a plain second Login throws. Login(False, True)
        ' clears the session in use and succeeds, after which the first User's Logoff returns
        ' False and the second's returns True.
        Dim first As New User("admin", "admin123")
        first.Login()
        Dim ex = Assert.ThrowsAny(Of Exception)(Function() New User("admin", "admin123").Login())
        Assert.Contains("Username is already in use", ex.ToString)
        Dim second As New User("admin", "admin123")
        Assert.NotNull(second.Login(False, True))
        Assert.False(first.Logoff())
        Assert.True(second.Logoff())
    End Sub

    <Fact>
    Public Sub BlankPasswordIsNotSaved()
        ' A password of only white space counts as blank. The check runs in UserList.Save and
        ' raises ValidationException with that exact message.
        Dim u As New User(2, "newuser")
        u.Password = " "
        Dim l As New UserList
        l.GetList.Add(u)
        Assert.Equal("Password can't be blank", Assert.Throws(Of ValidationException)(Function() l.Save()).Message)
    End Sub

    <Fact>
    Public Sub ForgottenPasswordLoginBringsTheSecretQuestion()
        ' Login(False, True, True) with an empty password takes the forgotten-password path. For a
        ' known user it returns a value and loads the secret question and answer; for an unknown
        ' user it returns Nothing.
        Dim u As New User("super", "")
        Assert.NotNull(u.Login(False, True, True))
        Assert.Equal("Name of your first pet?", u.SecretQuestion)
        Assert.Equal("Rex", u.SecretAnswer)
        Assert.Null(New User("nobody", "").Login(False, True, True))
    End Sub

    <Fact>
    Public Sub MenusComeWithTheirVersionsAndSurviveSerializing()
        Dim u As New User("admin", "admin123")
        ' AccessLevel is set from Login's result, as the client does. The BinaryFormatter round
        ' trip checks that menu versions, paths and parent links survive: Users' Parent must be
        ' the very Framework object found in the copy.
        u.AccessLevel = u.Login()
        Dim ms As New IO.MemoryStream
        Dim bf As New BinaryFormatter
        bf.Serialize(ms, u)
        ms.Position = 0
        Dim read As User = bf.Deserialize(ms)
        Dim fw As IUserMenu = read.SelectedMenus.FindItem("Framework")
        Assert.Equal("Framework\Framework.exe", fw.Path)
        Assert.Equal("1.0.0.0", fw.LatestVersion)
        Assert.True(fw.RequiredNewestVersion)
        Assert.Same(fw, read.SelectedMenus.FindItem("Users").Parent)
        Assert.Equal(eUserAccessLevel.Administrator, read.AccessLevel.Level)
    End Sub

    <Fact>
    Public Sub ComponentZipIsServed()
        Dim u As New User("admin", "admin123")
        u.Login()
        ' The Framework menu's DownloadPath serves a zip that holds Framework.exe. An unknown zip
        ' surfaces as a WebException whose HttpWebResponse reports NotFound.
        Dim zip As New ZipArchive(New IO.MemoryStream(New Net.WebClient().DownloadData(u.SelectedMenus.FindItem("Framework").DownloadPath)))
        Assert.Contains(zip.Entries, Function(e) e.FullName = "Framework.exe")
        Dim ex = Assert.Throws(Of Net.WebException)(Function() New Net.WebClient().DownloadData("http://127.0.0.1:8765/downloads/Nothing.zip"))
        Assert.Equal(Net.HttpStatusCode.NotFound, CType(ex.Response, Net.HttpWebResponse).StatusCode)
    End Sub
End Class

Imports System.Reflection
Imports System.Runtime.Serialization.Formatters.Binary
Imports ClientDomain
Imports ClientDomain.Business.Users

''' <summary>
''' Login and what follows it, against the feeder stand-in's users. Through the window a login stops at the licence
''' check, as no licence file passes it; what OK_Click and lnkPassword do past the check is driven here step by step as
''' they do it (the User they make, frmPassword, frmUpdate, StartApp on the form's usr). The stand-in's data file and
''' the installed components are put back as they were.
''' </summary>
<Collection("Feeder")>
Public Class LoginTests
    Implements IDisposable

    ''' <summary>
    ''' FindRepo climbs from AppDir to the folder holding stubs/FeederServer. Paths here are joined
    ''' with "/".
    ''' </summary>
    Private ReadOnly DataFile As String = FindRepo(AppDir) & "/stubs/FeederServer/feeder-data.xml"
    ''' <summary>
    ''' Field initializers run in order, so DataFile is known before this snapshot is read. Dispose
    ''' writes the snapshot back after each test.
    ''' </summary>
    Private ReadOnly Data As Byte() = IO.File.ReadAllBytes(DataFile)
    ''' <summary>
    ''' Downloaded components are installed under Modules. Dispose deletes the folder, so each test
    ''' starts with nothing installed and Framework still needing an update.
    ''' </summary>
    Private ReadOnly Modules As String = AppDir & "/Modules"
    ''' <summary>
    ''' Each test gets its own login window from OpenLogin, which also replaces the licence files
    ''' with one that fails the check.
    ''' </summary>
    Private ReadOnly f As elraRen.frmLogin = OpenLogin()

    ''' <summary>
    ''' The search moves one folder up per call until the stubs folder is found.
    ''' </summary>
    Private Shared Function FindRepo(ByVal Folder As String) As String
        Return If(IO.Directory.Exists(Folder & "/stubs/FeederServer"), Folder, FindRepo(IO.Path.GetDirectoryName(Folder)))
    End Function

    ''' <summary>
    ''' The form is disposed first. Then the data file is swapped back in whole, as in UsersTests,
    ''' and the installed components are removed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        f.Dispose()
        IO.File.WriteAllBytes(DataFile & ".tmp", Data)
        IO.File.Replace(DataFile & ".tmp", DataFile, Nothing)
        If IO.Directory.Exists(Modules) Then IO.Directory.Delete(Modules, True)
    End Sub

    ''' <summary>
    ''' Field and Run reach frmLogin's non-public instance fields and methods through reflection,
    ''' acting on this test's form f.
    ''' </summary>
    Private Function Field(ByVal Name As String) As FieldInfo
        Return GetType(elraRen.frmLogin).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance)
    End Function

    Private Function Run(ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Return GetType(elraRen.frmLogin).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Args)
    End Function

    ''' <summary>OK_Click past the licence check: a User of the form's, logged in; its level, culture and current user.</summary>
    Private Function SignIn(ByVal Name As String, ByVal Password As String, Optional ByVal Reset As Boolean = False) As User
        ' Settings come from the form's Config, so the User talks to the same service as the
        ' window. usr is set before Login, as OK_Click does. On a failed login (Nothing), the User
        ' is returned without level, culture or current user, so CurrentUser keeps its earlier
        ' value.
        CurrentConfiguration.Settings = f.Config
        Dim u As New User(Name, Password)
        Field("usr").SetValue(f, u)
        ' Reset uses Login(False, True), which clears a session that is in use and logs in again.
        Dim x As UserAccessLevel = If(Reset, u.Login(False, True), u.Login())
        If x Is Nothing Then Return u
        u.AccessLevel = x
        u.Culture = Globalization.CultureInfo.CreateSpecificCulture("en-US")
        CurrentConfiguration.CurrentUser = u
        Return u
    End Function

    ''' <summary>A Dialogs step typing Text into an input box and answering OK.</summary>
    Private Shared Function Answer(ByVal Text As String) As Func(Of Form, Boolean)
        ' Single throws unless the window has exactly one TextBox. Click's result tells Dialogs
        ' whether the step is done, and so whether to move to the next one.
        Return Function(w)
                   w.Controls.OfType(Of TextBox).Single.Text = Text
                   Return Dialogs.Click(w, "OK")
               End Function
    End Function

    ''' <summary>A Dialogs step clicking a window's button once the step is done, so its own dialogs take the next steps.</summary>
    Private Shared Function ClickLater(ByVal Text As String) As Func(Of Form, Boolean)
        ' BeginInvoke defers the click until after the timer tick that runs this step returns. The
        ' step is then already dequeued and the window marked handled when the click opens further
        ' modal windows, so those take the following steps.
        Return Function(w)
                   w.BeginInvoke(New Action(Sub() Dialogs.Click(w, Text)))
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub LoginWithoutAValidLicenceStopsAtTheLicenceMessage()
        ' "No" declines loading another licence file, and "OK" closes the not-found message. usr
        ' stays Nothing because the User is never made.
        f.txtUsername.Text = "admin"
        f.txtPassword.Text = "admin123"
        Using d As New Dialogs("No", "OK")
            f.butLogin.PerformClick()
            Assert.Equal({"Error occured while reading License File. Do you want to load a diffirent license file?",
                          "License was not found.  Please contact SyreTo Customer Service"}, d.Texts)
        End Using
        Assert.Null(Field("usr").GetValue(f))
    End Sub

    <Fact>
    Public Sub LoginGivesTheLevelOrTheAttemptsLeftOrTheRefusal()
        ' One wrong attempt leaves 2 of the 3 allowed. CurrentUser stays Nothing because SignIn
        ' returns before setting it.
        Assert.Equal(2, SignIn("admin", "wrong").LoginAttemptsAllowed)
        Assert.Null(CurrentConfiguration.CurrentUser)
        Dim u As User = SignIn("admin", "admin123")
        Assert.Equal(eUserAccessLevel.Administrator, u.AccessLevel.Level)
        Assert.Equal("en-US", u.Culture.Name)
        Assert.Same(u, CurrentConfiguration.CurrentUser)
        Using d As New Dialogs("OK")
            ' ShowError shows the refusal's message, which the single OK step closes and records.
            f.ShowError(Assert.ThrowsAny(Of Exception)(Function() SignIn("olduser", "old123")))
            Assert.Equal({"Username was deactivated. Please contact your Supervisor"}, d.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub SessionInUseIsResetAndLoggedInAgain()
        Dim first As User = SignIn("admin", "admin123")
        ' Three windows follow: "Yes" accepts resetting the session in use (setting ResetSession),
        ' "No" declines another licence file, and "OK" closes the not-found message.
        Using d As New Dialogs("Yes", "No", "OK")
            f.ShowError(Assert.ThrowsAny(Of Exception)(Function() SignIn("admin", "admin123")))
            Assert.StartsWith("Username is already in use on the other computer.", d.Texts(0))
            Assert.Equal("License was not found.  Please contact SyreTo Customer Service", d.Texts(2))
        End Using
        Assert.True(Field("ResetSession").GetValue(f))
        ' The reset login mirrors what ResetSession leads to. It replaces the first session, so
        ' the first User's Logoff returns False.
        Assert.NotNull(SignIn("admin", "admin123", True).AccessLevel)
        Assert.False(first.Logoff())
    End Sub

    <Fact>
    Public Sub TemporaryPasswordMustBeChangedInThePasswordDialog()
        ' A user still on a temporary password has TempPasswordChanged False, which is what sends
        ' the login to frmPassword.
        Dim u As User = SignIn("newuser", "temp123")
        Assert.False(u.TempPasswordChanged)
        Using fxp As New elraRen.frmPassword, d As New Dialogs("OK", "OK", "OK")
            fxp.UltraTextEditor1.Text = u.Username
            fxp.Show()
            ' Four attempts are made: blank, mismatched, the same as the current password, then a
            ' valid pair. Only the first three raise messages, each answered OK, and the last
            ' closes the dialog with OK.
            For Each p In {({"", ""}), ({"mine456", "mine457"}), ({"temp123", "temp123"}), ({"mine456", "mine456"})}
                fxp.txtPass.Text = p(0)
                fxp.txtPass2.Text = p(1)
                fxp.butLogin.PerformClick()
            Next
            Assert.Equal({"Password can't be blank", "Password was misspelled. Please confirm your password",
                          "New password can't be the same as your current password"}, d.Texts)
            Assert.Equal(DialogResult.OK, fxp.DialogResult)
        End Using
        ' After logoff the temporary password no longer works, and the new one logs in with
        ' TempPasswordChanged True.
        u.Logoff()
        Assert.Null(New User("newuser", "temp123").Login())
        Dim again As New User("newuser", "mine456")
        Assert.NotNull(again.Login())
        Assert.True(again.TempPasswordChanged)
    End Sub

    <Fact>
    Public Sub ForgottenPasswordAsksTheSecretQuestion()
        Dim u As New User("super", "")
        Assert.NotNull(u.Login(False, True, True))
        ' Two input boxes are answered in turn: "Fido" does not match, and "rex" matches "Rex"
        ' because both sides are lowercased before comparing.
        Using d As New Dialogs(Answer("Fido"), Answer("rex"))
            Dim q As String = "Provide answer to the following question:" & vbCrLf & u.SecretQuestion
            Assert.NotEqual(u.SecretAnswer.ToLower, InputBox(q, "Identity Check").ToLower)
            Assert.Equal(u.SecretAnswer.ToLower, InputBox(q, "Identity Check").ToLower)
            Assert.Equal({"Identity Check", "Identity Check"}, d.Texts)
        End Using
        ' A user with no secret question gets "" from the same login path, and that session still
        ' ends with Logoff returning True.
        Dim admin As New User("admin", "")
        Assert.NotNull(admin.Login(False, True, True))
        Assert.Equal("", admin.SecretQuestion)
        Assert.True(admin.Logoff())
    End Sub

    <Fact>
    Public Sub UpdateDialogRefusesThenDownloadsTheCheckedComponents()
        SignIn("admin", "admin123")
        ' LoadMenusForUpdate lists the components that need an update; with nothing installed that
        ' is only Framework. Reports is added by hand as a non-critical entry.
        Dim list As ArrayList = Run("LoadMenusForUpdate", Field("usr").GetValue(f))
        Assert.Equal({"Framework"}, list.Cast(Of IUserMenu).Select(Function(m) m.Name))
        list.Add(New WCFData.Users.UserMenu With {.ID = 9, .Name = "Reports", .LatestVersion = "1.0.0.0"})
        ' Three clicks are made. With nothing checked, the first asks for a choice. With only
        ' Reports checked, the second names Framework as a critical update. With Framework
        ' checked, the third installs it, reports success and empties the list.
        Using u As New elraRen.frmUpdate(list, Field("TempPath").GetValue(f)), d As New Dialogs("OK", "OK", "OK")
            u.Show()
            Dim fw = u.lvList.Items(0), rep = u.lvList.Items(1)
            Assert.Equal({"Framework", "", "1.0.0.0"}, CType(fw, ListViewItem).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
            fw.Checked = False
            rep.Checked = False
            u.butUpdate.PerformClick()
            rep.Checked = True
            u.butUpdate.PerformClick()
            fw.Checked = True
            rep.Checked = False
            u.butUpdate.PerformClick()
            Assert.Equal({"Please choose at least one update before continue",
                          "The following components require critical updates and need to be installed before starting the application: " & vbNewLine & "Framework",
                          "All components were updated successfully"}, d.Texts)
            Assert.Equal(0, u.lvList.Items.Count)
        End Using
        ' Framework now sits under Modules, so a fresh update list comes back empty.
        Assert.True(IO.File.Exists(Modules & "/Framework/Framework.exe"))
        Assert.Empty(Run("LoadMenusForUpdate", Field("usr").GetValue(f)))
    End Sub

    <Fact>
    Public Sub StartAppUpdatesThenStartsTheFrameworkWithTheUserAndSettings()
        Dim u As User = SignIn("admin", "admin123")
        Dim temp As String = Field("TempPath").GetValue(f)
        Dim before = IO.Directory.GetFiles(temp, "*.dat")
        ' StartApp first reports that an update is needed. ClickLater presses Update on the update
        ' window, and the last "OK" takes its success message.
        Using d As New Dialogs("OK", ClickLater("Update"), "OK")
            Run("StartApp")
            Assert.Equal("One or more components require an update before application can be launched", d.Texts(0))
        End Using
        ' The splash form field may be Nothing, hence ?. before Close.
        CType(Field("fSplash").GetValue(f), Form)?.Close()
        ' StartApp leaves two new .dat files in TempPath; comparing against the files present
        ' before isolates them.
        Dim files = IO.Directory.GetFiles(temp, "*.dat").Except(before).ToArray
        Assert.Equal(2, files.Length)
        Dim pid As String = Nothing
        Assert.True(Dialogs.WaitFor(Function()
                                        ' Processes are found through /proc, looking for a command
                                        ' line that contains the first .dat file's name. WaitFor
                                        ' gives the process up to its default 20 seconds to
                                        ' appear.
                                        pid = IO.Directory.GetDirectories("/proc").Select(AddressOf IO.Path.GetFileName).FirstOrDefault(Function(n) IsNumeric(n) AndAlso CmdLine(n).Contains(IO.Path.GetFileName(files(0))))
                                        Return pid IsNot Nothing
                                    End Function))
        Dim p As Process = Process.GetProcessById(pid)
        Try
            Assert.Contains("Framework.exe", CmdLine(pid))
            ' Still running after three seconds is taken as Framework having started. Finally
            ' kills it either way.
            Threading.Thread.Sleep(3000)
            Assert.False(p.HasExited)
        Finally
            If Not p.HasExited Then p.Kill()
        End Try
        ' Each .dat file holds one BinaryFormatter graph: one the logged-in User and the other the
        ' IConfigMgr carrying the service address.
        Dim read = files.Select(Function(n) New BinaryFormatter().Deserialize(New IO.MemoryStream(IO.File.ReadAllBytes(n)))).ToArray
        Array.ForEach(files, AddressOf IO.File.Delete)
        Dim user As User = read.OfType(Of User).Single
        Assert.Equal("admin", user.Username)
        Assert.Equal(Feeder, read.OfType(Of IConfigMgr).Single.GetValue("webservice"))
        u.Logoff()
    End Sub

    ''' <summary>
    ''' CmdLine returns "" when a process has ended or its cmdline cannot be read, so the search
    ''' above skips that process instead of failing.
    ''' </summary>
    Private Shared Function CmdLine(ByVal Pid As String) As String
        Try
            Return IO.File.ReadAllText("/proc/" & Pid & "/cmdline")
        Catch
            Return ""
        End Try
    End Function
End Class

''' <summary>
''' Login window that checks a locally stored license, signs the user in against the server and then
''' launches the entry-point program. A login starts in OK_Click, or in lnkPassword_LinkClicked for
''' the secret-question path. LicenseKey decrypts the chosen license file into Config.StoreID, the
''' User logs in, and StartApp offers component updates. StartApp then serializes the user and
''' Config into two temp files and passes their paths to the process it starts. frmLogin_Load
''' prepares Config, the server address and the license list, while CopyLicenseFile copies license
''' files into the application folder under a lic- name. Exceptions from the login steps go to
''' ShowError, which classifies them by text and may retry the login with ResetSession set.
''' </summary>
Public Class frmLogin
    ''' <summary>
    ''' When set through the two-argument constructor, a successful login only closes this form
    ''' instead of launching the entry point; frmLogin_Load also publishes it to
    ''' ClientDomain.CurrentConfiguration.
    ''' </summary>
    Friend CurrentUser As BELRAVEL.BELRAVELInterfaces.IUser = Nothing
    ''' <summary>
    ''' Settings store shared by every step: created in frmLogin_Load when no constructor supplied
    ''' one, filled from the controls when Dirty, given StoreID and FileLocation before each login
    ''' attempt, then serialized for the launched program.
    ''' </summary>
    Friend Config As BELRAVEL.BELRAVELInterfaces.IConfigMgr = Nothing
    ''' <summary>
    ''' Raised by the ValueChanged handlers of the server, proxy, username and license controls;
    ''' only when it is set do the login paths write the controls back to Config and save it.
    ''' </summary>
    Private Dirty As Boolean = False
    ''' <summary>
    ''' System temporary folder; StartApp writes its two hand-off files here and also passes it to
    ''' frmUpdate.
    ''' </summary>
    Private TempPath As String = My.Computer.FileSystem.SpecialDirectories.Temp
    ''' <summary>
    ''' User built anew on each login attempt; ExitApp logs it off when it holds a session ID, and
    ''' StartApp serializes it for the launched program.
    ''' </summary>
    Private usr As ClientDomain.Business.Users.User
    ''' <summary>
    ''' Set by ShowError when the user agrees to end a session open elsewhere; OK_Click then calls
    ''' Login(False, True) instead of Login(). Nothing clears it, so later attempts in this form
    ''' keep that mode.
    ''' </summary>
    Private ResetSession As Boolean = False
    ''' <summary>
    ''' Makes frmLogin_Activated run its license check and focus setup on the first activation only.
    ''' </summary>
    Private FirstActivate As Boolean = True

#Region "DragFunctionality"
    ''' <summary>
    ''' True between MouseDown and MouseUp; ClickedPoint holds the grab offset in client coordinates
    ''' for MouseMove.
    ''' </summary>
    Private IsDragging As Boolean
    Private ClickedPoint As Point
#End Region

#Region "SetFocus"
    Private Declare Function SetForegroundWindow Lib "user32" _
    Alias "SetForegroundWindow" (ByVal hwnd As Long) As Long

    Private Declare Function BringWindowToTop Lib "user32" _
    Alias "BringWindowToTop" (ByVal hwnd As Long) As Long
#End Region

    ''' <summary>
    ''' Key for decrypting the stored license number: keeps every part whose Val is below 10 and
    ''' joins the kept parts in order. For parts "3", "12", "7" the result is "37". Val of text with
    ''' no leading digits is 0, so such a part is always kept.
    ''' </summary>
    Private Function Key() As String
        Dim arr As New ArrayList
        Dim i As Integer
        Dim parts() As String = New String() {"LICENSE_KEY_PLACEHOLDER"}
        For i = 0 To parts.Length - 1
            If Val(parts(i)) < 10 Then
                arr.Add(parts(i))
            End If
        Next
        Return String.Join("", CType(arr.ToArray(GetType(String)), String()))
    End Function

    ''' <summary>
    ''' Copies a license file into Destination and adds and selects it in cboLicense; returns True
    ''' only when the copy succeeded.
    ''' </summary>
    Friend Function CopyLicenseFile(ByVal Source As String, ByVal Destination As String) As Boolean
        Dim FileName As String = Source
        ' An empty Source means the user picks the file through LicenseDialog; cancelling leaves
        ' FileName empty, so the method returns False.
        If Source = "" Then
            If LicenseDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then FileName = LicenseDialog.FileName
        End If
        If FileName <> "" Then
            ' Stored copies always carry the lic- prefix that frmLogin_Load scans for, and a .dat
            ' name becomes .belravel. For example, C:\in\store1.dat copied to D:\app becomes
            ' D:\app\lic-store1.belravel.
            If Microsoft.VisualBasic.Left(IO.Path.GetFileName(FileName), 4) <> "lic-" Then
                Destination = Destination & "\" & "lic-" & IO.Path.GetFileName(FileName)
            Else
                Destination = Destination & "\" & IO.Path.GetFileName(FileName)
            End If
            If Microsoft.VisualBasic.Right(IO.Path.GetFileName(FileName), 4) = ".dat" Then
                Destination = Destination.Replace(".dat", ".belravel")
            End If

            ' Waits one second before the first copy. Failures other than access denial are
            ' retried at one-second intervals, five attempts in total, before giving up.
            Threading.Thread.Sleep(1000)

            Dim i As Integer = 0
Retrying:
            Try
                IO.File.Copy(FileName, Destination, True)
                ' The new entry is added and selected, so LicenseKey can rebuild the file path
                ' from SelectedItem right after a successful copy.
                cboLicense.Items.Add(IO.Path.GetFileNameWithoutExtension(Destination))
                cboLicense.SelectedIndex = cboLicense.Items.Count - 1
            Catch ex1 As UnauthorizedAccessException
                MessageBox.Show("Can't read file '" & FileName & "'. Access Denied. Operation Aborted", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Catch ex As Exception
                i += 1
                If i = 5 Then
                    MessageBox.Show("Can't read file.  Operation Aborted", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Else
                    Threading.Thread.Sleep(1000)
                    GoTo Retrying
                End If
            End Try
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns the decrypted license number of the selected license file, or an empty string when
    ''' none can be read; both callers treat the empty string as no license. On success the file
    ''' path is also stored under LicenseFile in Config.
    ''' </summary>
    Private Function LicenseKey() As String
        Dim strLicense As String

        If cboLicense.SelectedItem IsNot Nothing Then
            ' DataValue is the file name without extension, such as lic-store1, so appending
            ' .belravel gives the full path in the application folder.
            strLicense = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\" & cboLicense.SelectedItem.DataValue
            strLicense &= ".belravel"
        Else
            ' With nothing selected the path is just the application folder. File.Exists is False
            ' for a folder, so the user is always offered to apply a license.
            strLicense = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
        End If
        If Not IO.File.Exists(strLicense) Then
            If MessageBox.Show("License File was not found. Do you want to apply one now?", "SyreTo", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                If Not CopyLicenseFile("", IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)) Then Return ""
                ' Relies on CopyLicenseFile having selected the entry it just added.
                strLicense = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\" & cboLicense.SelectedItem.DataValue & ".belravel"
            Else
                Return ""
            End If
        End If

        ' Loops until a file deserializes and decrypts or the user declines another file; each
        ' file the user picks replaces strLicense and is read on the next pass.
        Do While True
            Dim fs As IO.FileStream = IO.File.Open(strLicense, IO.FileMode.Open, IO.FileAccess.Read)
            Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()

            Try
                ' Any failure here, whether the file is not a serialized BELRAVELLicense or the
                ' decryption throws, lands in the Catch below.
                Dim StoreLicense As ClientDomain.BELRAVELLicense = CType(bf.Deserialize(fs), ClientDomain.BELRAVELLicense)
                fs.Close()

                Dim x = ClientDomain.Encryptor.DecryptString128Bit(StoreLicense.LicenseNumber, Key)
                Config.SetValue("LicenseFile", strLicense)
                Return x
            Catch ex As Exception
                ' The stream is closed before prompting, so the file is not held open while a
                ' replacement is copied.
                Try
                    fs.Close()
                Catch
                End Try
                If MessageBox.Show("Error occured while reading License File. Do you want to load a diffirent license file?", "SyreTo", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    If CopyLicenseFile("", IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)) Then
                        strLicense = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\" & cboLicense.SelectedItem.DataValue & ".belravel"
                        Continue Do
                    Else
                        Return ""
                    End If
                Else
                    Return ""
                End If
            End Try
        Loop
    End Function

    ''' <summary>
    ''' Starts collapsed at height 221, which hides the server, license and proxy options; ResetTabs
    ''' takes those controls out of the tab order to match. MouseDown is wired by hand here, while
    ''' MouseMove and MouseUp use Handles.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        System.Threading.Thread.Sleep(200)

        Application.DoEvents()

        Me.Height = 221

        lblVersion.Visible = True
        ResetTabs()
        AddHandler Me.MouseDown, AddressOf frmLogin_MouseDown
    End Sub

    ''' <summary>
    ''' Re-authentication form for an existing session: the options button and version label are
    ''' hidden and the username comes from CurrentUser. OK_Click closes the form on success instead
    ''' of calling StartApp.
    ''' </summary>
    Public Sub New(ByVal CurrentUser As BELRAVEL.BELRAVELInterfaces.IUser, ByVal CurrentConfig As BELRAVEL.BELRAVELInterfaces.IConfigMgr)
        Me.New()
        Me.CurrentUser = CurrentUser
        Config = CurrentConfig
        butOptions.Visible = False
        txtUsername.Text = Me.CurrentUser.Username
        lblVersion.Visible = False

        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False
    End Sub

    ''' <summary>
    ''' Logs off only a user that reached a session. Failures of Logoff are ignored, so the exit
    ''' request is always made.
    ''' </summary>
    Private Sub ExitApp()
        If usr IsNot Nothing AndAlso usr.LoginSessionID <> "" Then
            Try
                usr.Logoff()
            Catch ex As Exception
            End Try
        End If
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Checks the server, license and username in that order, saves changed settings and logs in.
    ''' It then either closes (re-authentication) or forces a password change when needed and
    ''' launches through StartApp.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLogin.Click
        If txtWebservice.Text = "" Then
            ' A missing server expands the form first, so the server field is visible when focus
            ' moves to it.
            If Me.Height = 221 Then
                Me.Height = 439
                ResetTabs()
            End If
            txtWebservice.Focus()
            MessageBox.Show("Please provide Server Location before continue", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' The license is resolved before the username check, so license prompts appear even with
        ' an empty username.
        Dim StoreLicense As String = LicenseKey()
        If StoreLicense = "" Then
            MessageBox.Show("License was not found.  Please contact SyreTo Customer Service", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        Application.DoEvents()

        If txtUsername.Text = "" Then
            MessageBox.Show("Username is required to login", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ShowSplash()
        If Dirty Then
            Config.SetValue("webservice", txtWebservice.Text)
            Config.SetValue("proxyServer", txtServer.Text)
            Config.SetValue("proxyPort", txtPort.Text)
            Config.SetValue("proxyUser", txtProxyUser.Text)
            Config.SetValue("proxyPass", txtProxyPass.Text)
            Config.SetValue("username", txtUsername.Text)
            ' Only this path saves the chosen license as defaultLicense; lnkPassword_LinkClicked
            ' saves the other values but not this one.
            If Not cboLicense.SelectedItem Is Nothing Then Config.SetValue("defaultLicense", cboLicense.SelectedItem.DataValue)

            Config.Save()
        End If

        Cursor = Cursors.WaitCursor
        Try
            ' The decrypted license number becomes the StoreID for this attempt, set together with
            ' the shared Settings before the User is created.
            Config.StoreID = StoreLicense
            Config.FileLocation = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
            ClientDomain.CurrentConfiguration.Settings = Config
            usr = New ClientDomain.Business.Users.User(txtUsername.Text.ToString, txtPassword.Text.ToString)
            Dim x As ClientDomain.Business.Users.UserAccessLevel
            If ResetSession Then
                x = usr.Login(False, True)
            Else
                x = usr.Login()
            End If
            usr.ClassVersion = 1
            ' A Nothing access level is a rejected login; the form stays open for another try.
            If x Is Nothing Then
                MessageBox.Show("Login Failed. You are allowed " & usr.LoginAttemptsAllowed & " more attempts to login", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' Re-authentication mode closes without replacing the shared CurrentUser and
                ' without launching anything.
                If CurrentUser IsNot Nothing Then
                    Me.Close()
                    Me.Cursor = Cursors.Default
                Else
                    Cursor = Cursors.WaitCursor

                    usr.AccessLevel = x
                    usr.Culture = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")

                    ClientDomain.CurrentConfiguration.CurrentUser = usr
                    ' A user still on a temporary password must complete frmPassword; cancelling
                    ' it logs off and exits the application.
                    If Not usr.TempPasswordChanged Then
                        HideSplash()
                        MessageBox.Show("Its required to change the system password to your personal password", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Dim fxp As New frmPassword
                        fxp.UltraTextEditor1.Text = usr.Username
                        fxp.txtSecretA.Text = usr.SecretAnswer
                        fxp.txtSecretQ.Text = usr.SecretQuestion
                        If fxp.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                            ExitApp()
                            Return
                        End If
                        fxp.Dispose()
                        ShowSplash()
                    End If
                    StartApp()
                    Return
                End If
            End If
        Catch ex As Exception
            ' ShowError may re-enter this handler through butLogin.PerformClick when the user
            ' agrees to end another session.
            ShowError(ex)
        Finally
            Cursor = Cursors.Default
            Try
                ' The Try absorbs a failing Close: fSplash can already be Nothing when a nested
                ' call from ShowError's PerformClick has disposed it in its own Finally.
                fSplash.Close()
            Catch
            End Try

            If fSplash IsNot Nothing Then fSplash.Dispose()
            fSplash = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The user's components whose installed version, read under entryFolder\entryPointFolder, is older
    ''' than the latest one the server has (or missing); an empty list when all are current.
    ''' </summary>
    Private Function LoadMenusForUpdate(ByVal User As ClientDomain.Business.Users.User) As ArrayList
        Dim UpdatedMenus As New ArrayList
        Dim ar As New System.Configuration.AppSettingsReader()
        Dim EntryFolder As String = My.Application.Info.DirectoryPath & "\" & ar.GetValue("entryFolder", GetType(String)) & "\" & ar.GetValue("entryPointFolder", GetType(String))
        AddMenusForUpdate(User.SelectedMenus.GetList, EntryFolder, UpdatedMenus)
        Return UpdatedMenus
    End Function

    ''' <summary>
    ''' Walks the menu tree depth first, adding a menu before its children. A menu with an empty
    ''' Path or LatestVersion is not checked itself, but its children still are.
    ''' </summary>
    Private Sub AddMenusForUpdate(ByVal Menus As ArrayList, ByVal EntryFolder As String, ByVal UpdatedMenus As ArrayList)
        For Each Menu As BELRAVEL.BELRAVELInterfaces.IUserMenu In Menus
            If Menu.Path <> "" AndAlso Menu.LatestVersion <> "" Then
                Dim LocalVersion As String = Menu.LocalVersion(EntryFolder)
                ' Versions are compared as System.Version, field by field and numerically. A local
                ' 1.2.0 against a latest 1.10.0 gives 1.2 < 1.10, so the menu is added. A string
                ' Version cannot parse throws here.
                If LocalVersion = "" OrElse New Version(LocalVersion) < New Version(Menu.LatestVersion) Then UpdatedMenus.Add(Menu)
            End If
            If Menu.ChildMenus IsNot Nothing Then AddMenusForUpdate(Menu.ChildMenus, EntryFolder, UpdatedMenus)
        Next
    End Sub

    ''' <summary>
    ''' Runs component updates, then hands the user and settings to the entry-point program through
    ''' two temporary files and closes this form.
    ''' </summary>
    Private Sub StartApp()
        Dim UpdatedMenus As ArrayList = LoadMenusForUpdate(usr)
        Dim t As Boolean = False
        ' A single menu flagged RequiredNewestVersion makes the update mandatory for the whole
        ' list; otherwise the user may skip it.
        If UpdatedMenus.Count > 0 Then
            For Each updMenu As BELRAVEL.BELRAVELInterfaces.IUserMenu In UpdatedMenus
                If updMenu.RequiredNewestVersion Then
                    t = True
                    Exit For
                End If
            Next
            If t Then
                ' Need to wait before BELRAVEL Framework is updated
                MessageBox.Show("One or more components require an update before application can be launched", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Dim frm As New frmUpdate(UpdatedMenus, TempPath)
                HideSplash()
                ' Abort from frmUpdate ends the application; any other result goes on to the
                ' launch.
                If frm.ShowDialog(Me) = Windows.Forms.DialogResult.Abort Then
                    ExitApp()
                    Return
                End If
                frm.Dispose()
                ShowSplash()
            Else
                If MessageBox.Show("One or more updates are available for download. Do you want to update now?", "SyreTo", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
                    HideSplash()
                    Dim frm As New frmUpdate(UpdatedMenus, TempPath)
                    frm.ShowDialog(Me)
                    ShowSplash()
                    frm.Dispose()
                End If
            End If
        End If

        ' Fresh GUID names keep the two hand-off files distinct: the first receives the serialized
        ' User, the second the serialized Config.
        Dim fileName As String = String.Concat(TempPath, "\", Guid.NewGuid.ToString(), ".dat")
        Dim fileName2 As String = String.Concat(TempPath, "\", Guid.NewGuid.ToString(), ".dat")

        Dim fs As IO.FileStream = IO.File.Open(fileName, IO.FileMode.Create)
        Dim srlzed As Boolean = True
        Try
            Dim bformatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            bformatter.Serialize(fs, usr)
        Catch ex As Exception
            srlzed = False
            MessageBox.Show("Error occured while preparing user", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            fs.Close()
            fs.Dispose()
        End Try
        ' Settings are written only if the user was serialized; after any failure nothing is
        ' launched and the form stays open.
        If srlzed Then
            fs = IO.File.Open(fileName2, IO.FileMode.Create, IO.FileAccess.Write)
            Try
                Dim bformatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                bformatter.Serialize(fs, Config)
            Catch ex As Exception
                srlzed = False
                MessageBox.Show("Error occured while preparing Settings", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                fs.Close()
                fs.Dispose()
            End Try
        End If

        If Not srlzed Then Return

        Dim ar As New System.Configuration.AppSettingsReader()
        ' The appSettings entryPoint value names the menu whose Path is the program to start,
        ' relative to entryFolder under the application folder.
        Dim mnu As BELRAVEL.BELRAVELInterfaces.IUserMenu = usr.SelectedMenus.FindItem(ar.GetValue("entryPoint", GetType(String)))
        If Not mnu Is Nothing Then
            ' Start selected framework
            Dim p As New Process
            ' Both temp file paths are quoted, user file first, so paths containing spaces still
            ' arrive as two separate arguments.
            Dim psi As New ProcessStartInfo(IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\" & ar.GetValue("entryFolder", GetType(String)) & "\" & mnu.Path), """" & fileName & """ """ & fileName2 & """")
            p.StartInfo = psi
            p.Start()
            Close()
        Else
            ' Framework is not installed
            MessageBox.Show("Framework was not found.  Application will be terminated", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Without the entry-point menu there is nothing to run, so the user is logged off and
            ' the application exits.
            ExitApp()
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Maps an exception to a user message by searching Ex.ToString, which holds the type, message,
    ''' inner exceptions and stack trace. Branches are tested in order and the first match wins.
    ''' Only the first branch also requires a WebException.
    ''' </summary>
    Friend Sub ShowError(ByVal Ex As Exception)
        Dim BELRAVELStatusMessage As String = vbCrLf & vbCrLf & "Check our Twitter to get updated about updates and scheduled downtime."
        If TypeOf (Ex) Is System.Net.WebException AndAlso (Ex.ToString.IndexOf("Unable to connect to the remote server") > 0 Or Ex.ToString.IndexOf("The request failed with HTTP status 404: Not Found") > 0 Or Ex.ToString.IndexOf("The underlying connection was closed") > 0 Or _
            Ex.ToString.IndexOf("The operation has timed out") > 0 Or _
            Ex.ToString.IndexOf("The request failed with HTTP status 501: Not Implemented") > 0 Or _
            Ex.ToString.IndexOf("The request failed with HTTP status 503") > 0 Or _
            Ex.ToString.IndexOf("The remote name could not be resolved") > 0) Then

            ' Connection failures show the settings hint and then open the status page in the
            ' browser.
            MessageBox.Show("Error Occured While connecting to the server." & vbCrLf & vbCrLf & "Invalid Connection Settings, or Internet Connection not available" & BELRAVELStatusMessage, "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            System.Diagnostics.Process.Start("http://twitter.com/#!/BELRAVELStatus")

        ElseIf Ex.ToString.IndexOf("Invalid URI") > 0 Or Ex.ToString.IndexOf("The URI prefix") > 0 Then
            MessageBox.Show("The Remote Server URL is invalid", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        ElseIf Ex.ToString.IndexOf("Username was deactivated") > 0 Then
            MessageBox.Show("Username was deactivated. Please contact your Supervisor", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        ElseIf Ex.ToString.IndexOf("IP Address was blocked") > 0 Then
            MessageBox.Show("IP Address was blocked. Please contact your Account Manager", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        ElseIf Ex.ToString.IndexOf("You are not authorized to login") > 0 Then
            MessageBox.Show("You are not authorized to login outside of working hours", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        ElseIf Ex.ToString.IndexOf("Due to inactivity or non-payment") > 0 Then
            MessageBox.Show("Due to inactivity or non-payment your account has been frozen, please contact customer service", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        ElseIf Ex.ToString.IndexOf("Username is already in use") > 0 Then
            ' Yes sets ResetSession and clicks Login again, so OK_Click re-runs with Login(False,
            ' True) and the same field values; No exits the application.
            If MessageBox.Show("Username is already in use on the other computer." & vbCrLf & "Would you like to terminate other session?", "SyreTo", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                ResetSession = True
                butLogin.PerformClick()
            Else
                ExitApp()
            End If

        ElseIf Ex.ToString.IndexOf("Error reading database: System.NullReferenceException") > 0 Then
            MessageBox.Show("Invalid License detected. Please contact SyreTo Customer Service", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        ElseIf Ex.ToString.Contains("Object reference not set to an instance of an object") AndAlso Ex.ToString.Contains("BELRAVEL.Data.LookupDataImp.AuthonticateRequest") Then
            MessageBox.Show("The Store you trying to login to does not exists. Please contact us for further assistance.", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            ' Unmatched errors go to frmError, and any result other than OK exits.
            ' Application.Exit returns to this code, so the status page is opened in either case.
            Dim frm As New frmError("Error Occured While connecting to the server. Invalid Connection Settings, or Internet Connection not available" & BELRAVELStatusMessage, Ex)
            If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                ExitApp()
            End If
            System.Diagnostics.Process.Start("https://twitter.com/BELRAVELStatus")
        End If
    End Sub

    Private Sub Cancel_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        Me.Close()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Only the first activation acts. With no stored license, the request screen runs with this
    ''' form hidden. Focus then goes to the username, or to the password when a username is already
    ''' filled in.
    ''' </summary>
    Private Sub frmLogin_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If FirstActivate Then
                FirstActivate = False
                If cboLicense.Items.Count = 0 Then
                    ShowRequestScreen(True)
                End If
                Me.Focus()
                Application.DoEvents()
                txtUsername.Focus()
                Me.ActiveControl = txtUsername
                If txtUsername.Text <> "" Then
                    Application.DoEvents()
                    txtPassword.Focus()
                    Me.ActiveControl = txtPassword
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here: Config must exist before any lookup, and the server address is settled
    ''' before CurrentConfiguration is published. Old .dat licenses are also renamed before the
    ''' folder is scanned for .belravel files.
    ''' </summary>
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If Config Is Nothing Then Config = New ClientDomain.Business.Config.ConfigManager
            ' With no stored proxy, setting True then False makes CheckedChanged fire whatever the
            ' designer state was, so grpProxy.Enabled ends in step with the unchecked box.
            If Config.GetValue("proxyServer").ToString <> "" Then
                chkProxy.Checked = True
            Else
                chkProxy.Checked = True
                chkProxy.Checked = False
            End If
            Dim CmdLineArgs() As String = Environment.GetCommandLineArgs
            If CmdLineArgs.Length > 1 Then
                ' /unlock as the first argument is the only way to make the server field editable;
                ' otherwise the server is forced to the built-in address below.
                If CmdLineArgs(1).ToLower = "/unlock" Then
                    txtWebservice.Enabled = True
                End If
            End If

            Dim ServerToConnect As String = CStr(Config.GetValue("webservice"))
            If Not txtWebservice.Enabled Then
                ServerToConnect = "https://api.syreto.com/master"
                Config.SetValue("webservice", "https://api.syreto.com/master")
            End If

            ' A stored address containing localhost, or a blank one, is also replaced by the
            ' built-in address.
            If ServerToConnect.ToString.IndexOf("localhost") > 0 Or ServerToConnect.ToString.Trim = "" Then
                Config.SetValue("webservice", "https://api.syreto.com/master")
            End If

            txtWebservice.Text = Config.GetValue("webservice").ToString
            If txtWebservice.Text = "" Then txtWebservice.Text = "https://api.syreto.com/master"

            ' CurrentUser is Nothing here unless the re-authentication constructor set it.
            ClientDomain.CurrentConfiguration.Settings = Config
            ClientDomain.CurrentConfiguration.CurrentUser = CurrentUser

            Dim currentAssemblyVersion As New Version(Application.ProductVersion)
            lblVersion.Text = "Version: " & currentAssemblyVersion.ToString

            ' Check For Application Update 
            If Config.LatestLauncherVersion > currentAssemblyVersion Then
                ' Yes starts whatever LatestLauncherPackage holds as a process and asks the
                ' application to exit.
                If MessageBox.Show("New Version of BELRAVEL Launcher is available for download. Do you want to download it now?", "SyreTo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    Dim localSetup As String = Config.LatestLauncherPackage

                    Process.Start(localSetup)
                    Application.Exit()
                End If
            End If

            ' Clears the flag that filling txtWebservice.Text above has raised.
            Dirty = False

            Dim otherInstance As Process = Nothing
            If Not (otherInstance Is Nothing) Then
                MessageBox.Show("Another instance of the SyreTo already running.  Only one instance is allowed", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                SetForegroundWindow(otherInstance.MainWindowHandle)
                BringWindowToTop(otherInstance.MainWindowHandle)
                Me.Close()
                ExitApp()
                Application.ExitThread()
                Return
            End If

            ' Files matching lic-*.dat are renamed to .belravel. An existing file of that name is
            ' deleted first, since File.Move does not overwrite.
            For Each strWrongLicense As String In IO.Directory.GetFiles(IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location), "lic-*.dat")
                If IO.File.Exists(strWrongLicense.Replace(".dat", ".belravel")) Then IO.File.Delete(strWrongLicense.Replace(".dat", ".belravel"))
                IO.File.Move(strWrongLicense, strWrongLicense.Replace(".dat", ".belravel"))
            Next

            Dim FxFile As String = ""
            If CmdLineArgs.Length > 1 Then
                ' A command-line file whose name ends in belravel is imported after the scan. It
                ' is left out of the listing so that CopyLicenseFile's own Add does not list a
                ' same-named entry twice.
                If IO.File.Exists(CmdLineArgs(1)) AndAlso Microsoft.VisualBasic.Right(CmdLineArgs(1), 8) = "belravel" Then
                    FxFile = CmdLineArgs(1)
                End If
            End If

            For Each drLic As String In IO.Directory.GetFiles(IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location), "lic-*.belravel")
                ' The first argument, such as lic-store1, is the value read back as DataValue by
                ' LicenseKey, the delete button and the defaultLicense match; the display text
                ' drops the lic- prefix.
                If FxFile = "" OrElse IO.Path.GetFileName(drLic) <> IO.Path.GetFileName(FxFile) Then cboLicense.Items.Add(IO.Path.GetFileNameWithoutExtension(drLic), IO.Path.GetFileNameWithoutExtension(drLic).ToString.Replace("lic-", ""))
            Next
            If FxFile <> "" Then
                CopyLicenseFile(FxFile, IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location))
            End If

            txtServer.Text = Config.GetValue("proxyServer").ToString
            txtPort.Text = Config.GetValue("proxyPort").ToString
            txtProxyUser.Text = Config.GetValue("proxyUser").ToString
            txtProxyPass.Text = Config.GetValue("proxyPass").ToString
            ' Wrapped so a failing read of username leaves the field as it is.
            Try
                txtUsername.Text = Config.GetValue("username").ToString
            Catch
            End Try

            Dim d As String = ""
            Try
                d = Config.GetValue("defaultLicense").ToString
            Catch ex As Exception
            End Try
            ' The saved defaultLicense is matched against DataValue. When it matches nothing, no
            ' item is selected; when no value is saved, the first item is selected.
            If cboLicense.Items.Count > 0 Then
                If d <> "" Then
                    Dim itm As Infragistics.Win.ValueListItem
                    For Each itm In cboLicense.Items
                        If itm.DataValue = d Then
                            cboLicense.SelectedItem = itm
                            Exit For
                        End If
                    Next
                Else
                    cboLicense.SelectedIndex = 0
                End If
            End If

        Catch ex As Exception
            ' Load failures go through the same text classification as login errors.
            ShowError(ex)
            Return
        End Try

    End Sub

    ''' <summary>
    ''' Toggles between the collapsed 221 and expanded 439 heights; ResetTabs and frmLogin_Resize
    ''' both read the height.
    ''' </summary>
    Private Sub butOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOptions.Click
        If Me.Height = 221 Then
            Me.Height = 439
        Else
            Me.Height = 221
        End If
        ResetTabs()
    End Sub

    Private Sub ResetTabs()
        ' The options controls join the tab order and the links are enabled only while the form is
        ' expanded; 400 lies between the two heights used.
        Dim EnbaleTabs As Boolean = Me.Height > 400
        txtWebservice.TabStop = EnbaleTabs
        cboLicense.TabStop = EnbaleTabs
        chkProxy.TabStop = EnbaleTabs
        txtServer.TabStop = EnbaleTabs
        txtPort.TabStop = EnbaleTabs
        txtProxyUser.TabStop = EnbaleTabs
        txtProxyPass.TabStop = EnbaleTabs
        lnkLicense.Enabled = EnbaleTabs
        lnkPassword.Enabled = EnbaleTabs
    End Sub

    Private Sub txtWebservice_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWebservice.ValueChanged
        Dirty = True
    End Sub

    Private Sub txtServer_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServer.ValueChanged
        Dirty = True
    End Sub

    Private Sub txtPort_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPort.ValueChanged
        Dirty = True
    End Sub

    Private Sub txtProxyUser_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProxyUser.ValueChanged
        Dirty = True
    End Sub

    Private Sub txtProxyPass_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProxyPass.ValueChanged
        Dirty = True
    End Sub

    Private Sub chkProxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProxy.CheckedChanged
        ' The proxy fields can be edited only while the box is checked.
        grpProxy.Enabled = chkProxy.Checked
    End Sub

    Private Sub lnkLicense_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLicense.LinkClicked
        Dim CurrentFolder As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
        ' CopyLicenseFile also adds and selects the new license, so it becomes the one used at the
        ' next login.
        If CopyLicenseFile("", CurrentFolder) Then
            MessageBox.Show("New License file was applied", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Records where inside the form the press happened, so MouseMove can keep that point under the
    ''' cursor.
    ''' </summary>
    Private Sub frmLogin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        IsDragging = True
        ClickedPoint = New Point(e.X, e.Y)
    End Sub

    Private Sub frmLogin_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If IsDragging Then
            ' The cursor position in screen coordinates minus the grab offset: grabbed at (30,10)
            ' with the cursor at screen (500,300), the form moves to (470,290).
            Dim currentPosition As Point = Me.PointToScreen(New Point(e.X, e.Y))
            currentPosition.Offset(ClickedPoint.X * -1, ClickedPoint.Y * -1)
            Me.Location = currentPosition
        End If
    End Sub

    Private Sub frmLogin_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        IsDragging = False
    End Sub

    Private Sub frmLogin_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The collapsed height gets the plain background, and every other height gets the expanded
        ' one.
        If Me.Height = 221 Then
            Me.BackgroundImage = My.Resources.BELRAVEL_Login
        Else
            Me.BackgroundImage = My.Resources.BELRAVEL_Login_C
        End If
    End Sub

    Private Sub txtUsername_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsername.ValueChanged
        Dirty = True
    End Sub

    Private Sub ShowSplash()
        ' Creates the splash on first use and reuses it afterwards; Refresh and DoEvents paint it
        ' before the caller goes on with blocking work.
        If fSplash Is Nothing Then fSplash = New frmSplash
        fSplash.Show()
        fSplash.Refresh()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Shared by ShowSplash, HideSplash and the Finally blocks of both login paths, which dispose
    ''' it and reset it to Nothing.
    ''' </summary>
    Private fSplash As frmSplash = Nothing
    ''' <summary>
    ''' Hides without disposing, so ShowSplash can show the same instance again.
    ''' </summary>
    Private Sub HideSplash()
        If fSplash IsNot Nothing Then
            fSplash.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Forgotten-password path. It runs the same server, license and username checks as OK_Click
    ''' and calls Login(False, True, True), then asks the secret question. A correct answer leads to
    ''' frmPassword and StartApp; the fourth wrong answer exits.
    ''' </summary>
    Private Sub lnkPassword_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPassword.LinkClicked
        If txtWebservice.Text = "" Then
            If Me.Height = 221 Then
                Me.Height = 439
                ResetTabs()
            End If
            txtWebservice.Focus()
            MessageBox.Show("Please provide Server Location before continue", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        Dim StoreLicense As String = LicenseKey()
        If StoreLicense = "" Then
            MessageBox.Show("License was not found.  Please contact SyreTo Customer Service", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Application.DoEvents()
        If txtUsername.Text = "" Then
            MessageBox.Show("Username is required to login", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        Cursor = Cursors.WaitCursor

        Try
            Config.StoreID = StoreLicense
            Config.FileLocation = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
            If Dirty Then
                Config.SetValue("webservice", txtWebservice.Text)
                Config.SetValue("proxyServer", txtServer.Text)
                Config.SetValue("proxyPort", txtPort.Text)
                Config.SetValue("proxyUser", txtProxyUser.Text)
                Config.SetValue("proxyPass", txtProxyPass.Text)
                Config.SetValue("username", txtUsername.Text)
                Config.Save()
            End If
            ClientDomain.CurrentConfiguration.Settings = Config
            usr = New ClientDomain.Business.Users.User(txtUsername.Text.ToString, txtPassword.Text.ToString)
            ' A Nothing access level here is reported as an unknown username rather than as a
            ' failed login.
            Dim x As ClientDomain.Business.Users.UserAccessLevel = usr.Login(False, True, True)
            If x Is Nothing Then
                MessageBox.Show("Specified username doesn't exist. You are allowed " & usr.LoginAttemptsAllowed & " more attempts to login", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                usr.AccessLevel = x
                usr.Culture = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")
                ClientDomain.CurrentConfiguration.CurrentUser = usr

                ' Without a secret question there is nothing to check, so the user is logged off.
                If usr.SecretQuestion <> "" Then
                    Dim i As Integer = 0
ReTestQuestion:
                    ' InputBox returns an empty string both for a blank answer and for Cancel;
                    ' either ends the attempt with a logoff.
                    Dim t As String = InputBox("Provide answer to the following question:" & vbCrLf & usr.SecretQuestion, "Identity Check")
                    If t = "" Then
                        usr.Logoff()
                        Return
                    End If
                    ' Answers are compared case-insensitively through ToLower.
                    If t.ToLower <> usr.SecretAnswer.ToLower Then
                        MessageBox.Show("Invalid Answer was provided", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        i += 1
                    Else
                        ' On a correct answer the user must set a new password before StartApp;
                        ' cancelling frmPassword exits the application.
                        usr.AccessLevel = x
                        usr.Culture = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")
                        ClientDomain.CurrentConfiguration.CurrentUser = usr
                        Dim fxp As New frmPassword
                        fxp.UltraTextEditor1.Text = usr.Username
                        fxp.txtSecretA.Text = usr.SecretAnswer
                        fxp.txtSecretQ.Text = usr.SecretQuestion
                        If fxp.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                            ExitApp()
                            Return
                        End If
                        fxp.Dispose()
                        StartApp()
                        Return
                    End If
                    ' i counts wrong answers: the fourth one makes i 4, which exits; before that
                    ' the question is asked again.
                    If i > 3 Then
                        ExitApp()
                        Return
                    End If
                    GoTo ReTestQuestion
                Else
                    MessageBox.Show("Secret Question was not specified.  Please contact your supervisor.", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    usr.Logoff()
                End If
            End If
        Catch exa As Exception
            ShowError(exa)
        Finally
            Cursor = Cursors.Default
            Try
                ' fSplash may be Nothing on this path, since nothing here calls ShowSplash; the
                ' Try absorbs the failing Close.
                fSplash.Close()
                fSplash.Dispose()
            Catch
            End Try
            fSplash = Nothing
        End Try
    End Sub

    Private Sub cboLicense_EditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs) Handles cboLicense.EditorButtonClick
        ' After a confirmation that defaults to No, deletes the selected license file from the
        ' application folder and removes its entry.
        If Not cboLicense.SelectedItem Is Nothing Then
            If MessageBox.Show("Are you sure you want to delete selected License?", "SyreTo", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Dim strLicense As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\" & cboLicense.SelectedItem.DataValue & ".belravel"
                IO.File.Delete(strLicense)
                cboLicense.Items.RemoveAt(cboLicense.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub cboLicense_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLicense.ValueChanged
        Dirty = True
    End Sub

    Private Sub lnkRequest_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRequest.LinkClicked
        ShowRequestScreen(False)
    End Sub

    ''' <summary>
    ''' HideMainForm is True only on the first activation with no licenses. The login form is then
    ''' hidden behind the splash while frmRequest runs and shown again afterwards.
    ''' </summary>
    Private Sub ShowRequestScreen(ByVal HideMainForm As Boolean)
        If HideMainForm Then
            ShowSplash()
            Hide()
            Me.ShowInTaskbar = False
            My.Application.DoEvents()
        End If

        Dim NewLicenseLoaded As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        Dim frm As New frmRequest(Me)
        frm.Icon = Me.Icon
        frm.txtEmail2.ContextMenu = New System.Windows.Forms.ContextMenu() 'Disable copy and paste for Email control
        Me.Cursor = Cursors.Default

        If HideMainForm Then HideSplash()
        ' Yes from frmRequest is followed by picking the license file through CopyLicenseFile.
        If frm.ShowDialog(Me) = Windows.Forms.DialogResult.Yes Then
            Dim CurrentFolder As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
            If CopyLicenseFile("", CurrentFolder) Then
                NewLicenseLoaded = True
            End If
        End If
        frm.Dispose()

        If HideMainForm Then
            Me.ShowInTaskbar = True
            chkProxy.BringToFront() ' Mono makes the window anew and stacks grpProxy, added later, over chkProxy
            Me.Show()
            Application.DoEvents()
        End If

        ' The confirmation appears only after the login form is visible again.
        If NewLicenseLoaded Then MessageBox.Show("New License file was applied", "SyreTo", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub UltraButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton1.Click
        ' Hands fixed arguments to DownloadProcessor and runs Process; nothing entered in the form
        ' is used.
        Dim tmp As New DownloadProcessor("http://www.syreto.com/master/velbenor/downloads/sceframework.zip", "patch.zip", "c:\log")
        tmp.Process()
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H20000 is the Win32 CS_DROPSHADOW class style, OR-ed into the base parameters so
            ' the window is drawn with a drop shadow.
            cp.ClassStyle = cp.ClassStyle Or &H20000
            Return cp
        End Get
    End Property

End Class

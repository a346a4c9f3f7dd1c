Imports System.Reflection

''' <summary>
''' Tests in the xUnit collection "Feeder", which WizardFormTests shares, run one after another and
''' never in parallel, so only one test at a time depends on or rewrites DataFile.
''' </summary>
<Collection("Feeder")>
Public Class LoginWindowTests
    ''' <summary>
    ''' GetFullPath resolves the four ".." steps up from AppDir; NewerLauncherOnTheServerIsOffered
    ''' edits this file and restores it.
    ''' </summary>
    Private Shared ReadOnly DataFile As String = IO.Path.GetFullPath(IO.Path.Combine(AppDir, "..", "..", "..", "..", "stubs", "FeederServer", "feeder-data.xml"))

    <Fact>
    Public Sub StartShowsTheSplashThenTheLoginWindowCollapsed()
        Dim app = New elraRen.My.MyApplication
        ' The members used below are not public on MyApplication, so each is looked up by name;
        ' the (0) index throws if the name is not found.
        Dim member = Function(name As String) app.GetType.GetMember(name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.FlattenHierarchy)(0)
        ' The splash screen is created before the main form, and neither step starts a message
        ' loop, so nothing is shown or run.
        CType(member("OnCreateSplashScreen"), MethodInfo).Invoke(app, Nothing)
        Assert.IsType(Of elraRen.frmSplash)(app.SplashScreen)
        CType(member("OnCreateMainForm"), MethodInfo).Invoke(app, Nothing)
        Dim login = Assert.IsType(Of elraRen.frmLogin)(CType(member("MainForm"), PropertyInfo).GetValue(app))
        ' 221 is the collapsed height; OptionsExpandAndCollapseThePanel shows that expanding gives
        ' 439.
        Assert.Equal(221, login.Height)
        login.Dispose()
        app.SplashScreen.Dispose()
    End Sub

    <Fact>
    Public Sub LoadFillsTheWindowFromTheSettingsAndLicences()
        ' The two licence names produce the items "alpha" and "beta", so each item shows its name
        ' without the "lic-" prefix; sorting keeps the test independent of list order.
        Using f = OpenLogin({"lic-alpha", "lic-beta"})
            Assert.Equal(Feeder, f.txtWebservice.Text)
            Assert.Equal("Version: 1.0.0.0", f.lblVersion.Text)
            Assert.Equal({"alpha", "beta"}, f.cboLicense.Items.Cast(Of Infragistics.Win.ValueListItem).Select(Function(i) i.DisplayText).OrderBy(Function(t) t))
            Assert.Equal(0, f.cboLicense.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsExpandAndCollapseThePanel()
        Using f = OpenLogin()
            Assert.Equal(221, f.Height)
            Assert.Equal(221, f.BackgroundImage.Height)
            Assert.False(f.lnkLicense.Enabled)
            ' Each click toggles the window: collapsed it is 221 high with a 221-high image,
            ' expanded it is 439 high with a 440-high image. The licence and password links are
            ' enabled only while the window is expanded.
            f.butOptions.PerformClick()
            Assert.Equal(439, f.Height)
            Assert.Equal(440, f.BackgroundImage.Height)
            Assert.True(f.lnkLicense.Enabled AndAlso f.lnkPassword.Enabled)
            f.butOptions.PerformClick()
            Assert.Equal(221, f.Height)
            Assert.False(f.lnkPassword.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ProxyBoxEnablesTheProxyGroup()
        Using f = OpenLogin()
            Assert.False(f.grpProxy.Enabled)
            ' Setting Checked raises the change event at once, so the group's state can be checked
            ' without pumping messages.
            f.chkProxy.Checked = True
            Assert.True(f.grpProxy.Enabled AndAlso f.txtServer.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub LicenceFileIsAppliedListedAndDeleted()
        Dim source = IO.Path.Combine(IO.Path.GetTempPath, "store9.dat")
        IO.File.WriteAllText(source, "licence")
        Using f = OpenLogin()
            Assert.True(f.CopyLicenseFile(source, AppDir))
            ' The copy is named "lic-" plus the source name without its extension plus
            ' ".belravel", so store9.dat becomes lic-store9.belravel, and that new item is
            ' selected.
            Dim copied = IO.Path.Combine(AppDir, "lic-store9.belravel")
            Assert.True(IO.File.Exists(copied))
            Assert.Equal("lic-store9", f.cboLicense.SelectedItem.DataValue)

            ' The answers are used in order: the first delete prompt gets No and the file stays,
            ' and the second gets Yes, so two prompts are recorded and the file is gone.
            Using d As New Dialogs("No", "Yes")
                ' Single throws unless the combo holds exactly one editor button.
                Dim deleteButton = f.cboLicense.Controls.OfType(Of Infragistics.Win.UltraWinEditors.EditorButton).Single
                deleteButton.PerformClick()
                Assert.True(IO.File.Exists(copied))
                deleteButton.PerformClick()
                Assert.Equal(2, d.Texts.Count)
                Assert.Equal("Are you sure you want to delete selected License?", d.Texts(1))
            End Using
            Assert.False(IO.File.Exists(copied))
            Assert.DoesNotContain(f.cboLicense.Items.Cast(Of Infragistics.Win.ValueListItem), Function(i) i.DataValue = "lic-store9")
        End Using
    End Sub

    <Fact>
    Public Sub NewerLauncherOnTheServerIsOffered()
        ' The text is kept so that the Finally block puts the file back even if an assertion
        ' fails.
        Dim original = IO.File.ReadAllText(DataFile)
        Try
            Using d As New Dialogs("No")
                Using f = OpenLogin()
                    Assert.Empty(d.Texts)
                End Using
                IO.File.WriteAllText(DataFile, original.Replace("<launcher version=""1.0.0.0""", "<launcher version=""1.0.1.0"""))
                Using f = OpenLogin()
                    Assert.Equal({"New Version of BELRAVEL Launcher is available for download. Do you want to download it now?"}, d.Texts)
                End Using
            End Using
        Finally
            IO.File.WriteAllText(DataFile, original)
        End Try
    End Sub

    <Fact>
    Public Sub WithoutALicenceTheWizardOpensByItselfAndTheLoginWindowComesBackWhole()
        ' The handler acts only on the sign-up wizard, closing it at once, and passes over every
        ' other window.
        Using d As New Dialogs(Function(w)
                                   If Not TypeOf w Is elraRen.frmRequest Then Return False
                                   w.Close()
                                   Return True
                               End Function)
            ' An empty licence list is what makes the wizard open by itself on activation.
            Using f = OpenLogin({})
                ' The window manager activates the window once it is shown.
                f.GetType.GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
                Assert.True(Dialogs.WaitFor(Function() d.Texts.Count = 1))
                ' The single recorded text is the wizard's caption.
                Assert.Equal("SyreTo - Create Your Store", d.Texts(0))
                Assert.True(f.Visible)
                Assert.True(StackedAbove(f.chkProxy, f.grpProxy)) ' the window was made anew when it went back in the taskbar
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ErrorDialogShowsDetailsAndContinues()
        Using e As New elraRen.frmError("Could not connect", New InvalidOperationException("socket closed"))
            Dim heights As New List(Of Integer)
            ' The height is recorded before and after "Detail >>" (188 then 300), and Continue
            ' then closes the dialog with OK.
            Using d As New Dialogs(Function(w)
                                       heights.Add(w.Height)
                                       Dialogs.Click(w, "Detail >>")
                                       heights.Add(w.Height)
                                       Return Dialogs.Click(w, "Continue")
                                   End Function)
                Assert.Equal(DialogResult.OK, e.ShowDialog())
            End Using
            Assert.Equal({188, 300}, heights)
            Assert.Contains("socket closed", e.txtError.Text)
        End Using
        ' Without an exception there are no details, so the button is disabled, and Exit closes
        ' with Cancel.
        Using e As New elraRen.frmError("Could not connect")
            Assert.False(e.butDetails.Enabled)
            Using d As New Dialogs("Exit")
                Assert.Equal(DialogResult.Cancel, e.ShowDialog())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CloseEndsTheLauncher()
        ' There is no Using block because the Close button must dispose the window itself, as the
        ' assertion checks.
        Dim f = OpenLogin()
        f.butClose.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub
End Class

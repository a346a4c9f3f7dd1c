Imports Infragistics.Win.UltraWinEditors
Imports elraRen

''' <summary>
''' The sign-up wizard (frmRequest) opened from the login window as it opens it, filled and clicked through as a user
''' would against the feeder stand-in. Step 5's welcome timer opens a web page after 10 s, so tests stop it.
''' </summary>
<Collection("Feeder")>
Public Class WizardFormTests
    ''' <summary>
    ''' Every step reports this one text for a field that is missing or fails validation, so the
    ''' tests compare against it.
    ''' </summary>
    Private Const Required As String = "Please fill out all required fields before continue."
    ''' <summary>
    ''' These fields are set by Run or by DeclineTheRecoverOffer, so the helper methods work on
    ''' whichever wizard is in use.
    ''' </summary>
    Private login As frmLogin
    Private f As frmRequest
    Private d As Dialogs

    ''' <summary>Runs a test on the login window and the wizard opened from it, all on the test's own thread (a
    ''' window's timers and messages belong to the thread that made it), and closes them afterwards.</summary>
    Private Sub Run(ByVal Test As Action)
        login = OpenLogin()
        ' The wizard is built from the login window; later tests read the username and password it
        ' passes back into that window.
        f = New frmRequest(login)
        ' Message boxes take OK, the error window Continue; either way the text is kept.
        d = New Dialogs(Enumerable.Repeat(New Func(Of Form, Boolean)(Function(w) Dialogs.Click(w, "OK") OrElse Dialogs.Click(w, "Continue")), 20).ToArray)
        Try
            f.txtEmail2.ContextMenu = New ContextMenu()
            f.Show()
            ' Queued messages, such as those from showing the window, are handled before the test
            ' body runs.
            Application.DoEvents()
            Test()
        Finally
            ' The wizard is disposed before the login window it was built from.
            f.Dispose()
            login.Dispose()
            d.Dispose()
        End Try
    End Sub

    Private Shared Sub Pick(ByVal Box As UltraComboEditor, ByVal Text As String)
        ' Items are matched by their display text; First throws if no item has that text, so a
        ' misspelt option fails here.
        Box.SelectedItem = Box.Items.Cast(Of Infragistics.Win.ValueListItem).First(Function(i) i.ToString = Text)
    End Sub

    ''' <summary>Clicks Next and returns the message it raised, "" when none.</summary>
    Private Function [Next]() As String
        ' The count is taken before the click so that only messages raised by this click are
        ' returned; if there are several, only the last is returned.
        Dim n As Integer = d.Texts.Count
        f.butNext.PerformClick()
        Application.DoEvents()
        Return If(d.Texts.Count > n, d.Texts.Last, "")
    End Function

    ''' <summary>
    ''' The defaults pass every step-1 check; a test overrides Phone or Country to test a rejection
    ''' or a country-specific path.
    ''' </summary>
    Private Function Contact(Optional ByVal Country As String = "United States", Optional ByVal Phone As String = "555-123-4567") As String
        f.txtCompany.Text = "Acme" : f.txtFirst.Text = "Ann" : f.txtLast.Text = "Lee" : f.txtPhone.Text = Phone
        f.txtEmail.Text = "ann@acme.com" : f.txtEmail2.Text = "ann@acme.com"
        Pick(f.cboCountry, Country)
        Return [Next]()
    End Function

    ''' <summary>
    ''' Purpose is 1-based: Store(4) clicks optPurpose.Controls(3), which
    ''' StoreStepTakesPurposeDomainAndProductsOrTeaReasons shows leads to the "tea" page.
    ''' </summary>
    Private Function Store(ByVal Purpose As Integer) As String
        CType(f.optPurpose.Controls(Purpose - 1), RadioButton).PerformClick()
        f.txtDomain.Text = "www.acme.com"
        f.chkTea1.Checked = True
        Pick(f.cboOnline, "Immediately")
        f.chkProduct1.Checked = True
        Return [Next]()
    End Function

    Private Function Company(ByVal Skus As String) As String
        Pick(f.cboSKU, Skus) : Pick(f.cboRevenue1, "None") : Pick(f.cboRevenue2, "Just Starting")
        f.chkSellNow1.Checked = True : f.chkSellLater4.Checked = True
        Return [Next]()
    End Function

    ''' <summary>
    ''' Consulting "Yes" is accepted only with the 40,001 to 150,000 pageview range or higher, as
    ''' TeaAccountWants... shows.
    ''' </summary>
    Private Function TeaCompany(ByVal Pageviews As String, ByVal Consulting As String) As String
        Pick(f.cboPageview, Pageviews) : Pick(f.cboBudget, "1000 or less") : Pick(f.cboTea, Consulting)
        Return [Next]()
    End Function

    ''' <summary>Step 5 started the welcome countdown; it is stopped here, and the queue is polled until step 6.</summary>
    Private Sub WaitForStep6()
        ' Tab indexes are zero-based, so index 4 is step 5 and index 5 is step 6.
        Assert.Equal(4, f.tab.SelectedTab.Index)
        Assert.True(f.tmrWelcome.Enabled AndAlso f.lblWelcomeCountdown.Visible)
        f.tmrWelcome.Stop()
        Assert.True(Dialogs.WaitFor(Function() f.tab.SelectedTab.Index = 5, 20))
        ' By step 6 the build countdown has reached zero.
        Assert.Equal("00:00:00", f.lblRemaining.Text)
    End Sub

    <Fact>
    Public Sub ContactStepChecksItsFieldsThenUploadsAndGetsIds()
        Run(Sub()
                ' With the form untouched, the empty fields are refused.
                Assert.Equal(Required, [Next]())
                ' While the country combo still shows its placeholder, its visible label is
                ' highlighted.
                Assert.Equal(Drawing.Color.LemonChiffon, f.cboCountry.Controls.OfType(Of Label).Single(Function(l) l.Visible).BackColor) ' under "< Select One >"
                Assert.Equal(Required, Contact(Phone:="1111111"))
                ' The phone number is fixed here, but the two e-mail addresses differ, so the step
                ' is still refused.
                f.txtPhone.Text = "555-123-4567" : f.txtEmail2.Text = "ann@acme.org"
                Assert.Equal(Required, [Next]())
                ' An address with no dot after the "@" is refused even when both boxes match.
                f.txtEmail.Text = "ann@acme" : f.txtEmail2.Text = "ann@acme"
                Assert.Equal(Required, [Next]())
                ' An apostrophe in the last name gets its own message, and the wizard stays on
                ' step 1.
                f.txtEmail.Text = "ann@acme.com" : f.txtEmail2.Text = "ann@acme.com" : f.txtLast.Text = "O'Neil"
                Assert.Equal("Name is not valid.", [Next]())
                Assert.Equal(0, f.tab.SelectedTab.Index)
                f.txtLast.Text = "Lee"
                Assert.Equal("", [Next]())
                Assert.Equal(1, f.tab.SelectedTab.Index)
                ' accountID is private and is filled only after the upload finishes, so it is read
                ' by reflection and polled until it is positive.
                Dim id = GetType(frmRequest).GetField("accountID", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Assert.True(Dialogs.WaitFor(Function() CInt(id.GetValue(f)) > 0, 10))
            End Sub)
    End Sub

    <Fact>
    Public Sub StoreStepTakesPurposeDomainAndProductsOrTeaReasons()
        Run(Sub()
                Contact()
                ' The domain box stays disabled until a purpose is chosen.
                Assert.False(f.txtDomain.Enabled)
                Assert.Equal(Required, [Next]())
                ' The second purpose relabels the domain box "Store Name"; the first purpose is
                ' then chosen back.
                CType(f.optPurpose.Controls(1), RadioButton).PerformClick()
                Assert.Equal("Store Name", f.lblDomain.Text)
                CType(f.optPurpose.Controls(0), RadioButton).PerformClick()
                f.txtDomain.Text = "www.acme.com" : Pick(f.cboOnline, "Immediately")
                Assert.Equal(Required, [Next]())
                f.chkProduct3.Checked = True
                Assert.Equal("", [Next]())
                Assert.Equal("http://www.acme.com", f.txtDomain.Text)
                Assert.Equal("store", f.tabCompany.SelectedTab.Key)
                ' Going back and choosing the fourth purpose swaps the product page for the tea
                ' page, which needs its own reason box.
                f.butPrev.PerformClick()
                CType(f.optPurpose.Controls(3), RadioButton).PerformClick()
                Assert.Equal("tea", f.tabStore.SelectedTab.Key)
                Assert.Equal(Required, [Next]())
                f.chkTea4.Checked = True
                Assert.Equal("", [Next]())
                Assert.Equal("tea", f.tabCompany.SelectedTab.Key)
            End Sub)
    End Sub

    <Fact>
    Public Sub CompanyStepWantsSkusAndRevenueAndNoAutomotiveStoreUnder10000Skus()
        Run(Sub()
                Contact() : Store(3)
                f.chkProduct2.Checked = True
                Assert.Equal(Required, [Next]())
                ' The 501 to 1,000 SKU range is refused with the automotive message, and 1,001 to
                ' 10,000 passes.
                Assert.Equal("Automotive Store cannot have less than 1000 SKUs.", Company("501 - 1,000"))
                Assert.Equal("", Company("1,001 - 10,000"))
                ' Index 3 is the subscription step.
                Assert.Equal(3, f.tab.SelectedTab.Index)
            End Sub)
    End Sub

    <Fact>
    Public Sub TeaAccountWantsPageviewsBudgetAndConsultingFrom40000PagesAndIsOfferedItsPlan()
        Run(Sub()
                Contact("Canada") : Store(4)
                Assert.Equal(Required, [Next]())
                Assert.Equal("Consulting Service available for plans with 40,000 pages and up.", TeaCompany("10,001 - 40,000", "Yes"))
                Assert.Equal("", TeaCompany("40,001 - 150,000", "Yes"))
                Assert.Equal(" $999 /mo - Up to 150k pageviews", f.lblPlan.Text)
                Assert.Equal("Create Account", f.butRequest.Text)
                ' Canada offers three states here, while the United States path offers four (see
                ' the subscription test).
                Assert.Equal(3, f.cboState.Items.Count)
                ' Closing from Canada at this step disposes the wizard at once; from the United
                ' States it shows the recover offer instead (see
                ' ClosingAtSubscriptionFromTheUs...).
                f.Close()
                Assert.True(f.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub SubscriptionStepOffersThePlanCardTypesAndStatesAndChecksTheBilling()
        Run(Sub()
                Contact() : Store(1) : Company("1,001 - 10,000")
                Assert.Equal(" $699 /mo - Pro Professional", f.lblPlan.Text)
                Assert.Equal("Create Your Store", f.butRequest.Text)
                Assert.Equal(4, f.cboCCName.Items.Count)
                Assert.Equal(4, f.cboState.Items.Count)
                ' The card number stays disabled until a card type is picked; American Express
                ' sets a mask of 4, 6 and 5 digit groups.
                Assert.False(f.txtCcNumber.Enabled)
                Pick(f.cboCCName, "American Express")
                Assert.True(f.txtCcNumber.Enabled)
                Assert.Equal("9999 999999 99999", f.txtCcNumber.InputMask)
                f.txtAddress1.Text = "1 Main St" : f.cboCity.Text = "Miami" : Pick(f.cboState, "Florida") : f.txtZip.Text = "33101"
                f.chkAgree.Checked = True
                f.butRequest.PerformClick()
                ' The card number is still empty, so the request is refused and the wizard stays
                ' on step 4.
                Assert.Equal(Required, d.Texts.Last)
                Assert.Equal(3, f.tab.SelectedTab.Index)
            End Sub)
    End Sub

    <Fact>
    Public Sub CreatedStoreIsBuiltWhileTheTimeCountsDownAndItsLoginGoesToTheLoginWindow()
        Run(Sub()
                Contact() : Store(2) : Company("Over 50,000")
                Assert.Equal(" Custom Plan - Please call", f.lblPlan.Text)
                Pick(f.cboCCName, "Visa") : f.txtCcNumber.Text = "4111111111111111"
                f.txtAddress1.Text = "1 Main St" : f.cboCity.Text = "Miami" : Pick(f.cboState, "Florida") : f.txtZip.Text = "33101"
                f.chkAgree.Checked = True
                f.butRequest.PerformClick()
                ' A complete request raises no message and starts the countdown at three seconds,
                ' which is polled down to one.
                Assert.Empty(d.Texts)
                Assert.Equal("00:00:03", f.lblRemaining.Text)
                Assert.True(Dialogs.WaitFor(Function() f.lblRemaining.Text = "00:00:01", 5))
                WaitForStep6()
                ' The generated username and password on step 6 are copied into the login window.
                Assert.Equal({"admin", "admin"}, {f.lblUsername.Text, login.txtUsername.Text})
                Assert.Equal(f.lblPassword.Text, login.txtPassword.Text)
                f.butClose.PerformClick()
                Assert.True(f.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingAtSubscriptionFromTheUsOffersToCreateWithoutACard()
        Run(Sub()
                Contact() : Store(4) : TeaCompany("40,001 - 150,000", "No")
                ' From the United States, Close does not close the wizard; it switches to the
                ' "recover" page and disables Prev.
                f.Close()
                Assert.True(f.Visible)
                Assert.Equal("recover", f.tab.SelectedTab.Key)
                Assert.False(f.butPrev.Enabled)
                ' Accepting creates the account without a card and goes on to step 6, with the
                ' username "tea".
                f.butRecoverYes.PerformClick()
                WaitForStep6()
                Assert.Equal("tea", login.txtUsername.Text)
                Assert.Empty(d.Texts)
            End Sub)
    End Sub

    ''' <summary>Run by the test below in a process of its own (BELRAVEL.Tests.exe decline), as the answer ends the
    ''' program: the login window's first activation opens the wizard, which is filled to step 4 from the United States
    ''' and closed, and the recover offer is answered "No, Thank you". Returns 1 only when the program went on.</summary>
    Public Shared Function DeclineTheRecoverOffer() As Integer
        ' The instance is made by hand, without Run, because this code runs as its own program.
        Dim t As New WizardFormTests
        ' The t.f check makes the handler act only on the first wizard; it fills the wizard to
        ' step 4, closes it to get the recover offer, and declines.
        t.d = New Dialogs(New Func(Of Form, Boolean)(Function(w)
                                                         If t.f IsNot Nothing OrElse Not TypeOf w Is frmRequest Then Return False
                                                         t.f = CType(w, frmRequest)
                                                         t.Contact() : t.Store(4) : t.TeaCompany("40,001 - 150,000", "No")
                                                         t.f.Close()
                                                         Return Dialogs.Click(t.f, "No, Thank you")
                                                     End Function))
        t.login = OpenLogin({}) ' on a desktop its activation opens the wizard already
        ' Activation is triggered directly so that the wizard opens without a desktop window
        ' manager.
        t.login.GetType.GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(t.login, {EventArgs.Empty})
        ' The test expects exit code 0, so reaching this line (which returns 1) counts as a
        ' failure.
        Return 1
    End Function

    <Fact>
    Public Sub NoThankYouToTheRecoverOfferEndsTheProgram()
        ' The assembly path is quoted in case it contains spaces; "decline" selects
        ' DeclineTheRecoverOffer in Program.Main.
        Using p = Process.Start(New ProcessStartInfo("mono", """" & GetType(WizardFormTests).Assembly.Location & """ decline") With {.UseShellExecute = False})
            ' A process still running after 60 s is killed; the second wait lets it finish so that
            ' ExitCode can be read.
            If Not p.WaitForExit(60000) Then p.Kill()
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

    <Fact>
    Public Sub AlreadyHavingAStoreReturnsYesToTheLoginWindow()
        Run(Sub()
                ' The wizard is hidden first because ShowDialog throws on a form that is already
                ' visible.
                f.Hide()
                Dim before = login.Config
                Using load As New Dialogs(New Func(Of Form, Boolean)(Function(w)
                                                                         ' Calling the protected OnLinkClicked on the Load
                                                                         ' link's first link acts like a user click, and the
                                                                         ' wizard then returns Yes.
                                                                         GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.lnkLoad, {New LinkLabelLinkClickedEventArgs(f.lnkLoad.Links(0))})
                                                                         Return True
                                                                     End Function))
                    Assert.Equal(DialogResult.Yes, f.ShowDialog(login))
                End Using
                ' After the load, the login window holds a different Config object.
                Assert.NotSame(before, login.Config)
            End Sub)
    End Sub
End Class

' Gathers the multi-step request form into a list of "key~value" strings and drives which step
' screen, tab and buttons are shown. ScreenControl reads the shared currentStep field. When step 4
' is shown it rebuilds selectedPackage, which CollectData later reads, so step 4 must be displayed
' before CollectData can send a package. The txtEmail2 handlers share the disableKey flag to
' swallow paste keystrokes. The Leave handlers colour empty editors yellow and filled ones white.
Imports BELRAVEL.BELRAVELInterfaces
Imports ClientDomain

Partial Public Class frmRequest
    Inherits System.Windows.Forms.Form

#Region "Properties"

#End Region

#Region "Methods"

    ''' <summary>
    ''' Builds one "key~value" entry per field, starting with the Action passed in and the three
    ''' ids. Most unselected combos still produce the key with an empty value (for example
    ''' "country~"), so the receiver sees a fixed set of keys.
    ''' </summary>
    Private Function CollectData(ByVal Action As Integer) As String()
        Dim col As New List(Of String)
        col.Add("action~" & Action)
        col.Add("aid~" & accountID)
        col.Add("cid~" & contactID)
        col.Add("nid~" & noteID)

        col.Add("phone~" & txtPhone.Text)

        If Not cboCountry.SelectedItem Is Nothing Then
            ' Only the countryCode of the ICountry held in DataValue is sent, not the display
            ' text.
            col.Add("country~" & CType(cboCountry.SelectedItem.DataValue, ICountry).countryCode)
        Else
            col.Add("country~")
        End If

        col.Add("company~" & txtCompany.Text.Trim)
        col.Add("email~" & txtEmail.Text.Trim)
        col.Add("fname~" & txtFirst.Text.Trim)
        col.Add("lname~" & txtLast.Text.Trim)

        If Not optPurpose.CheckedItem Is Nothing Then
            col.Add("purpose~" & optPurpose.CheckedItem.DataValue)
        Else
            col.Add("purpose~")
        End If

        col.Add("domain~" & txtDomain.Text.Trim)
        ' Checkbox groups become comma-separated 0/1 flags in control order: with only chkProduct2
        ' ticked this gives "product~0,1,0".
        col.Add("product~" & If(chkProduct1.Checked, 1, 0) & "," & If(chkProduct2.Checked, 1, 0) & "," & If(chkProduct3.Checked, 1, 0))

        col.Add("teareason~" & If(chkTea1.Checked, 1, 0) & "," & If(chkTea2.Checked, 1, 0) & "," & If(chkTea3.Checked, 1, 0) & "," & If(chkTea4.Checked, 1, 0))

        ' Unlike the other combos, these three keys are left out entirely when nothing is selected
        ' rather than sent empty.
        If Not cboPageview.SelectedItem Is Nothing Then col.Add("pageview~" & cboPageview.SelectedItem.DataValue)
        If Not cboBudget.SelectedItem Is Nothing Then col.Add("budget~" & cboBudget.SelectedItem.DataValue)
        If Not cboTea.SelectedItem Is Nothing Then col.Add("consulting~" & cboTea.SelectedItem.DataValue)

        If Not cboOnline.SelectedItem Is Nothing Then
            col.Add("online~" & cboOnline.SelectedItem.DataValue)
        Else
            col.Add("online~")
        End If

        If Not cboRevenue1.SelectedItem Is Nothing Then
            col.Add("lastRevenue~" & cboRevenue1.SelectedItem.DataValue)
        Else
            col.Add("lastRevenue~")
        End If

        If Not cboRevenue2.SelectedItem Is Nothing Then
            col.Add("futureRevenue~" & cboRevenue2.SelectedItem.DataValue)
        Else
            col.Add("futureRevenue~")
        End If

        col.Add("sellNow~" & If(chkSellNow1.Checked, 1, 0) & "," & If(chkSellNow2.Checked, 1, 0) & "," & If(chkSellNow3.Checked, 1, 0) & "," & If(chkSellNow4.Checked, 1, 0))
        col.Add("sellLater~" & If(chkSellLater1.Checked, 1, 0) & "," & If(chkSellLater2.Checked, 1, 0) & "," & If(chkSellLater3.Checked, 1, 0) & "," & If(chkSellLater4.Checked, 1, 0))

        If Not cboSKU.SelectedItem Is Nothing Then
            col.Add("sku~" & cboSKU.SelectedItem.DataValue)
        Else
            col.Add("sku~")
        End If

        col.Add("address~" & txtAddress1.Text.Trim)
        col.Add("city~" & cboCity.Text.Trim)

        If Not cboState.SelectedItem Is Nothing Then
            col.Add("state~" & CType(cboState.SelectedItem.DataValue, IState).Abbr)
        Else
            col.Add("state~")
        End If
        ' All spaces are removed, so "123 45" is sent as "12345".
        col.Add("zip~" & txtZip.Text.Trim.Replace(" ", ""))

        If Not cboCCName.SelectedItem Is Nothing Then
            col.Add("ccname~" & CType(cboCCName.SelectedItem.DataValue, IAccountCCName).ID)
        Else
            col.Add("ccname~")
        End If

        col.Add("ccnum~" & txtCcNumber.Value)
        ' Month, day and year are joined without zero padding, so March 1 gives "3/1/" followed by
        ' the four-digit year.
        col.Add("ccdt~" & CDate(dtExpDate.Value).Month & "/" & CDate(dtExpDate.Value).Day & "/" & CDate(dtExpDate.Value).Year)

        ' Index 0 is the plan name and index 1 the monthly price, as ScreenControl displays them
        ' when it fills this list on step 4.
        If Not selectedPackage Is Nothing AndAlso selectedPackage.Count > 0 Then
            ' Three entries whenever the list has any; the custom plan's empty list is sent as no package.
            col.Add("package~" & selectedPackage(0) & "," & selectedPackage(1) & "," & selectedPackage(2))
        Else
            col.Add("package~")
        End If

        Return col.ToArray
    End Function

    ''' <summary>
    ''' Steps 1 to 4 each light one step image and label in RoyalBlue, grey the other three and
    ''' select tab currentStep - 1. Steps 5 and 6 switch to the later screens. Any other value
    ''' changes only the trailing button state.
    ''' </summary>
    Private Sub ScreenControl()
        Select Case currentStep
            Case 1
                picStep1.Image = My.Resources.step1
                lblStep1.ForeColor = Color.RoyalBlue

                picStep2.Image = My.Resources.step2_gray
                lblStep2.ForeColor = Color.DimGray

                picStep3.Image = My.Resources.step3_gray
                lblStep3.ForeColor = Color.DimGray

                picStep4.Image = My.Resources.step4_gray
                lblStep4.ForeColor = Color.DimGray

                tab.Tabs(0).Selected = True

            Case 2
                picStep1.Image = My.Resources.step1_gray
                lblStep1.ForeColor = Color.DimGray

                picStep2.Image = My.Resources.step2
                lblStep2.ForeColor = Color.RoyalBlue

                picStep3.Image = My.Resources.step3_gray
                lblStep3.ForeColor = Color.DimGray

                picStep4.Image = My.Resources.step4_gray
                lblStep4.ForeColor = Color.DimGray

                ' The domain box stays disabled until a purpose is checked. Purpose 2 relabels it
                ' as a store name with no hint and shows the "store" subtabs. Purpose 4 shows the
                ' "tea" subtabs, and every other purpose shows "store".
                txtDomain.Enabled = Not optPurpose.CheckedItem Is Nothing

                If txtDomain.Enabled Then
                    If optPurpose.CheckedItem.DataValue = 2 Then
                        lblDomain.Text = "Store Name"
                        txtDomain.NullText = ""
                        tabStore.Tabs("store").Selected = True
                        tabCompany.Tabs("store").Selected = True
                    Else
                        lblDomain.Text = "Domain Name"
                        txtDomain.NullText = "Ex: http://www.mystore.com"

                        If optPurpose.CheckedItem.DataValue = 4 Then
                            tabStore.Tabs("tea").Selected = True
                            tabCompany.Tabs("tea").Selected = True
                        Else
                            tabStore.Tabs("store").Selected = True
                            tabCompany.Tabs("store").Selected = True
                        End If
                    End If

                End If

                tab.Tabs(1).Selected = True

            Case 3
                picStep1.Image = My.Resources.step1_gray
                lblStep1.ForeColor = Color.DimGray

                picStep2.Image = My.Resources.step2_gray
                lblStep2.ForeColor = Color.DimGray

                picStep3.Image = My.Resources.step3
                lblStep3.ForeColor = Color.RoyalBlue

                picStep4.Image = My.Resources.step4_gray
                lblStep4.ForeColor = Color.DimGray

                tab.Tabs(2).Selected = True

            Case 4
                picStep1.Image = My.Resources.step1_gray
                lblStep1.ForeColor = Color.DimGray

                picStep2.Image = My.Resources.step2_gray
                lblStep2.ForeColor = Color.DimGray

                picStep3.Image = My.Resources.step3_gray
                lblStep3.ForeColor = Color.DimGray

                picStep4.Image = My.Resources.step4
                lblStep4.ForeColor = Color.RoyalBlue

                tab.Tabs(3).Selected = True

                ' Rebuilt every time step 4 is shown, so going back and changing purpose, SKU or
                ' pageview replaces the earlier plan instead of appending to it.
                selectedPackage = New List(Of String)

                If optPurpose.CheckedItem.DataValue = 2 Then
                    ' The first matching threshold wins: an SKU value of 5000 fails "<= 1000" and
                    ' matches "<= 10000", giving "mP". A value above 50000 matches no case, which
                    ' leaves the list empty and leads to the custom plan text below.
                    Select Case cboSKU.SelectedItem.DataValue
                        Case Is <= 1000
                            selectedPackage.AddRange(packages("mB"))
                            selectedPackage.Add("mB")
                        Case Is <= 10000
                            selectedPackage.AddRange(packages("mP"))
                            selectedPackage.Add("mP")
                        Case Is <= 50000
                            selectedPackage.AddRange(packages("mE"))
                            selectedPackage.Add("mE")
                    End Select
                ElseIf optPurpose.CheckedItem.DataValue = 4 Then
                    ' The lookup key is "t" followed by the pageview value, for example "t3". That
                    ' key is also appended after the looked-up entries.
                    selectedPackage.AddRange(packages("t" & cboPageview.SelectedItem.DataValue))
                    selectedPackage.Add("t" & cboPageview.SelectedItem.DataValue)
                Else
                    selectedPackage.AddRange(packages("w" & cboSKU.SelectedItem.DataValue))
                    selectedPackage.Add("w" & cboSKU.SelectedItem.DataValue)
                End If

                If selectedPackage.Count > 0 Then
                    ' Val reads the leading number of the price entry. If it is zero or the entry
                    ' is not numeric, only the plan name is shown without a price.
                    If Val(selectedPackage(1)) > 0 Then
                        lblPlan.Text = " $" & selectedPackage(1) & " /mo - " & selectedPackage(0)
                    Else
                        lblPlan.Text = " " & selectedPackage(0)
                    End If

                    ' The agreement text shows entry 1 as given, with no "$" added here.
                    chkAgree.Text = "I agree to be billed " & selectedPackage(1) & " /mo if I continue to use the service after trial"
                Else
                    lblPlan.Text = " Custom Plan - Please call"
                    chkAgree.Text = "I agree to be billed $xxx if I continue to use the service after trial"
                End If

                ' The card names, default expiry and state list load only while cboCCName is still
                ' empty, which in practice means the first visit to step 4. Card names come from
                ' the web service address typed on the parent form. States come from the country
                ' selected at that moment and need a country to be chosen, and a later country
                ' change does not reload them.
                If cboCCName.Items.Count = 0 Then
                    Me.Cursor = Cursors.WaitCursor

                    Dim creds As New Credentials("000", "launcherRequest", New System.Uri(_parent.txtWebservice.Text & "/BELRAVELFeeder.asmx?sn=launcher&uid=0"))
                    Dim nms As Dictionary(Of String, IAccountCCName) = Business.Lookup.LookupMgr.GetAccountCCNames(creds)
                    Dim tempNms As New ArrayList(nms.Values)
                    ' ArrayList.Sort orders the card-name objects through their own IComparable
                    ' implementation.
                    tempNms.Sort()
                    For Each n As IAccountCCName In tempNms
                        cboCCName.Items.Add(n)
                    Next
                    ' The expiry picker starts one month from today.
                    dtExpDate.Value = Today.AddMonths(1)

                    Dim tCountry As ICountry = CType(cboCountry.SelectedItem.DataValue, ICountry)
                    For Each tState As IState In tCountry.States
                        cboState.Items.Add(tState)
                    Next

                    Me.Cursor = Cursors.Default
                End If

                ' Card number and expiry stay locked until a card name is chosen.
                txtCcNumber.Enabled = Not cboCCName.SelectedItem Is Nothing
                dtExpDate.Enabled = Not cboCCName.SelectedItem Is Nothing

                If optPurpose.CheckedItem.DataValue = 4 Then
                    butRequest.Text = "Create Account"
                Else
                    butRequest.Text = "Create Your Store"
                End If

            Case 5

                ' The remaining-time timer is started only if it is not already running. The
                ' welcome countdown is reset to 10 seconds on every entry to step 5.
                If Not tmrRemaining.Enabled Then
                    ProgressBar1.Enabled = True
                    tmrRemaining.Start()
                End If

                welcomeCountdown = 10
                lblWelcomeCountdown.Text = "automatically open in " & welcomeCountdown & " sec"
                lblWelcomeCountdown.Visible = True
                tmrWelcome.Start()

                tab.Tabs(4).Selected = True
                ' The button tabs are disabled on the "close" page while the welcome countdown
                ' runs.
                tabButtons.Enabled = False
                tabButtons.Tabs("close").Selected = True

            Case 6

                ' Step 6 re-enables the buttons on the "close" page and brings the form to the
                ' front.
                tab.Tabs(5).Selected = True

                tabButtons.Enabled = True
                tabButtons.Tabs("close").Selected = True
                Me.BringToFront()
        End Select

        ' Steps 1 to 3 show "next" and step 4 shows "create". Steps 5 and 6 keep the "close"
        ' buttons chosen above.
        If currentStep < 5 Then
            If currentStep = 4 Then
                tabButtons.Tabs("create").Selected = True
            Else
                tabButtons.Tabs("next").Selected = True
            End If
        End If

        ' The back button is available only on steps 2, 3 and 4.
        butPrev.Enabled = (currentStep > 1 And currentStep < 5)
    End Sub
#End Region

    ''' <summary>
    ''' Fires when the editor attaches its embedded text box. Turning off that box's shortcuts
    ''' removes its built-in shortcut keys and context menu, so they cannot be used for pasting.
    ''' </summary>
    Private Sub txtEmail2_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles txtEmail2.ControlAdded
        Dim editor As Infragistics.Win.EmbeddableTextBoxWithUIPermissions = CType(e.Control, Infragistics.Win.EmbeddableTextBoxWithUIPermissions)
        editor.ShortcutsEnabled = False
    End Sub
    ''' <summary>
    ''' Swallows the one keystroke that follows a paste combination flagged by the KeyDown/KeyUp
    ''' handler, then clears the flag so later typing works normally.
    ''' </summary>
    Private Sub txtEmail2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmail2.KeyPress
        If Me.disableKey = True Then
            e.Handled = True
            Me.disableKey = False
        End If
    End Sub
    ''' <summary>
    ''' Handles both KeyDown and KeyUp. Ctrl+V or Shift+Insert sets disableKey so the following
    ''' KeyPress is cancelled.
    ''' </summary>
    Private Sub txtEmail2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmail2.KeyDown, txtEmail2.KeyUp
        Try
            If e.Control AndAlso e.KeyCode = Keys.V Then
                Me.disableKey = True
            ElseIf e.Shift AndAlso e.KeyCode = Keys.Insert Then
                Me.disableKey = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shared by several text editors: an empty or whitespace-only value gets the "yellow"
    ''' appearance and anything else gets "white". Both appearances are taken from txtCompany's
    ''' collection, so that collection must define them.
    ''' </summary>
    Private Sub txtCompany_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompany.Leave, txtEmail.Leave, txtEmail2.Leave, txtFirst.Leave, txtLast.Leave, txtDomain.Leave, txtPhone.Leave
        Try
            Dim box As Infragistics.Win.UltraWinEditors.UltraTextEditor = sender
            If box.Text.Trim = "" Then
                box.Appearance = txtCompany.Appearances("yellow")
            Else
                box.Appearance = txtCompany.Appearances("white")
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The same empty/filled colouring for the combo editors, again using txtCompany's appearances.
    ''' Blank combo text is marked yellow.
    ''' </summary>
    Private Sub cboCountry_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRevenue2.Leave, cboRevenue1.Leave, cboOnline.Leave, cboSKU.Leave, cboCountry.Leave
        Try
            Dim box As Infragistics.Win.UltraWinEditors.UltraComboEditor = sender
            If box.Text.Trim = "" Then
                box.Appearance = txtCompany.Appearances("yellow")
            Else
                box.Appearance = txtCompany.Appearances("white")
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

End Class

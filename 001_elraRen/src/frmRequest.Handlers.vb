' Runs a multi-step request wizard. butNext checks the fields of the current step, marks bad ones
' with a yellow appearance or a LemonChiffon back colour, and focuses one of them; on success it
' raises currentStep and calls ScreenControl to redraw. Steps 1 and 3 send the collected data to
' the web service as action 1 on bwUpload, whose completion stores accountID, contactID and
' noteID. Step 4 (butRequest) waits for that upload and sends action 2. Step 5 polls action 4 on
' bwCheckQueue from tmrRemaining until the server replies "0", which fills in the login fields and
' jumps to step 6. Every caught error goes through ShowError.
Option Strict Off
Imports BELRAVEL.BELRAVELInterfaces.Dealer
Imports ClientDomain
Imports System.ComponentModel
Imports System.net

Partial Public Class frmRequest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each check below overwrites ctrlError, and the checks run from the bottom of the screen
    ''' upward, so focus lands on the topmost failing field. For example, with phone and company
    ''' both empty, ctrlError ends as txtCompany.
    ''' </summary>
    Private Sub butNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNext.Click
        Try
            Dim valError As Boolean = False
            Dim ctrlError As Control = Nothing

            Select Case currentStep
                Case 1
                    ' Each field goes through the shared leave handler, with the field as sender,
                    ' before the checks below run, as if the user had tabbed out of it.
                    txtCompany_Leave(txtFirst, System.EventArgs.Empty)
                    txtCompany_Leave(txtLast, System.EventArgs.Empty)
                    txtCompany_Leave(txtEmail2, System.EventArgs.Empty)
                    txtCompany_Leave(txtEmail, System.EventArgs.Empty)
                    txtCompany_Leave(txtPhone, System.EventArgs.Empty)
                    txtCompany_Leave(txtCompany, System.EventArgs.Empty)
                    cboCountry_Leave(cboCountry, System.EventArgs.Empty)
                    If cboCountry.SelectedItem Is Nothing Then
                        valError = True
                        ctrlError = cboCountry
                    End If
                    'Phone
                    If txtPhone.Text.Trim = "" Then
                        valError = True
                        ctrlError = txtPhone
                    ElseIf Not Business.SingleBase.ValidatePhoneNumber(txtPhone.Text.Trim) Then
                        valError = True
                        txtPhone.Appearance = txtCompany.Appearances.Item("yellow")
                        ctrlError = txtPhone
                    End If
                    'Email2
                    If txtEmail.Text.Trim <> "" Then
                        ' The confirmation is compared only when an email was typed, and it uses
                        ' the untrimmed text with an exact, case-sensitive match, so a trailing
                        ' space in one box alone fails it.
                        If txtEmail.Text <> txtEmail2.Text Then
                            valError = True
                            txtEmail2.Appearance = txtCompany.Appearances.Item("yellow")
                            ctrlError = txtEmail2
                        End If
                    End If
                    'Email
                    If txtEmail.Text.Trim = "" Then
                        valError = True
                        ctrlError = txtEmail
                    ElseIf Not Business.SingleBaseValidator.isValidEmailPattern(txtEmail.Text) Then
                        valError = True
                        txtEmail.Appearance = txtCompany.Appearances.Item("yellow")
                        ctrlError = txtEmail
                    End If
                    'last
                    If txtLast.Text.Trim = "" Then
                        valError = True
                        ctrlError = txtLast
                    End If
                    'first
                    If txtFirst.Text.Trim = "" Then
                        valError = True
                        ctrlError = txtFirst
                    End If
                    'company
                    If txtCompany.Text.Trim = "" Then
                        valError = True
                        ctrlError = txtCompany
                    End If

                    If Not valError Then
                        ' The name rule runs only after every other step-1 field has passed. First
                        ' and last name are joined and each character must be a space (32), A–Z
                        ' (65–90) or a–z (97–122). An accented letter such as é (233) or a hyphen
                        ' (45) fails the whole name.
                        Dim s As String = txtFirst.Text.Trim + txtLast.Text.Trim
                        Dim c() As Char = s.ToCharArray
                        Dim i As Integer
                        For i = 0 To c.Length - 1
                            Dim o As Integer = Convert.ToInt32(c(i))
                            If o = 32 Then
                                'space
                            ElseIf o >= 65 And o <= 90 Then
                                'capital A-Z
                            ElseIf o >= 97 And o <= 122 Then
                                'Lowercase
                            Else
                                ' This path leaves at once with its own message, skips the general
                                ' validation message, and does not advance the step.
                                MessageBox.Show("Name is not valid.", "Shopping Cart Elite", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                txtFirst.Appearance = txtCompany.Appearances.Item("yellow")
                                txtLast.Appearance = txtCompany.Appearances.Item("yellow")
                                txtFirst.Focus()
                                Exit Sub
                            End If
                        Next

                        ' Only one upload runs at a time. While one is busy the new request is
                        ' parked as stepJobWaiting = 1, and bwUpload_RunWorkerCompleted starts it
                        ' later. Repeated clicks park the same single job.
                        If bwUpload.IsBusy Then
                            stepJobWaiting = 1
                        Else
                            ' The upload starts in the background and the wizard advances below
                            ' without waiting for its reply.
                            bwUpload.RunWorkerAsync(1)
                        End If
                    End If
                Case 2
                    If txtDomain.Enabled = True Then
                        txtCompany_Leave(txtDomain, System.EventArgs.Empty)
                    End If

                    cboCountry_Leave(cboOnline, System.EventArgs.Empty)
                    ' The required choices depend on the purpose. Tea needs at least one of the
                    ' four Tea boxes; any other purpose needs cboOnline and at least one of the
                    ' three product boxes. The box groups only tint their label and leave
                    ' ctrlError unchanged.
                    If Not optPurpose.CheckedItem Is Nothing Then
                        If optPurpose.CheckedItem.DataValue = enumPurpose.Tea Then
                            If Not chkTea1.Checked AndAlso Not chkTea2.Checked AndAlso Not chkTea3.Checked AndAlso Not chkTea4.Checked Then
                                valError = True
                                lblTea.BackColor = Color.LemonChiffon
                            Else
                                lblTea.BackColor = Color.Transparent
                            End If
                        Else
                            If cboOnline.SelectedItem Is Nothing Then
                                valError = True
                                ctrlError = cboOnline
                            End If
                            If Not chkProduct1.Checked AndAlso Not chkProduct2.Checked AndAlso Not chkProduct3.Checked Then
                                valError = True
                                lblProduct.BackColor = Color.LemonChiffon
                            Else
                                lblProduct.BackColor = Color.Transparent
                            End If
                        End If
                    End If
                    If txtDomain.Enabled = True Then
                        If txtDomain.Text = "" Then
                            valError = True
                            ctrlError = txtDomain
                        ElseIf txtDomain.NullText <> "" Then
                            Try
                                Dim urlDomain1 As Uri = New Uri(txtDomain.Text)
                            Catch ex As Exception
                                Try
                                    If txtDomain.Text.ToLower.StartsWith("www") Then
                                        Dim urlDomain3 As Uri = New Uri("http://" & txtDomain.Text)
                                        txtDomain.Text = "http://" & txtDomain.Text
                                    Else
                                        ' Any other text is parsed again unchanged, so it throws
                                        ' again and the domain is marked yellow.
                                        Dim urlDomain2 As Uri = New Uri(txtDomain.Text)
                                    End If
                                Catch ex1 As Exception
                                    txtDomain.Appearance = txtCompany.Appearances.Item("yellow")
                                    valError = True
                                    ctrlError = txtDomain
                                End Try
                            End Try
                        End If
                    End If
                    ' The purpose test is the last one in step 2, so a missing purpose takes focus
                    ' ahead of any other step-2 field.
                    If optPurpose.CheckedItem Is Nothing Then
                        optPurpose.BackColor = Color.LemonChiffon
                        valError = True
                        ctrlError = optPurpose
                    Else
                        optPurpose.BackColor = Color.White
                    End If
                Case 3
                    ' CheckedItem is read without a Nothing test; step 2 does not advance without
                    ' a purpose. As in step 1, the combos are tested bottom-up so focus goes to
                    ' the first one on screen.
                    If optPurpose.CheckedItem.DataValue = enumPurpose.Tea Then
                        cboCountry_Leave(cboBudget, System.EventArgs.Empty)
                        cboCountry_Leave(cboPageview, System.EventArgs.Empty)
                        cboCountry_Leave(cboTea, System.EventArgs.Empty)
                        If cboTea.SelectedItem Is Nothing Then
                            valError = True
                            ctrlError = cboTea
                        End If
                        If cboBudget.SelectedItem Is Nothing Then
                            valError = True
                            ctrlError = cboBudget
                        End If
                        If cboPageview.SelectedItem Is Nothing Then
                            valError = True
                            ctrlError = cboPageview
                        End If
                    Else
                        cboCountry_Leave(cboRevenue1, System.EventArgs.Empty)
                        cboCountry_Leave(cboRevenue2, System.EventArgs.Empty)
                        cboCountry_Leave(cboSKU, System.EventArgs.Empty)
                        If cboSKU.SelectedItem Is Nothing Then
                            valError = True
                            ctrlError = cboSKU
                        End If

                        ' Both sell groups need at least one of their four boxes ticked. They tint
                        ' their label's Appearance rather than taking focus.
                        If Not chkSellLater1.Checked AndAlso Not chkSellLater2.Checked AndAlso Not chkSellLater3.Checked AndAlso Not chkSellLater4.Checked Then
                            valError = True
                            lblSellLater.Appearance.BackColor = Color.LemonChiffon
                        Else
                            lblSellLater.Appearance.BackColor = Color.Transparent
                        End If
                        If Not chkSellNow1.Checked AndAlso Not chkSellNow2.Checked AndAlso Not chkSellNow3.Checked AndAlso Not chkSellNow4.Checked Then
                            valError = True
                            lblSellNow.Appearance.BackColor = Color.LemonChiffon
                        Else
                            lblSellNow.Appearance.BackColor = Color.Transparent
                        End If

                        If cboRevenue2.SelectedItem Is Nothing Then
                            valError = True
                            ctrlError = cboRevenue2
                        End If
                        If cboRevenue1.SelectedItem Is Nothing Then
                            valError = True
                            ctrlError = cboRevenue1
                        End If
                    End If

                    ' Step 3 uploads action 1 again. When this run completes, the IDs it returns
                    ' replace those kept from step 1.
                    If Not valError Then
                        If bwUpload.IsBusy Then
                            stepJobWaiting = 1
                        Else
                            bwUpload.RunWorkerAsync(1)
                        End If
                    End If
            End Select

            ' A single generic message is shown however many fields failed.
            If valError Then
                MessageBox.Show("Please fill out all required fields before continue.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                If Not ctrlError Is Nothing Then
                    Me.ActiveControl = ctrlError
                    ctrlError.Focus()
                End If
            Else
                ' Cross-field rules run only after every step-3 field is filled. A non-Tea purpose
                ' whose SKU value is below 10000, with product 2 or 3 ticked, is held on step 3
                ' with cboSKU in yellow. The upload above has already been started by then.
                If currentStep = 3 AndAlso optPurpose.CheckedItem.DataValue <> enumPurpose.Tea AndAlso Not cboSKU.SelectedItem Is Nothing AndAlso cboSKU.SelectedItem.DataValue < 10000 Then
                    If chkProduct2.Checked OrElse chkProduct3.Checked Then
                        MessageBox.Show("Automotive Store cannot have less than 1000 SKUs.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.ActiveControl = cboSKU
                        cboSKU.Focus()
                        cboSKU.Appearance = txtCompany.Appearances.Item("yellow")
                        Exit Sub
                    End If
                End If

                ' For Tea, a page-view value of 40000 or less together with cboTea "yes" is
                ' refused. A value of 40000 is refused; anything above it passes.
                If currentStep = 3 AndAlso optPurpose.CheckedItem.DataValue = enumPurpose.Tea AndAlso Not cboPageview.SelectedItem Is Nothing AndAlso cboPageview.SelectedItem.DataValue <= 40000 AndAlso cboTea.SelectedItem.DataValue = "yes" Then
                    MessageBox.Show("Consulting Service available for plans with 40,000 pages and up.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.ActiveControl = cboPageview
                    cboPageview.Focus()
                    cboPageview.Appearance = txtCompany.Appearances.Item("yellow")
                    Exit Sub
                End If

                ' currentStep is raised only here, after every check for the step has passed.
                currentStep += 1
                ScreenControl()
            End If

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub butPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrev.Click
        Try
            ' Going back skips all validation and uploads; ScreenControl redraws the form for the
            ' lower step.
            currentStep -= 1
            ScreenControl()
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub


    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        Try
            Close()
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub chkSubscription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Choosing a card type sets txtCcNumber's InputMask to that item's Mask and moves focus there.
    ''' Clearing the selection (index −1) removes the mask. ScreenControl runs both before and after
    ''' the change.
    ''' </summary>
    Private Sub cboCCName_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCCName.ValueChanged
        Try
            ScreenControl()
            If cboCCName.SelectedIndex >= 0 Then
                Dim cc As BELRAVEL.BELRAVELInterfaces.IAccountCCName = cboCCName.SelectedItem.DataValue
                Me.txtCcNumber.InputMask = cc.Mask
            ElseIf cboCCName.SelectedIndex = -1 Then
                Me.txtCcNumber.InputMask = ""
            End If

            If cboCCName.SelectedIndex >= 0 Then txtCcNumber.Focus()


            ScreenControl()
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub optPurpose_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPurpose.ValueChanged
        Try
            ScreenControl()
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The error dialog is modal, and any result other than OK ends the application. Callers that
    ''' reach ShowError from a Catch simply return after it.
    ''' </summary>
    Private Sub ShowError(ByVal ex As Exception)
        Dim newError As New frmError("Unexpected Error Occurred. Please contact us for further " & _
            "assistance.", ex)
        If newError.ShowDialog() <> Windows.Forms.DialogResult.OK Then Application.Exit()
    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus; the active flag limits the initial focus
    ''' on txtCompany to the first activation.
    ''' </summary>
    Private Sub frmRequest_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Not active Then
            active = True
            txtCompany.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Setting the countdown to 1 and calling the tick handler directly opens the welcome page at
    ''' once instead of waiting for the timer.
    ''' </summary>
    Private Sub lnkSkype_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSkype.LinkClicked
        Try
            welcomeCountdown = 1
            tmrWelcome_Tick(Me, System.EventArgs.Empty)
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The parent gets a fresh ConfigManager, and CurrentConfiguration.Settings is pointed at the
    ''' same instance. Setting DialogResult to Yes then ends a ShowDialog call with that result.
    ''' </summary>
    Private Sub lnkLoad_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLoad.LinkClicked
        _parent.Config = New Business.Config.ConfigManager
        CurrentConfiguration.Settings = Me._parent.Config
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

    Private Sub bwUpload_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwUpload.DoWork
        ' Only argument 1 is handled; any other value leaves e.Result as Nothing. The result holds
        ' the action code (1, stored as "1" under Option Strict Off) followed by the first three
        ' items of the server reply. A reply with fewer than three items throws here.
        If e.Argument = 1 Then
            Try
                Dim credential As New Credentials("000", "launcherRequest", _
                   New Uri(Me._parent.txtWebservice.Text & "/BELRAVELFeeder.asmx?sn=launcher&uid=0"))

                Dim results() As String = DirectCast(_parent.Config, Business.Config.ConfigManager) _
                    .UploadLauncherData(credential, CollectData(1))

                e.Result = New String() {1, results(0), results(1), results(2)}
            Catch ex As Exception
                ' The wrapped exception reaches RunWorkerCompleted as e.Error, with the original
                ' error text included.
                Throw New Exception("Error contacting server - " & ex.ToString)
            End Try
        End If

    End Sub

    Private Sub bwUpload_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwUpload.RunWorkerCompleted
        ' The error is shown but the method goes on, so a parked upload is still started below.
        If Not e.Error Is Nothing Then ShowError(New Exception("Error saving contact information - " & e.Error.ToString))

        ' A parked job runs before this result is stored, so the IDs from this run are discarded
        ' and the next completion supplies them. The value −1 marks "nothing parked" because the
        ' test is > 0.
        If stepJobWaiting > 0 Then
            bwUpload.RunWorkerAsync(stepJobWaiting)
            stepJobWaiting = -1
            Exit Sub
        End If

        ' Under Option Strict Off, the string "1" is compared with the integer 1 numerically.
        If e.Error Is Nothing AndAlso DirectCast(e.Result, String())(0) = 1 Then
            accountID = DirectCast(e.Result, String())(1)
            contactID = DirectCast(e.Result, String())(2)
            noteID = DirectCast(e.Result, String())(3)
        End If
    End Sub

    ''' <summary>
    ''' Action 4 asks the server for the build status. There is no Catch here, so a failure arrives
    ''' as e.Error in the completion handler.
    ''' </summary>
    Private Sub bwCheckQueue_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwCheckQueue.DoWork
        Dim credential As New Credentials("000", "launcherRequest", _
                 New Uri(_parent.txtWebservice.Text & "/BELRAVELFeeder.asmx?sn=launcher&uid=0"))

        Dim results() As String = DirectCast(_parent.Config, Business.Config.ConfigManager) _
            .UploadLauncherData(credential, CollectData(4))

        e.Result = results
    End Sub

    Private Sub bwCheckQueue_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwCheckQueue.RunWorkerCompleted
        If Not e.Error Is Nothing Then
            ShowError(e.Error) : Exit Sub
        End If

        ' Any reply other than "0" does nothing, and the next tmrRemaining tick asks again. On "0"
        ' the countdown stops, and the login names are chosen by purpose and copied into both this
        ' form and the parent before jumping to step 6.
        If e.Result()(0) = "0" Then 'Job Completed
            tmrRemaining.Enabled = False
            ProgressBar1.Enabled = False
            lblRemaining.Text = "00:00:00"

            If optPurpose.CheckedItem.DataValue = enumPurpose.Tea Then
                lblUsername.Text = "tea"
                lblPassword.Text = "<tea-demo-password>"
                _parent.txtUsername.Text = "tea"
                _parent.txtPassword.Text = "<tea-demo-password>"
            Else
                lblUsername.Text = "admin"
                lblPassword.Text = "<admin-demo-password>"
                _parent.txtUsername.Text = "admin"
                _parent.txtPassword.Text = "<admin-demo-password>"
            End If

            currentStep = 6
            ScreenControl()
        End If
    End Sub

    ''' <summary>
    ''' Each tick shows the current count and then lowers it. The tick that finds a count of 1 or
    ''' less stops the timer, hides the label, and opens the page. Starting from 3, the first two
    ''' ticks show 3 and 2, and the third opens the page.
    ''' </summary>
    Private Sub tmrWelcome_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrWelcome.Tick
        Try
            If welcomeCountdown <= 1 Then
                tmrWelcome.Stop()

                If optPurpose.CheckedItem.DataValue = enumPurpose.Tea Then
                    ' The page depends on the purpose, and accountID and contactID from the last
                    ' stored upload go into its query string.
                    System.Diagnostics.Process.Start("https://www.partner-site.example/installation/?aid=" & accountID & "&cid=" & contactID)
                Else
                    System.Diagnostics.Process.Start("https://www.vendor-site.example/articles/welcome/default.aspx?aid=" & accountID & "&cid=" & contactID)
                End If

                lblWelcomeCountdown.Visible = False

                Exit Sub
            End If

            lblWelcomeCountdown.Text = "automatically open in " & welcomeCountdown & " sec"

            welcomeCountdown = welcomeCountdown - 1

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub txtEmail2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtEmail2.MouseDown

    End Sub

    ''' <summary>
    ''' Step 4: the billing fields are checked the way butNext checks the other steps, then the create
    ''' request is sent and step 5 follows. A Nothing sender comes from the recover offer, which creates
    ''' the store without a card on file, so no billing field is required then.
    ''' </summary>
    Private Sub butRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRequest.Click
        Try
            Dim valError As Boolean = False
            Dim ctrlError As Control = Nothing

            ' As in butNext, the checks run bottom-up so the topmost failing field gets focus. The
            ' card number is required only once a card type is chosen; without a type, focus goes
            ' to cboCCName.
            If sender IsNot Nothing Then
                txtCompany_Leave(txtZip, System.EventArgs.Empty)
                txtCompany_Leave(txtAddress1, System.EventArgs.Empty)
                cboCountry_Leave(cboState, System.EventArgs.Empty)
                cboCountry_Leave(cboCity, System.EventArgs.Empty)
                cboCountry_Leave(cboCCName, System.EventArgs.Empty)
                If Not chkAgree.Checked Then
                    valError = True
                    chkAgree.BackColor = Color.LemonChiffon
                    ctrlError = chkAgree
                Else
                    chkAgree.BackColor = Color.Transparent
                End If
                If cboCCName.SelectedItem Is Nothing Then
                    valError = True
                    ctrlError = cboCCName
                ElseIf txtCcNumber.Value Is Nothing OrElse txtCcNumber.Value.ToString.Trim = "" Then
                    valError = True
                    ctrlError = txtCcNumber
                End If
                If txtZip.Text.Trim = "" Then
                    valError = True
                    ctrlError = txtZip
                End If
                If cboState.SelectedItem Is Nothing Then
                    valError = True
                    ctrlError = cboState
                End If
                If cboCity.Text.Trim = "" Then
                    valError = True
                    ctrlError = cboCity
                End If
                If txtAddress1.Text.Trim = "" Then
                    valError = True
                    ctrlError = txtAddress1
                End If
            End If

            If valError Then
                MessageBox.Show("Please fill out all required fields before continue.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                If Not ctrlError Is Nothing Then
                    Me.ActiveControl = ctrlError
                    ctrlError.Focus()
                End If
                Exit Sub
            End If

            ' The request carries the IDs of the step 1 and 3 uploads, so a running upload ends first.
            Do While bwUpload.IsBusy
                ' DoEvents keeps the message loop running so bwUpload_RunWorkerCompleted can run
                ' on this thread and IsBusy can clear. If that completion starts a parked job, the
                ' loop waits for that job as well.
                Application.DoEvents()
            Loop

            Dim credential As New Credentials("000", "launcherRequest", _
                New Uri(_parent.txtWebservice.Text & "/BELRAVELFeeder.asmx?sn=launcher&uid=0"))
            ' Action 2 queues the store build; the reply starts with the seconds it is expected to take.
            Dim results() As String = DirectCast(_parent.Config, Business.Config.ConfigManager) _
                .UploadLauncherData(credential, CollectData(2))
            ' Val reads the leading number and returns 0 for text that is not a number. A reply of
            ' "95" shows 00:01:35; a non-numeric reply shows 00:00:00.
            remainingTime = TimeSpan.FromSeconds(Val(results(0)))
            lblRemaining.Text = remainingTime.ToString("hh\:mm\:ss")

            currentStep = 5
            ScreenControl()
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each second the estimate counts down, and the build is looked up again once QueueCheckSeconds
    ''' have passed since the last look; the first tick looks at once. bwCheckQueue's completion ends
    ''' the wait.
    ''' </summary>
    Private Sub tmrRemaining_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrRemaining.Tick
        Try
            ' The estimate stops at zero, and polling carries on after it gets there.
            If remainingTime > TimeSpan.Zero Then remainingTime = remainingTime.Subtract(TimeSpan.FromSeconds(1))
            lblRemaining.Text = remainingTime.ToString("hh\:mm\:ss")

            ' The IsBusy guard keeps status queries from overlapping. lastQueueCheck is stamped
            ' when a query starts, so the interval is measured between starts. For example, a
            ' query started at 10:00:00 allows the next one at the first tick at or after
            ' 10:00:10.
            If Not bwCheckQueue.IsBusy AndAlso Now.Subtract(lastQueueCheck).TotalSeconds >= QueueCheckSeconds Then
                lastQueueCheck = Now
                bwCheckQueue.RunWorkerAsync()
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The interval between status queries, in seconds, compared against the time since
    ''' lastQueueCheck.
    ''' </summary>
    Private Const QueueCheckSeconds As Integer = 10

    Private Sub butRecoverYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRecoverYes.Click
        Try
            ' Passing Nothing as sender skips every billing check in butRequest_Click; that method
            ' catches its own errors.
            butRequest_Click(Nothing, System.EventArgs.Empty)
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub butRecoverNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRecoverNo.Click
        Application.Exit()
        ' Under Mono, Exit inside this modal dialog passes over the hidden login window and ends only the
        ' dialog's message loop, so the login window would come back; End ends the program there too.
        End
    End Sub

    Private Sub frmRequest_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a user close is intercepted; any other close reason passes through unchanged.
        Select Case e.CloseReason
            Case CloseReason.UserClosing
                If Not tab.SelectedTab Is Nothing Then
                    ' A user close on the tab at index 3, or on the recover tab, with the country
                    ' set to "United States", is cancelled and the recover tab is shown instead,
                    ' with Prev, Request and the load link turned off. A second close from the
                    ' recover tab is cancelled the same way.
                    If tab.SelectedTab.Index = 3 OrElse tab.SelectedTab.Key = "recover" Then
                        If cboCountry.SelectedItem.DataValue.ToString = "United States" Then
                            tab.Tabs("recover").Selected = True
                            butPrev.Enabled = False
                            butRequest.Enabled = False
                            Me.Label7.Visible = False
                            Me.lnkLoad.Visible = False
                            e.Cancel = True
                        End If
                    End If
                End If
            Case Else
        End Select

    End Sub

End Class

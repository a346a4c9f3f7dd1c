<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim EditorButton1 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.UsernameLabel = New System.Windows.Forms.Label()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.txtUsername = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtPassword = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.butLogin = New Infragistics.Win.Misc.UltraButton()
        Me.butClose = New Infragistics.Win.Misc.UltraButton()
        Me.butOptions = New Infragistics.Win.Misc.UltraButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkProxy = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.grpProxy = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtPort = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtProxyPass = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtProxyUser = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtServer = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtWebservice = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.LicenseDialog = New System.Windows.Forms.OpenFileDialog()
        Me.lnkLicense = New System.Windows.Forms.LinkLabel()
        Me.lnkPassword = New System.Windows.Forms.LinkLabel()
        Me.cboLicense = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lnkRequest = New System.Windows.Forms.LinkLabel()
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton()
        CType(Me.txtUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkProxy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpProxy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpProxy.SuspendLayout()
        CType(Me.txtPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProxyPass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProxyUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtServer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWebservice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboLicense, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UsernameLabel
        '
        Me.UsernameLabel.BackColor = System.Drawing.Color.Transparent
        Me.UsernameLabel.Location = New System.Drawing.Point(41, 91)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(88, 23)
        Me.UsernameLabel.TabIndex = 1
        Me.UsernameLabel.Text = "&Username"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PasswordLabel
        '
        Me.PasswordLabel.BackColor = System.Drawing.Color.Transparent
        Me.PasswordLabel.Location = New System.Drawing.Point(41, 119)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(88, 23)
        Me.PasswordLabel.TabIndex = 3
        Me.PasswordLabel.Text = "&Password"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUsername
        '
        Appearance9.BackColor = System.Drawing.Color.White
        Me.txtUsername.Appearance = Appearance9
        Me.txtUsername.BackColor = System.Drawing.Color.White
        Me.txtUsername.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtUsername.Location = New System.Drawing.Point(164, 93)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(174, 21)
        Me.txtUsername.TabIndex = 2
        '
        'txtPassword
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Me.txtPassword.Appearance = Appearance1
        Me.txtPassword.BackColor = System.Drawing.Color.White
        Me.txtPassword.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtPassword.Location = New System.Drawing.Point(164, 120)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(174, 21)
        Me.txtPassword.TabIndex = 4
        '
        'butLogin
        '
        Appearance2.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance2.BorderColor = System.Drawing.Color.DimGray
        Appearance2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.butLogin.Appearance = Appearance2
        Me.butLogin.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007Button
        Me.butLogin.DialogResult = System.Windows.Forms.DialogResult.OK
        Appearance3.BackColor = System.Drawing.Color.SkyBlue
        Me.butLogin.HotTrackAppearance = Appearance3
        Me.butLogin.Location = New System.Drawing.Point(182, 181)
        Me.butLogin.Name = "butLogin"
        Me.butLogin.ShowFocusRect = False
        Me.butLogin.Size = New System.Drawing.Size(75, 22)
        Me.butLogin.TabIndex = 6
        Me.butLogin.Text = "Login"
        Me.butLogin.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'butClose
        '
        Appearance4.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance4.BorderColor = System.Drawing.Color.DimGray
        Appearance4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.butClose.Appearance = Appearance4
        Me.butClose.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007Button
        Me.butClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Appearance5.BackColor = System.Drawing.Color.SkyBlue
        Me.butClose.HotTrackAppearance = Appearance5
        Me.butClose.Location = New System.Drawing.Point(263, 181)
        Me.butClose.Name = "butClose"
        Me.butClose.ShowFocusRect = False
        Me.butClose.Size = New System.Drawing.Size(75, 22)
        Me.butClose.TabIndex = 7
        Me.butClose.Text = "Close"
        Me.butClose.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'butOptions
        '
        Appearance6.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance6.BorderColor = System.Drawing.Color.DimGray
        Appearance6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.butOptions.Appearance = Appearance6
        Me.butOptions.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007Button
        Appearance7.BackColor = System.Drawing.Color.SkyBlue
        Me.butOptions.HotTrackAppearance = Appearance7
        Me.butOptions.Location = New System.Drawing.Point(19, 181)
        Me.butOptions.Name = "butOptions"
        Me.butOptions.ShowFocusRect = False
        Me.butOptions.Size = New System.Drawing.Size(75, 22)
        Me.butOptions.TabIndex = 5
        Me.butOptions.Text = "Options"
        Me.butOptions.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(25, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Password"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(23, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Username"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(24, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Port"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(23, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Proxy Server"
        '
        'chkProxy
        '
        Me.chkProxy.Location = New System.Drawing.Point(38, 291)
        Me.chkProxy.Name = "chkProxy"
        Me.chkProxy.Size = New System.Drawing.Size(16, 20)
        Me.chkProxy.TabIndex = 12
        '
        'grpProxy
        '
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Me.grpProxy.Appearance = Appearance14
        Me.grpProxy.Controls.Add(Me.Label1)
        Me.grpProxy.Controls.Add(Me.Label3)
        Me.grpProxy.Controls.Add(Me.txtPort)
        Me.grpProxy.Controls.Add(Me.Label2)
        Me.grpProxy.Controls.Add(Me.txtProxyPass)
        Me.grpProxy.Controls.Add(Me.Label4)
        Me.grpProxy.Controls.Add(Me.txtProxyUser)
        Me.grpProxy.Controls.Add(Me.txtServer)
        Me.grpProxy.Location = New System.Drawing.Point(29, 292)
        Me.grpProxy.Name = "grpProxy"
        Me.grpProxy.Size = New System.Drawing.Size(342, 136)
        Me.grpProxy.TabIndex = 13
        Me.grpProxy.Text = "      Proxy Server Settings"
        '
        'txtPort
        '
        Appearance15.BackColor = System.Drawing.Color.White
        Me.txtPort.Appearance = Appearance15
        Me.txtPort.BackColor = System.Drawing.Color.White
        Me.txtPort.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtPort.Location = New System.Drawing.Point(135, 45)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(64, 21)
        Me.txtPort.TabIndex = 3
        '
        'txtProxyPass
        '
        Appearance16.BackColor = System.Drawing.Color.White
        Me.txtProxyPass.Appearance = Appearance16
        Me.txtProxyPass.BackColor = System.Drawing.Color.White
        Me.txtProxyPass.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtProxyPass.Location = New System.Drawing.Point(135, 99)
        Me.txtProxyPass.Name = "txtProxyPass"
        Me.txtProxyPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtProxyPass.Size = New System.Drawing.Size(174, 21)
        Me.txtProxyPass.TabIndex = 7
        '
        'txtProxyUser
        '
        Appearance17.BackColor = System.Drawing.Color.White
        Me.txtProxyUser.Appearance = Appearance17
        Me.txtProxyUser.BackColor = System.Drawing.Color.White
        Me.txtProxyUser.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtProxyUser.Location = New System.Drawing.Point(135, 72)
        Me.txtProxyUser.Name = "txtProxyUser"
        Me.txtProxyUser.Size = New System.Drawing.Size(174, 21)
        Me.txtProxyUser.TabIndex = 5
        '
        'txtServer
        '
        Appearance18.BackColor = System.Drawing.Color.White
        Me.txtServer.Appearance = Appearance18
        Me.txtServer.BackColor = System.Drawing.Color.White
        Me.txtServer.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtServer.Location = New System.Drawing.Point(135, 18)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(174, 21)
        Me.txtServer.TabIndex = 1
        '
        'txtWebservice
        '
        Appearance19.BackColor = System.Drawing.Color.White
        Appearance19.BorderColor = System.Drawing.Color.Silver
        Me.txtWebservice.Appearance = Appearance19
        Me.txtWebservice.BackColor = System.Drawing.Color.White
        Me.txtWebservice.Enabled = False
        Me.txtWebservice.Location = New System.Drawing.Point(164, 266)
        Me.txtWebservice.Name = "txtWebservice"
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Me.txtWebservice.NullTextAppearance = Appearance8
        Me.txtWebservice.Size = New System.Drawing.Size(207, 21)
        Me.txtWebservice.StyleLibraryName = "sc.isl"
        Me.txtWebservice.StyleSetName = "default"
        Me.txtWebservice.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(41, 266)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Remote Server"
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblVersion.Location = New System.Drawing.Point(421, 18)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(110, 23)
        Me.lblVersion.TabIndex = 0
        Me.lblVersion.Text = "Version: 1.1.0.4"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LicenseDialog
        '
        Me.LicenseDialog.DefaultExt = "belravel"
        Me.LicenseDialog.Filter = "License File (BELRAVEL)|*.belravel|License File (BELRAVEL)|*.dat"
        Me.LicenseDialog.Title = "SyreTo License File"
        '
        'lnkLicense
        '
        Me.lnkLicense.BackColor = System.Drawing.Color.Transparent
        Me.lnkLicense.Image = My.Resources.Resources.information
        Me.lnkLicense.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lnkLicense.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkLicense.Location = New System.Drawing.Point(393, 368)
        Me.lnkLicense.Name = "lnkLicense"
        Me.lnkLicense.Size = New System.Drawing.Size(129, 26)
        Me.lnkLicense.TabIndex = 15
        Me.lnkLicense.TabStop = True
        Me.lnkLicense.Text = "Load License File"
        Me.lnkLicense.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkPassword
        '
        Me.lnkPassword.BackColor = System.Drawing.Color.Transparent
        Me.lnkPassword.Image = My.Resources.Resources.lock_edit
        Me.lnkPassword.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lnkPassword.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkPassword.Location = New System.Drawing.Point(393, 341)
        Me.lnkPassword.Name = "lnkPassword"
        Me.lnkPassword.Size = New System.Drawing.Size(129, 26)
        Me.lnkPassword.TabIndex = 14
        Me.lnkPassword.TabStop = True
        Me.lnkPassword.Text = "Forgot Password"
        Me.lnkPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboLicense
        '
        Appearance20.BackColor = System.Drawing.Color.White
        Me.cboLicense.Appearance = Appearance20
        Me.cboLicense.BackColor = System.Drawing.Color.White
        Appearance10.Image = My.Resources.Resources.cross2
        EditorButton1.Appearance = Appearance10
        Me.cboLicense.ButtonsLeft.Add(EditorButton1)
        Me.cboLicense.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cboLicense.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cboLicense.Location = New System.Drawing.Point(164, 147)
        Me.cboLicense.Name = "cboLicense"
        Me.cboLicense.Size = New System.Drawing.Size(174, 21)
        Me.cboLicense.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(42, 149)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Active License"
        '
        'lnkRequest
        '
        Me.lnkRequest.BackColor = System.Drawing.Color.Transparent
        Me.lnkRequest.Image = My.Resources.Resources.account_info
        Me.lnkRequest.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lnkRequest.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkRequest.Location = New System.Drawing.Point(393, 395)
        Me.lnkRequest.Name = "lnkRequest"
        Me.lnkRequest.Size = New System.Drawing.Size(129, 26)
        Me.lnkRequest.TabIndex = 16
        Me.lnkRequest.TabStop = True
        Me.lnkRequest.Text = "Request License File"
        Me.lnkRequest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UltraButton1
        '
        Me.UltraButton1.Location = New System.Drawing.Point(396, 181)
        Me.UltraButton1.Name = "UltraButton1"
        Me.UltraButton1.Size = New System.Drawing.Size(114, 23)
        Me.UltraButton1.TabIndex = 17
        Me.UltraButton1.Text = "TEST DOWNLOAD"
        Me.UltraButton1.Visible = False
        '
        'frmLogin
        '
        Me.AcceptButton = Me.butLogin
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.BELRAVEL_Login_C
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CancelButton = Me.butClose
        Me.ClientSize = New System.Drawing.Size(544, 440)
        Me.ControlBox = False
        Me.Controls.Add(Me.UltraButton1)
        Me.Controls.Add(Me.lnkRequest)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboLicense)
        Me.Controls.Add(Me.lnkPassword)
        Me.Controls.Add(Me.chkProxy)
        Me.Controls.Add(Me.lnkLicense)
        Me.Controls.Add(Me.grpProxy)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.txtWebservice)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.butOptions)
        Me.Controls.Add(Me.butClose)
        Me.Controls.Add(Me.butLogin)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.UsernameLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(544, 440)
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SyreTo"
        CType(Me.txtUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkProxy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpProxy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpProxy.ResumeLayout(False)
        Me.grpProxy.PerformLayout()
        CType(Me.txtPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProxyPass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProxyUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtServer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWebservice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboLicense, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtUsername As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtPassword As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents butLogin As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butOptions As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtWebservice As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPort As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtProxyPass As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtProxyUser As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtServer As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents LicenseDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grpProxy As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents chkProxy As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents lnkLicense As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPassword As System.Windows.Forms.LinkLabel
    Friend WithEvents cboLicense As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lnkRequest As System.Windows.Forms.LinkLabel
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
End Class

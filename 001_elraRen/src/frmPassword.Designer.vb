<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPassword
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.butClose = New Infragistics.Win.Misc.UltraButton
        Me.butLogin = New Infragistics.Win.Misc.UltraButton
        Me.txtPass2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtPass = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.UsernameLabel = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.UltraTextEditor1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtSecretQ = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSecretA = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label3 = New System.Windows.Forms.Label
        CType(Me.txtPass2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSecretQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSecretA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'butClose
        '
        Appearance50.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance50.BorderColor = System.Drawing.Color.DimGray
        Appearance50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.butClose.Appearance = Appearance50
        Me.butClose.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.butClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butClose.Location = New System.Drawing.Point(233, 237)
        Me.butClose.Name = "butClose"
        Me.butClose.ShowFocusRect = False
        Me.butClose.Size = New System.Drawing.Size(75, 22)
        Me.butClose.TabIndex = 11
        Me.butClose.Text = "Close"
        Me.butClose.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'butLogin
        '
        Appearance51.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance51.BorderColor = System.Drawing.Color.DimGray
        Appearance51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.butLogin.Appearance = Appearance51
        Me.butLogin.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.butLogin.Location = New System.Drawing.Point(152, 237)
        Me.butLogin.Name = "butLogin"
        Me.butLogin.ShowFocusRect = False
        Me.butLogin.Size = New System.Drawing.Size(75, 22)
        Me.butLogin.TabIndex = 10
        Me.butLogin.Text = "Change"
        Me.butLogin.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'txtPass2
        '
        Appearance52.BackColor = System.Drawing.Color.White
        Me.txtPass2.Appearance = Appearance52
        Me.txtPass2.BackColor = System.Drawing.Color.White
        Me.txtPass2.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtPass2.Location = New System.Drawing.Point(134, 124)
        Me.txtPass2.MaxLength = 50
        Me.txtPass2.Name = "txtPass2"
        Me.txtPass2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass2.Size = New System.Drawing.Size(174, 21)
        Me.txtPass2.TabIndex = 5
        '
        'txtPass
        '
        Appearance53.BackColor = System.Drawing.Color.White
        Me.txtPass.Appearance = Appearance53
        Me.txtPass.BackColor = System.Drawing.Color.White
        Me.txtPass.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtPass.Location = New System.Drawing.Point(134, 96)
        Me.txtPass.MaxLength = 50
        Me.txtPass.Name = "txtPass"
        Me.txtPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass.Size = New System.Drawing.Size(174, 21)
        Me.txtPass.TabIndex = 3
        '
        'PasswordLabel
        '
        Me.PasswordLabel.BackColor = System.Drawing.Color.Transparent
        Me.PasswordLabel.Location = New System.Drawing.Point(31, 122)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(116, 23)
        Me.PasswordLabel.TabIndex = 4
        Me.PasswordLabel.Text = "Confirm Password"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UsernameLabel
        '
        Me.UsernameLabel.BackColor = System.Drawing.Color.Transparent
        Me.UsernameLabel.Location = New System.Drawing.Point(31, 94)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(88, 23)
        Me.UsernameLabel.TabIndex = 2
        Me.UsernameLabel.Text = "New Password"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(31, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Username"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UltraTextEditor1
        '
        Appearance54.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UltraTextEditor1.Appearance = Appearance54
        Me.UltraTextEditor1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UltraTextEditor1.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.UltraTextEditor1.Location = New System.Drawing.Point(134, 69)
        Me.UltraTextEditor1.Name = "UltraTextEditor1"
        Me.UltraTextEditor1.ReadOnly = True
        Me.UltraTextEditor1.Size = New System.Drawing.Size(174, 21)
        Me.UltraTextEditor1.TabIndex = 1
        Me.UltraTextEditor1.TabStop = False
        '
        'txtSecretQ
        '
        Appearance55.BackColor = System.Drawing.Color.White
        Me.txtSecretQ.Appearance = Appearance55
        Me.txtSecretQ.BackColor = System.Drawing.Color.White
        Me.txtSecretQ.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtSecretQ.Location = New System.Drawing.Point(134, 166)
        Me.txtSecretQ.MaxLength = 100
        Me.txtSecretQ.Name = "txtSecretQ"
        Me.txtSecretQ.Size = New System.Drawing.Size(174, 21)
        Me.txtSecretQ.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(31, 164)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 23)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Secret Question"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSecretA
        '
        Appearance56.BackColor = System.Drawing.Color.White
        Me.txtSecretA.Appearance = Appearance56
        Me.txtSecretA.BackColor = System.Drawing.Color.White
        Me.txtSecretA.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtSecretA.Location = New System.Drawing.Point(134, 193)
        Me.txtSecretA.MaxLength = 100
        Me.txtSecretA.Name = "txtSecretA"
        Me.txtSecretA.Size = New System.Drawing.Size(174, 21)
        Me.txtSecretA.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(31, 191)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 23)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Secret Answer"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPassword
        '
        Me.AcceptButton = Me.butLogin
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.Password
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CancelButton = Me.butClose
        Me.ClientSize = New System.Drawing.Size(544, 299)
        Me.Controls.Add(Me.txtSecretA)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSecretQ)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.UltraTextEditor1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPass2)
        Me.Controls.Add(Me.txtPass)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.UsernameLabel)
        Me.Controls.Add(Me.butClose)
        Me.Controls.Add(Me.butLogin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmPassword"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Password Change"
        CType(Me.txtPass2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSecretQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSecretA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butLogin As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtPass2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtPass As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UltraTextEditor1 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtSecretQ As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSecretA As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class

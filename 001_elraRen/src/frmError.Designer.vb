<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmError
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblError = New System.Windows.Forms.Label()
        Me.lbl = New System.Windows.Forms.Label()
        Me.txtError = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.butExit = New Infragistics.Win.Misc.UltraButton()
        Me.butContinue = New Infragistics.Win.Misc.UltraButton()
        Me.butDetails = New Infragistics.Win.Misc.UltraButton()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.dialog_error
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(66, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(251, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cricital Error occured in application"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(66, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(535, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Application may not produce stable result. Please contact Contoso sup" & _
            "port team for further assistance"
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(76, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(510, 3)
        Me.Label3.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(66, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Error:"
        '
        'lblError
        '
        Me.lblError.Location = New System.Drawing.Point(114, 72)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(487, 34)
        Me.lblError.TabIndex = 4
        Me.lblError.Text = "Error:"
        '
        'lbl
        '
        Me.lbl.AutoSize = True
        Me.lbl.Location = New System.Drawing.Point(66, 124)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(42, 13)
        Me.lbl.TabIndex = 5
        Me.lbl.Text = "Details:"
        '
        'txtError
        '
        Me.txtError.BackColor = System.Drawing.Color.Ivory
        Me.txtError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtError.Location = New System.Drawing.Point(114, 122)
        Me.txtError.Multiline = True
        Me.txtError.Name = "txtError"
        Me.txtError.ReadOnly = True
        Me.txtError.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtError.Size = New System.Drawing.Size(487, 101)
        Me.txtError.TabIndex = 6
        Me.txtError.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.butExit)
        Me.Panel1.Controls.Add(Me.butContinue)
        Me.Panel1.Controls.Add(Me.butDetails)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 234)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(620, 40)
        Me.Panel1.TabIndex = 7
        '
        'butExit
        '
        Me.butExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance1.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance1.BorderColor = System.Drawing.Color.DimGray
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.butExit.Appearance = Appearance1
        Me.butExit.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless80
        Me.butExit.Location = New System.Drawing.Point(444, 8)
        Me.butExit.Name = "butExit"
        Me.butExit.ShowFocusRect = False
        Me.butExit.Size = New System.Drawing.Size(75, 22)
        Me.butExit.TabIndex = 1
        Me.butExit.Text = "Exit"
        Me.butExit.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'butContinue
        '
        Me.butContinue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance2.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance2.BorderColor = System.Drawing.Color.DimGray
        Appearance2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.butContinue.Appearance = Appearance2
        Me.butContinue.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless80
        Me.butContinue.Location = New System.Drawing.Point(525, 8)
        Me.butContinue.Name = "butContinue"
        Me.butContinue.ShowFocusRect = False
        Me.butContinue.Size = New System.Drawing.Size(75, 22)
        Me.butContinue.TabIndex = 2
        Me.butContinue.Text = "Continue"
        Me.butContinue.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'butDetails
        '
        Me.butDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance3.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance3.BorderColor = System.Drawing.Color.DimGray
        Appearance3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.butDetails.Appearance = Appearance3
        Me.butDetails.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless80
        Me.butDetails.Location = New System.Drawing.Point(363, 8)
        Me.butDetails.Name = "butDetails"
        Me.butDetails.ShowFocusRect = False
        Me.butDetails.Size = New System.Drawing.Size(75, 22)
        Me.butDetails.TabIndex = 0
        Me.butDetails.Text = "Details <<"
        Me.butDetails.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'frmError
        '
        Me.AcceptButton = Me.butContinue
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(620, 274)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtError)
        Me.Controls.Add(Me.lbl)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmError"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contoso Error"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents txtError As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents butExit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butContinue As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butDetails As Infragistics.Win.Misc.UltraButton
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdate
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
        Me.components = New System.ComponentModel.Container
        Dim SubItemColumn1 As Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn = New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("SubItemColumn 0")
        Dim SubItemColumn2 As Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn = New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("SubItemColumn 1")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.lvList = New Infragistics.Win.UltraWinListView.UltraListView
        Me.ProgressDownload = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.butUpdate = New Infragistics.Win.Misc.UltraButton
        Me.butClose = New Infragistics.Win.Misc.UltraButton
        Me.Progress = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.lnkCheck = New System.Windows.Forms.LinkLabel
        Me.lnkUncheck = New System.Windows.Forms.LinkLabel
        Me.tmrProgressUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.lvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lvList
        '
        Me.lvList.ItemSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.False
        Me.lvList.ItemSettings.SelectionType = Infragistics.Win.UltraWinListView.SelectionType.SingleAutoDeselect
        Me.lvList.Location = New System.Drawing.Point(102, 74)
        Me.lvList.MainColumn.Text = "Component"
        Me.lvList.MainColumn.Width = 150
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(366, 195)
        SubItemColumn1.Key = "SubItemColumn 0"
        SubItemColumn1.Text = "Current Version"
        SubItemColumn1.Width = 95
        SubItemColumn2.Key = "SubItemColumn 1"
        SubItemColumn2.Text = "Latest Version"
        SubItemColumn2.Width = 95
        Me.lvList.SubItemColumns.AddRange(New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn() {SubItemColumn1, SubItemColumn2})
        Me.lvList.TabIndex = 0
        Me.lvList.Text = "UltraListView1"
        Me.lvList.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvList.ViewSettingsDetails.CheckBoxStyle = Infragistics.Win.UltraWinListView.CheckBoxStyle.CheckBox
        Me.lvList.ViewSettingsDetails.FullRowSelect = True
        '
        'ProgressDownload
        '
        Appearance7.ForeColor = System.Drawing.Color.Black
        Me.ProgressDownload.FillAppearance = Appearance7
        Me.ProgressDownload.Location = New System.Drawing.Point(102, 327)
        Me.ProgressDownload.Name = "ProgressDownload"
        Me.ProgressDownload.Size = New System.Drawing.Size(366, 19)
        Me.ProgressDownload.TabIndex = 7
        Me.ProgressDownload.Text = "[Formatted]"
        Me.ProgressDownload.Value = 40
        Me.ProgressDownload.Visible = False
        '
        'butUpdate
        '
        Appearance8.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance8.BorderColor = System.Drawing.Color.DimGray
        Appearance8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Appearance8.Image = My.Resources.Resources.arrow_down
        Me.butUpdate.Appearance = Appearance8
        Me.butUpdate.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        Me.butUpdate.Location = New System.Drawing.Point(312, 275)
        Me.butUpdate.Name = "butUpdate"
        Me.butUpdate.ShowFocusRect = False
        Me.butUpdate.Size = New System.Drawing.Size(75, 20)
        Me.butUpdate.TabIndex = 6
        Me.butUpdate.Text = "Update"
        Me.butUpdate.UseOsThemes = Infragistics.Win.DefaultableBoolean.False
        '
        'butClose
        '
        Appearance1.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance1.BorderColor = System.Drawing.Color.DimGray
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Appearance1.Image = My.Resources.Resources.cross
        Me.butClose.Appearance = Appearance1
        Me.butClose.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        Appearance2.Image = My.Resources.Resources.cross
        Me.butClose.HotTrackAppearance = Appearance2
        Me.butClose.Location = New System.Drawing.Point(393, 275)
        Me.butClose.Name = "butClose"
        Appearance3.Image = My.Resources.Resources.cross
        Me.butClose.PressedAppearance = Appearance3
        Me.butClose.ShowFocusRect = False
        Me.butClose.Size = New System.Drawing.Size(75, 20)
        Me.butClose.TabIndex = 5
        Me.butClose.Text = "Close"
        Me.butClose.UseOsThemes = Infragistics.Win.DefaultableBoolean.False
        '
        'Progress
        '
        Appearance4.ForeColor = System.Drawing.Color.Black
        Me.Progress.FillAppearance = Appearance4
        Me.Progress.Location = New System.Drawing.Point(102, 302)
        Me.Progress.Name = "Progress"
        Me.Progress.Size = New System.Drawing.Size(366, 19)
        Me.Progress.TabIndex = 3
        Me.Progress.Text = "[Formatted]"
        Me.Progress.Visible = False
        '
        'lnkCheck
        '
        Me.lnkCheck.AutoSize = True
        Me.lnkCheck.BackColor = System.Drawing.Color.Transparent
        Me.lnkCheck.Location = New System.Drawing.Point(99, 58)
        Me.lnkCheck.Name = "lnkCheck"
        Me.lnkCheck.Size = New System.Drawing.Size(52, 13)
        Me.lnkCheck.TabIndex = 3
        Me.lnkCheck.TabStop = True
        Me.lnkCheck.Text = "Check All"
        '
        'lnkUncheck
        '
        Me.lnkUncheck.AutoSize = True
        Me.lnkUncheck.BackColor = System.Drawing.Color.Transparent
        Me.lnkUncheck.Location = New System.Drawing.Point(157, 58)
        Me.lnkUncheck.Name = "lnkUncheck"
        Me.lnkUncheck.Size = New System.Drawing.Size(65, 13)
        Me.lnkUncheck.TabIndex = 4
        Me.lnkUncheck.TabStop = True
        Me.lnkUncheck.Text = "Uncheck All"
        '
        'tmrProgressUpdate
        '
        Me.tmrProgressUpdate.Interval = 200
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(99, 302)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(314, 26)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Above is the list of outdated components that should be updated." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "It is strongly recommended to keep a" & _
            "ll components up to date."
        '
        'frmUpdate
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.BELRAVEL_Update2
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(495, 361)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.butUpdate)
        Me.Controls.Add(Me.ProgressDownload)
        Me.Controls.Add(Me.butClose)
        Me.Controls.Add(Me.lnkUncheck)
        Me.Controls.Add(Me.lnkCheck)
        Me.Controls.Add(Me.Progress)
        Me.Controls.Add(Me.lvList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmUpdate"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Component Update"
        CType(Me.lvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvList As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents Progress As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents butUpdate As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lnkCheck As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkUncheck As System.Windows.Forms.LinkLabel
    Friend WithEvents ProgressDownload As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents tmrProgressUpdate As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class

Partial Class frmRequest
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance("white", 88941459)
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance("yellow", 88955327)
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem13 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem14 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem15 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem16 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem17 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem18 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem19 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem20 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem21 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem22 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem23 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem24 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem25 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem26 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem27 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem28 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem29 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem30 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem31 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem32 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem33 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem34 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem35 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem36 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem37 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem38 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem39 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem40 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem41 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem42 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem43 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem44 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem45 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem46 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem47 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem48 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem49 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem50 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem51 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem52 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem53 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem54 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem55 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem56 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem57 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab10 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab11 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab12 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab13 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab14 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRequest))
        Me.UltraTabPageControl9 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.lblProduct = New System.Windows.Forms.Label
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel
        Me.chkProduct1 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkProduct2 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.cboOnline = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.chkProduct3 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraTabPageControl10 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.chkTea4 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkTea2 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.lblTea = New System.Windows.Forms.Label
        Me.chkTea1 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkTea3 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraTabPageControl11 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel
        Me.cboSKU = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.chkSellNow1 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.cboRevenue1 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cboRevenue2 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.chkSellLater4 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.lblSellNow = New Infragistics.Win.Misc.UltraLabel
        Me.chkSellNow2 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkSellLater3 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkSellNow3 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkSellNow4 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkSellLater2 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkSellLater1 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.lblSellLater = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl12 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel
        Me.cboTea = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cboBudget = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.cboPageview = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtEmail2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtPhone = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboCountry = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtEmail = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtCompany = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtFirst = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtLast = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.tabStore = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage3 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.optPurpose = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.txtDomain = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblDomain = New System.Windows.Forms.Label
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.tabCompany = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage4 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel
        Me.chkAgree = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAddress1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.cboCCName = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.lblPlan = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.txtCcNumber = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.cboCity = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.dtExpDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.txtZip = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.cboState = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox5 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraGroupBox6 = New Infragistics.Win.Misc.UltraGroupBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lblRemaining = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel
        Me.lnkSkype = New System.Windows.Forms.LinkLabel
        Me.lblWelcomeCountdown = New System.Windows.Forms.Label
        Me.UltraTabPageControl13 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox7 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraGroupBox8 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel17 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel19 = New Infragistics.Win.Misc.UltraLabel
        Me.lblUsername = New Infragistics.Win.Misc.UltraLabel
        Me.lblPassword = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel20 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel21 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl14 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox9 = New Infragistics.Win.Misc.UltraGroupBox
        Me.butRecoverNo = New Infragistics.Win.Misc.UltraButton
        Me.butRecoverYes = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel18 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel23 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.butNext = New Infragistics.Win.Misc.UltraButton
        Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.butRequest = New Infragistics.Win.Misc.UltraButton
        Me.butPrev = New Infragistics.Win.Misc.UltraButton
        Me.UltraTabPageControl8 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.butClose = New Infragistics.Win.Misc.UltraButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lnkLoad = New System.Windows.Forms.LinkLabel
        Me.lblStep1 = New System.Windows.Forms.Label
        Me.lblStep2 = New System.Windows.Forms.Label
        Me.lblStep3 = New System.Windows.Forms.Label
        Me.tab = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.lblStep4 = New System.Windows.Forms.Label
        Me.tabButtons = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.picStep4 = New System.Windows.Forms.PictureBox
        Me.picStep3 = New System.Windows.Forms.PictureBox
        Me.picStep2 = New System.Windows.Forms.PictureBox
        Me.picStep1 = New System.Windows.Forms.PictureBox
        Me.bwUpload = New System.ComponentModel.BackgroundWorker
        Me.tmrRemaining = New System.Windows.Forms.Timer(Me.components)
        Me.bwCheckQueue = New System.ComponentModel.BackgroundWorker
        Me.tmrWelcome = New System.Windows.Forms.Timer(Me.components)
        Me.UltraTabPageControl9.SuspendLayout()
        CType(Me.chkProduct1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkProduct2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboOnline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkProduct3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl10.SuspendLayout()
        CType(Me.chkTea4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTea2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTea1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTea3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl11.SuspendLayout()
        CType(Me.cboSKU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSellNow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboRevenue1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboRevenue2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSellLater4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSellNow2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSellLater3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSellNow3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSellNow4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSellLater2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSellLater1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl12.SuspendLayout()
        CType(Me.cboTea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboBudget, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPageview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.txtEmail2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCountry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFirst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.tabStore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabStore.SuspendLayout()
        CType(Me.optPurpose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDomain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.tabCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCompany.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.chkAgree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCCName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtExpDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtZip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboState, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl5.SuspendLayout()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox5.SuspendLayout()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox6.SuspendLayout()
        Me.UltraTabPageControl13.SuspendLayout()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox7.SuspendLayout()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox8.SuspendLayout()
        Me.UltraTabPageControl14.SuspendLayout()
        CType(Me.UltraGroupBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox9.SuspendLayout()
        Me.UltraTabPageControl6.SuspendLayout()
        Me.UltraTabPageControl7.SuspendLayout()
        Me.UltraTabPageControl8.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.tab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab.SuspendLayout()
        CType(Me.tabButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabButtons.SuspendLayout()
        Me.UltraTabSharedControlsPage2.SuspendLayout()
        CType(Me.picStep4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStep3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStep2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStep1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl9
        '
        Me.UltraTabPageControl9.Controls.Add(Me.lblProduct)
        Me.UltraTabPageControl9.Controls.Add(Me.UltraLabel14)
        Me.UltraTabPageControl9.Controls.Add(Me.chkProduct1)
        Me.UltraTabPageControl9.Controls.Add(Me.chkProduct2)
        Me.UltraTabPageControl9.Controls.Add(Me.cboOnline)
        Me.UltraTabPageControl9.Controls.Add(Me.chkProduct3)
        Me.UltraTabPageControl9.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabPageControl9.Name = "UltraTabPageControl9"
        Me.UltraTabPageControl9.Size = New System.Drawing.Size(444, 149)
        '
        'lblProduct
        '
        Me.lblProduct.AutoSize = True
        Me.lblProduct.BackColor = System.Drawing.Color.Transparent
        Me.lblProduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProduct.Location = New System.Drawing.Point(-3, 0)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(249, 16)
        Me.lblProduct.TabIndex = 4
        Me.lblProduct.Text = "What Kind of Products do you plan to sell"
        '
        'UltraLabel14
        '
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel14.Appearance = Appearance1
        Me.UltraLabel14.AutoSize = True
        Me.UltraLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel14.Location = New System.Drawing.Point(0, 59)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(316, 17)
        Me.UltraLabel14.TabIndex = 8
        Me.UltraLabel14.Text = "How soon you need this store online and operational"
        '
        'chkProduct1
        '
        Me.chkProduct1.BackColor = System.Drawing.Color.Transparent
        Me.chkProduct1.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkProduct1.Location = New System.Drawing.Point(30, 24)
        Me.chkProduct1.Name = "chkProduct1"
        Me.chkProduct1.Size = New System.Drawing.Size(151, 17)
        Me.chkProduct1.TabIndex = 5
        Me.chkProduct1.Text = "General Merchandise"
        '
        'chkProduct2
        '
        Me.chkProduct2.BackColor = System.Drawing.Color.Transparent
        Me.chkProduct2.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkProduct2.Location = New System.Drawing.Point(187, 23)
        Me.chkProduct2.Name = "chkProduct2"
        Me.chkProduct2.Size = New System.Drawing.Size(129, 20)
        Me.chkProduct2.TabIndex = 6
        Me.chkProduct2.Text = "Automotive Parts"
        '
        'cboOnline
        '
        Appearance2.BackColor = System.Drawing.Color.White
        Me.cboOnline.Appearance = Appearance2
        Me.cboOnline.BackColor = System.Drawing.Color.White
        Me.cboOnline.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cboOnline.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboOnline.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ValueListItem1.DataValue = "0"
        ValueListItem1.DisplayText = "Immediately"
        ValueListItem2.DataValue = "14"
        ValueListItem2.DisplayText = "1-2 Weeks"
        ValueListItem3.DataValue = "30"
        ValueListItem3.DisplayText = "2-4 weeks"
        ValueListItem4.DataValue = "60"
        ValueListItem4.DisplayText = "1-2 Months"
        ValueListItem5.DataValue = "180"
        ValueListItem5.DisplayText = "3-6 Months"
        ValueListItem6.DataValue = "365"
        ValueListItem6.DisplayText = "Over 6 Months"
        Me.cboOnline.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4, ValueListItem5, ValueListItem6})
        Me.cboOnline.Location = New System.Drawing.Point(30, 84)
        Me.cboOnline.Name = "cboOnline"
        Me.cboOnline.Size = New System.Drawing.Size(210, 24)
        Me.cboOnline.TabIndex = 9
        '
        'chkProduct3
        '
        Me.chkProduct3.BackColor = System.Drawing.Color.Transparent
        Me.chkProduct3.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkProduct3.Location = New System.Drawing.Point(322, 24)
        Me.chkProduct3.Name = "chkProduct3"
        Me.chkProduct3.Size = New System.Drawing.Size(121, 20)
        Me.chkProduct3.TabIndex = 7
        Me.chkProduct3.Text = "Wheels & Tires"
        '
        'UltraTabPageControl10
        '
        Me.UltraTabPageControl10.Controls.Add(Me.chkTea4)
        Me.UltraTabPageControl10.Controls.Add(Me.chkTea2)
        Me.UltraTabPageControl10.Controls.Add(Me.lblTea)
        Me.UltraTabPageControl10.Controls.Add(Me.chkTea1)
        Me.UltraTabPageControl10.Controls.Add(Me.chkTea3)
        Me.UltraTabPageControl10.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl10.Name = "UltraTabPageControl10"
        Me.UltraTabPageControl10.Size = New System.Drawing.Size(444, 149)
        '
        'chkTea4
        '
        Me.chkTea4.BackColor = System.Drawing.Color.Transparent
        Me.chkTea4.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkTea4.Location = New System.Drawing.Point(30, 95)
        Me.chkTea4.Name = "chkTea4"
        Me.chkTea4.Size = New System.Drawing.Size(239, 20)
        Me.chkTea4.TabIndex = 11
        Me.chkTea4.Text = "Phone Call Conversion Tracking"
        '
        'chkTea2
        '
        Me.chkTea2.BackColor = System.Drawing.Color.Transparent
        Me.chkTea2.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkTea2.Location = New System.Drawing.Point(30, 47)
        Me.chkTea2.Name = "chkTea2"
        Me.chkTea2.Size = New System.Drawing.Size(225, 17)
        Me.chkTea2.TabIndex = 10
        Me.chkTea2.Text = "Improve Website Conversions"
        '
        'lblTea
        '
        Me.lblTea.AutoSize = True
        Me.lblTea.BackColor = System.Drawing.Color.Transparent
        Me.lblTea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTea.Location = New System.Drawing.Point(-3, 0)
        Me.lblTea.Name = "lblTea"
        Me.lblTea.Size = New System.Drawing.Size(288, 16)
        Me.lblTea.TabIndex = 7
        Me.lblTea.Text = "What is the main reason for using TEA Software"
        '
        'chkTea1
        '
        Me.chkTea1.BackColor = System.Drawing.Color.Transparent
        Me.chkTea1.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkTea1.Location = New System.Drawing.Point(30, 24)
        Me.chkTea1.Name = "chkTea1"
        Me.chkTea1.Size = New System.Drawing.Size(151, 17)
        Me.chkTea1.TabIndex = 8
        Me.chkTea1.Text = "Clickfraud Prevention"
        '
        'chkTea3
        '
        Me.chkTea3.BackColor = System.Drawing.Color.Transparent
        Me.chkTea3.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkTea3.Location = New System.Drawing.Point(30, 69)
        Me.chkTea3.Name = "chkTea3"
        Me.chkTea3.Size = New System.Drawing.Size(239, 20)
        Me.chkTea3.TabIndex = 9
        Me.chkTea3.Text = "Competitor Attacking via Clickfraud"
        '
        'UltraTabPageControl11
        '
        Me.UltraTabPageControl11.Controls.Add(Me.UltraLabel13)
        Me.UltraTabPageControl11.Controls.Add(Me.cboSKU)
        Me.UltraTabPageControl11.Controls.Add(Me.chkSellNow1)
        Me.UltraTabPageControl11.Controls.Add(Me.UltraLabel9)
        Me.UltraTabPageControl11.Controls.Add(Me.cboRevenue1)
        Me.UltraTabPageControl11.Controls.Add(Me.cboRevenue2)
        Me.UltraTabPageControl11.Controls.Add(Me.chkSellLater4)
        Me.UltraTabPageControl11.Controls.Add(Me.lblSellNow)
        Me.UltraTabPageControl11.Controls.Add(Me.chkSellNow2)
        Me.UltraTabPageControl11.Controls.Add(Me.chkSellLater3)
        Me.UltraTabPageControl11.Controls.Add(Me.chkSellNow3)
        Me.UltraTabPageControl11.Controls.Add(Me.chkSellNow4)
        Me.UltraTabPageControl11.Controls.Add(Me.chkSellLater2)
        Me.UltraTabPageControl11.Controls.Add(Me.chkSellLater1)
        Me.UltraTabPageControl11.Controls.Add(Me.lblSellLater)
        Me.UltraTabPageControl11.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabPageControl11.Name = "UltraTabPageControl11"
        Me.UltraTabPageControl11.Size = New System.Drawing.Size(458, 311)
        '
        'UltraLabel13
        '
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel13.Appearance = Appearance3
        Me.UltraLabel13.AutoSize = True
        Me.UltraLabel13.Location = New System.Drawing.Point(11, 12)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(265, 17)
        Me.UltraLabel13.TabIndex = 15
        Me.UltraLabel13.Text = "What are your total company revenue levels "
        '
        'cboSKU
        '
        Appearance4.BackColor = System.Drawing.Color.White
        Me.cboSKU.Appearance = Appearance4
        Me.cboSKU.BackColor = System.Drawing.Color.White
        Me.cboSKU.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cboSKU.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem7.DataValue = "250"
        ValueListItem7.DisplayText = "250 or less"
        ValueListItem8.DataValue = "500"
        ValueListItem8.DisplayText = "251 - 500"
        ValueListItem9.DataValue = "1000"
        ValueListItem9.DisplayText = "501 - 1,000"
        ValueListItem10.DataValue = "10000"
        ValueListItem10.DisplayText = "1,001 - 10,000"
        ValueListItem11.DataValue = "50000"
        ValueListItem11.DisplayText = "10,001 - 50,000"
        ValueListItem12.DataValue = "100000"
        ValueListItem12.DisplayText = "Over 50,000"
        Me.cboSKU.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem7, ValueListItem8, ValueListItem9, ValueListItem10, ValueListItem11, ValueListItem12})
        Me.cboSKU.Location = New System.Drawing.Point(41, 226)
        Me.cboSKU.Name = "cboSKU"
        Me.cboSKU.NullText = "< Select One >"
        Appearance5.ForeColor = System.Drawing.Color.Gray
        Me.cboSKU.NullTextAppearance = Appearance5
        Me.cboSKU.Size = New System.Drawing.Size(150, 24)
        Me.cboSKU.TabIndex = 14
        '
        'chkSellNow1
        '
        Me.chkSellNow1.BackColor = System.Drawing.Color.Transparent
        Me.chkSellNow1.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkSellNow1.Location = New System.Drawing.Point(41, 106)
        Me.chkSellNow1.Name = "chkSellNow1"
        Me.chkSellNow1.Size = New System.Drawing.Size(70, 20)
        Me.chkSellNow1.TabIndex = 4
        Me.chkSellNow1.Text = "Website"
        '
        'UltraLabel9
        '
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel9.Appearance = Appearance6
        Me.UltraLabel9.AutoSize = True
        Me.UltraLabel9.Location = New System.Drawing.Point(11, 203)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(324, 17)
        Me.UltraLabel9.TabIndex = 13
        Me.UltraLabel9.Text = "How many SKUs do you plan to maintain in your store"
        '
        'cboRevenue1
        '
        Appearance7.BackColor = System.Drawing.Color.White
        Me.cboRevenue1.Appearance = Appearance7
        Me.cboRevenue1.BackColor = System.Drawing.Color.White
        Me.cboRevenue1.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cboRevenue1.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem13.DataValue = "0"
        ValueListItem13.DisplayText = "None"
        ValueListItem14.DataValue = "100"
        ValueListItem14.DisplayText = "$0 - $100k"
        ValueListItem15.DataValue = "300"
        ValueListItem15.DisplayText = "$100k - $300k"
        ValueListItem16.DataValue = "500"
        ValueListItem16.DisplayText = "$300k - $500k"
        ValueListItem17.DataValue = "1000"
        ValueListItem17.DisplayText = "$500 - $1mil"
        ValueListItem18.DataValue = "3000"
        ValueListItem18.DisplayText = "$1mil - $3mil"
        ValueListItem19.DataValue = "10000"
        ValueListItem19.DisplayText = "$3mil - $10mil"
        ValueListItem20.DataValue = "20000"
        ValueListItem20.DisplayText = "$10mil - $20mil"
        ValueListItem21.DataValue = "100000"
        ValueListItem21.DisplayText = "$20mil - $100mil"
        ValueListItem22.DataValue = "500000"
        ValueListItem22.DisplayText = "$100mil - $500mil"
        ValueListItem23.DataValue = "1000000"
        ValueListItem23.DisplayText = "$500mil - $1bil"
        Me.cboRevenue1.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem13, ValueListItem14, ValueListItem15, ValueListItem16, ValueListItem17, ValueListItem18, ValueListItem19, ValueListItem20, ValueListItem21, ValueListItem22, ValueListItem23})
        Me.cboRevenue1.Location = New System.Drawing.Point(41, 41)
        Me.cboRevenue1.Name = "cboRevenue1"
        Me.cboRevenue1.NullText = "< Last Year >"
        Appearance8.ForeColor = System.Drawing.Color.Gray
        Me.cboRevenue1.NullTextAppearance = Appearance8
        Me.cboRevenue1.Size = New System.Drawing.Size(170, 24)
        Me.cboRevenue1.TabIndex = 1
        '
        'cboRevenue2
        '
        Appearance9.BackColor = System.Drawing.Color.White
        Me.cboRevenue2.Appearance = Appearance9
        Me.cboRevenue2.BackColor = System.Drawing.Color.White
        Me.cboRevenue2.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cboRevenue2.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem24.DataValue = "0"
        ValueListItem24.DisplayText = "Just Starting"
        ValueListItem25.DataValue = "100"
        ValueListItem25.DisplayText = "$0 - $100k"
        ValueListItem26.DataValue = "300"
        ValueListItem26.DisplayText = "$100k - $300k"
        ValueListItem27.DataValue = "500"
        ValueListItem27.DisplayText = "$300k - $500k"
        ValueListItem28.DataValue = "1000"
        ValueListItem28.DisplayText = "$500 - $1mil"
        ValueListItem29.DataValue = "3000"
        ValueListItem29.DisplayText = "$1mil - $3mil"
        ValueListItem30.DataValue = "10000"
        ValueListItem30.DisplayText = "$3mil - $10mil"
        ValueListItem31.DataValue = "20000"
        ValueListItem31.DisplayText = "$10mil - $20mil"
        ValueListItem32.DataValue = "100000"
        ValueListItem32.DisplayText = "$20mil - $100mil"
        ValueListItem33.DataValue = "500000"
        ValueListItem33.DisplayText = "$100mil - $500mil"
        ValueListItem34.DataValue = "1000000"
        ValueListItem34.DisplayText = "$500mil - $1bil"
        Me.cboRevenue2.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem24, ValueListItem25, ValueListItem26, ValueListItem27, ValueListItem28, ValueListItem29, ValueListItem30, ValueListItem31, ValueListItem32, ValueListItem33, ValueListItem34})
        Me.cboRevenue2.Location = New System.Drawing.Point(217, 41)
        Me.cboRevenue2.Name = "cboRevenue2"
        Me.cboRevenue2.NullText = "< This Year Projection >"
        Appearance10.ForeColor = System.Drawing.Color.Gray
        Me.cboRevenue2.NullTextAppearance = Appearance10
        Me.cboRevenue2.Size = New System.Drawing.Size(170, 24)
        Me.cboRevenue2.TabIndex = 2
        '
        'chkSellLater4
        '
        Me.chkSellLater4.BackColor = System.Drawing.Color.Transparent
        Me.chkSellLater4.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkSellLater4.Location = New System.Drawing.Point(260, 168)
        Me.chkSellLater4.Name = "chkSellLater4"
        Me.chkSellLater4.Size = New System.Drawing.Size(152, 20)
        Me.chkSellLater4.TabIndex = 12
        Me.chkSellLater4.Text = "Other Marketplaces"
        '
        'lblSellNow
        '
        Appearance11.BackColor = System.Drawing.Color.Transparent
        Me.lblSellNow.Appearance = Appearance11
        Me.lblSellNow.AutoSize = True
        Me.lblSellNow.Location = New System.Drawing.Point(11, 80)
        Me.lblSellNow.Name = "lblSellNow"
        Me.lblSellNow.Size = New System.Drawing.Size(167, 17)
        Me.lblSellNow.TabIndex = 3
        Me.lblSellNow.Text = "Where do you currently sell"
        '
        'chkSellNow2
        '
        Me.chkSellNow2.BackColor = System.Drawing.Color.Transparent
        Me.chkSellNow2.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkSellNow2.Location = New System.Drawing.Point(117, 106)
        Me.chkSellNow2.Name = "chkSellNow2"
        Me.chkSellNow2.Size = New System.Drawing.Size(56, 20)
        Me.chkSellNow2.TabIndex = 5
        Me.chkSellNow2.Text = "eBay"
        '
        'chkSellLater3
        '
        Me.chkSellLater3.BackColor = System.Drawing.Color.Transparent
        Me.chkSellLater3.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkSellLater3.Location = New System.Drawing.Point(179, 167)
        Me.chkSellLater3.Name = "chkSellLater3"
        Me.chkSellLater3.Size = New System.Drawing.Size(75, 20)
        Me.chkSellLater3.TabIndex = 11
        Me.chkSellLater3.Text = "Amazon"
        '
        'chkSellNow3
        '
        Me.chkSellNow3.BackColor = System.Drawing.Color.Transparent
        Me.chkSellNow3.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkSellNow3.Location = New System.Drawing.Point(179, 106)
        Me.chkSellNow3.Name = "chkSellNow3"
        Me.chkSellNow3.Size = New System.Drawing.Size(75, 20)
        Me.chkSellNow3.TabIndex = 6
        Me.chkSellNow3.Text = "Amazon"
        '
        'chkSellNow4
        '
        Me.chkSellNow4.BackColor = System.Drawing.Color.Transparent
        Me.chkSellNow4.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkSellNow4.Location = New System.Drawing.Point(260, 107)
        Me.chkSellNow4.Name = "chkSellNow4"
        Me.chkSellNow4.Size = New System.Drawing.Size(152, 20)
        Me.chkSellNow4.TabIndex = 7
        Me.chkSellNow4.Text = "Other Marketplaces"
        '
        'chkSellLater2
        '
        Me.chkSellLater2.BackColor = System.Drawing.Color.Transparent
        Me.chkSellLater2.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkSellLater2.Location = New System.Drawing.Point(117, 167)
        Me.chkSellLater2.Name = "chkSellLater2"
        Me.chkSellLater2.Size = New System.Drawing.Size(56, 20)
        Me.chkSellLater2.TabIndex = 10
        Me.chkSellLater2.Text = "eBay"
        '
        'chkSellLater1
        '
        Me.chkSellLater1.BackColor = System.Drawing.Color.Transparent
        Me.chkSellLater1.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkSellLater1.Location = New System.Drawing.Point(41, 167)
        Me.chkSellLater1.Name = "chkSellLater1"
        Me.chkSellLater1.Size = New System.Drawing.Size(70, 20)
        Me.chkSellLater1.TabIndex = 9
        Me.chkSellLater1.Text = "Website"
        '
        'lblSellLater
        '
        Appearance12.BackColor = System.Drawing.Color.Transparent
        Me.lblSellLater.Appearance = Appearance12
        Me.lblSellLater.AutoSize = True
        Me.lblSellLater.Location = New System.Drawing.Point(11, 141)
        Me.lblSellLater.Name = "lblSellLater"
        Me.lblSellLater.Size = New System.Drawing.Size(158, 17)
        Me.lblSellLater.TabIndex = 8
        Me.lblSellLater.Text = "Where do you want to sell"
        '
        'UltraTabPageControl12
        '
        Me.UltraTabPageControl12.Controls.Add(Me.UltraLabel12)
        Me.UltraTabPageControl12.Controls.Add(Me.cboTea)
        Me.UltraTabPageControl12.Controls.Add(Me.cboBudget)
        Me.UltraTabPageControl12.Controls.Add(Me.UltraLabel6)
        Me.UltraTabPageControl12.Controls.Add(Me.cboPageview)
        Me.UltraTabPageControl12.Controls.Add(Me.UltraLabel16)
        Me.UltraTabPageControl12.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl12.Name = "UltraTabPageControl12"
        Me.UltraTabPageControl12.Size = New System.Drawing.Size(458, 311)
        '
        'UltraLabel12
        '
        Appearance13.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel12.Appearance = Appearance13
        Me.UltraLabel12.AutoSize = True
        Me.UltraLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel12.Location = New System.Drawing.Point(11, 125)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(311, 17)
        Me.UltraLabel12.TabIndex = 12
        Me.UltraLabel12.Text = "Do you need monthly consulting to analyze the data"
        '
        'cboTea
        '
        Appearance14.BackColor = System.Drawing.Color.White
        Me.cboTea.Appearance = Appearance14
        Me.cboTea.BackColor = System.Drawing.Color.White
        Me.cboTea.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cboTea.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboTea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ValueListItem35.DataValue = "yes"
        ValueListItem35.DisplayText = "Yes"
        ValueListItem36.DataValue = "no"
        ValueListItem36.DisplayText = "No"
        Me.cboTea.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem35, ValueListItem36})
        Me.cboTea.Location = New System.Drawing.Point(36, 150)
        Me.cboTea.Name = "cboTea"
        Me.cboTea.NullText = "< Select One >"
        Appearance15.ForeColor = System.Drawing.Color.Gray
        Me.cboTea.NullTextAppearance = Appearance15
        Me.cboTea.Size = New System.Drawing.Size(153, 24)
        Me.cboTea.TabIndex = 13
        '
        'cboBudget
        '
        Appearance16.BackColor = System.Drawing.Color.White
        Me.cboBudget.Appearance = Appearance16
        Me.cboBudget.BackColor = System.Drawing.Color.White
        Me.cboBudget.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cboBudget.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem37.DataValue = "1000"
        ValueListItem37.DisplayText = "1000 or less"
        ValueListItem38.DataValue = "5000"
        ValueListItem38.DisplayText = "$1,000-$5,000"
        ValueListItem39.DataValue = "10000"
        ValueListItem39.DisplayText = "$5,000-$10,000"
        ValueListItem40.DataValue = "20000"
        ValueListItem40.DisplayText = "$10,000-$20,000"
        ValueListItem41.DataValue = "50000"
        ValueListItem41.DisplayText = "$20,000-$50,000"
        ValueListItem42.DataValue = "100000"
        ValueListItem42.DisplayText = "$50,000-$100,000"
        ValueListItem43.DataValue = "250000"
        ValueListItem43.DisplayText = "$100,000-$250,000"
        ValueListItem44.DataValue = "1000000"
        ValueListItem44.DisplayText = "$250,000-$1,000,000"
        ValueListItem45.DataValue = "2000000"
        ValueListItem45.DisplayText = "$1,000,000 +"
        Me.cboBudget.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem37, ValueListItem38, ValueListItem39, ValueListItem40, ValueListItem41, ValueListItem42, ValueListItem43, ValueListItem44, ValueListItem45})
        Me.cboBudget.Location = New System.Drawing.Point(41, 92)
        Me.cboBudget.Name = "cboBudget"
        Me.cboBudget.NullText = "< Select One >"
        Appearance17.ForeColor = System.Drawing.Color.Gray
        Me.cboBudget.NullTextAppearance = Appearance17
        Me.cboBudget.Size = New System.Drawing.Size(150, 24)
        Me.cboBudget.TabIndex = 18
        '
        'UltraLabel6
        '
        Appearance18.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Appearance = Appearance18
        Me.UltraLabel6.AutoSize = True
        Me.UltraLabel6.Location = New System.Drawing.Point(11, 69)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(245, 17)
        Me.UltraLabel6.TabIndex = 17
        Me.UltraLabel6.Text = "What is your Monthly Advertising Budget"
        '
        'cboPageview
        '
        Appearance19.BackColor = System.Drawing.Color.White
        Me.cboPageview.Appearance = Appearance19
        Me.cboPageview.BackColor = System.Drawing.Color.White
        Me.cboPageview.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cboPageview.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        ValueListItem46.DataValue = "10000"
        ValueListItem46.DisplayText = "10,000 or less"
        ValueListItem47.DataValue = "40000"
        ValueListItem47.DisplayText = "10,001 - 40,000"
        ValueListItem48.DataValue = "150000"
        ValueListItem48.DisplayText = "40,001 - 150,000"
        ValueListItem49.DataValue = "300000"
        ValueListItem49.DisplayText = "150,000 - 300,000"
        ValueListItem50.DataValue = "500000"
        ValueListItem50.DisplayText = "300,000 - 500,000"
        ValueListItem51.DataValue = "1000000"
        ValueListItem51.DisplayText = "500,000 - 1,000,000"
        ValueListItem52.DataValue = "2000000"
        ValueListItem52.DisplayText = "Over 1 million"
        Me.cboPageview.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem46, ValueListItem47, ValueListItem48, ValueListItem49, ValueListItem50, ValueListItem51, ValueListItem52})
        Me.cboPageview.Location = New System.Drawing.Point(41, 36)
        Me.cboPageview.Name = "cboPageview"
        Me.cboPageview.NullText = "< Select One >"
        Appearance20.ForeColor = System.Drawing.Color.Gray
        Me.cboPageview.NullTextAppearance = Appearance20
        Me.cboPageview.Size = New System.Drawing.Size(150, 24)
        Me.cboPageview.TabIndex = 16
        '
        'UltraLabel16
        '
        Appearance21.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel16.Appearance = Appearance21
        Me.UltraLabel16.AutoSize = True
        Me.UltraLabel16.Location = New System.Drawing.Point(11, 13)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(333, 17)
        Me.UltraLabel16.TabIndex = 15
        Me.UltraLabel16.Text = "How many pageviews per month would you like to track"
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox1)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(464, 333)
        '
        'UltraGroupBox1
        '
        Appearance22.BorderColor = System.Drawing.Color.DimGray
        Appearance22.BorderColor2 = System.Drawing.Color.DimGray
        Me.UltraGroupBox1.Appearance = Appearance22
        Appearance23.BackColor = System.Drawing.Color.White
        Appearance23.BackColor2 = System.Drawing.Color.White
        Appearance23.BorderColor = System.Drawing.Color.Silver
        Appearance23.BorderColor2 = System.Drawing.Color.Silver
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance23
        Me.UltraGroupBox1.Controls.Add(Me.Label12)
        Me.UltraGroupBox1.Controls.Add(Me.Label8)
        Me.UltraGroupBox1.Controls.Add(Me.txtEmail2)
        Me.UltraGroupBox1.Controls.Add(Me.txtPhone)
        Me.UltraGroupBox1.Controls.Add(Me.Label4)
        Me.UltraGroupBox1.Controls.Add(Me.cboCountry)
        Me.UltraGroupBox1.Controls.Add(Me.Label5)
        Me.UltraGroupBox1.Controls.Add(Me.txtEmail)
        Me.UltraGroupBox1.Controls.Add(Me.txtCompany)
        Me.UltraGroupBox1.Controls.Add(Me.Label2)
        Me.UltraGroupBox1.Controls.Add(Me.Label3)
        Me.UltraGroupBox1.Controls.Add(Me.Label10)
        Me.UltraGroupBox1.Controls.Add(Me.txtFirst)
        Me.UltraGroupBox1.Controls.Add(Me.txtLast)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance24.BackColor = System.Drawing.Color.DimGray
        Appearance24.BackColor2 = System.Drawing.Color.DimGray
        Appearance24.BorderColor = System.Drawing.Color.DimGray
        Appearance24.BorderColor2 = System.Drawing.Color.DimGray
        Appearance24.BorderColor3DBase = System.Drawing.Color.DimGray
        Appearance24.FontData.BoldAsString = "True"
        Appearance24.FontData.SizeInPoints = 10.0!
        Appearance24.ForeColor = System.Drawing.Color.White
        Me.UltraGroupBox1.HeaderAppearance = Appearance24
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(464, 333)
        Me.UltraGroupBox1.TabIndex = 0
        Me.UltraGroupBox1.Text = "Your Contact Information"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(20, 221)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 16)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Country"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(20, 161)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 16)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Confirm Email Address"
        '
        'txtEmail2
        '
        Appearance25.BackColor = System.Drawing.Color.White
        Me.txtEmail2.Appearance = Appearance25
        Me.txtEmail2.BackColor = System.Drawing.Color.White
        Me.txtEmail2.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtEmail2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail2.Location = New System.Drawing.Point(170, 157)
        Me.txtEmail2.Name = "txtEmail2"
        Me.txtEmail2.Size = New System.Drawing.Size(231, 24)
        Me.txtEmail2.TabIndex = 9
        '
        'txtPhone
        '
        Appearance26.BackColor = System.Drawing.Color.White
        Me.txtPhone.Appearance = Appearance26
        Me.txtPhone.BackColor = System.Drawing.Color.White
        Me.txtPhone.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.Location = New System.Drawing.Point(170, 187)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.NullText = "###-###-####"
        Appearance27.ForeColor = System.Drawing.Color.Gray
        Me.txtPhone.NullTextAppearance = Appearance27
        Me.txtPhone.Size = New System.Drawing.Size(120, 24)
        Me.txtPhone.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Email Address"
        '
        'cboCountry
        '
        Appearance28.BackColor = System.Drawing.Color.White
        Me.cboCountry.Appearance = Appearance28
        Me.cboCountry.BackColor = System.Drawing.Color.White
        Me.cboCountry.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cboCountry.DropDownListWidth = 160
        Me.cboCountry.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ValueListItem53.DataValue = "0"
        ValueListItem53.DisplayText = "United States"
        Me.cboCountry.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem53})
        Me.cboCountry.Location = New System.Drawing.Point(170, 217)
        Me.cboCountry.Name = "cboCountry"
        Me.cboCountry.NullText = "< Select One >"
        Appearance29.ForeColor = System.Drawing.Color.Gray
        Me.cboCountry.NullTextAppearance = Appearance29
        Me.cboCountry.Size = New System.Drawing.Size(120, 24)
        Me.cboCountry.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 191)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Phone Number"
        '
        'txtEmail
        '
        Appearance30.BackColor = System.Drawing.Color.White
        Me.txtEmail.Appearance = Appearance30
        Me.txtEmail.BackColor = System.Drawing.Color.White
        Me.txtEmail.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(170, 127)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(231, 24)
        Me.txtEmail.TabIndex = 7
        '
        'txtCompany
        '
        Appearance31.BackColor = System.Drawing.Color.White
        Me.txtCompany.Appearance = Appearance31
        Appearance32.BackColor = System.Drawing.Color.White
        Appearance33.BackColor = System.Drawing.Color.LemonChiffon
        Appearance33.BorderColor = System.Drawing.Color.Maroon
        Me.txtCompany.Appearances.Add(Appearance32)
        Me.txtCompany.Appearances.Add(Appearance33)
        Me.txtCompany.BackColor = System.Drawing.Color.White
        Me.txtCompany.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompany.Location = New System.Drawing.Point(170, 37)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(231, 24)
        Me.txtCompany.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "First Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Last Name"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(20, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(106, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Company Name"
        '
        'txtFirst
        '
        Appearance34.BackColor = System.Drawing.Color.White
        Me.txtFirst.Appearance = Appearance34
        Me.txtFirst.BackColor = System.Drawing.Color.White
        Me.txtFirst.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirst.Location = New System.Drawing.Point(170, 67)
        Me.txtFirst.Name = "txtFirst"
        Me.txtFirst.Size = New System.Drawing.Size(120, 24)
        Me.txtFirst.TabIndex = 3
        '
        'txtLast
        '
        Appearance35.BackColor = System.Drawing.Color.White
        Me.txtLast.Appearance = Appearance35
        Me.txtLast.BackColor = System.Drawing.Color.White
        Me.txtLast.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLast.Location = New System.Drawing.Point(170, 97)
        Me.txtLast.Name = "txtLast"
        Me.txtLast.Size = New System.Drawing.Size(120, 24)
        Me.txtLast.TabIndex = 5
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.UltraGroupBox2)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(464, 333)
        '
        'UltraGroupBox2
        '
        Appearance36.BorderColor = System.Drawing.Color.DimGray
        Appearance36.BorderColor2 = System.Drawing.Color.DimGray
        Me.UltraGroupBox2.Appearance = Appearance36
        Appearance37.BackColor = System.Drawing.Color.White
        Appearance37.BackColor2 = System.Drawing.Color.White
        Appearance37.BorderColor = System.Drawing.Color.Silver
        Appearance37.BorderColor2 = System.Drawing.Color.Silver
        Me.UltraGroupBox2.ContentAreaAppearance = Appearance37
        Me.UltraGroupBox2.Controls.Add(Me.tabStore)
        Me.UltraGroupBox2.Controls.Add(Me.optPurpose)
        Me.UltraGroupBox2.Controls.Add(Me.UltraLabel4)
        Me.UltraGroupBox2.Controls.Add(Me.txtDomain)
        Me.UltraGroupBox2.Controls.Add(Me.lblDomain)
        Me.UltraGroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance38.BackColor = System.Drawing.Color.DimGray
        Appearance38.BackColor2 = System.Drawing.Color.DimGray
        Appearance38.BorderColor = System.Drawing.Color.DimGray
        Appearance38.BorderColor2 = System.Drawing.Color.DimGray
        Appearance38.BorderColor3DBase = System.Drawing.Color.DimGray
        Appearance38.FontData.BoldAsString = "True"
        Appearance38.FontData.SizeInPoints = 10.0!
        Appearance38.ForeColor = System.Drawing.Color.White
        Me.UltraGroupBox2.HeaderAppearance = Appearance38
        Me.UltraGroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(464, 333)
        Me.UltraGroupBox2.TabIndex = 0
        Me.UltraGroupBox2.Text = "New Store will be used for"
        Me.UltraGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'tabStore
        '
        Appearance39.BackColor = System.Drawing.Color.White
        Me.tabStore.Appearance = Appearance39
        Me.tabStore.Controls.Add(Me.UltraTabSharedControlsPage3)
        Me.tabStore.Controls.Add(Me.UltraTabPageControl9)
        Me.tabStore.Controls.Add(Me.UltraTabPageControl10)
        Me.tabStore.Location = New System.Drawing.Point(14, 159)
        Me.tabStore.Name = "tabStore"
        Me.tabStore.SharedControlsPage = Me.UltraTabSharedControlsPage3
        Me.tabStore.Size = New System.Drawing.Size(444, 149)
        Me.tabStore.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Office2007Ribbon
        Me.tabStore.TabIndex = 4
        UltraTab1.Key = "store"
        UltraTab1.TabPage = Me.UltraTabPageControl9
        UltraTab1.Text = "tab1"
        UltraTab2.Key = "tea"
        UltraTab2.TabPage = Me.UltraTabPageControl10
        UltraTab2.Text = "tab2"
        Me.tabStore.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        '
        'UltraTabSharedControlsPage3
        '
        Me.UltraTabSharedControlsPage3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage3.Name = "UltraTabSharedControlsPage3"
        Me.UltraTabSharedControlsPage3.Size = New System.Drawing.Size(444, 149)
        '
        'optPurpose
        '
        Me.optPurpose.BackColor = System.Drawing.Color.Transparent
        Me.optPurpose.BackColorInternal = System.Drawing.Color.Transparent
        Me.optPurpose.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        ValueListItem54.DataValue = "1"
        ValueListItem54.DisplayText = "Website"
        ValueListItem55.DataValue = "2"
        ValueListItem55.DisplayText = "Marketplace"
        ValueListItem56.DataValue = "3"
        ValueListItem56.DisplayText = "Website & Marketplace"
        ValueListItem57.DataValue = "4"
        ValueListItem57.DisplayText = "Predictive Analytics & Fraud Protection (TEA)"
        Me.optPurpose.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem54, ValueListItem55, ValueListItem56, ValueListItem57})
        Me.optPurpose.ItemSpacingHorizontal = 5
        Me.optPurpose.ItemSpacingVertical = 5
        Me.optPurpose.Location = New System.Drawing.Point(44, 54)
        Me.optPurpose.Name = "optPurpose"
        Me.optPurpose.Size = New System.Drawing.Size(396, 41)
        Me.optPurpose.TabIndex = 1
        '
        'UltraLabel4
        '
        Appearance40.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Appearance = Appearance40
        Me.UltraLabel4.AutoSize = True
        Me.UltraLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(14, 31)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(201, 17)
        Me.UltraLabel4.TabIndex = 0
        Me.UltraLabel4.Text = "What is the purpose of your store"
        '
        'txtDomain
        '
        Appearance41.BackColor = System.Drawing.Color.White
        Me.txtDomain.Appearance = Appearance41
        Me.txtDomain.BackColor = System.Drawing.Color.White
        Me.txtDomain.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtDomain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDomain.Location = New System.Drawing.Point(44, 124)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.NullText = "Ex: http://www.mystore.com"
        Appearance42.ForeColor = System.Drawing.Color.Gray
        Me.txtDomain.NullTextAppearance = Appearance42
        Me.txtDomain.Size = New System.Drawing.Size(210, 24)
        Me.txtDomain.TabIndex = 3
        '
        'lblDomain
        '
        Me.lblDomain.AutoSize = True
        Me.lblDomain.BackColor = System.Drawing.Color.Transparent
        Me.lblDomain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDomain.Location = New System.Drawing.Point(11, 103)
        Me.lblDomain.Name = "lblDomain"
        Me.lblDomain.Size = New System.Drawing.Size(95, 16)
        Me.lblDomain.TabIndex = 2
        Me.lblDomain.Text = "Domain Name"
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.UltraGroupBox3)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(464, 333)
        '
        'UltraGroupBox3
        '
        Appearance43.BorderColor = System.Drawing.Color.DimGray
        Appearance43.BorderColor2 = System.Drawing.Color.DimGray
        Me.UltraGroupBox3.Appearance = Appearance43
        Appearance44.BackColor = System.Drawing.Color.White
        Appearance44.BackColor2 = System.Drawing.Color.White
        Appearance44.BorderColor = System.Drawing.Color.Silver
        Appearance44.BorderColor2 = System.Drawing.Color.Silver
        Me.UltraGroupBox3.ContentAreaAppearance = Appearance44
        Me.UltraGroupBox3.Controls.Add(Me.tabCompany)
        Me.UltraGroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance45.BackColor = System.Drawing.Color.DimGray
        Appearance45.BackColor2 = System.Drawing.Color.DimGray
        Appearance45.BorderColor = System.Drawing.Color.DimGray
        Appearance45.BorderColor2 = System.Drawing.Color.DimGray
        Appearance45.BorderColor3DBase = System.Drawing.Color.DimGray
        Appearance45.FontData.BoldAsString = "True"
        Appearance45.FontData.SizeInPoints = 10.0!
        Appearance45.ForeColor = System.Drawing.Color.White
        Me.UltraGroupBox3.HeaderAppearance = Appearance45
        Me.UltraGroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(464, 333)
        Me.UltraGroupBox3.TabIndex = 0
        Me.UltraGroupBox3.Text = "Business Information"
        Me.UltraGroupBox3.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'tabCompany
        '
        Appearance46.BackColor = System.Drawing.Color.White
        Me.tabCompany.Appearance = Appearance46
        Me.tabCompany.Controls.Add(Me.UltraTabSharedControlsPage4)
        Me.tabCompany.Controls.Add(Me.UltraTabPageControl11)
        Me.tabCompany.Controls.Add(Me.UltraTabPageControl12)
        Me.tabCompany.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCompany.Location = New System.Drawing.Point(3, 19)
        Me.tabCompany.Name = "tabCompany"
        Me.tabCompany.SharedControlsPage = Me.UltraTabSharedControlsPage4
        Me.tabCompany.Size = New System.Drawing.Size(458, 311)
        Me.tabCompany.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Office2007Ribbon
        Me.tabCompany.TabIndex = 0
        UltraTab3.Key = "store"
        UltraTab3.TabPage = Me.UltraTabPageControl11
        UltraTab3.Text = "tab1"
        UltraTab4.Key = "tea"
        UltraTab4.TabPage = Me.UltraTabPageControl12
        UltraTab4.Text = "tab2"
        Me.tabCompany.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab3, UltraTab4})
        '
        'UltraTabSharedControlsPage4
        '
        Me.UltraTabSharedControlsPage4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage4.Name = "UltraTabSharedControlsPage4"
        Me.UltraTabSharedControlsPage4.Size = New System.Drawing.Size(458, 311)
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.UltraGroupBox4)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(464, 333)
        '
        'UltraGroupBox4
        '
        Appearance47.BorderColor = System.Drawing.Color.DimGray
        Appearance47.BorderColor2 = System.Drawing.Color.DimGray
        Me.UltraGroupBox4.Appearance = Appearance47
        Appearance48.BackColor = System.Drawing.Color.White
        Appearance48.BackColor2 = System.Drawing.Color.White
        Appearance48.BorderColor = System.Drawing.Color.Silver
        Appearance48.BorderColor2 = System.Drawing.Color.Silver
        Me.UltraGroupBox4.ContentAreaAppearance = Appearance48
        Me.UltraGroupBox4.Controls.Add(Me.UltraLabel11)
        Me.UltraGroupBox4.Controls.Add(Me.chkAgree)
        Me.UltraGroupBox4.Controls.Add(Me.Label1)
        Me.UltraGroupBox4.Controls.Add(Me.txtAddress1)
        Me.UltraGroupBox4.Controls.Add(Me.UltraLabel10)
        Me.UltraGroupBox4.Controls.Add(Me.cboCCName)
        Me.UltraGroupBox4.Controls.Add(Me.UltraLabel3)
        Me.UltraGroupBox4.Controls.Add(Me.lblPlan)
        Me.UltraGroupBox4.Controls.Add(Me.UltraLabel8)
        Me.UltraGroupBox4.Controls.Add(Me.txtCcNumber)
        Me.UltraGroupBox4.Controls.Add(Me.UltraLabel2)
        Me.UltraGroupBox4.Controls.Add(Me.cboCity)
        Me.UltraGroupBox4.Controls.Add(Me.UltraLabel7)
        Me.UltraGroupBox4.Controls.Add(Me.dtExpDate)
        Me.UltraGroupBox4.Controls.Add(Me.txtZip)
        Me.UltraGroupBox4.Controls.Add(Me.cboState)
        Me.UltraGroupBox4.Controls.Add(Me.UltraLabel5)
        Me.UltraGroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance49.BackColor = System.Drawing.Color.DimGray
        Appearance49.BackColor2 = System.Drawing.Color.DimGray
        Appearance49.BorderColor = System.Drawing.Color.DimGray
        Appearance49.BorderColor2 = System.Drawing.Color.DimGray
        Appearance49.BorderColor3DBase = System.Drawing.Color.DimGray
        Appearance49.FontData.BoldAsString = "True"
        Appearance49.FontData.SizeInPoints = 10.0!
        Appearance49.ForeColor = System.Drawing.Color.White
        Me.UltraGroupBox4.HeaderAppearance = Appearance49
        Me.UltraGroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.Size = New System.Drawing.Size(464, 333)
        Me.UltraGroupBox4.TabIndex = 20
        Me.UltraGroupBox4.Text = "Subscription"
        Me.UltraGroupBox4.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'UltraLabel11
        '
        Appearance50.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel11.Appearance = Appearance50
        Me.UltraLabel11.AutoSize = True
        Me.UltraLabel11.Location = New System.Drawing.Point(252, 225)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(84, 17)
        Me.UltraLabel11.TabIndex = 38
        Me.UltraLabel11.Text = "• No Contract"
        '
        'chkAgree
        '
        Me.chkAgree.AutoSize = True
        Me.chkAgree.BackColor = System.Drawing.Color.Transparent
        Me.chkAgree.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkAgree.Location = New System.Drawing.Point(31, 302)
        Me.chkAgree.Name = "chkAgree"
        Me.chkAgree.Size = New System.Drawing.Size(426, 20)
        Me.chkAgree.TabIndex = 9
        Me.chkAgree.Text = "I agree to be billed ____ /mo if I continue to use the service after trial"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(28, 292)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(413, 3)
        Me.Label1.TabIndex = 34
        '
        'txtAddress1
        '
        Me.txtAddress1.AcceptsReturn = True
        Appearance51.BackColor = System.Drawing.Color.White
        Me.txtAddress1.Appearance = Appearance51
        Me.txtAddress1.BackColor = System.Drawing.Color.White
        Me.txtAddress1.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtAddress1.Location = New System.Drawing.Point(31, 117)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.NullText = "< Address >"
        Appearance52.ForeColor = System.Drawing.Color.Gray
        Me.txtAddress1.NullTextAppearance = Appearance52
        Me.txtAddress1.Size = New System.Drawing.Size(215, 24)
        Me.txtAddress1.TabIndex = 0
        '
        'UltraLabel10
        '
        Appearance53.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel10.Appearance = Appearance53
        Me.UltraLabel10.AutoSize = True
        Me.UltraLabel10.Location = New System.Drawing.Point(252, 199)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(94, 17)
        Me.UltraLabel10.TabIndex = 37
        Me.UltraLabel10.Text = "• No Obligation"
        '
        'cboCCName
        '
        Appearance54.BackColor = System.Drawing.Color.White
        Appearance54.BackColor2 = System.Drawing.Color.White
        Me.cboCCName.Appearance = Appearance54
        Me.cboCCName.BackColor = System.Drawing.Color.White
        Me.cboCCName.DisplayMember = "name"
        Me.cboCCName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cboCCName.DropDownListWidth = 150
        Me.cboCCName.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboCCName.Location = New System.Drawing.Point(31, 215)
        Me.cboCCName.Name = "cboCCName"
        Me.cboCCName.NullText = "< Credit Card >"
        Appearance55.ForeColor = System.Drawing.Color.Gray
        Me.cboCCName.NullTextAppearance = Appearance55
        Me.cboCCName.Size = New System.Drawing.Size(215, 24)
        Me.cboCCName.TabIndex = 6
        '
        'UltraLabel3
        '
        Appearance56.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Appearance = Appearance56
        Me.UltraLabel3.AutoSize = True
        Me.UltraLabel3.Location = New System.Drawing.Point(7, 94)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(129, 17)
        Me.UltraLabel3.TabIndex = 8
        Me.UltraLabel3.Text = "Financial Information"
        '
        'lblPlan
        '
        Appearance57.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance57.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(222, Byte), Integer))
        Appearance57.TextVAlignAsString = "Middle"
        Me.lblPlan.Appearance = Appearance57
        Me.lblPlan.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.lblPlan.Location = New System.Drawing.Point(31, 54)
        Me.lblPlan.Name = "lblPlan"
        Me.lblPlan.Size = New System.Drawing.Size(215, 24)
        Me.lblPlan.TabIndex = 7
        Me.lblPlan.Text = " $999 /mo - Starter Professional"
        '
        'UltraLabel8
        '
        Appearance58.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel8.Appearance = Appearance58
        Me.UltraLabel8.AutoSize = True
        Me.UltraLabel8.Location = New System.Drawing.Point(252, 173)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(190, 17)
        Me.UltraLabel8.TabIndex = 36
        Me.UltraLabel8.Text = "• 100% Safe and Secure Billing"
        '
        'txtCcNumber
        '
        Appearance59.BackColor = System.Drawing.Color.White
        Me.txtCcNumber.Appearance = Appearance59
        Me.txtCcNumber.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtCcNumber.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.String
        Me.txtCcNumber.FormatString = " "
        Me.txtCcNumber.Location = New System.Drawing.Point(31, 245)
        Me.txtCcNumber.Name = "txtCcNumber"
        Me.txtCcNumber.Size = New System.Drawing.Size(135, 22)
        Me.txtCcNumber.TabIndex = 7
        '
        'UltraLabel2
        '
        Appearance60.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Appearance = Appearance60
        Me.UltraLabel2.AutoSize = True
        Me.UltraLabel2.Location = New System.Drawing.Point(7, 31)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(333, 17)
        Me.UltraLabel2.TabIndex = 6
        Me.UltraLabel2.Text = "Recommended Package based on the amount of SKUs"
        '
        'cboCity
        '
        Appearance61.BackColor = System.Drawing.Color.White
        Appearance61.BackColor2 = System.Drawing.Color.White
        Me.cboCity.Appearance = Appearance61
        Me.cboCity.BackColor = System.Drawing.Color.White
        Me.cboCity.DisplayMember = ""
        Me.cboCity.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cboCity.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never
        Me.cboCity.Location = New System.Drawing.Point(31, 147)
        Me.cboCity.Name = "cboCity"
        Me.cboCity.NullText = "< City >"
        Appearance62.ForeColor = System.Drawing.Color.Gray
        Me.cboCity.NullTextAppearance = Appearance62
        Me.cboCity.Size = New System.Drawing.Size(215, 24)
        Me.cboCity.TabIndex = 2
        '
        'UltraLabel7
        '
        Appearance63.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel7.Appearance = Appearance63
        Me.UltraLabel7.AutoSize = True
        Me.UltraLabel7.Location = New System.Drawing.Point(252, 147)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(166, 17)
        Me.UltraLabel7.TabIndex = 35
        Me.UltraLabel7.Text = "• 14 Days is your Free Trial"
        '
        'dtExpDate
        '
        Appearance64.BackColor = System.Drawing.Color.White
        Me.dtExpDate.Appearance = Appearance64
        Me.dtExpDate.BackColor = System.Drawing.Color.White
        Me.dtExpDate.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.dtExpDate.Location = New System.Drawing.Point(172, 244)
        Me.dtExpDate.MaskInput = "mm/yyyy"
        Me.dtExpDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtExpDate.Name = "dtExpDate"
        Me.dtExpDate.Size = New System.Drawing.Size(74, 24)
        Me.dtExpDate.TabIndex = 8
        '
        'txtZip
        '
        Me.txtZip.AcceptsReturn = True
        Appearance65.BackColor = System.Drawing.Color.White
        Me.txtZip.Appearance = Appearance65
        Me.txtZip.BackColor = System.Drawing.Color.White
        Me.txtZip.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtZip.Location = New System.Drawing.Point(146, 177)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.NullText = "< Zip Code >"
        Appearance66.ForeColor = System.Drawing.Color.Gray
        Me.txtZip.NullTextAppearance = Appearance66
        Me.txtZip.Size = New System.Drawing.Size(100, 24)
        Me.txtZip.TabIndex = 4
        '
        'cboState
        '
        Appearance67.BackColor = System.Drawing.Color.White
        Me.cboState.Appearance = Appearance67
        Me.cboState.BackColor = System.Drawing.Color.White
        Me.cboState.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cboState.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboState.Location = New System.Drawing.Point(31, 177)
        Me.cboState.Name = "cboState"
        Me.cboState.NullText = "< State >"
        Appearance68.ForeColor = System.Drawing.Color.Gray
        Me.cboState.NullTextAppearance = Appearance68
        Me.cboState.Size = New System.Drawing.Size(109, 24)
        Me.cboState.TabIndex = 3
        '
        'UltraLabel5
        '
        Appearance69.BackColor = System.Drawing.Color.Transparent
        Appearance69.ForeColor = System.Drawing.Color.Green
        Me.UltraLabel5.Appearance = Appearance69
        Me.UltraLabel5.AutoSize = True
        Me.UltraLabel5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(252, 121)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(213, 17)
        Me.UltraLabel5.TabIndex = 34
        Me.UltraLabel5.Text = "• Cancel any time before 14 days"
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.UltraGroupBox5)
        Me.UltraTabPageControl5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(464, 333)
        '
        'UltraGroupBox5
        '
        Appearance70.BorderColor = System.Drawing.Color.DimGray
        Appearance70.BorderColor2 = System.Drawing.Color.DimGray
        Me.UltraGroupBox5.Appearance = Appearance70
        Appearance71.BackColor = System.Drawing.Color.White
        Appearance71.BackColor2 = System.Drawing.Color.White
        Appearance71.BorderColor = System.Drawing.Color.Silver
        Appearance71.BorderColor2 = System.Drawing.Color.Silver
        Me.UltraGroupBox5.ContentAreaAppearance = Appearance71
        Me.UltraGroupBox5.Controls.Add(Me.UltraLabel1)
        Me.UltraGroupBox5.Controls.Add(Me.UltraGroupBox6)
        Me.UltraGroupBox5.Controls.Add(Me.UltraLabel15)
        Me.UltraGroupBox5.Controls.Add(Me.lnkSkype)
        Me.UltraGroupBox5.Controls.Add(Me.lblWelcomeCountdown)
        Me.UltraGroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance72.BackColor = System.Drawing.Color.DimGray
        Appearance72.BackColor2 = System.Drawing.Color.DimGray
        Appearance72.BorderColor = System.Drawing.Color.DimGray
        Appearance72.BorderColor2 = System.Drawing.Color.DimGray
        Appearance72.BorderColor3DBase = System.Drawing.Color.DimGray
        Appearance72.FontData.BoldAsString = "True"
        Appearance72.FontData.SizeInPoints = 10.0!
        Appearance72.ForeColor = System.Drawing.Color.White
        Me.UltraGroupBox5.HeaderAppearance = Appearance72
        Me.UltraGroupBox5.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox5.Name = "UltraGroupBox5"
        Me.UltraGroupBox5.Size = New System.Drawing.Size(464, 333)
        Me.UltraGroupBox5.TabIndex = 34
        Me.UltraGroupBox5.Text = "Thank You"
        Me.UltraGroupBox5.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'UltraLabel1
        '
        Appearance73.BackColor = System.Drawing.Color.Transparent
        Appearance73.TextHAlignAsString = "Center"
        Me.UltraLabel1.Appearance = Appearance73
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(3, 73)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(458, 28)
        Me.UltraLabel1.TabIndex = 7
        Me.UltraLabel1.Text = "Please do not close this screen until this process is finished."
        '
        'UltraGroupBox6
        '
        Me.UltraGroupBox6.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Center
        Appearance74.BackColor = System.Drawing.Color.Gainsboro
        Appearance74.BackColor2 = System.Drawing.Color.Gainsboro
        Me.UltraGroupBox6.ContentAreaAppearance = Appearance74
        Me.UltraGroupBox6.Controls.Add(Me.ProgressBar1)
        Me.UltraGroupBox6.Controls.Add(Me.lblRemaining)
        Appearance75.BackColor = System.Drawing.Color.Silver
        Appearance75.BackColor2 = System.Drawing.Color.DarkGray
        Appearance75.FontData.BoldAsString = "True"
        Appearance75.FontData.SizeInPoints = 9.0!
        Appearance75.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.UltraGroupBox6.HeaderAppearance = Appearance75
        Me.UltraGroupBox6.Location = New System.Drawing.Point(116, 121)
        Me.UltraGroupBox6.Name = "UltraGroupBox6"
        Me.UltraGroupBox6.Size = New System.Drawing.Size(230, 106)
        Me.UltraGroupBox6.TabIndex = 6
        Me.UltraGroupBox6.Text = "Time Remaining"
        Me.UltraGroupBox6.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(10, 85)
        Me.ProgressBar1.MarqueeAnimationSpeed = 75
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(209, 10)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 8
        '
        'lblRemaining
        '
        Appearance76.BackColor = System.Drawing.Color.DarkGray
        Appearance76.BackColor2 = System.Drawing.Color.White
        Appearance76.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance76.BorderColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(79, Byte), Integer))
        Appearance76.FontData.BoldAsString = "True"
        Appearance76.ForeColor = System.Drawing.Color.DimGray
        Appearance76.TextHAlignAsString = "Center"
        Appearance76.TextVAlignAsString = "Middle"
        Me.lblRemaining.Appearance = Appearance76
        Me.lblRemaining.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Rounded3
        Me.lblRemaining.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblRemaining.Font = New System.Drawing.Font("Microsoft Sans Serif", 28.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemaining.Location = New System.Drawing.Point(10, 26)
        Me.lblRemaining.Name = "lblRemaining"
        Me.lblRemaining.Size = New System.Drawing.Size(209, 52)
        Me.lblRemaining.TabIndex = 2
        Me.lblRemaining.Text = "00:00:00"
        '
        'UltraLabel15
        '
        Appearance77.BackColor = System.Drawing.Color.Transparent
        Appearance77.TextHAlignAsString = "Center"
        Me.UltraLabel15.Appearance = Appearance77
        Me.UltraLabel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel15.Location = New System.Drawing.Point(3, 43)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(458, 26)
        Me.UltraLabel15.TabIndex = 4
        Me.UltraLabel15.Text = "We are creating your account."
        '
        'lnkSkype
        '
        Me.lnkSkype.AutoSize = True
        Me.lnkSkype.BackColor = System.Drawing.Color.Transparent
        Me.lnkSkype.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkSkype.Location = New System.Drawing.Point(162, 253)
        Me.lnkSkype.Name = "lnkSkype"
        Me.lnkSkype.Size = New System.Drawing.Size(149, 16)
        Me.lnkSkype.TabIndex = 3
        Me.lnkSkype.TabStop = True
        Me.lnkSkype.Text = "Start Welcome Process"
        Me.lnkSkype.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblWelcomeCountdown
        '
        Me.lblWelcomeCountdown.AutoSize = True
        Me.lblWelcomeCountdown.BackColor = System.Drawing.Color.Transparent
        Me.lblWelcomeCountdown.ForeColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.lblWelcomeCountdown.Location = New System.Drawing.Point(154, 274)
        Me.lblWelcomeCountdown.Name = "lblWelcomeCountdown"
        Me.lblWelcomeCountdown.Size = New System.Drawing.Size(169, 16)
        Me.lblWelcomeCountdown.TabIndex = 2
        Me.lblWelcomeCountdown.Text = "automatically open in 9 sec"
        '
        'UltraTabPageControl13
        '
        Me.UltraTabPageControl13.Controls.Add(Me.UltraGroupBox7)
        Me.UltraTabPageControl13.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl13.Name = "UltraTabPageControl13"
        Me.UltraTabPageControl13.Size = New System.Drawing.Size(464, 333)
        '
        'UltraGroupBox7
        '
        Appearance78.BorderColor = System.Drawing.Color.DimGray
        Appearance78.BorderColor2 = System.Drawing.Color.DimGray
        Me.UltraGroupBox7.Appearance = Appearance78
        Appearance79.BackColor = System.Drawing.Color.White
        Appearance79.BackColor2 = System.Drawing.Color.White
        Appearance79.BorderColor = System.Drawing.Color.Silver
        Appearance79.BorderColor2 = System.Drawing.Color.Silver
        Me.UltraGroupBox7.ContentAreaAppearance = Appearance79
        Me.UltraGroupBox7.Controls.Add(Me.UltraGroupBox8)
        Me.UltraGroupBox7.Controls.Add(Me.UltraLabel20)
        Me.UltraGroupBox7.Controls.Add(Me.UltraLabel21)
        Me.UltraGroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance80.BackColor = System.Drawing.Color.DimGray
        Appearance80.BackColor2 = System.Drawing.Color.DimGray
        Appearance80.BorderColor = System.Drawing.Color.DimGray
        Appearance80.BorderColor2 = System.Drawing.Color.DimGray
        Appearance80.BorderColor3DBase = System.Drawing.Color.DimGray
        Appearance80.FontData.BoldAsString = "True"
        Appearance80.FontData.SizeInPoints = 10.0!
        Appearance80.ForeColor = System.Drawing.Color.White
        Me.UltraGroupBox7.HeaderAppearance = Appearance80
        Me.UltraGroupBox7.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox7.Name = "UltraGroupBox7"
        Me.UltraGroupBox7.Size = New System.Drawing.Size(464, 333)
        Me.UltraGroupBox7.TabIndex = 35
        Me.UltraGroupBox7.Text = "CONGRATULATIONS"
        Me.UltraGroupBox7.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'UltraGroupBox8
        '
        Me.UltraGroupBox8.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Center
        Appearance81.BackColor = System.Drawing.Color.Gainsboro
        Appearance81.BackColor2 = System.Drawing.Color.Gainsboro
        Me.UltraGroupBox8.ContentAreaAppearance = Appearance81
        Me.UltraGroupBox8.Controls.Add(Me.UltraLabel17)
        Me.UltraGroupBox8.Controls.Add(Me.UltraLabel19)
        Me.UltraGroupBox8.Controls.Add(Me.lblUsername)
        Me.UltraGroupBox8.Controls.Add(Me.lblPassword)
        Appearance82.BackColor = System.Drawing.Color.Silver
        Appearance82.BackColor2 = System.Drawing.Color.DarkGray
        Appearance82.FontData.BoldAsString = "True"
        Appearance82.FontData.SizeInPoints = 9.0!
        Appearance82.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.UltraGroupBox8.HeaderAppearance = Appearance82
        Me.UltraGroupBox8.Location = New System.Drawing.Point(116, 121)
        Me.UltraGroupBox8.Name = "UltraGroupBox8"
        Me.UltraGroupBox8.Size = New System.Drawing.Size(230, 106)
        Me.UltraGroupBox8.TabIndex = 44
        Me.UltraGroupBox8.Text = "Login Information"
        Me.UltraGroupBox8.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'UltraLabel17
        '
        Appearance83.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel17.Appearance = Appearance83
        Me.UltraLabel17.AutoSize = True
        Me.UltraLabel17.Location = New System.Drawing.Point(40, 41)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Size = New System.Drawing.Size(70, 17)
        Me.UltraLabel17.TabIndex = 38
        Me.UltraLabel17.Text = "Username:"
        '
        'UltraLabel19
        '
        Appearance84.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel19.Appearance = Appearance84
        Me.UltraLabel19.AutoSize = True
        Me.UltraLabel19.Location = New System.Drawing.Point(40, 64)
        Me.UltraLabel19.Name = "UltraLabel19"
        Me.UltraLabel19.Size = New System.Drawing.Size(67, 17)
        Me.UltraLabel19.TabIndex = 39
        Me.UltraLabel19.Text = "Password:"
        '
        'lblUsername
        '
        Appearance85.BackColor = System.Drawing.Color.Transparent
        Me.lblUsername.Appearance = Appearance85
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsername.Location = New System.Drawing.Point(122, 41)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(43, 17)
        Me.lblUsername.TabIndex = 40
        Me.lblUsername.Text = "admin"
        '
        'lblPassword
        '
        Appearance86.BackColor = System.Drawing.Color.Transparent
        Me.lblPassword.Appearance = Appearance86
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(122, 64)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(65, 17)
        Me.lblPassword.TabIndex = 41
        Me.lblPassword.Text = "letmein22"
        '
        'UltraLabel20
        '
        Appearance87.BackColor = System.Drawing.Color.Transparent
        Appearance87.TextHAlignAsString = "Center"
        Me.UltraLabel20.Appearance = Appearance87
        Me.UltraLabel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel20.Location = New System.Drawing.Point(3, 73)
        Me.UltraLabel20.Name = "UltraLabel20"
        Me.UltraLabel20.Size = New System.Drawing.Size(458, 28)
        Me.UltraLabel20.TabIndex = 43
        Me.UltraLabel20.Text = "Please save your username and password."
        '
        'UltraLabel21
        '
        Appearance88.BackColor = System.Drawing.Color.Transparent
        Appearance88.TextHAlignAsString = "Center"
        Me.UltraLabel21.Appearance = Appearance88
        Me.UltraLabel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel21.Location = New System.Drawing.Point(3, 43)
        Me.UltraLabel21.Name = "UltraLabel21"
        Me.UltraLabel21.Size = New System.Drawing.Size(458, 26)
        Me.UltraLabel21.TabIndex = 42
        Me.UltraLabel21.Text = "Your account has been created. "
        '
        'UltraTabPageControl14
        '
        Me.UltraTabPageControl14.Controls.Add(Me.UltraGroupBox9)
        Me.UltraTabPageControl14.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabPageControl14.Name = "UltraTabPageControl14"
        Me.UltraTabPageControl14.Size = New System.Drawing.Size(464, 333)
        '
        'UltraGroupBox9
        '
        Appearance89.BorderColor = System.Drawing.Color.DimGray
        Appearance89.BorderColor2 = System.Drawing.Color.DimGray
        Me.UltraGroupBox9.Appearance = Appearance89
        Appearance90.BackColor = System.Drawing.Color.White
        Appearance90.BackColor2 = System.Drawing.Color.White
        Appearance90.BorderColor = System.Drawing.Color.Silver
        Appearance90.BorderColor2 = System.Drawing.Color.Silver
        Me.UltraGroupBox9.ContentAreaAppearance = Appearance90
        Me.UltraGroupBox9.Controls.Add(Me.butRecoverNo)
        Me.UltraGroupBox9.Controls.Add(Me.butRecoverYes)
        Me.UltraGroupBox9.Controls.Add(Me.UltraLabel18)
        Me.UltraGroupBox9.Controls.Add(Me.UltraLabel23)
        Me.UltraGroupBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance91.BackColor = System.Drawing.Color.DimGray
        Appearance91.BackColor2 = System.Drawing.Color.DimGray
        Appearance91.BorderColor = System.Drawing.Color.DimGray
        Appearance91.BorderColor2 = System.Drawing.Color.DimGray
        Appearance91.BorderColor3DBase = System.Drawing.Color.DimGray
        Appearance91.FontData.BoldAsString = "True"
        Appearance91.FontData.SizeInPoints = 10.0!
        Appearance91.ForeColor = System.Drawing.Color.White
        Me.UltraGroupBox9.HeaderAppearance = Appearance91
        Me.UltraGroupBox9.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox9.Name = "UltraGroupBox9"
        Me.UltraGroupBox9.Size = New System.Drawing.Size(464, 333)
        Me.UltraGroupBox9.TabIndex = 35
        Me.UltraGroupBox9.Text = "Wait"
        Me.UltraGroupBox9.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'butRecoverNo
        '
        Me.butRecoverNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance92.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance92.BorderColor = System.Drawing.Color.DimGray
        Appearance92.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Appearance92.Image = My.Resources.Resources.cross
        Me.butRecoverNo.Appearance = Appearance92
        Me.butRecoverNo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butRecoverNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance93.BackColor = System.Drawing.Color.SkyBlue
        Me.butRecoverNo.HotTrackAppearance = Appearance93
        Me.butRecoverNo.Location = New System.Drawing.Point(249, 120)
        Me.butRecoverNo.Name = "butRecoverNo"
        Me.butRecoverNo.ShowFocusRect = False
        Me.butRecoverNo.Size = New System.Drawing.Size(123, 24)
        Me.butRecoverNo.TabIndex = 9
        Me.butRecoverNo.Text = "No, Thank you"
        Me.butRecoverNo.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'butRecoverYes
        '
        Me.butRecoverYes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance94.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance94.BorderColor = System.Drawing.Color.DimGray
        Appearance94.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Appearance94.Image = My.Resources.Resources.verify
        Me.butRecoverYes.Appearance = Appearance94
        Me.butRecoverYes.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butRecoverYes.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance95.BackColor = System.Drawing.Color.SkyBlue
        Me.butRecoverYes.HotTrackAppearance = Appearance95
        Me.butRecoverYes.Location = New System.Drawing.Point(86, 120)
        Me.butRecoverYes.Name = "butRecoverYes"
        Me.butRecoverYes.ShowFocusRect = False
        Me.butRecoverYes.Size = New System.Drawing.Size(147, 24)
        Me.butRecoverYes.TabIndex = 8
        Me.butRecoverYes.Text = "Sure, Lets Do it"
        Me.butRecoverYes.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraLabel18
        '
        Appearance96.BackColor = System.Drawing.Color.Transparent
        Appearance96.TextHAlignAsString = "Center"
        Me.UltraLabel18.Appearance = Appearance96
        Me.UltraLabel18.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel18.Location = New System.Drawing.Point(3, 79)
        Me.UltraLabel18.Name = "UltraLabel18"
        Me.UltraLabel18.Size = New System.Drawing.Size(458, 35)
        Me.UltraLabel18.TabIndex = 7
        Me.UltraLabel18.Text = "How about you try us without a Credit Card on File?"
        '
        'UltraLabel23
        '
        Appearance97.BackColor = System.Drawing.Color.Transparent
        Appearance97.TextHAlignAsString = "Center"
        Me.UltraLabel23.Appearance = Appearance97
        Me.UltraLabel23.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel23.Location = New System.Drawing.Point(3, 43)
        Me.UltraLabel23.Name = "UltraLabel23"
        Me.UltraLabel23.Size = New System.Drawing.Size(458, 30)
        Me.UltraLabel23.TabIndex = 4
        Me.UltraLabel23.Text = "Wait! " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.butNext)
        Me.UltraTabPageControl6.Controls.Add(Me.butPrev)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(223, 46)
        '
        'butNext
        '
        Me.butNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance98.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance98.BorderColor = System.Drawing.Color.DimGray
        Appearance98.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Appearance98.Image = My.Resources.Resources._next
        Appearance98.ImageHAlign = Infragistics.Win.HAlign.Right
        Me.butNext.Appearance = Appearance98
        Me.butNext.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance99.BackColor = System.Drawing.Color.SkyBlue
        Me.butNext.HotTrackAppearance = Appearance99
        Me.butNext.Location = New System.Drawing.Point(90, 12)
        Me.butNext.Name = "butNext"
        Me.butNext.ShowFocusRect = False
        Me.butNext.Size = New System.Drawing.Size(133, 24)
        Me.butNext.TabIndex = 1
        Me.butNext.Text = "Next"
        Me.butNext.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraTabPageControl7
        '
        Me.UltraTabPageControl7.Controls.Add(Me.butRequest)
        Me.UltraTabPageControl7.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        Me.UltraTabPageControl7.Size = New System.Drawing.Size(223, 46)
        '
        'butRequest
        '
        Me.butRequest.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance100.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance100.BorderColor = System.Drawing.Color.DimGray
        Appearance100.ForeColor = System.Drawing.Color.Maroon
        Appearance100.Image = My.Resources.Resources.star_yellow
        Me.butRequest.Appearance = Appearance100
        Me.butRequest.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butRequest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance101.BackColor = System.Drawing.Color.SkyBlue
        Me.butRequest.HotTrackAppearance = Appearance101
        Me.butRequest.Location = New System.Drawing.Point(90, 13)
        Me.butRequest.Name = "butRequest"
        Me.butRequest.ShowFocusRect = False
        Me.butRequest.Size = New System.Drawing.Size(133, 23)
        Me.butRequest.TabIndex = 1
        Me.butRequest.Text = "Create Your Store"
        Me.butRequest.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'butPrev
        '
        Me.butPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance102.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance102.BorderColor = System.Drawing.Color.DimGray
        Appearance102.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Appearance102.Image = My.Resources.Resources.previous
        Me.butPrev.Appearance = Appearance102
        Me.butPrev.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butPrev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance103.BackColor = System.Drawing.Color.SkyBlue
        Me.butPrev.HotTrackAppearance = Appearance103
        Me.butPrev.Location = New System.Drawing.Point(10, 12)
        Me.butPrev.Name = "butPrev"
        Me.butPrev.ShowFocusRect = False
        Me.butPrev.Size = New System.Drawing.Size(74, 24)
        Me.butPrev.TabIndex = 0
        Me.butPrev.Text = "Previous"
        Me.butPrev.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraTabPageControl8
        '
        Me.UltraTabPageControl8.Controls.Add(Me.butClose)
        Me.UltraTabPageControl8.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl8.Name = "UltraTabPageControl8"
        Me.UltraTabPageControl8.Size = New System.Drawing.Size(223, 46)
        '
        'butClose
        '
        Me.butClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance104.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance104.BorderColor = System.Drawing.Color.DimGray
        Appearance104.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Appearance104.Image = My.Resources.Resources.remove
        Appearance104.ImageHAlign = Infragistics.Win.HAlign.Right
        Me.butClose.Appearance = Appearance104
        Me.butClose.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance105.BackColor = System.Drawing.Color.SkyBlue
        Me.butClose.HotTrackAppearance = Appearance105
        Me.butClose.Location = New System.Drawing.Point(90, 12)
        Me.butClose.Name = "butClose"
        Me.butClose.ShowFocusRect = False
        Me.butClose.Size = New System.Drawing.Size(133, 24)
        Me.butClose.TabIndex = 1
        Me.butClose.Text = "Close"
        Me.butClose.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Already have a store?"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(260, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Try Our Software before you buy it"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lnkLoad)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 476)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(492, 37)
        Me.Panel2.TabIndex = 7
        '
        'lnkLoad
        '
        Me.lnkLoad.AutoSize = True
        Me.lnkLoad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkLoad.Location = New System.Drawing.Point(127, 10)
        Me.lnkLoad.Name = "lnkLoad"
        Me.lnkLoad.Size = New System.Drawing.Size(56, 13)
        Me.lnkLoad.TabIndex = 1
        Me.lnkLoad.TabStop = True
        Me.lnkLoad.Text = "Click Here"
        Me.lnkLoad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStep1
        '
        Me.lblStep1.AutoSize = True
        Me.lblStep1.Font = New System.Drawing.Font("Arial Narrow", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblStep1.Location = New System.Drawing.Point(47, 53)
        Me.lblStep1.Name = "lblStep1"
        Me.lblStep1.Size = New System.Drawing.Size(51, 17)
        Me.lblStep1.TabIndex = 1
        Me.lblStep1.Text = "Contact"
        '
        'lblStep2
        '
        Me.lblStep2.AutoSize = True
        Me.lblStep2.Font = New System.Drawing.Font("Arial Narrow", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblStep2.ForeColor = System.Drawing.Color.Gray
        Me.lblStep2.Location = New System.Drawing.Point(151, 53)
        Me.lblStep2.Name = "lblStep2"
        Me.lblStep2.Size = New System.Drawing.Size(37, 17)
        Me.lblStep2.TabIndex = 2
        Me.lblStep2.Text = "Store"
        '
        'lblStep3
        '
        Me.lblStep3.AutoSize = True
        Me.lblStep3.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep3.ForeColor = System.Drawing.Color.Gray
        Me.lblStep3.Location = New System.Drawing.Point(240, 53)
        Me.lblStep3.Name = "lblStep3"
        Me.lblStep3.Size = New System.Drawing.Size(58, 16)
        Me.lblStep3.TabIndex = 3
        Me.lblStep3.Text = "Company"
        '
        'tab
        '
        Me.tab.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.tab.Controls.Add(Me.UltraTabPageControl1)
        Me.tab.Controls.Add(Me.UltraTabPageControl2)
        Me.tab.Controls.Add(Me.UltraTabPageControl3)
        Me.tab.Controls.Add(Me.UltraTabPageControl4)
        Me.tab.Controls.Add(Me.UltraTabPageControl5)
        Me.tab.Controls.Add(Me.UltraTabPageControl13)
        Me.tab.Controls.Add(Me.UltraTabPageControl14)
        Me.tab.Location = New System.Drawing.Point(15, 98)
        Me.tab.Name = "tab"
        Me.tab.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.tab.Size = New System.Drawing.Size(464, 333)
        Me.tab.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Office2007Ribbon
        Me.tab.TabIndex = 5
        UltraTab5.TabPage = Me.UltraTabPageControl1
        UltraTab5.Text = "tab1"
        UltraTab6.TabPage = Me.UltraTabPageControl2
        UltraTab6.Text = "tab2"
        UltraTab7.TabPage = Me.UltraTabPageControl3
        UltraTab7.Text = "tab3"
        UltraTab8.TabPage = Me.UltraTabPageControl4
        UltraTab8.Text = "tab4"
        UltraTab9.TabPage = Me.UltraTabPageControl5
        UltraTab9.Text = "tab5"
        UltraTab10.TabPage = Me.UltraTabPageControl13
        UltraTab10.Text = "tab6"
        UltraTab11.Key = "recover"
        UltraTab11.TabPage = Me.UltraTabPageControl14
        UltraTab11.Text = "tab7"
        Me.tab.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab5, UltraTab6, UltraTab7, UltraTab8, UltraTab9, UltraTab10, UltraTab11})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(464, 333)
        '
        'lblStep4
        '
        Me.lblStep4.AutoSize = True
        Me.lblStep4.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep4.ForeColor = System.Drawing.Color.Gray
        Me.lblStep4.Location = New System.Drawing.Point(348, 53)
        Me.lblStep4.Name = "lblStep4"
        Me.lblStep4.Size = New System.Drawing.Size(77, 16)
        Me.lblStep4.TabIndex = 4
        Me.lblStep4.Text = "Subscription"
        '
        'tabButtons
        '
        Me.tabButtons.Controls.Add(Me.UltraTabSharedControlsPage2)
        Me.tabButtons.Controls.Add(Me.UltraTabPageControl6)
        Me.tabButtons.Controls.Add(Me.UltraTabPageControl7)
        Me.tabButtons.Controls.Add(Me.UltraTabPageControl8)
        Me.tabButtons.Location = New System.Drawing.Point(254, 427)
        Me.tabButtons.Name = "tabButtons"
        Me.tabButtons.SharedControls.AddRange(New System.Windows.Forms.Control() {Me.butPrev})
        Me.tabButtons.SharedControlsPage = Me.UltraTabSharedControlsPage2
        Me.tabButtons.Size = New System.Drawing.Size(223, 46)
        Me.tabButtons.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Office2007Ribbon
        Me.tabButtons.TabIndex = 6
        UltraTab12.Key = "next"
        UltraTab12.TabPage = Me.UltraTabPageControl6
        UltraTab12.Text = "tab1"
        UltraTab13.Key = "create"
        UltraTab13.TabPage = Me.UltraTabPageControl7
        UltraTab13.Text = "tab2"
        UltraTab14.Key = "close"
        UltraTab14.TabPage = Me.UltraTabPageControl8
        UltraTab14.Text = "tab3"
        Me.tabButtons.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab12, UltraTab13, UltraTab14})
        '
        'UltraTabSharedControlsPage2
        '
        Me.UltraTabSharedControlsPage2.Controls.Add(Me.butPrev)
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(223, 46)
        '
        'picStep4
        '
        Me.picStep4.Image = CType(resources.GetObject("picStep4.Image"), System.Drawing.Image)
        Me.picStep4.Location = New System.Drawing.Point(316, 49)
        Me.picStep4.Name = "picStep4"
        Me.picStep4.Size = New System.Drawing.Size(26, 26)
        Me.picStep4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picStep4.TabIndex = 33
        Me.picStep4.TabStop = False
        '
        'picStep3
        '
        Me.picStep3.Image = CType(resources.GetObject("picStep3.Image"), System.Drawing.Image)
        Me.picStep3.Location = New System.Drawing.Point(208, 49)
        Me.picStep3.Name = "picStep3"
        Me.picStep3.Size = New System.Drawing.Size(26, 26)
        Me.picStep3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picStep3.TabIndex = 26
        Me.picStep3.TabStop = False
        '
        'picStep2
        '
        Me.picStep2.Image = CType(resources.GetObject("picStep2.Image"), System.Drawing.Image)
        Me.picStep2.Location = New System.Drawing.Point(119, 49)
        Me.picStep2.Name = "picStep2"
        Me.picStep2.Size = New System.Drawing.Size(26, 26)
        Me.picStep2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picStep2.TabIndex = 24
        Me.picStep2.TabStop = False
        '
        'picStep1
        '
        Me.picStep1.Image = CType(resources.GetObject("picStep1.Image"), System.Drawing.Image)
        Me.picStep1.Location = New System.Drawing.Point(15, 49)
        Me.picStep1.Name = "picStep1"
        Me.picStep1.Size = New System.Drawing.Size(26, 26)
        Me.picStep1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picStep1.TabIndex = 22
        Me.picStep1.TabStop = False
        '
        'bwUpload
        '
        Me.bwUpload.WorkerReportsProgress = True
        Me.bwUpload.WorkerSupportsCancellation = True
        '
        'tmrRemaining
        '
        Me.tmrRemaining.Interval = 1000
        '
        'tmrWelcome
        '
        Me.tmrWelcome.Interval = 1000
        '
        'frmRequest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(492, 513)
        Me.Controls.Add(Me.tab)
        Me.Controls.Add(Me.tabButtons)
        Me.Controls.Add(Me.lblStep4)
        Me.Controls.Add(Me.picStep4)
        Me.Controls.Add(Me.lblStep3)
        Me.Controls.Add(Me.picStep3)
        Me.Controls.Add(Me.lblStep2)
        Me.Controls.Add(Me.picStep2)
        Me.Controls.Add(Me.lblStep1)
        Me.Controls.Add(Me.picStep1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label9)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmRequest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SyreTo - Create Your Store"
        Me.UltraTabPageControl9.ResumeLayout(False)
        Me.UltraTabPageControl9.PerformLayout()
        CType(Me.chkProduct1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkProduct2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboOnline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkProduct3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl10.ResumeLayout(False)
        Me.UltraTabPageControl10.PerformLayout()
        CType(Me.chkTea4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTea2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTea1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTea3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl11.ResumeLayout(False)
        Me.UltraTabPageControl11.PerformLayout()
        CType(Me.cboSKU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSellNow1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboRevenue1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboRevenue2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSellLater4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSellNow2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSellLater3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSellNow3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSellNow4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSellLater2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSellLater1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl12.ResumeLayout(False)
        Me.UltraTabPageControl12.PerformLayout()
        CType(Me.cboTea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboBudget, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPageview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.txtEmail2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboCountry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFirst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.tabStore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabStore.ResumeLayout(False)
        CType(Me.optPurpose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDomain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        CType(Me.tabCompany, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCompany.ResumeLayout(False)
        Me.UltraTabPageControl4.ResumeLayout(False)
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        CType(Me.chkAgree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboCCName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboCity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtExpDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtZip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboState, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox5.ResumeLayout(False)
        Me.UltraGroupBox5.PerformLayout()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox6.ResumeLayout(False)
        Me.UltraTabPageControl13.ResumeLayout(False)
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox7.ResumeLayout(False)
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox8.ResumeLayout(False)
        Me.UltraGroupBox8.PerformLayout()
        Me.UltraTabPageControl14.ResumeLayout(False)
        CType(Me.UltraGroupBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox9.ResumeLayout(False)
        Me.UltraTabPageControl6.ResumeLayout(False)
        Me.UltraTabPageControl7.ResumeLayout(False)
        Me.UltraTabPageControl8.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.tab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab.ResumeLayout(False)
        CType(Me.tabButtons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabButtons.ResumeLayout(False)
        Me.UltraTabSharedControlsPage2.ResumeLayout(False)
        CType(Me.picStep4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStep3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStep2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStep1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

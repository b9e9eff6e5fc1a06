Option Strict Off
Option Explicit On

Public Partial Class FRMMENU
#Region "Codice generato da Progettazione Windows Form "
	Inherits FRM__CHIL
	
	
	'**************************************************************************************
	Public Overridable Sub InitializeComponent()
		components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMMENU))
		Me.pnMenuBusiness = New NTSPanel
		Me.pnMenuAll = New NTSPanel
		Me.lbMenuBack = New NTSLabel
		Me.pnMenuDesktopBottom = New NTSPanel
		Me.lbGray2 = New NTSLabel
		Me.pnMenuTop = New NTSPanel
		Me.pnMenuBarraSep = New NTSPanel
		Me.lbDarkGray1 = New NTSLabel
		Me.pnMenuRecenti = New NTSPanel
		Me.lbGray5 = New NTSLabel
		Me.pnMenuTopRecenti = New NTSPanel
		Me.cmdMenuEspandi = New NTSButton
		Me.lbGrayRecenti = New NTSLabel
		Me.pnMenuAttivi = New NTSPanel
		Me.lbGray3 = New NTSLabel
		Me.pnMenuTopPassaA = New NTSPanel
		Me.cmdPassaAPrev = New NTSButton
		Me.cmdPassaANext = New NTSButton
		Me.lbGrayPassaA = New NTSLabel
		Me.NtsLabel3 = New NTSLabel
		Me.lbMenuPassaA = New NTSLabel
		Me.lbGrayMenuTop = New NTSLabel
		Me.cmdTrashMenu = New NTSButton
		Me.cmdMenuLock = New NTSButton
		Me.trMenu = New NTSTreeView
		Me.pnMenuRight = New NTSPanel
		Me.pbBusinessVersion = New NTSPictureBox
		Me.wbBanner1 = New NTSWebBrowser
		Me.wbBanner2 = New NTSWebBrowser
		Me.wbBanner3 = New NTSWebBrowser
		Me.wbBanner4 = New NTSWebBrowser
		Me.wbBanner5 = New NTSWebBrowser
		Me.lbWhite6 = New NTSLabel
		Me.mnuPop = New System.Windows.Forms.ContextMenuStrip(components)
		Me.pnMenuLeft = New NTSPanel
		Me.pnLeftFill = New NTSPanel
		Me.ceEvent3 = New NTSXXAGEN
		Me.ceEvent2 = New NTSXXAGEN
		Me.ceEvent1 = New NTSXXAGEN
		Me.lbWhite1 = New NTSLabel
		Me.pnRicercaStart = New NTSPanel
		Me.NtsPictureBox2 = New NTSPictureBox
		Me.edCerca = New NTSTextBoxStr
		Me.lbCerca = New NTSLabel
		Me.cmdCerca = New NTSButton
		Me.lbWhite2 = New NTSLabel
		Me.pnLeftButton = New NTSPanel
		Me.cmdBusMenu = New NTSButton
		Me.pbBarra = New NTSPictureBox
		Me.cmdRelazioni = New NTSButton
		Me.cmdNotizie = New NTSButton
		Me.cmdMessaggi = New NTSButton
		Me.cmdConsole = New NTSButton
		Me.cmdEventi = New NTSButton
		Me.lbWhite4 = New NTSLabel
		Me.pnLeftBottom = New NTSPanel
		Me.cmdSocialRiduci = New NTSButton
		Me.cmdAmministra = New NTSButton
		Me.cmdSocialMassimizza = New NTSButton
		Me.cmdSocialChiudi = New NTSButton
		Me.lbWhite5 = New NTSLabel
		Me.pnMe = New NTSPanel
		Me.lbDitta = New NTSLabel
		Me.lbNomeUtente = New NTSLabel
		Me.imgUser = New NTSPictureBox
		Me.lbWhite3 = New NTSLabel
		Me.pnAll = New NTSPanel
		Me.pnCenter = New NTSPanel
		Me.pnAmministra = New NTSPanel
		Me.pnAmmiFill = New NTSPanel
		Me.lbNome = New NTSLabel
		Me.lbCognome = New NTSLabel
		Me.lbDatiOperSocial = New NTSLabel
		Me.imgOpSuImage = New NTSPictureBox
		Me.grRelaz = New NTSGrid
		Me.grvRelaz = New NTSGridView
		Me.op2descont = New NTSGridColumn
		Me.op2descont2 = New NTSGridColumn
		Me.op2sutipouser = New NTSGridColumn
		Me.lbRelazioni = New NTSLabel
		Me.edOpDescont = New NTSTextBoxStr
		Me.lbAmmiPwd = New NTSLabel
		Me.edOpDescont2 = New NTSTextBoxStr
		Me.edOpPasswd = New NTSTextBoxStr
		Me.edOpSumail = New NTSTextBoxStr
		Me.lbEmail = New NTSLabel
		Me.lbAmmiBack = New NTSLabel
		Me.pnAmmiLeft = New NTSPanel
		Me.lbOperSocial = New NTSLabel
		Me.grUser = New NTSGrid
		Me.grvUser = New NTSGridView
		Me.opnome = New NTSGridColumn
		Me.opdescont = New NTSGridColumn
		Me.opdescont2 = New NTSGridColumn
		Me.opsutipouser = New NTSGridColumn
		Me.lbAmmiBack2 = New NTSLabel
		Me.pnAmmiTop = New NTSPanel
		Me.lbTitoloAdmin = New NTSLabel
		Me.pnAmmiBotton = New NTSPanel
		Me.lbBorderMenu1 = New NTSLabel
		Me.cmdAmmiCancRelaz = New NTSButton
		Me.lbAmmiModDisabilitate = New NTSLabel
		Me.cmdAmmiConfig = New NTSButton
		Me.cmdAmmiAbilitaMod = New NTSButton
		Me.cmdCancellaUser = New NTSButton
		Me.cmdNuovoUser = New NTSButton
		Me.lbGray7 = New NTSLabel
		Me.pnMessaggio = New NTSPanel
		Me.pnMessaggiFill = New NTSPanel
		Me.lbBackMessaggi = New NTSLabel
		Me.pnMessaggiBottom = New NTSPanel
		Me.lbMenuBorder3 = New NTSLabel
		Me.cmdMessaggiNext = New NTSButton
		Me.cmdMessaggiPrev = New NTSButton
		Me.lbMessaggiPagina = New NTSLabel
		Me.pnMessaggiTop = New NTSPanel
		Me.cmdMsgMore = New NTSButton
		Me.cmdMsgResp = New NTSButton
		Me.cmdMsgNuovo = New NTSButton
		Me.lbMsgInfo = New NTSLabel
		Me.pnNotizie = New NTSPanel
		Me.pnNotizieFill = New NTSPanel
		Me.pnNotizieScroll = New NTSPanel
		Me.lbBackNotizieScroll = New NTSLabel
		Me.vScrollNotizie = New NTSVScrollBarDvx
		Me.lbBackNotizie = New NTSLabel
		Me.pnNuovoMessaggio = New NTSPanel
		Me.pnTopNotizie = New NTSPanel
		Me.cmdApriNotizia = New NTSButton
		Me.cmdFiltri = New NTSButton
		Me.cmdMostraAltreNotizie = New NTSButton
		Me.cmdNuovoMessaggio = New NTSButton
		Me.lbGray1 = New NTSLabel
		Me.pnRelazioni = New NTSPanel
		Me.pnRelazioniFill = New NTSPanel
		Me.lbBackRelaz1 = New NTSLabel
		Me.pnRelazioniUser = New NTSPanel
		Me.cmdTrashRelaz = New NTSButton
		Me.cmdRelazPrec = New NTSButton
		Me.cmdRelazNext = New NTSButton
		Me.lbGrayRelaz1 = New NTSLabel
		Me.pnRelazioniBottom = New NTSPanel
		Me.lbBackRelaz3 = New NTSLabel
		Me.pnRelazioniTop = New NTSPanel
		Me.cmdRelazRefresh = New NTSButton
		Me.edCercaUtenti = New NTSTextBoxStr
		Me.lbBackRelaz2 = New NTSLabel
		Me.pnRelazioniTipo = New NTSPanel
		Me.cmdRelazioniTipo = New NTSButton
		Me.lbRelazioniDesc = New NTSLabel
		Me.pnRelazioniListe = New NTSPanel
		Me.cmdRenameLista = New NTSButton
		Me.lbMenuBorder2 = New NTSLabel
		Me.cmdTrash = New NTSButton
		Me.cmdAddLista = New NTSButton
		Me.cmdListePrec = New NTSButton
		Me.cmdListeNext = New NTSButton
		Me.lbGrayRelaz2 = New NTSLabel
		Me.pnBusMenuBase = New NTSPanel
		Me.pnBusMenu = New NTSPanel
		Me.lbLockedIcon = New NTSLabel
		Me.pnBusMenuTop = New NTSPanel
		Me.cbRecentPrg = New NTSComboBox
		Me.edEseguiProg = New NTSTextBoxStr
		Me.cmdRun = New NTSButton
		Me.pnAgenda = New NTSPanel
		Me.cePlan = New NTSXXPLA2
		Me.pnRicerca = New NTSPanel
		Me.fmRicercaProgrammi = New NTSGroupBox
		Me.fmRicercaClienti = New NTSGroupBox
		Me.fmRicercaArticoli = New NTSGroupBox
		Me.pnRicercaNoRes = New NTSPanel
		Me.cmdRicercaArticoli = New NTSButton
		Me.cmdRicercaClienti = New NTSButton
		Me.cmdRicercaProgrammi = New NTSButton
		Me.lbGray4 = New NTSLabel
		Me.lbBackRicerca = New NTSLabel
		Me.pnTop = New NTSPanel
		Me.imgFriendly = New NTSPictureBox
		Me.pbBarra2 = New NTSPictureBox
		Me.pbBarra1 = New NTSPictureBox
		Me.wbLogo = New NTSWebBrowser
		Me.lbSocialERP = New NTSLabel
		Me.lbDataOggi = New NTSLabel
		Me.lbWhite7 = New NTSLabel
		Me.NtsBarManager1 = New NTSBarManager
		Me.NtsBar1 = New NTSBar
		Me.tlbUtente = New NTSBarSubItem
		Me.tlbCambioDitta = New NTSBarSubItem
		Me.tlbDitta1 = New NTSBarMenuItem
		Me.tlbDitta2 = New NTSBarMenuItem
		Me.tlbDitta3 = New NTSBarMenuItem
		Me.tlbDitta4 = New NTSBarMenuItem
		Me.tlbDitta5 = New NTSBarMenuItem
		Me.tlbDitta6 = New NTSBarMenuItem
		Me.tlbDitta7 = New NTSBarMenuItem
		Me.tlbDitta8 = New NTSBarMenuItem
		Me.tlbDitta9 = New NTSBarMenuItem
		Me.tlbDitta10 = New NTSBarMenuItem
		Me.tlbUserCambiaImg = New NTSBarButtonItem
		Me.tlbPermessi = New NTSBarButtonItem
		Me.tlbAmmi = New NTSBarSubItem
		Me.tlbAmmiSelezImg = New NTSBarButtonItem
		Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
		Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
		Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
		Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
		Me.NtsGridColumn6 = New NTSGridColumn
		CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnMenuBusiness, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnMenuBusiness.SuspendLayout()
		CType(Me.pnMenuAll, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnMenuAll.SuspendLayout()
		CType(Me.pnMenuDesktopBottom, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnMenuDesktopBottom.SuspendLayout()
		CType(Me.pnMenuTop, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnMenuTop.SuspendLayout()
		CType(Me.pnMenuBarraSep, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnMenuBarraSep.SuspendLayout()
		CType(Me.pnMenuRecenti, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnMenuRecenti.SuspendLayout()
		CType(Me.pnMenuTopRecenti, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnMenuTopRecenti.SuspendLayout()
		CType(Me.pnMenuAttivi, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnMenuAttivi.SuspendLayout()
		CType(Me.pnMenuTopPassaA, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnMenuTopPassaA.SuspendLayout()
		CType(Me.pnMenuRight, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnMenuRight.SuspendLayout()
		CType(Me.pbBusinessVersion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnMenuLeft, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnMenuLeft.SuspendLayout()
		CType(Me.pnLeftFill, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnLeftFill.SuspendLayout()
		CType(Me.pnRicercaStart, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnRicercaStart.SuspendLayout()
		CType(Me.NtsPictureBox2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.edCerca.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnLeftButton, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnLeftButton.SuspendLayout()
		CType(Me.pbBarra.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnLeftBottom, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnLeftBottom.SuspendLayout()
		CType(Me.pnMe, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnMe.SuspendLayout()
		CType(Me.imgUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnAll, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnAll.SuspendLayout()
		CType(Me.pnCenter, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnCenter.SuspendLayout()
		CType(Me.pnAmministra, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnAmministra.SuspendLayout()
		CType(Me.pnAmmiFill, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnAmmiFill.SuspendLayout()
		CType(Me.imgOpSuImage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grRelaz, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grvRelaz, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.edOpDescont.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.edOpDescont2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.edOpPasswd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.edOpSumail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnAmmiLeft, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnAmmiLeft.SuspendLayout()
		CType(Me.grUser, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grvUser, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnAmmiTop, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnAmmiTop.SuspendLayout()
		CType(Me.pnAmmiBotton, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnAmmiBotton.SuspendLayout()
		CType(Me.pnMessaggio, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnMessaggio.SuspendLayout()
		CType(Me.pnMessaggiFill, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnMessaggiFill.SuspendLayout()
		CType(Me.pnMessaggiBottom, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnMessaggiBottom.SuspendLayout()
		CType(Me.pnMessaggiTop, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnMessaggiTop.SuspendLayout()
		CType(Me.pnNotizie, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnNotizie.SuspendLayout()
		CType(Me.pnNotizieFill, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnNotizieFill.SuspendLayout()
		CType(Me.pnNotizieScroll, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnNotizieScroll.SuspendLayout()
		CType(Me.pnNuovoMessaggio, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnTopNotizie, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnTopNotizie.SuspendLayout()
		CType(Me.pnRelazioni, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnRelazioni.SuspendLayout()
		CType(Me.pnRelazioniFill, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnRelazioniFill.SuspendLayout()
		CType(Me.pnRelazioniUser, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnRelazioniUser.SuspendLayout()
		CType(Me.pnRelazioniBottom, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnRelazioniBottom.SuspendLayout()
		CType(Me.pnRelazioniTop, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnRelazioniTop.SuspendLayout()
		CType(Me.edCercaUtenti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnRelazioniTipo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnRelazioniTipo.SuspendLayout()
		CType(Me.pnRelazioniListe, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnRelazioniListe.SuspendLayout()
		CType(Me.pnBusMenuBase, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnBusMenuBase.SuspendLayout()
		CType(Me.pnBusMenu, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnBusMenu.SuspendLayout()
		CType(Me.pnBusMenuTop, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnBusMenuTop.SuspendLayout()
		CType(Me.cbRecentPrg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.edEseguiProg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnAgenda, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnAgenda.SuspendLayout()
		CType(Me.pnRicerca, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnRicerca.SuspendLayout()
		CType(Me.fmRicercaProgrammi, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fmRicercaClienti, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fmRicercaArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnRicercaNoRes, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnRicercaNoRes.SuspendLayout()
		CType(Me.pnTop, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnTop.SuspendLayout()
		CType(Me.imgFriendly.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pbBarra2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pbBarra1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'frmPopup
		'
		Me.frmPopup.Appearance.BackColor = System.Drawing.SystemColors.Info
		Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
		Me.frmPopup.Appearance.Options.UseBackColor = True
		Me.frmPopup.Appearance.Options.UseImage = True
		Me.frmPopup.Location = New System.Drawing.Point(0, 91)
		'
		'frmAuto
		'
		Me.frmAuto.Appearance.BackColor = System.Drawing.Color.Black
		Me.frmAuto.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
		Me.frmAuto.Appearance.Options.UseBackColor = True
		Me.frmAuto.Appearance.Options.UseImage = True
		Me.frmAuto.Location = New System.Drawing.Point(0, 91)
		'
		'pnMenuBusiness
		'
		Me.pnMenuBusiness.AllowDrop = True
		Me.pnMenuBusiness.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnMenuBusiness.Appearance.Options.UseBackColor = True
		Me.pnMenuBusiness.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnMenuBusiness.Controls.Add(Me.pnMenuAll)
		Me.pnMenuBusiness.Controls.Add(Me.pnMenuTop)
		Me.pnMenuBusiness.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnMenuBusiness.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.pnMenuBusiness.Location = New System.Drawing.Point(190, 434)
		Me.pnMenuBusiness.Name = "pnMenuBusiness"
		Me.pnMenuBusiness.NTSActiveTrasparency = True
		Me.pnMenuBusiness.Size = New System.Drawing.Size(416, 122)
		Me.pnMenuBusiness.TabIndex = 0
		'
		'pnMenuAll
		'
		Me.pnMenuAll.AllowDrop = True
		Me.pnMenuAll.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnMenuAll.Appearance.Options.UseBackColor = True
		Me.pnMenuAll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnMenuAll.Controls.Add(Me.lbMenuBack)
		Me.pnMenuAll.Controls.Add(Me.pnMenuDesktopBottom)
		Me.pnMenuAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnMenuAll.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnMenuAll.Location = New System.Drawing.Point(0, 122)
		Me.pnMenuAll.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.pnMenuAll.LookAndFeel.UseDefaultLookAndFeel = False
		Me.pnMenuAll.Name = "pnMenuAll"
		Me.pnMenuAll.NTSActiveTrasparency = True
		Me.pnMenuAll.Size = New System.Drawing.Size(416, 0)
		Me.pnMenuAll.TabIndex = 1
		Me.pnMenuAll.Text = "NtsPanel1"
		'
		'lbMenuBack
		'
		Me.lbMenuBack.BackColor = System.Drawing.Color.DarkBlue
		Me.lbMenuBack.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbMenuBack.Location = New System.Drawing.Point(0, 0)
		Me.lbMenuBack.Name = "lbMenuBack"
		Me.lbMenuBack.NTSDbField = ""
		Me.lbMenuBack.Size = New System.Drawing.Size(416, 0)
		Me.lbMenuBack.TabIndex = 9
		Me.lbMenuBack.Text = "NO_CANCEL"
		Me.lbMenuBack.Tooltip = ""
		Me.lbMenuBack.UseMnemonic = False
		'
		'pnMenuDesktopBottom
		'
		Me.pnMenuDesktopBottom.AllowDrop = True
		Me.pnMenuDesktopBottom.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnMenuDesktopBottom.Appearance.Options.UseBackColor = True
		Me.pnMenuDesktopBottom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnMenuDesktopBottom.Controls.Add(Me.lbGray2)
		Me.pnMenuDesktopBottom.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnMenuDesktopBottom.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.pnMenuDesktopBottom.Location = New System.Drawing.Point(0, -36)
		Me.pnMenuDesktopBottom.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.pnMenuDesktopBottom.LookAndFeel.UseDefaultLookAndFeel = False
		Me.pnMenuDesktopBottom.Name = "pnMenuDesktopBottom"
		Me.pnMenuDesktopBottom.NTSActiveTrasparency = True
		Me.pnMenuDesktopBottom.Size = New System.Drawing.Size(416, 36)
		Me.pnMenuDesktopBottom.TabIndex = 5
		Me.pnMenuDesktopBottom.Text = "NO_CANCEL"
		'
		'lbGray2
		'
		Me.lbGray2.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
		Me.lbGray2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbGray2.Location = New System.Drawing.Point(0, 0)
		Me.lbGray2.Name = "lbGray2"
		Me.lbGray2.NTSDbField = ""
		Me.lbGray2.Size = New System.Drawing.Size(416, 36)
		Me.lbGray2.TabIndex = 8
		Me.lbGray2.Tooltip = ""
		Me.lbGray2.UseMnemonic = False
		'
		'pnMenuTop
		'
		Me.pnMenuTop.AllowDrop = True
		Me.pnMenuTop.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnMenuTop.Appearance.Options.UseBackColor = True
		Me.pnMenuTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnMenuTop.Controls.Add(Me.pnMenuBarraSep)
		Me.pnMenuTop.Controls.Add(Me.pnMenuRecenti)
		Me.pnMenuTop.Controls.Add(Me.pnMenuAttivi)
		Me.pnMenuTop.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnMenuTop.Dock = System.Windows.Forms.DockStyle.Top
		Me.pnMenuTop.Location = New System.Drawing.Point(0, 0)
		Me.pnMenuTop.Name = "pnMenuTop"
		Me.pnMenuTop.NTSActiveTrasparency = True
		Me.pnMenuTop.Size = New System.Drawing.Size(416, 122)
		Me.pnMenuTop.TabIndex = 0
		Me.pnMenuTop.Text = "NtsPanel1"
		'
		'pnMenuBarraSep
		'
		Me.pnMenuBarraSep.AllowDrop = True
		Me.pnMenuBarraSep.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnMenuBarraSep.Appearance.Options.UseBackColor = True
		Me.pnMenuBarraSep.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnMenuBarraSep.Controls.Add(Me.lbDarkGray1)
		Me.pnMenuBarraSep.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnMenuBarraSep.Dock = System.Windows.Forms.DockStyle.Left
		Me.pnMenuBarraSep.Location = New System.Drawing.Point(222, 0)
		Me.pnMenuBarraSep.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.pnMenuBarraSep.LookAndFeel.UseDefaultLookAndFeel = False
		Me.pnMenuBarraSep.Name = "pnMenuBarraSep"
		Me.pnMenuBarraSep.NTSActiveTrasparency = True
		Me.pnMenuBarraSep.Size = New System.Drawing.Size(1, 122)
		Me.pnMenuBarraSep.TabIndex = 4
		Me.pnMenuBarraSep.Text = "NtsPanel1"
		'
		'lbDarkGray1
		'
		Me.lbDarkGray1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(191, Byte), Integer))
		Me.lbDarkGray1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbDarkGray1.Location = New System.Drawing.Point(0, 0)
		Me.lbDarkGray1.Name = "lbDarkGray1"
		Me.lbDarkGray1.NTSDbField = ""
		Me.lbDarkGray1.Size = New System.Drawing.Size(1, 122)
		Me.lbDarkGray1.TabIndex = 8
		Me.lbDarkGray1.Tooltip = ""
		Me.lbDarkGray1.UseMnemonic = False
		'
		'pnMenuRecenti
		'
		Me.pnMenuRecenti.AllowDrop = True
		Me.pnMenuRecenti.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnMenuRecenti.Appearance.Options.UseBackColor = True
		Me.pnMenuRecenti.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnMenuRecenti.Controls.Add(Me.lbGray5)
		Me.pnMenuRecenti.Controls.Add(Me.pnMenuTopRecenti)
		Me.pnMenuRecenti.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnMenuRecenti.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnMenuRecenti.Location = New System.Drawing.Point(222, 0)
		Me.pnMenuRecenti.Name = "pnMenuRecenti"
		Me.pnMenuRecenti.NTSActiveTrasparency = True
		Me.pnMenuRecenti.Size = New System.Drawing.Size(194, 122)
		Me.pnMenuRecenti.TabIndex = 3
		Me.pnMenuRecenti.Text = "NtsPanel2"
		'
		'lbGray5
		'
		Me.lbGray5.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
		Me.lbGray5.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbGray5.Location = New System.Drawing.Point(0, 26)
		Me.lbGray5.Name = "lbGray5"
		Me.lbGray5.NTSDbField = ""
		Me.lbGray5.Size = New System.Drawing.Size(194, 96)
		Me.lbGray5.TabIndex = 7
		Me.lbGray5.Tooltip = ""
		Me.lbGray5.UseMnemonic = False
		'
		'pnMenuTopRecenti
		'
		Me.pnMenuTopRecenti.AllowDrop = True
		Me.pnMenuTopRecenti.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnMenuTopRecenti.Appearance.Options.UseBackColor = True
		Me.pnMenuTopRecenti.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnMenuTopRecenti.Controls.Add(Me.cmdMenuEspandi)
		Me.pnMenuTopRecenti.Controls.Add(Me.lbGrayRecenti)
		Me.pnMenuTopRecenti.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnMenuTopRecenti.Dock = System.Windows.Forms.DockStyle.Top
		Me.pnMenuTopRecenti.Location = New System.Drawing.Point(0, 0)
		Me.pnMenuTopRecenti.Name = "pnMenuTopRecenti"
		Me.pnMenuTopRecenti.NTSActiveTrasparency = True
		Me.pnMenuTopRecenti.Size = New System.Drawing.Size(194, 26)
		Me.pnMenuTopRecenti.TabIndex = 2
		Me.pnMenuTopRecenti.Text = "NtsPanel1"
		'
		'cmdMenuEspandi
		'
		Me.cmdMenuEspandi.AllowDrop = True
		Me.cmdMenuEspandi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdMenuEspandi.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
		Me.cmdMenuEspandi.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdMenuEspandi.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
		Me.cmdMenuEspandi.Appearance.Options.UseBackColor = True
		Me.cmdMenuEspandi.Appearance.Options.UseFont = True
		Me.cmdMenuEspandi.Appearance.Options.UseForeColor = True
		Me.cmdMenuEspandi.Image = CType(resources.GetObject("cmdMenuEspandi.Image"), System.Drawing.Image)
		Me.cmdMenuEspandi.ImagePath = ""
		Me.cmdMenuEspandi.ImageText = ""
		Me.cmdMenuEspandi.Location = New System.Drawing.Point(105, 1)
		Me.cmdMenuEspandi.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdMenuEspandi.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdMenuEspandi.Name = "cmdMenuEspandi"
		Me.cmdMenuEspandi.NTSContextMenu = Nothing
		Me.cmdMenuEspandi.Size = New System.Drawing.Size(87, 25)
		Me.cmdMenuEspandi.TabIndex = 0
		Me.cmdMenuEspandi.TabStop = False
		Me.cmdMenuEspandi.Text = "Preferiti"
		Me.cmdMenuEspandi.ToolTip = "Mostra\nasconde il menù deskotop"
		Me.cmdMenuEspandi.Visible = False
		'
		'lbGrayRecenti
		'
		Me.lbGrayRecenti.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
		Me.lbGrayRecenti.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbGrayRecenti.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbGrayRecenti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
		Me.lbGrayRecenti.Location = New System.Drawing.Point(0, 0)
		Me.lbGrayRecenti.Name = "lbGrayRecenti"
		Me.lbGrayRecenti.NTSDbField = ""
		Me.lbGrayRecenti.Size = New System.Drawing.Size(194, 26)
		Me.lbGrayRecenti.TabIndex = 7
		Me.lbGrayRecenti.Text = "Recenti"
		Me.lbGrayRecenti.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lbGrayRecenti.Tooltip = ""
		Me.lbGrayRecenti.UseMnemonic = False
		'
		'pnMenuAttivi
		'
		Me.pnMenuAttivi.AllowDrop = True
		Me.pnMenuAttivi.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnMenuAttivi.Appearance.Options.UseBackColor = True
		Me.pnMenuAttivi.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnMenuAttivi.Controls.Add(Me.lbGray3)
		Me.pnMenuAttivi.Controls.Add(Me.pnMenuTopPassaA)
		Me.pnMenuAttivi.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnMenuAttivi.Dock = System.Windows.Forms.DockStyle.Left
		Me.pnMenuAttivi.Location = New System.Drawing.Point(0, 0)
		Me.pnMenuAttivi.Name = "pnMenuAttivi"
		Me.pnMenuAttivi.NTSActiveTrasparency = True
		Me.pnMenuAttivi.Size = New System.Drawing.Size(222, 122)
		Me.pnMenuAttivi.TabIndex = 2
		Me.pnMenuAttivi.Text = "NtsPanel1"
		'
		'lbGray3
		'
		Me.lbGray3.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
		Me.lbGray3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbGray3.Location = New System.Drawing.Point(0, 26)
		Me.lbGray3.Name = "lbGray3"
		Me.lbGray3.NTSDbField = ""
		Me.lbGray3.Size = New System.Drawing.Size(222, 96)
		Me.lbGray3.TabIndex = 7
		Me.lbGray3.Tooltip = ""
		Me.lbGray3.UseMnemonic = False
		'
		'pnMenuTopPassaA
		'
		Me.pnMenuTopPassaA.AllowDrop = True
		Me.pnMenuTopPassaA.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnMenuTopPassaA.Appearance.Options.UseBackColor = True
		Me.pnMenuTopPassaA.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnMenuTopPassaA.Controls.Add(Me.cmdPassaAPrev)
		Me.pnMenuTopPassaA.Controls.Add(Me.cmdPassaANext)
		Me.pnMenuTopPassaA.Controls.Add(Me.lbGrayPassaA)
		Me.pnMenuTopPassaA.Controls.Add(Me.NtsLabel3)
		Me.pnMenuTopPassaA.Controls.Add(Me.lbMenuPassaA)
		Me.pnMenuTopPassaA.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnMenuTopPassaA.Dock = System.Windows.Forms.DockStyle.Top
		Me.pnMenuTopPassaA.Location = New System.Drawing.Point(0, 0)
		Me.pnMenuTopPassaA.Name = "pnMenuTopPassaA"
		Me.pnMenuTopPassaA.NTSActiveTrasparency = True
		Me.pnMenuTopPassaA.Size = New System.Drawing.Size(222, 26)
		Me.pnMenuTopPassaA.TabIndex = 3
		Me.pnMenuTopPassaA.Text = "NtsPanel1"
		'
		'cmdPassaAPrev
		'
		Me.cmdPassaAPrev.Image = CType(resources.GetObject("cmdPassaAPrev.Image"), System.Drawing.Image)
		Me.cmdPassaAPrev.ImagePath = ""
		Me.cmdPassaAPrev.ImageText = ""
		Me.cmdPassaAPrev.Location = New System.Drawing.Point(66, 0)
		Me.cmdPassaAPrev.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdPassaAPrev.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdPassaAPrev.Name = "cmdPassaAPrev"
		Me.cmdPassaAPrev.NTSContextMenu = Nothing
		Me.cmdPassaAPrev.Size = New System.Drawing.Size(30, 26)
		Me.cmdPassaAPrev.TabIndex = 8
		Me.cmdPassaAPrev.ToolTip = "Mostra Precedente Passa A"
		Me.cmdPassaAPrev.Visible = False
		'
		'cmdPassaANext
		'
		Me.cmdPassaANext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdPassaANext.Image = CType(resources.GetObject("cmdPassaANext.Image"), System.Drawing.Image)
		Me.cmdPassaANext.ImagePath = ""
		Me.cmdPassaANext.ImageText = ""
		Me.cmdPassaANext.Location = New System.Drawing.Point(190, 0)
		Me.cmdPassaANext.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdPassaANext.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdPassaANext.Name = "cmdPassaANext"
		Me.cmdPassaANext.NTSContextMenu = Nothing
		Me.cmdPassaANext.Size = New System.Drawing.Size(30, 26)
		Me.cmdPassaANext.TabIndex = 7
		Me.cmdPassaANext.ToolTip = "Mostra Successivo Passa A"
		Me.cmdPassaANext.Visible = False
		'
		'lbGrayPassaA
		'
		Me.lbGrayPassaA.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
		Me.lbGrayPassaA.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbGrayPassaA.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold)
		Me.lbGrayPassaA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
		Me.lbGrayPassaA.Location = New System.Drawing.Point(0, 0)
		Me.lbGrayPassaA.Name = "lbGrayPassaA"
		Me.lbGrayPassaA.NTSDbField = ""
		Me.lbGrayPassaA.Size = New System.Drawing.Size(222, 26)
		Me.lbGrayPassaA.TabIndex = 6
		Me.lbGrayPassaA.Text = "Passa a"
		Me.lbGrayPassaA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lbGrayPassaA.Tooltip = ""
		Me.lbGrayPassaA.UseMnemonic = False
		'
		'NtsLabel3
		'
		Me.NtsLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
		Me.NtsLabel3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.NtsLabel3.Location = New System.Drawing.Point(0, 0)
		Me.NtsLabel3.Name = "NtsLabel3"
		Me.NtsLabel3.NTSDbField = ""
		Me.NtsLabel3.Size = New System.Drawing.Size(222, 26)
		Me.NtsLabel3.TabIndex = 5
		Me.NtsLabel3.Tooltip = ""
		Me.NtsLabel3.UseMnemonic = False
		'
		'lbMenuPassaA
		'
		Me.lbMenuPassaA.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
		Me.lbMenuPassaA.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbMenuPassaA.Location = New System.Drawing.Point(0, 0)
		Me.lbMenuPassaA.Name = "lbMenuPassaA"
		Me.lbMenuPassaA.NTSDbField = ""
		Me.lbMenuPassaA.Size = New System.Drawing.Size(222, 26)
		Me.lbMenuPassaA.TabIndex = 4
		Me.lbMenuPassaA.Tooltip = ""
		Me.lbMenuPassaA.UseMnemonic = False
		'
		'lbGrayMenuTop
		'
		Me.lbGrayMenuTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
		Me.lbGrayMenuTop.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lbGrayMenuTop.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold)
		Me.lbGrayMenuTop.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
		Me.lbGrayMenuTop.Location = New System.Drawing.Point(0, 0)
		Me.lbGrayMenuTop.Name = "lbGrayMenuTop"
		Me.lbGrayMenuTop.NTSDbField = ""
		Me.lbGrayMenuTop.Size = New System.Drawing.Size(416, 80)
		Me.lbGrayMenuTop.TabIndex = 6
		Me.lbGrayMenuTop.Text = "Esegui"
		Me.lbGrayMenuTop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lbGrayMenuTop.Tooltip = ""
		Me.lbGrayMenuTop.UseMnemonic = False
		'
		'cmdTrashMenu
		'
		Me.cmdTrashMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdTrashMenu.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.cmdTrashMenu.Appearance.BorderColor = System.Drawing.Color.WhiteSmoke
		Me.cmdTrashMenu.Appearance.Options.UseBackColor = True
		Me.cmdTrashMenu.Appearance.Options.UseBorderColor = True
		Me.cmdTrashMenu.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
		Me.cmdTrashMenu.Image = CType(resources.GetObject("cmdTrashMenu.Image"), System.Drawing.Image)
		Me.cmdTrashMenu.ImagePath = ""
		Me.cmdTrashMenu.ImageText = ""
		Me.cmdTrashMenu.Location = New System.Drawing.Point(364, 258)
		Me.cmdTrashMenu.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdTrashMenu.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdTrashMenu.Name = "cmdTrashMenu"
		Me.cmdTrashMenu.NTSContextMenu = Nothing
		Me.cmdTrashMenu.Size = New System.Drawing.Size(34, 32)
		Me.cmdTrashMenu.TabIndex = 0
		Me.cmdTrashMenu.TabStop = False
		Me.cmdTrashMenu.ToolTip = "Cancella l'icona del programma." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Premere SHIFT e trascinare il " & _
			"programma per aggiungere una nuova icona."
		'
		'cmdMenuLock
		'
		Me.cmdMenuLock.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdMenuLock.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.cmdMenuLock.Appearance.BorderColor = System.Drawing.Color.WhiteSmoke
		Me.cmdMenuLock.Appearance.Options.UseBackColor = True
		Me.cmdMenuLock.Appearance.Options.UseBorderColor = True
		Me.cmdMenuLock.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
		Me.cmdMenuLock.Image = CType(resources.GetObject("cmdMenuLock.Image"), System.Drawing.Image)
		Me.cmdMenuLock.ImagePath = ""
		Me.cmdMenuLock.ImageText = ""
		Me.cmdMenuLock.Location = New System.Drawing.Point(328, 258)
		Me.cmdMenuLock.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.cmdMenuLock.LookAndFeel.UseDefaultLookAndFeel = False
		Me.cmdMenuLock.Name = "cmdMenuLock"
		Me.cmdMenuLock.NTSContextMenu = Nothing
		Me.cmdMenuLock.Size = New System.Drawing.Size(34, 32)
		Me.cmdMenuLock.TabIndex = 1
		Me.cmdMenuLock.ToolTip = "Abilita\Disabilita la possibilità di spostare le icone." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Premere SHIFT e tr" & _
			"ascinare il programma per aggiungere una nuova icona."
		'
		'trMenu
		'
		Me.trMenu.AllowDrop = True
		Me.trMenu.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.trMenu.Dock = System.Windows.Forms.DockStyle.Fill
		Me.trMenu.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.trMenu.Location = New System.Drawing.Point(0, 0)
		Me.trMenu.Name = "trMenu"
		Me.trMenu.Size = New System.Drawing.Size(416, 291)
		Me.trMenu.TabIndex = 0
		'
		'pnMenuRight
		'
		Me.pnMenuRight.AllowDrop = True
		Me.pnMenuRight.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnMenuRight.Appearance.Options.UseBackColor = True
		Me.pnMenuRight.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnMenuRight.Controls.Add(Me.pbBusinessVersion)
		Me.pnMenuRight.Controls.Add(Me.wbBanner1)
		Me.pnMenuRight.Controls.Add(Me.wbBanner2)
		Me.pnMenuRight.Controls.Add(Me.wbBanner3)
		Me.pnMenuRight.Controls.Add(Me.wbBanner4)
		Me.pnMenuRight.Controls.Add(Me.wbBanner5)
		Me.pnMenuRight.Controls.Add(Me.lbWhite6)
		Me.pnMenuRight.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnMenuRight.Dock = System.Windows.Forms.DockStyle.Right
		Me.pnMenuRight.Location = New System.Drawing.Point(606, 63)
		Me.pnMenuRight.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
		Me.pnMenuRight.LookAndFeel.UseDefaultLookAndFeel = False
		Me.pnMenuRight.Name = "pnMenuRight"
		Me.pnMenuRight.NTSActiveTrasparency = True
		Me.pnMenuRight.Size = New System.Drawing.Size(194, 493)
		Me.pnMenuRight.TabIndex = 1
		Me.pnMenuRight.Text = "NtsPanel2"
		'
		'pbBusinessVersion
		'
		Me.pbBusinessVersion.AllowDrop = True
		Me.pbBusinessVersion.Cursor = System.Windows.Forms.Cursors.Default
		Me.pbBusinessVersion.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.pbBusinessVersion.EditValue = resources.GetObject("pbBusinessVersion.EditValue")
		Me.pbBusinessVersion.Location = New System.Drawing.Point(0, 448)
		Me.pbBusinessVersion.Name = "pbBusinessVersion"
		Me.pbBusinessVersion.NTSContextMenu = Nothing
		Me.pbBusinessVersion.Properties.Appearance.BackColor = System.Drawing.Color.White
		Me.pbBusinessVersion.Properties.Appearance.Options.UseBackColor = True
		Me.pbBusinessVersion.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pbBusinessVersion.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
		Me.pbBusinessVersion.Properties.LookAndFeel.UseDefaultLookAndFeel = False
		Me.pbBusinessVersion.Properties.ShowMenu = False
		Me.pbBusinessVersion.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
		Me.pbBusinessVersion.Size = New System.Drawing.Size(194, 45)
		Me.pbBusinessVersion.TabIndex = 18
		'
		'wbBanner1
		'
		Me.wbBanner1.AllowWebBrowserDrop = False
		Me.wbBanner1.DocumentHtml = ""
		Me.wbBanner1.Location = New System.Drawing.Point(2, 0)
		Me.wbBanner1.MinimumSize = New System.Drawing.Size(20, 20)
		Me.wbBanner1.Name = "wbBanner1"
		Me.wbBanner1.ScriptErrorsSuppressed = True
		Me.wbBanner1.ScrollBarsEnabled = False
		Me.wbBanner1.Size = New System.Drawing.Size(190, 110)
		Me.wbBanner1.TabIndex = 8
		'
		'wbBanner2
		'
		Me.wbBanner2.AllowWebBrowserDrop = False
		Me.wbBanner2.DocumentHtml = ""
		Me.wbBanner2.Location = New System.Drawing.Point(2, 113)
		Me.wbBanner2.MinimumSize = New System.Drawing.Size(20, 20)
		Me.wbBanner2.Name = "wbBanner2"
		Me.wbBanner2.ScriptErrorsSuppressed = True
		Me.wbBanner2.ScrollBarsEnabled = False
		Me.wbBanner2.Size = New System.Drawing.Size(190, 110)
		Me.wbBanner2.TabIndex = 7
		'
		'wbBanner3
		'
		Me.wbBanner3.AllowWebBrowserDrop = False
		Me.wbBanner3.DocumentHtml = ""
		InitializeComponentPart2()
		InitializeComponentPart3()
		InitializeComponentPart4()
		InitializeComponentPart5()
		InitializeComponentPart6()
	End Sub
#End Region
End Class

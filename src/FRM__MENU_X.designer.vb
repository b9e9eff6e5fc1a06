Imports SytaVan.CFGTS
Imports SytaVan.CLN__STD
Partial Public Class FRM__MENU_X
    Inherits FRM__CHIL


    Public Overridable Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM__MENU_X))
        Me.pnGmen = New NTSPanel
        Me.pnBusMenuBase = New NTSPanel
        Me.pnBusMenu = New NTSPanel
        Me.trMenu = New NTSTreeView
        Me.pnMenuPers = New NTSPanel
        Me.pcLogoriv = New NTSPictureBox
        Me.cmdPrg1 = New NTSButton
        Me.cmdPrg10 = New NTSButton
        Me.cmdPrg8 = New NTSButton
        Me.cmdPrg4 = New NTSButton
        Me.cmdPrg6 = New NTSButton
        Me.cmdPrg2 = New NTSButton
        Me.cmdPrg9 = New NTSButton
        Me.cmdPrg7 = New NTSButton
        Me.cmdPrg3 = New NTSButton
        Me.cmdPrg5 = New NTSButton
        Me.pnBusMenuTop = New NTSPanel
        Me.cmdRun = New NTSButton
        Me.cbRecentPrg = New NTSComboBox
        Me.edEseguiProg = New NTSTextBoxStr
        Me.lbGrayMenuTop = New NTSLabel
        Me.pnMessaggio = New NTSPanel
        Me.pnMessaggiFill = New NTSPanel
        Me.grMessaggi = New NTSGrid
        Me.grvMessaggi = New NTSGridView
        Me.em_dtorsent = New NTSGridColumn
        Me.em_testomsg = New NTSGridColumn
        Me.xx_msgdestin = New NTSGridColumn
        Me.pnMessaggiTop = New NTSPanel
        Me.cmdMsgResp = New NTSButton
        Me.cmdMsgNuovo = New NTSButton
        Me.lbMsgInfo = New NTSLabel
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
        Me.pnNotizie = New NTSPanel
        Me.pnNotizieFill = New NTSPanel
        Me.grNotizie = New NTSGrid
        Me.grvNotizie = New NTSGridView
        Me.spt_dtorpost = New NTSGridColumn
        Me.spt_opnome = New NTSGridColumn
        Me.spt_testo = New NTSGridColumn
        Me.spc_dtorcomm = New NTSGridColumn
        Me.spc_opnome = New NTSGridColumn
        Me.spc_testo = New NTSGridColumn
        Me.pnTopNotizie = New NTSPanel
        Me.cmdApriNotizia = New NTSButton
        Me.cmdFiltri = New NTSButton
        Me.cmdNuovoMessaggio = New NTSButton
        Me.pnAgenda = New NTSPanel
        Me.cePlanIS = New NTSXXPLAN
        Me.pnMenuLeft = New NTSPanel
        Me.cmdBusMenu = New NTSButton
        Me.pnMe = New NTSPanel
        Me.lbDitta = New NTSLabel
        Me.lbNomeUtente = New NTSLabel
        Me.imgUser = New NTSPictureBox
        Me.lbWhite3 = New NTSLabel
        Me.cmdRelazioni = New NTSButton
        Me.cmdNotizie = New NTSButton
        Me.cmdEventi = New NTSButton
        Me.cmdMessaggi = New NTSButton
        Me.lbWhite4 = New NTSLabel
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnGmen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGmen.SuspendLayout()
        CType(Me.pnBusMenuBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnBusMenuBase.SuspendLayout()
        CType(Me.pnBusMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnBusMenu.SuspendLayout()
        CType(Me.pnMenuPers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnMenuPers.SuspendLayout()
        CType(Me.pcLogoriv.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnBusMenuTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnBusMenuTop.SuspendLayout()
        CType(Me.cbRecentPrg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEseguiProg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnMessaggio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnMessaggio.SuspendLayout()
        CType(Me.pnMessaggiFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnMessaggiFill.SuspendLayout()
        CType(Me.grMessaggi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvMessaggi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnMessaggiTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnMessaggiTop.SuspendLayout()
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
        CType(Me.pnNotizie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnNotizie.SuspendLayout()
        CType(Me.pnNotizieFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnNotizieFill.SuspendLayout()
        CType(Me.grNotizie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvNotizie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnTopNotizie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTopNotizie.SuspendLayout()
        CType(Me.pnAgenda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnAgenda.SuspendLayout()
        CType(Me.pnMenuLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnMenuLeft.SuspendLayout()
        CType(Me.pnMe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnMe.SuspendLayout()
        CType(Me.imgUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.Color.Red
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmPopup.Appearance.Options.UseBackColor = True
        Me.frmPopup.Appearance.Options.UseImage = True
        '
        'frmAuto
        '
        Me.frmAuto.Appearance.BackColor = System.Drawing.Color.Black
        Me.frmAuto.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmAuto.Appearance.Options.UseBackColor = True
        Me.frmAuto.Appearance.Options.UseImage = True
        '
        'pnGmen
        '
        Me.pnGmen.AllowDrop = True
        Me.pnGmen.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnGmen.Appearance.Options.UseBackColor = True
        Me.pnGmen.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnGmen.Controls.Add(Me.pnBusMenuBase)
        Me.pnGmen.Controls.Add(Me.pnMessaggio)
        Me.pnGmen.Controls.Add(Me.pnRelazioni)
        Me.pnGmen.Controls.Add(Me.pnNotizie)
        Me.pnGmen.Controls.Add(Me.pnAgenda)
        Me.pnGmen.Controls.Add(Me.pnMenuLeft)
        Me.pnGmen.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnGmen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGmen.Location = New System.Drawing.Point(0, 0)
        Me.pnGmen.Name = "pnGmen"
        Me.pnGmen.NTSActiveTrasparency = True
        Me.pnGmen.Size = New System.Drawing.Size(649, 441)
        Me.pnGmen.TabIndex = 0
        Me.pnGmen.Text = "pnProm"
        '
        'pnBusMenuBase
        '
        Me.pnBusMenuBase.AllowDrop = True
        Me.pnBusMenuBase.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnBusMenuBase.Appearance.Options.UseBackColor = True
        Me.pnBusMenuBase.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnBusMenuBase.Controls.Add(Me.pnBusMenu)
        Me.pnBusMenuBase.Controls.Add(Me.pnBusMenuTop)
        Me.pnBusMenuBase.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnBusMenuBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnBusMenuBase.Location = New System.Drawing.Point(151, 0)
        Me.pnBusMenuBase.Name = "pnBusMenuBase"
        Me.pnBusMenuBase.NTSActiveTrasparency = True
        Me.pnBusMenuBase.Size = New System.Drawing.Size(498, 441)
        Me.pnBusMenuBase.TabIndex = 2
        Me.pnBusMenuBase.Text = "SolnonexPanel1"
        '
        'pnBusMenu
        '
        Me.pnBusMenu.AllowDrop = True
        Me.pnBusMenu.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnBusMenu.Appearance.Options.UseBackColor = True
        Me.pnBusMenu.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnBusMenu.Controls.Add(Me.trMenu)
        Me.pnBusMenu.Controls.Add(Me.pnMenuPers)
        Me.pnBusMenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnBusMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnBusMenu.Location = New System.Drawing.Point(0, 80)
        Me.pnBusMenu.Name = "pnBusMenu"
        Me.pnBusMenu.NTSActiveTrasparency = True
        Me.pnBusMenu.Size = New System.Drawing.Size(498, 361)
        Me.pnBusMenu.TabIndex = 1
        Me.pnBusMenu.Text = "SolnonexPanel1"
        '
        'trMenu
        '
        Me.trMenu.AllowDrop = True
        Me.trMenu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trMenu.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trMenu.Location = New System.Drawing.Point(0, 0)
        Me.trMenu.Name = "trMenu"
        Me.trMenu.Size = New System.Drawing.Size(288, 361)
        Me.trMenu.TabIndex = 0
        '
        'pnMenuPers
        '
        Me.pnMenuPers.AllowDrop = True
        Me.pnMenuPers.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnMenuPers.Appearance.Options.UseBackColor = True
        Me.pnMenuPers.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnMenuPers.Controls.Add(Me.pcLogoriv)
        Me.pnMenuPers.Controls.Add(Me.cmdPrg1)
        Me.pnMenuPers.Controls.Add(Me.cmdPrg10)
        Me.pnMenuPers.Controls.Add(Me.cmdPrg8)
        Me.pnMenuPers.Controls.Add(Me.cmdPrg4)
        Me.pnMenuPers.Controls.Add(Me.cmdPrg6)
        Me.pnMenuPers.Controls.Add(Me.cmdPrg2)
        Me.pnMenuPers.Controls.Add(Me.cmdPrg9)
        Me.pnMenuPers.Controls.Add(Me.cmdPrg7)
        Me.pnMenuPers.Controls.Add(Me.cmdPrg3)
        Me.pnMenuPers.Controls.Add(Me.cmdPrg5)
        Me.pnMenuPers.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnMenuPers.Location = New System.Drawing.Point(288, 0)
        Me.pnMenuPers.Name = "pnMenuPers"
        Me.pnMenuPers.NTSActiveTrasparency = True
        Me.pnMenuPers.Size = New System.Drawing.Size(210, 361)
        Me.pnMenuPers.TabIndex = 1
        Me.pnMenuPers.Text = "SolnonexPanel1"
        '
        'pcLogoriv
        '
        Me.pcLogoriv.AllowDrop = True
        Me.pcLogoriv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pcLogoriv.Cursor = System.Windows.Forms.Cursors.Default
        Me.pcLogoriv.Location = New System.Drawing.Point(4, 500)
        Me.pcLogoriv.Name = "pcLogoriv"
        Me.pcLogoriv.NTSContextMenu = Nothing
        Me.pcLogoriv.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pcLogoriv.Properties.Appearance.Options.UseBackColor = True
        Me.pcLogoriv.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pcLogoriv.Properties.ShowMenu = False
        Me.pcLogoriv.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.pcLogoriv.Size = New System.Drawing.Size(200, 80)
        Me.pcLogoriv.TabIndex = 6
        '
        'cmdPrg1
        '
        Me.cmdPrg1.ImagePath = ""
        Me.cmdPrg1.ImageText = ""
        Me.cmdPrg1.Location = New System.Drawing.Point(7, 3)
        Me.cmdPrg1.Name = "cmdPrg1"
        Me.cmdPrg1.NTSContextMenu = Nothing
        Me.cmdPrg1.Size = New System.Drawing.Size(96, 85)
        Me.cmdPrg1.TabIndex = 0
        Me.cmdPrg1.Text = "Prg1"
        Me.cmdPrg1.Visible = False
        '
        'cmdPrg10
        '
        Me.cmdPrg10.ImagePath = ""
        Me.cmdPrg10.ImageText = ""
        Me.cmdPrg10.Location = New System.Drawing.Point(109, 367)
        Me.cmdPrg10.Name = "cmdPrg10"
        Me.cmdPrg10.NTSContextMenu = Nothing
        Me.cmdPrg10.Size = New System.Drawing.Size(96, 85)
        Me.cmdPrg10.TabIndex = 0
        Me.cmdPrg10.Text = "Prg10"
        Me.cmdPrg10.Visible = False
        '
        'cmdPrg8
        '
        Me.cmdPrg8.ImagePath = ""
        Me.cmdPrg8.ImageText = ""
        Me.cmdPrg8.Location = New System.Drawing.Point(109, 276)
        Me.cmdPrg8.Name = "cmdPrg8"
        Me.cmdPrg8.NTSContextMenu = Nothing
        Me.cmdPrg8.Size = New System.Drawing.Size(96, 85)
        Me.cmdPrg8.TabIndex = 0
        Me.cmdPrg8.Text = "Prg8"
        Me.cmdPrg8.Visible = False
        '
        'cmdPrg4
        '
        Me.cmdPrg4.ImagePath = ""
        Me.cmdPrg4.ImageText = ""
        Me.cmdPrg4.Location = New System.Drawing.Point(109, 94)
        Me.cmdPrg4.Name = "cmdPrg4"
        Me.cmdPrg4.NTSContextMenu = Nothing
        Me.cmdPrg4.Size = New System.Drawing.Size(96, 85)
        Me.cmdPrg4.TabIndex = 0
        Me.cmdPrg4.Text = "Prg4"
        Me.cmdPrg4.Visible = False
        '
        'cmdPrg6
        '
        Me.cmdPrg6.ImagePath = ""
        Me.cmdPrg6.ImageText = ""
        Me.cmdPrg6.Location = New System.Drawing.Point(109, 185)
        Me.cmdPrg6.Name = "cmdPrg6"
        Me.cmdPrg6.NTSContextMenu = Nothing
        Me.cmdPrg6.Size = New System.Drawing.Size(96, 85)
        Me.cmdPrg6.TabIndex = 0
        Me.cmdPrg6.Text = "Prg6"
        Me.cmdPrg6.Visible = False
        '
        'cmdPrg2
        '
        Me.cmdPrg2.ImagePath = ""
        Me.cmdPrg2.ImageText = ""
        Me.cmdPrg2.Location = New System.Drawing.Point(109, 3)
        Me.cmdPrg2.Name = "cmdPrg2"
        Me.cmdPrg2.NTSContextMenu = Nothing
        Me.cmdPrg2.Size = New System.Drawing.Size(96, 85)
        Me.cmdPrg2.TabIndex = 0
        Me.cmdPrg2.Text = "Prg2"
        Me.cmdPrg2.Visible = False
        '
        'cmdPrg9
        '
        Me.cmdPrg9.ImagePath = ""
        Me.cmdPrg9.ImageText = ""
        Me.cmdPrg9.Location = New System.Drawing.Point(7, 367)
        Me.cmdPrg9.Name = "cmdPrg9"
        Me.cmdPrg9.NTSContextMenu = Nothing
        Me.cmdPrg9.Size = New System.Drawing.Size(96, 85)
        Me.cmdPrg9.TabIndex = 0
        Me.cmdPrg9.Text = "Prg9"
        Me.cmdPrg9.Visible = False
        '
        'cmdPrg7
        '
        Me.cmdPrg7.ImagePath = ""
        Me.cmdPrg7.ImageText = ""
        Me.cmdPrg7.Location = New System.Drawing.Point(7, 276)
        Me.cmdPrg7.Name = "cmdPrg7"
        Me.cmdPrg7.NTSContextMenu = Nothing
        Me.cmdPrg7.Size = New System.Drawing.Size(96, 85)
        Me.cmdPrg7.TabIndex = 0
        Me.cmdPrg7.Text = "Prg7"
        Me.cmdPrg7.Visible = False
        '
        'cmdPrg3
        '
        Me.cmdPrg3.ImagePath = ""
        Me.cmdPrg3.ImageText = ""
        Me.cmdPrg3.Location = New System.Drawing.Point(7, 94)
        Me.cmdPrg3.Name = "cmdPrg3"
        Me.cmdPrg3.NTSContextMenu = Nothing
        Me.cmdPrg3.Size = New System.Drawing.Size(96, 85)
        Me.cmdPrg3.TabIndex = 0
        Me.cmdPrg3.Text = "Prg3"
        Me.cmdPrg3.Visible = False
        '
        'cmdPrg5
        '
        Me.cmdPrg5.ImagePath = ""
        Me.cmdPrg5.ImageText = ""
        Me.cmdPrg5.Location = New System.Drawing.Point(7, 185)
        Me.cmdPrg5.Name = "cmdPrg5"
        Me.cmdPrg5.NTSContextMenu = Nothing
        Me.cmdPrg5.Size = New System.Drawing.Size(96, 85)
        Me.cmdPrg5.TabIndex = 0
        Me.cmdPrg5.Text = "Prg5"
        Me.cmdPrg5.Visible = False
        '
        'pnBusMenuTop
        '
        Me.pnBusMenuTop.AllowDrop = True
        Me.pnBusMenuTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnBusMenuTop.Appearance.Options.UseBackColor = True
        Me.pnBusMenuTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnBusMenuTop.Controls.Add(Me.cmdRun)
        Me.pnBusMenuTop.Controls.Add(Me.cbRecentPrg)
        Me.pnBusMenuTop.Controls.Add(Me.edEseguiProg)
        Me.pnBusMenuTop.Controls.Add(Me.lbGrayMenuTop)
        Me.pnBusMenuTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnBusMenuTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnBusMenuTop.Location = New System.Drawing.Point(0, 0)
        Me.pnBusMenuTop.Name = "pnBusMenuTop"
        Me.pnBusMenuTop.NTSActiveTrasparency = True
        Me.pnBusMenuTop.Size = New System.Drawing.Size(498, 80)
        Me.pnBusMenuTop.TabIndex = 1
        Me.pnBusMenuTop.Text = "SolnonexPanel1"
        '
        'cmdRun
        '
        Me.cmdRun.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRun.Appearance.Options.UseFont = True
        Me.cmdRun.ImagePath = ""
        Me.cmdRun.ImageText = ""
        Me.cmdRun.Location = New System.Drawing.Point(403, 9)
        Me.cmdRun.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdRun.MinimumSize = New System.Drawing.Size(1, 29)
        Me.cmdRun.Name = "cmdRun"
        Me.cmdRun.NTSContextMenu = Nothing
        Me.cmdRun.Size = New System.Drawing.Size(89, 30)
        Me.cmdRun.TabIndex = 1
        Me.cmdRun.Text = "Avvia"
        '
        'cbRecentPrg
        '
        Me.cbRecentPrg.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbRecentPrg.DataSource = Nothing
        Me.cbRecentPrg.DisplayMember = ""
        Me.cbRecentPrg.Location = New System.Drawing.Point(72, 44)
        Me.cbRecentPrg.Name = "cbRecentPrg"
        Me.cbRecentPrg.NTSDbField = ""
        Me.cbRecentPrg.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbRecentPrg.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRecentPrg.Properties.Appearance.Options.UseBackColor = True
        Me.cbRecentPrg.Properties.Appearance.Options.UseFont = True
        Me.cbRecentPrg.Properties.AutoHeight = False
        Me.cbRecentPrg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbRecentPrg.Properties.DropDownRows = 30
        Me.cbRecentPrg.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbRecentPrg.SelectedValue = ""
        Me.cbRecentPrg.Size = New System.Drawing.Size(420, 26)
        Me.cbRecentPrg.TabIndex = 19
        Me.cbRecentPrg.ValueMember = ""
        '
        'edEseguiProg
        '
        Me.edEseguiProg.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEseguiProg.EditValue = ""
        Me.edEseguiProg.Location = New System.Drawing.Point(72, 9)
        Me.edEseguiProg.Margin = New System.Windows.Forms.Padding(0)
        Me.edEseguiProg.MinimumSize = New System.Drawing.Size(1, 29)
        Me.edEseguiProg.Name = "edEseguiProg"
        Me.edEseguiProg.NTSDbField = ""
        Me.edEseguiProg.NTSForzaVisZoom = False
        Me.edEseguiProg.NTSOldValue = ""
        Me.edEseguiProg.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edEseguiProg.Properties.Appearance.Options.UseFont = True
        Me.edEseguiProg.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEseguiProg.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEseguiProg.Properties.AutoHeight = False
        Me.edEseguiProg.Properties.MaxLength = 65536
        Me.edEseguiProg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEseguiProg.Size = New System.Drawing.Size(328, 30)
        Me.edEseguiProg.TabIndex = 0
        '
        'lbGrayMenuTop
        '
        Me.lbGrayMenuTop.AutoSize = True
        Me.lbGrayMenuTop.BackColor = System.Drawing.Color.Transparent
        Me.lbGrayMenuTop.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lbGrayMenuTop.Location = New System.Drawing.Point(11, 16)
        Me.lbGrayMenuTop.Name = "lbGrayMenuTop"
        Me.lbGrayMenuTop.NTSDbField = ""
        Me.lbGrayMenuTop.Size = New System.Drawing.Size(57, 18)
        Me.lbGrayMenuTop.TabIndex = 6
        Me.lbGrayMenuTop.Text = "Esegui"
        Me.lbGrayMenuTop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbGrayMenuTop.Tooltip = ""
        Me.lbGrayMenuTop.UseMnemonic = False
        '
        'pnMessaggio
        '
        Me.pnMessaggio.AllowDrop = True
        Me.pnMessaggio.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnMessaggio.Appearance.Options.UseBackColor = True
        Me.pnMessaggio.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnMessaggio.Controls.Add(Me.pnMessaggiFill)
        Me.pnMessaggio.Controls.Add(Me.pnMessaggiTop)
        Me.pnMessaggio.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnMessaggio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMessaggio.Location = New System.Drawing.Point(151, 0)
        Me.pnMessaggio.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnMessaggio.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnMessaggio.Name = "pnMessaggio"
        Me.pnMessaggio.NTSActiveTrasparency = True
        Me.pnMessaggio.Size = New System.Drawing.Size(498, 441)
        Me.pnMessaggio.TabIndex = 5
        Me.pnMessaggio.Text = "SolnonexPanel1"
        '
        'pnMessaggiFill
        '
        Me.pnMessaggiFill.AllowDrop = True
        Me.pnMessaggiFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnMessaggiFill.Appearance.Options.UseBackColor = True
        Me.pnMessaggiFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnMessaggiFill.Controls.Add(Me.grMessaggi)
        Me.pnMessaggiFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnMessaggiFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMessaggiFill.Location = New System.Drawing.Point(0, 36)
        Me.pnMessaggiFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnMessaggiFill.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnMessaggiFill.Name = "pnMessaggiFill"
        Me.pnMessaggiFill.NTSActiveTrasparency = True
        Me.pnMessaggiFill.Size = New System.Drawing.Size(498, 405)
        Me.pnMessaggiFill.TabIndex = 1
        Me.pnMessaggiFill.Text = "SolnonexPanel2"
        '
        'grMessaggi
        '
        Me.grMessaggi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grMessaggi.EmbeddedNavigator.Name = ""
        Me.grMessaggi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grMessaggi.Location = New System.Drawing.Point(0, 0)
        Me.grMessaggi.MainView = Me.grvMessaggi
        Me.grMessaggi.Name = "grMessaggi"
        Me.grMessaggi.Size = New System.Drawing.Size(498, 405)
        Me.grMessaggi.TabIndex = 8
        Me.grMessaggi.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvMessaggi})
        '
        'grvMessaggi
        '
        Me.grvMessaggi.ActiveFilterEnabled = False
        Me.grvMessaggi.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.em_dtorsent, Me.em_testomsg, Me.xx_msgdestin})
        Me.grvMessaggi.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvMessaggi.Enabled = True
        Me.grvMessaggi.GridControl = Me.grMessaggi
        Me.grvMessaggi.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleIfExpanded
        Me.grvMessaggi.MinRowHeight = 14
        Me.grvMessaggi.Name = "grvMessaggi"
        Me.grvMessaggi.NTSAllowDelete = True
        Me.grvMessaggi.NTSAllowInsert = True
        Me.grvMessaggi.NTSAllowUpdate = True
        Me.grvMessaggi.NTSMenuContext = Nothing
        Me.grvMessaggi.OptionsCustomization.AllowRowSizing = True
        Me.grvMessaggi.OptionsFilter.AllowFilterEditor = False
        Me.grvMessaggi.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvMessaggi.OptionsNavigation.UseTabKey = False
        Me.grvMessaggi.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvMessaggi.OptionsView.ColumnAutoWidth = False
        Me.grvMessaggi.OptionsView.EnableAppearanceEvenRow = True
        Me.grvMessaggi.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvMessaggi.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvMessaggi.OptionsView.ShowGroupPanel = False
        Me.grvMessaggi.RowHeight = 16
        '
        'em_dtorsent
        '
        Me.em_dtorsent.AppearanceCell.Options.UseBackColor = True
        Me.em_dtorsent.AppearanceCell.Options.UseTextOptions = True
        Me.em_dtorsent.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.em_dtorsent.Caption = "Data"
        Me.em_dtorsent.Enabled = True
        Me.em_dtorsent.FieldName = "em_dtorsent"
        Me.em_dtorsent.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.em_dtorsent.Name = "em_dtorsent"
        Me.em_dtorsent.NTSRepositoryComboBox = Nothing
        Me.em_dtorsent.NTSRepositoryItemCheck = Nothing
        Me.em_dtorsent.NTSRepositoryItemMemo = Nothing
        Me.em_dtorsent.NTSRepositoryItemText = Nothing
        Me.em_dtorsent.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.em_dtorsent.OptionsFilter.AllowFilter = False
        Me.em_dtorsent.Visible = True
        Me.em_dtorsent.VisibleIndex = 0
        Me.em_dtorsent.Width = 70
        '
        'em_testomsg
        '
        Me.em_testomsg.AppearanceCell.Options.UseBackColor = True
        Me.em_testomsg.AppearanceCell.Options.UseTextOptions = True
        Me.em_testomsg.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.em_testomsg.Caption = "Testo"
        Me.em_testomsg.Enabled = True
        Me.em_testomsg.FieldName = "em_testomsg"
        Me.em_testomsg.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.em_testomsg.Name = "em_testomsg"
        Me.em_testomsg.NTSRepositoryComboBox = Nothing
        Me.em_testomsg.NTSRepositoryItemCheck = Nothing
        Me.em_testomsg.NTSRepositoryItemMemo = Nothing
        Me.em_testomsg.NTSRepositoryItemText = Nothing
        Me.em_testomsg.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.em_testomsg.OptionsFilter.AllowFilter = False
        Me.em_testomsg.Visible = True
        Me.em_testomsg.VisibleIndex = 1
        Me.em_testomsg.Width = 70
        '
        'xx_msgdestin
        '
        Me.xx_msgdestin.AppearanceCell.Options.UseBackColor = True
        Me.xx_msgdestin.AppearanceCell.Options.UseTextOptions = True
        Me.xx_msgdestin.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.xx_msgdestin.Caption = "Destinatari"
        Me.xx_msgdestin.Enabled = True
        Me.xx_msgdestin.FieldName = "xx_msgdestin"
        Me.xx_msgdestin.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_msgdestin.Name = "xx_msgdestin"
        Me.xx_msgdestin.NTSRepositoryComboBox = Nothing
        Me.xx_msgdestin.NTSRepositoryItemCheck = Nothing
        Me.xx_msgdestin.NTSRepositoryItemMemo = Nothing
        Me.xx_msgdestin.NTSRepositoryItemText = Nothing
        Me.xx_msgdestin.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_msgdestin.OptionsFilter.AllowFilter = False
        Me.xx_msgdestin.Visible = True
        Me.xx_msgdestin.VisibleIndex = 2
        '
        'pnMessaggiTop
        '
        Me.pnMessaggiTop.AllowDrop = True
        Me.pnMessaggiTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnMessaggiTop.Appearance.Options.UseBackColor = True
        Me.pnMessaggiTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnMessaggiTop.Controls.Add(Me.cmdMsgResp)
        Me.pnMessaggiTop.Controls.Add(Me.cmdMsgNuovo)
        Me.pnMessaggiTop.Controls.Add(Me.lbMsgInfo)
        Me.pnMessaggiTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnMessaggiTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnMessaggiTop.Location = New System.Drawing.Point(0, 0)
        Me.pnMessaggiTop.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnMessaggiTop.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnMessaggiTop.Name = "pnMessaggiTop"
        Me.pnMessaggiTop.NTSActiveTrasparency = True
        Me.pnMessaggiTop.Size = New System.Drawing.Size(498, 36)
        Me.pnMessaggiTop.TabIndex = 0
        Me.pnMessaggiTop.Text = "SolnonexPanel1"
        '
        'cmdMsgResp
        '
        Me.cmdMsgResp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMsgResp.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.cmdMsgResp.Appearance.Options.UseBackColor = True
        Me.cmdMsgResp.ImagePath = ""
        Me.cmdMsgResp.ImageText = ""
        Me.cmdMsgResp.Location = New System.Drawing.Point(250, 4)
        Me.cmdMsgResp.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.cmdMsgResp.Name = "cmdMsgResp"
        Me.cmdMsgResp.NTSContextMenu = Nothing
        Me.cmdMsgResp.Size = New System.Drawing.Size(90, 29)
        Me.cmdMsgResp.TabIndex = 2
        Me.cmdMsgResp.TabStop = False
        Me.cmdMsgResp.Text = "Rispondi"
        '
        'cmdMsgNuovo
        '
        Me.cmdMsgNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMsgNuovo.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.cmdMsgNuovo.Appearance.Options.UseBackColor = True
        Me.cmdMsgNuovo.ImagePath = ""
        Me.cmdMsgNuovo.ImageText = ""
        Me.cmdMsgNuovo.Location = New System.Drawing.Point(341, 4)
        Me.cmdMsgNuovo.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.cmdMsgNuovo.Name = "cmdMsgNuovo"
        Me.cmdMsgNuovo.NTSContextMenu = Nothing
        Me.cmdMsgNuovo.Size = New System.Drawing.Size(154, 29)
        Me.cmdMsgNuovo.TabIndex = 0
        Me.cmdMsgNuovo.TabStop = False
        Me.cmdMsgNuovo.Text = "Nuovo messaggio"
        '
        'lbMsgInfo
        '
        Me.lbMsgInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbMsgInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbMsgInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMsgInfo.Location = New System.Drawing.Point(0, 0)
        Me.lbMsgInfo.Name = "lbMsgInfo"
        Me.lbMsgInfo.NTSDbField = ""
        Me.lbMsgInfo.Size = New System.Drawing.Size(498, 36)
        Me.lbMsgInfo.TabIndex = 1
        Me.lbMsgInfo.Text = "Lista messaggi"
        Me.lbMsgInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbMsgInfo.Tooltip = ""
        Me.lbMsgInfo.UseMnemonic = False
        '
        'pnRelazioni
        '
        Me.pnRelazioni.AllowDrop = True
        Me.pnRelazioni.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnRelazioni.Appearance.Options.UseBackColor = True
        Me.pnRelazioni.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnRelazioni.Controls.Add(Me.pnRelazioniFill)
        Me.pnRelazioni.Controls.Add(Me.pnRelazioniUser)
        Me.pnRelazioni.Controls.Add(Me.pnRelazioniBottom)
        Me.pnRelazioni.Controls.Add(Me.pnRelazioniTop)
        Me.pnRelazioni.Controls.Add(Me.pnRelazioniTipo)
        Me.pnRelazioni.Controls.Add(Me.pnRelazioniListe)
        Me.pnRelazioni.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnRelazioni.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnRelazioni.Location = New System.Drawing.Point(151, 0)
        Me.pnRelazioni.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnRelazioni.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnRelazioni.Name = "pnRelazioni"
        Me.pnRelazioni.NTSActiveTrasparency = True
        Me.pnRelazioni.Size = New System.Drawing.Size(498, 441)
        Me.pnRelazioni.TabIndex = 7
        Me.pnRelazioni.Text = "SolnonexPanel1"
        '
        'pnRelazioniFill
        '
        Me.pnRelazioniFill.AllowDrop = True
        Me.pnRelazioniFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnRelazioniFill.Appearance.Options.UseBackColor = True
        Me.pnRelazioniFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnRelazioniFill.Controls.Add(Me.lbBackRelaz1)
        Me.pnRelazioniFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnRelazioniFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnRelazioniFill.Location = New System.Drawing.Point(0, 68)
        Me.pnRelazioniFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnRelazioniFill.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnRelazioniFill.Name = "pnRelazioniFill"
        Me.pnRelazioniFill.NTSActiveTrasparency = True
        Me.pnRelazioniFill.Size = New System.Drawing.Size(498, 245)
        Me.pnRelazioniFill.TabIndex = 2
        Me.pnRelazioniFill.Text = "SolnonexPanel1"
        '
        'lbBackRelaz1
        '
        Me.lbBackRelaz1.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackRelaz1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackRelaz1.Location = New System.Drawing.Point(0, 0)
        Me.lbBackRelaz1.Name = "lbBackRelaz1"
        Me.lbBackRelaz1.NTSDbField = ""
        Me.lbBackRelaz1.Size = New System.Drawing.Size(498, 245)
        Me.lbBackRelaz1.TabIndex = 0
        Me.lbBackRelaz1.Tag = "NO_CANCEL"
        Me.lbBackRelaz1.Tooltip = ""
        Me.lbBackRelaz1.UseMnemonic = False
        '
        'pnRelazioniUser
        '
        Me.pnRelazioniUser.AllowDrop = True
        Me.pnRelazioniUser.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnRelazioniUser.Appearance.Options.UseBackColor = True
        Me.pnRelazioniUser.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnRelazioniUser.Controls.Add(Me.cmdTrashRelaz)
        Me.pnRelazioniUser.Controls.Add(Me.cmdRelazPrec)
        Me.pnRelazioniUser.Controls.Add(Me.cmdRelazNext)
        Me.pnRelazioniUser.Controls.Add(Me.lbGrayRelaz1)
        Me.pnRelazioniUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnRelazioniUser.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnRelazioniUser.Location = New System.Drawing.Point(0, 313)
        Me.pnRelazioniUser.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnRelazioniUser.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnRelazioniUser.Name = "pnRelazioniUser"
        Me.pnRelazioniUser.NTSActiveTrasparency = True
        Me.pnRelazioniUser.Size = New System.Drawing.Size(498, 38)
        Me.pnRelazioniUser.TabIndex = 6
        Me.pnRelazioniUser.Tag = "NO_CANCEL"
        '
        'cmdTrashRelaz
        '
        Me.cmdTrashRelaz.AllowDrop = True
        Me.cmdTrashRelaz.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdTrashRelaz.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrashRelaz.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.cmdTrashRelaz.Appearance.Options.UseFont = True
        Me.cmdTrashRelaz.Appearance.Options.UseForeColor = True
        Me.cmdTrashRelaz.Image = CType(resources.GetObject("cmdTrashRelaz.Image"), System.Drawing.Image)
        Me.cmdTrashRelaz.ImagePath = ""
        Me.cmdTrashRelaz.ImageText = ""
        Me.cmdTrashRelaz.Location = New System.Drawing.Point(248, 1)
        Me.cmdTrashRelaz.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdTrashRelaz.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdTrashRelaz.Name = "cmdTrashRelaz"
        Me.cmdTrashRelaz.NTSContextMenu = Nothing
        Me.cmdTrashRelaz.Size = New System.Drawing.Size(40, 36)
        Me.cmdTrashRelaz.TabIndex = 5
        Me.cmdTrashRelaz.ToolTip = "Cancella relazione selezionato"
        '
        'cmdRelazPrec
        '
        Me.cmdRelazPrec.Image = CType(resources.GetObject("cmdRelazPrec.Image"), System.Drawing.Image)
        Me.cmdRelazPrec.ImagePath = ""
        Me.cmdRelazPrec.ImageText = ""
        Me.cmdRelazPrec.Location = New System.Drawing.Point(5, 1)
        Me.cmdRelazPrec.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdRelazPrec.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdRelazPrec.Name = "cmdRelazPrec"
        Me.cmdRelazPrec.NTSContextMenu = Nothing
        Me.cmdRelazPrec.Size = New System.Drawing.Size(40, 36)
        Me.cmdRelazPrec.TabIndex = 1
        Me.cmdRelazPrec.ToolTip = "Relazioni precedenti"
        Me.cmdRelazPrec.Visible = False
        '
        'cmdRelazNext
        '
        Me.cmdRelazNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRelazNext.Image = CType(resources.GetObject("cmdRelazNext.Image"), System.Drawing.Image)
        Me.cmdRelazNext.ImagePath = ""
        Me.cmdRelazNext.ImageText = ""
        Me.cmdRelazNext.Location = New System.Drawing.Point(452, 1)
        Me.cmdRelazNext.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdRelazNext.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdRelazNext.Name = "cmdRelazNext"
        Me.cmdRelazNext.NTSContextMenu = Nothing
        Me.cmdRelazNext.Size = New System.Drawing.Size(40, 36)
        Me.cmdRelazNext.TabIndex = 0
        Me.cmdRelazNext.ToolTip = "Relazioni successive"
        Me.cmdRelazNext.Visible = False
        '
        'lbGrayRelaz1
        '
        Me.lbGrayRelaz1.BackColor = System.Drawing.Color.LightGray
        Me.lbGrayRelaz1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbGrayRelaz1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbGrayRelaz1.Location = New System.Drawing.Point(0, 0)
        Me.lbGrayRelaz1.Name = "lbGrayRelaz1"
        Me.lbGrayRelaz1.NTSDbField = ""
        Me.lbGrayRelaz1.Size = New System.Drawing.Size(498, 38)
        Me.lbGrayRelaz1.TabIndex = 6
        Me.lbGrayRelaz1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbGrayRelaz1.Tooltip = ""
        Me.lbGrayRelaz1.UseMnemonic = False
        '
        'pnRelazioniBottom
        '
        Me.pnRelazioniBottom.AllowDrop = True
        Me.pnRelazioniBottom.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnRelazioniBottom.Appearance.Options.UseBackColor = True
        Me.pnRelazioniBottom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnRelazioniBottom.Controls.Add(Me.lbBackRelaz3)
        Me.pnRelazioniBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnRelazioniBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnRelazioniBottom.Location = New System.Drawing.Point(0, 351)
        Me.pnRelazioniBottom.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnRelazioniBottom.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnRelazioniBottom.Name = "pnRelazioniBottom"
        Me.pnRelazioniBottom.NTSActiveTrasparency = True
        Me.pnRelazioniBottom.Size = New System.Drawing.Size(498, 52)
        Me.pnRelazioniBottom.TabIndex = 3
        Me.pnRelazioniBottom.Text = "SolnonexPanel1"
        '
        'lbBackRelaz3
        '
        Me.lbBackRelaz3.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackRelaz3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackRelaz3.Location = New System.Drawing.Point(0, 0)
        Me.lbBackRelaz3.Name = "lbBackRelaz3"
        Me.lbBackRelaz3.NTSDbField = ""
        Me.lbBackRelaz3.Size = New System.Drawing.Size(498, 52)
        Me.lbBackRelaz3.TabIndex = 1
        Me.lbBackRelaz3.Tag = "NO_CANCEL"
        Me.lbBackRelaz3.Tooltip = ""
        Me.lbBackRelaz3.UseMnemonic = False
        '
        'pnRelazioniTop
        '
        Me.pnRelazioniTop.AllowDrop = True
        Me.pnRelazioniTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnRelazioniTop.Appearance.Options.UseBackColor = True
        Me.pnRelazioniTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnRelazioniTop.Controls.Add(Me.cmdRelazRefresh)
        Me.pnRelazioniTop.Controls.Add(Me.edCercaUtenti)
        Me.pnRelazioniTop.Controls.Add(Me.lbBackRelaz2)
        Me.pnRelazioniTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnRelazioniTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnRelazioniTop.Location = New System.Drawing.Point(0, 36)
        Me.pnRelazioniTop.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnRelazioniTop.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnRelazioniTop.Name = "pnRelazioniTop"
        Me.pnRelazioniTop.NTSActiveTrasparency = True
        Me.pnRelazioniTop.Size = New System.Drawing.Size(498, 32)
        Me.pnRelazioniTop.TabIndex = 1
        Me.pnRelazioniTop.Text = "SolnonexPanel1"
        '
        'cmdRelazRefresh
        '
        Me.cmdRelazRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRelazRefresh.ImagePath = ""
        Me.cmdRelazRefresh.ImageText = ""
        Me.cmdRelazRefresh.Location = New System.Drawing.Point(413, 3)
        Me.cmdRelazRefresh.Name = "cmdRelazRefresh"
        Me.cmdRelazRefresh.NTSContextMenu = Nothing
        Me.cmdRelazRefresh.Size = New System.Drawing.Size(79, 26)
        Me.cmdRelazRefresh.TabIndex = 602
        Me.cmdRelazRefresh.Text = "Aggiorna"
        '
        'edCercaUtenti
        '
        Me.edCercaUtenti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edCercaUtenti.Cursor = System.Windows.Forms.Cursors.Default
        Me.edCercaUtenti.EditValue = ""
        Me.edCercaUtenti.Location = New System.Drawing.Point(5, 3)
        Me.edCercaUtenti.Name = "edCercaUtenti"
        Me.edCercaUtenti.NTSDbField = ""
        Me.edCercaUtenti.NTSForzaVisZoom = False
        Me.edCercaUtenti.NTSOldValue = ""
        Me.edCercaUtenti.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edCercaUtenti.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edCercaUtenti.Properties.AutoHeight = False
        Me.edCercaUtenti.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown, "", -1, True, False, False, DevExpress.Utils.HorzAlignment.Center, Nothing)})
        Me.edCercaUtenti.Properties.MaxLength = 65536
        Me.edCercaUtenti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edCercaUtenti.Size = New System.Drawing.Size(403, 26)
        Me.edCercaUtenti.TabIndex = 0
        '
        'lbBackRelaz2
        '
        Me.lbBackRelaz2.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackRelaz2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackRelaz2.Location = New System.Drawing.Point(0, 0)
        Me.lbBackRelaz2.Name = "lbBackRelaz2"
        Me.lbBackRelaz2.NTSDbField = ""
        Me.lbBackRelaz2.Size = New System.Drawing.Size(498, 32)
        Me.lbBackRelaz2.TabIndex = 1
        Me.lbBackRelaz2.Tooltip = ""
        Me.lbBackRelaz2.UseMnemonic = False
        '
        'pnRelazioniTipo
        '
        Me.pnRelazioniTipo.AllowDrop = True
        Me.pnRelazioniTipo.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnRelazioniTipo.Appearance.Options.UseBackColor = True
        Me.pnRelazioniTipo.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnRelazioniTipo.Controls.Add(Me.cmdRelazioniTipo)
        Me.pnRelazioniTipo.Controls.Add(Me.lbRelazioniDesc)
        Me.pnRelazioniTipo.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnRelazioniTipo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnRelazioniTipo.Location = New System.Drawing.Point(0, 0)
        Me.pnRelazioniTipo.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnRelazioniTipo.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnRelazioniTipo.Name = "pnRelazioniTipo"
        Me.pnRelazioniTipo.NTSActiveTrasparency = True
        Me.pnRelazioniTipo.Size = New System.Drawing.Size(498, 36)
        Me.pnRelazioniTipo.TabIndex = 5
        Me.pnRelazioniTipo.Text = "SolnonexPanel1"
        '
        'cmdRelazioniTipo
        '
        Me.cmdRelazioniTipo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRelazioniTipo.Appearance.BackColor = System.Drawing.Color.LightGray
        Me.cmdRelazioniTipo.Appearance.Options.UseBackColor = True
        Me.cmdRelazioniTipo.ImagePath = ""
        Me.cmdRelazioniTipo.ImageText = ""
        Me.cmdRelazioniTipo.Location = New System.Drawing.Point(322, 4)
        Me.cmdRelazioniTipo.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.cmdRelazioniTipo.Name = "cmdRelazioniTipo"
        Me.cmdRelazioniTipo.NTSContextMenu = Nothing
        Me.cmdRelazioniTipo.Size = New System.Drawing.Size(171, 29)
        Me.cmdRelazioniTipo.TabIndex = 0
        Me.cmdRelazioniTipo.Text = "Vai a Nuove Relazioni"
        '
        'lbRelazioniDesc
        '
        Me.lbRelazioniDesc.BackColor = System.Drawing.Color.LightGray
        Me.lbRelazioniDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbRelazioniDesc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRelazioniDesc.Location = New System.Drawing.Point(0, 0)
        Me.lbRelazioniDesc.Name = "lbRelazioniDesc"
        Me.lbRelazioniDesc.NTSDbField = ""
        Me.lbRelazioniDesc.Size = New System.Drawing.Size(498, 36)
        Me.lbRelazioniDesc.TabIndex = 1
        Me.lbRelazioniDesc.Text = "Gestisci le relazioni con gli altri utenti"
        Me.lbRelazioniDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbRelazioniDesc.Tooltip = ""
        Me.lbRelazioniDesc.UseMnemonic = False
        '
        'pnRelazioniListe
        '
        Me.pnRelazioniListe.AllowDrop = True
        Me.pnRelazioniListe.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnRelazioniListe.Appearance.Options.UseBackColor = True
        Me.pnRelazioniListe.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnRelazioniListe.Controls.Add(Me.cmdRenameLista)
        Me.pnRelazioniListe.Controls.Add(Me.lbMenuBorder2)
        Me.pnRelazioniListe.Controls.Add(Me.cmdTrash)
        Me.pnRelazioniListe.Controls.Add(Me.cmdAddLista)
        Me.pnRelazioniListe.Controls.Add(Me.cmdListePrec)
        Me.pnRelazioniListe.Controls.Add(Me.cmdListeNext)
        Me.pnRelazioniListe.Controls.Add(Me.lbGrayRelaz2)
        Me.pnRelazioniListe.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnRelazioniListe.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnRelazioniListe.Location = New System.Drawing.Point(0, 403)
        Me.pnRelazioniListe.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnRelazioniListe.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnRelazioniListe.Name = "pnRelazioniListe"
        Me.pnRelazioniListe.NTSActiveTrasparency = True
        Me.pnRelazioniListe.Size = New System.Drawing.Size(498, 38)
        Me.pnRelazioniListe.TabIndex = 4
        Me.pnRelazioniListe.Tag = "NO_CANCEL"
        '
        'cmdRenameLista
        '
        Me.cmdRenameLista.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdRenameLista.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRenameLista.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.cmdRenameLista.Appearance.Options.UseFont = True
        Me.cmdRenameLista.Appearance.Options.UseForeColor = True
        Me.cmdRenameLista.Image = CType(resources.GetObject("cmdRenameLista.Image"), System.Drawing.Image)
        Me.cmdRenameLista.ImagePath = ""
        Me.cmdRenameLista.ImageText = ""
        Me.cmdRenameLista.Location = New System.Drawing.Point(270, 1)
        Me.cmdRenameLista.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdRenameLista.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdRenameLista.Name = "cmdRenameLista"
        Me.cmdRenameLista.NTSContextMenu = Nothing
        Me.cmdRenameLista.Size = New System.Drawing.Size(40, 36)
        Me.cmdRenameLista.TabIndex = 10
        Me.cmdRenameLista.ToolTip = "Rinomina lista"
        '
        'lbMenuBorder2
        '
        Me.lbMenuBorder2.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.lbMenuBorder2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbMenuBorder2.Location = New System.Drawing.Point(0, 37)
        Me.lbMenuBorder2.Name = "lbMenuBorder2"
        Me.lbMenuBorder2.NTSDbField = ""
        Me.lbMenuBorder2.Size = New System.Drawing.Size(498, 1)
        Me.lbMenuBorder2.TabIndex = 9
        Me.lbMenuBorder2.Tooltip = ""
        Me.lbMenuBorder2.UseMnemonic = False
        '
        'cmdTrash
        '
        Me.cmdTrash.AllowDrop = True
        Me.cmdTrash.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdTrash.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrash.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.cmdTrash.Appearance.Options.UseFont = True
        Me.cmdTrash.Appearance.Options.UseForeColor = True
        Me.cmdTrash.Image = CType(resources.GetObject("cmdTrash.Image"), System.Drawing.Image)
        Me.cmdTrash.ImagePath = ""
        Me.cmdTrash.ImageText = ""
        Me.cmdTrash.Location = New System.Drawing.Point(228, 1)
        Me.cmdTrash.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdTrash.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdTrash.Name = "cmdTrash"
        Me.cmdTrash.NTSContextMenu = Nothing
        Me.cmdTrash.Size = New System.Drawing.Size(40, 36)
        Me.cmdTrash.TabIndex = 5
        Me.cmdTrash.ToolTip = "Cancella lista selezionata"
        '
        'cmdAddLista
        '
        Me.cmdAddLista.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdAddLista.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddLista.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.cmdAddLista.Appearance.Options.UseFont = True
        Me.cmdAddLista.Appearance.Options.UseForeColor = True
        Me.cmdAddLista.Image = CType(resources.GetObject("cmdAddLista.Image"), System.Drawing.Image)
        Me.cmdAddLista.ImagePath = ""
        Me.cmdAddLista.ImageText = ""
        Me.cmdAddLista.Location = New System.Drawing.Point(186, 1)
        Me.cmdAddLista.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdAddLista.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAddLista.Name = "cmdAddLista"
        Me.cmdAddLista.NTSContextMenu = Nothing
        Me.cmdAddLista.Size = New System.Drawing.Size(40, 36)
        Me.cmdAddLista.TabIndex = 4
        Me.cmdAddLista.ToolTip = "Nuova lista"
        '
        'cmdListePrec
        '
        Me.cmdListePrec.Image = CType(resources.GetObject("cmdListePrec.Image"), System.Drawing.Image)
        Me.cmdListePrec.ImagePath = ""
        Me.cmdListePrec.ImageText = ""
        Me.cmdListePrec.Location = New System.Drawing.Point(5, 1)
        Me.cmdListePrec.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdListePrec.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdListePrec.Name = "cmdListePrec"
        Me.cmdListePrec.NTSContextMenu = Nothing
        Me.cmdListePrec.Size = New System.Drawing.Size(40, 36)
        Me.cmdListePrec.TabIndex = 1
        Me.cmdListePrec.ToolTip = "Liste precedenti"
        Me.cmdListePrec.Visible = False
        '
        'cmdListeNext
        '
        Me.cmdListeNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdListeNext.Image = CType(resources.GetObject("cmdListeNext.Image"), System.Drawing.Image)
        Me.cmdListeNext.ImagePath = ""
        Me.cmdListeNext.ImageText = ""
        Me.cmdListeNext.Location = New System.Drawing.Point(452, 1)
        Me.cmdListeNext.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdListeNext.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdListeNext.Name = "cmdListeNext"
        Me.cmdListeNext.NTSContextMenu = Nothing
        Me.cmdListeNext.Size = New System.Drawing.Size(40, 36)
        Me.cmdListeNext.TabIndex = 0
        Me.cmdListeNext.ToolTip = "Liste successive"
        Me.cmdListeNext.Visible = False
        '
        'lbGrayRelaz2
        '
        Me.lbGrayRelaz2.BackColor = System.Drawing.Color.LightGray
        Me.lbGrayRelaz2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbGrayRelaz2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbGrayRelaz2.Location = New System.Drawing.Point(0, 0)
        Me.lbGrayRelaz2.Name = "lbGrayRelaz2"
        Me.lbGrayRelaz2.NTSDbField = ""
        Me.lbGrayRelaz2.Size = New System.Drawing.Size(498, 38)
        Me.lbGrayRelaz2.TabIndex = 6
        Me.lbGrayRelaz2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbGrayRelaz2.Tooltip = ""
        Me.lbGrayRelaz2.UseMnemonic = False
        '
        'pnNotizie
        '
        Me.pnNotizie.AllowDrop = True
        Me.pnNotizie.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnNotizie.Appearance.Options.UseBackColor = True
        Me.pnNotizie.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnNotizie.Controls.Add(Me.pnNotizieFill)
        Me.pnNotizie.Controls.Add(Me.pnTopNotizie)
        Me.pnNotizie.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnNotizie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnNotizie.Location = New System.Drawing.Point(151, 0)
        Me.pnNotizie.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnNotizie.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnNotizie.Name = "pnNotizie"
        Me.pnNotizie.NTSActiveTrasparency = True
        Me.pnNotizie.Size = New System.Drawing.Size(498, 441)
        Me.pnNotizie.TabIndex = 4
        Me.pnNotizie.Text = "SolnonexPanel2"
        '
        'pnNotizieFill
        '
        Me.pnNotizieFill.AllowDrop = True
        Me.pnNotizieFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnNotizieFill.Appearance.Options.UseBackColor = True
        Me.pnNotizieFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnNotizieFill.Controls.Add(Me.grNotizie)
        Me.pnNotizieFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnNotizieFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnNotizieFill.Location = New System.Drawing.Point(0, 36)
        Me.pnNotizieFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnNotizieFill.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnNotizieFill.Name = "pnNotizieFill"
        Me.pnNotizieFill.NTSActiveTrasparency = True
        Me.pnNotizieFill.Size = New System.Drawing.Size(498, 405)
        Me.pnNotizieFill.TabIndex = 2
        Me.pnNotizieFill.Text = "SolnonexPanel2"
        '
        'grNotizie
        '
        Me.grNotizie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grNotizie.EmbeddedNavigator.Name = ""
        Me.grNotizie.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grNotizie.Location = New System.Drawing.Point(0, 0)
        Me.grNotizie.MainView = Me.grvNotizie
        Me.grNotizie.Name = "grNotizie"
        Me.grNotizie.Size = New System.Drawing.Size(498, 405)
        Me.grNotizie.TabIndex = 7
        Me.grNotizie.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvNotizie})
        '
        'grvNotizie
        '
        Me.grvNotizie.ActiveFilterEnabled = False
        Me.grvNotizie.Appearance.FocusedCell.BackColor = System.Drawing.Color.FloralWhite
        Me.grvNotizie.Appearance.FocusedCell.Options.UseBackColor = True
        Me.grvNotizie.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.spt_dtorpost, Me.spt_opnome, Me.spt_testo, Me.spc_dtorcomm, Me.spc_opnome, Me.spc_testo})
        Me.grvNotizie.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvNotizie.Enabled = True
        Me.grvNotizie.GridControl = Me.grNotizie
        Me.grvNotizie.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleIfExpanded
        Me.grvNotizie.MinRowHeight = 14
        Me.grvNotizie.Name = "grvNotizie"
        Me.grvNotizie.NTSAllowDelete = True
        Me.grvNotizie.NTSAllowInsert = True
        Me.grvNotizie.NTSAllowUpdate = True
        Me.grvNotizie.NTSMenuContext = Nothing
        Me.grvNotizie.OptionsCustomization.AllowRowSizing = True
        Me.grvNotizie.OptionsFilter.AllowFilterEditor = False
        Me.grvNotizie.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvNotizie.OptionsNavigation.UseTabKey = False
        Me.grvNotizie.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvNotizie.OptionsView.ColumnAutoWidth = False
        Me.grvNotizie.OptionsView.EnableAppearanceEvenRow = True
        Me.grvNotizie.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvNotizie.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvNotizie.OptionsView.ShowGroupPanel = False
        Me.grvNotizie.RowHeight = 16
        '
        'spt_dtorpost
        '
        Me.spt_dtorpost.AppearanceCell.Options.UseBackColor = True
        Me.spt_dtorpost.AppearanceCell.Options.UseTextOptions = True
        Me.spt_dtorpost.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.spt_dtorpost.Caption = "Data"
        Me.spt_dtorpost.Enabled = True
        Me.spt_dtorpost.FieldName = "spt_dtorpost"
        Me.spt_dtorpost.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_dtorpost.Name = "spt_dtorpost"
        Me.spt_dtorpost.NTSRepositoryComboBox = Nothing
        Me.spt_dtorpost.NTSRepositoryItemCheck = Nothing
        Me.spt_dtorpost.NTSRepositoryItemMemo = Nothing
        Me.spt_dtorpost.NTSRepositoryItemText = Nothing
        Me.spt_dtorpost.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_dtorpost.OptionsFilter.AllowFilter = False
        Me.spt_dtorpost.Visible = True
        Me.spt_dtorpost.VisibleIndex = 0
        Me.spt_dtorpost.Width = 70
        '
        'spt_opnome
        '
        Me.spt_opnome.AppearanceCell.Options.UseBackColor = True
        Me.spt_opnome.AppearanceCell.Options.UseTextOptions = True
        Me.spt_opnome.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.spt_opnome.Caption = "Nome"
        Me.spt_opnome.Enabled = True
        Me.spt_opnome.FieldName = "spt_opnome"
        Me.spt_opnome.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_opnome.Name = "spt_opnome"
        Me.spt_opnome.NTSRepositoryComboBox = Nothing
        Me.spt_opnome.NTSRepositoryItemCheck = Nothing
        Me.spt_opnome.NTSRepositoryItemMemo = Nothing
        Me.spt_opnome.NTSRepositoryItemText = Nothing
        Me.spt_opnome.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_opnome.OptionsFilter.AllowFilter = False
        Me.spt_opnome.Visible = True
        Me.spt_opnome.VisibleIndex = 1
        Me.spt_opnome.Width = 70
        '
        'spt_testo
        '
        Me.spt_testo.AppearanceCell.Options.UseBackColor = True
        Me.spt_testo.AppearanceCell.Options.UseTextOptions = True
        Me.spt_testo.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.spt_testo.Caption = "Testo"
        Me.spt_testo.Enabled = True
        Me.spt_testo.FieldName = "spt_testo"
        Me.spt_testo.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_testo.Name = "spt_testo"
        Me.spt_testo.NTSRepositoryComboBox = Nothing
        Me.spt_testo.NTSRepositoryItemCheck = Nothing
        Me.spt_testo.NTSRepositoryItemMemo = Nothing
        Me.spt_testo.NTSRepositoryItemText = Nothing
        Me.spt_testo.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_testo.OptionsFilter.AllowFilter = False
        Me.spt_testo.Visible = True
        Me.spt_testo.VisibleIndex = 2
        Me.spt_testo.Width = 70
        '
        'spc_dtorcomm
        '
        Me.spc_dtorcomm.AppearanceCell.Options.UseBackColor = True
        Me.spc_dtorcomm.AppearanceCell.Options.UseTextOptions = True
        Me.spc_dtorcomm.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.spc_dtorcomm.Caption = "Data commento"
        Me.spc_dtorcomm.Enabled = True
        Me.spc_dtorcomm.FieldName = "spc_dtorcomm"
        Me.spc_dtorcomm.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spc_dtorcomm.Name = "spc_dtorcomm"
        Me.spc_dtorcomm.NTSRepositoryComboBox = Nothing
        Me.spc_dtorcomm.NTSRepositoryItemCheck = Nothing
        Me.spc_dtorcomm.NTSRepositoryItemMemo = Nothing
        Me.spc_dtorcomm.NTSRepositoryItemText = Nothing
        Me.spc_dtorcomm.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spc_dtorcomm.OptionsFilter.AllowFilter = False
        Me.spc_dtorcomm.Visible = True
        Me.spc_dtorcomm.VisibleIndex = 3
        '
        'spc_opnome
        '
        Me.spc_opnome.AppearanceCell.Options.UseBackColor = True
        Me.spc_opnome.AppearanceCell.Options.UseTextOptions = True
        Me.spc_opnome.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.spc_opnome.Caption = "Op. commento"
        Me.spc_opnome.Enabled = True
        Me.spc_opnome.FieldName = "spc_opnome"
        Me.spc_opnome.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spc_opnome.Name = "spc_opnome"
        Me.spc_opnome.NTSRepositoryComboBox = Nothing
        Me.spc_opnome.NTSRepositoryItemCheck = Nothing
        Me.spc_opnome.NTSRepositoryItemMemo = Nothing
        Me.spc_opnome.NTSRepositoryItemText = Nothing
        Me.spc_opnome.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spc_opnome.OptionsFilter.AllowFilter = False
        Me.spc_opnome.Visible = True
        Me.spc_opnome.VisibleIndex = 4
        '
        'spc_testo
        '
        Me.spc_testo.AppearanceCell.Options.UseBackColor = True
        Me.spc_testo.AppearanceCell.Options.UseTextOptions = True
        Me.spc_testo.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.spc_testo.Caption = "Testo commento"
        Me.spc_testo.Enabled = True
        Me.spc_testo.FieldName = "spc_testo"
        Me.spc_testo.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spc_testo.Name = "spc_testo"
        Me.spc_testo.NTSRepositoryComboBox = Nothing
        Me.spc_testo.NTSRepositoryItemCheck = Nothing
        Me.spc_testo.NTSRepositoryItemMemo = Nothing
        Me.spc_testo.NTSRepositoryItemText = Nothing
        Me.spc_testo.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spc_testo.OptionsFilter.AllowFilter = False
        Me.spc_testo.Visible = True
        Me.spc_testo.VisibleIndex = 5
        '
        'pnTopNotizie
        '
        Me.pnTopNotizie.AllowDrop = True
        Me.pnTopNotizie.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTopNotizie.Appearance.Options.UseBackColor = True
        Me.pnTopNotizie.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTopNotizie.Controls.Add(Me.cmdApriNotizia)
        Me.pnTopNotizie.Controls.Add(Me.cmdFiltri)
        Me.pnTopNotizie.Controls.Add(Me.cmdNuovoMessaggio)
        Me.pnTopNotizie.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTopNotizie.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTopNotizie.Location = New System.Drawing.Point(0, 0)
        Me.pnTopNotizie.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnTopNotizie.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnTopNotizie.Name = "pnTopNotizie"
        Me.pnTopNotizie.NTSActiveTrasparency = True
        Me.pnTopNotizie.Size = New System.Drawing.Size(498, 36)
        Me.pnTopNotizie.TabIndex = 0
        Me.pnTopNotizie.Text = "SolnonexPanel2"
        '
        'cmdApriNotizia
        '
        Me.cmdApriNotizia.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.cmdApriNotizia.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApriNotizia.Appearance.Options.UseBackColor = True
        Me.cmdApriNotizia.Appearance.Options.UseFont = True
        Me.cmdApriNotizia.ImagePath = ""
        Me.cmdApriNotizia.ImageText = ""
        Me.cmdApriNotizia.Location = New System.Drawing.Point(63, 4)
        Me.cmdApriNotizia.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.cmdApriNotizia.Name = "cmdApriNotizia"
        Me.cmdApriNotizia.NTSContextMenu = Nothing
        Me.cmdApriNotizia.Size = New System.Drawing.Size(64, 29)
        Me.cmdApriNotizia.TabIndex = 6
        Me.cmdApriNotizia.Text = "Apri"
        '
        'cmdFiltri
        '
        Me.cmdFiltri.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.cmdFiltri.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFiltri.Appearance.Options.UseBackColor = True
        Me.cmdFiltri.Appearance.Options.UseFont = True
        Me.cmdFiltri.ImagePath = ""
        Me.cmdFiltri.ImageText = ""
        Me.cmdFiltri.Location = New System.Drawing.Point(4, 4)
        Me.cmdFiltri.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.cmdFiltri.Name = "cmdFiltri"
        Me.cmdFiltri.NTSContextMenu = Nothing
        Me.cmdFiltri.Size = New System.Drawing.Size(53, 29)
        Me.cmdFiltri.TabIndex = 4
        Me.cmdFiltri.Text = "Filtri"
        '
        'cmdNuovoMessaggio
        '
        Me.cmdNuovoMessaggio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuovoMessaggio.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.cmdNuovoMessaggio.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNuovoMessaggio.Appearance.Options.UseBackColor = True
        Me.cmdNuovoMessaggio.Appearance.Options.UseFont = True
        Me.cmdNuovoMessaggio.ImagePath = ""
        Me.cmdNuovoMessaggio.ImageText = ""
        Me.cmdNuovoMessaggio.Location = New System.Drawing.Point(395, 4)
        Me.cmdNuovoMessaggio.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.cmdNuovoMessaggio.Name = "cmdNuovoMessaggio"
        Me.cmdNuovoMessaggio.NTSContextMenu = Nothing
        Me.cmdNuovoMessaggio.Size = New System.Drawing.Size(98, 29)
        Me.cmdNuovoMessaggio.TabIndex = 1
        Me.cmdNuovoMessaggio.Text = "Nuovo post"
        '
        'pnAgenda
        '
        Me.pnAgenda.AllowDrop = True
        Me.pnAgenda.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAgenda.Appearance.Options.UseBackColor = True
        Me.pnAgenda.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAgenda.Controls.Add(Me.cePlanIS)
        Me.pnAgenda.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAgenda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAgenda.Location = New System.Drawing.Point(151, 0)
        Me.pnAgenda.Name = "pnAgenda"
        Me.pnAgenda.NTSActiveTrasparency = True
        Me.pnAgenda.Size = New System.Drawing.Size(498, 441)
        Me.pnAgenda.TabIndex = 6
        Me.pnAgenda.Text = "SolnonexPanel1"
        '
        'cePlanIS
        '
        Me.cePlanIS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cePlanIS.Location = New System.Drawing.Point(0, 0)
        Me.cePlanIS.MinimumSize = New System.Drawing.Size(373, 341)
        Me.cePlanIS.Name = "cePlanIS"
        Me.cePlanIS.Size = New System.Drawing.Size(498, 441)
        Me.cePlanIS.strNomeCampo = ""
        Me.cePlanIS.TabIndex = 0
        '
        'pnMenuLeft
        '
        Me.pnMenuLeft.AllowDrop = True
        Me.pnMenuLeft.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnMenuLeft.Appearance.Options.UseBackColor = True
        Me.pnMenuLeft.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnMenuLeft.Controls.Add(Me.cmdBusMenu)
        Me.pnMenuLeft.Controls.Add(Me.pnMe)
        Me.pnMenuLeft.Controls.Add(Me.cmdRelazioni)
        Me.pnMenuLeft.Controls.Add(Me.cmdNotizie)
        Me.pnMenuLeft.Controls.Add(Me.cmdEventi)
        Me.pnMenuLeft.Controls.Add(Me.cmdMessaggi)
        Me.pnMenuLeft.Controls.Add(Me.lbWhite4)
        Me.pnMenuLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnMenuLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnMenuLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnMenuLeft.Name = "pnMenuLeft"
        Me.pnMenuLeft.NTSActiveTrasparency = True
        Me.pnMenuLeft.Size = New System.Drawing.Size(151, 441)
        Me.pnMenuLeft.TabIndex = 3
        '
        'cmdBusMenu
        '
        Me.cmdBusMenu.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdBusMenu.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBusMenu.Appearance.Options.UseBackColor = True
        Me.cmdBusMenu.Appearance.Options.UseFont = True
        Me.cmdBusMenu.Appearance.Options.UseTextOptions = True
        Me.cmdBusMenu.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdBusMenu.ImagePath = ""
        Me.cmdBusMenu.ImageText = ""
        Me.cmdBusMenu.Location = New System.Drawing.Point(4, 176)
        Me.cmdBusMenu.Name = "cmdBusMenu"
        Me.cmdBusMenu.NTSContextMenu = Nothing
        Me.cmdBusMenu.Size = New System.Drawing.Size(142, 30)
        Me.cmdBusMenu.TabIndex = 19
        Me.cmdBusMenu.TabStop = False
        Me.cmdBusMenu.Text = "Programmi"
        Me.cmdBusMenu.ToolTip = "Premere SHIFT e trascinare i programmi negli spazi liberi del menù per generare " & _
            "un collegamento veloce"
        '
        'pnMe
        '
        Me.pnMe.AllowDrop = True
        Me.pnMe.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnMe.Appearance.Options.UseBackColor = True
        Me.pnMe.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnMe.Controls.Add(Me.lbDitta)
        Me.pnMe.Controls.Add(Me.lbNomeUtente)
        Me.pnMe.Controls.Add(Me.imgUser)
        Me.pnMe.Controls.Add(Me.lbWhite3)
        Me.pnMe.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnMe.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnMe.Location = New System.Drawing.Point(0, 0)
        Me.pnMe.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.pnMe.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnMe.Name = "pnMe"
        Me.pnMe.NTSActiveTrasparency = True
        Me.pnMe.Size = New System.Drawing.Size(151, 48)
        Me.pnMe.TabIndex = 0
        Me.pnMe.Text = "SolnonexPanel1"
        '
        'lbDitta
        '
        Me.lbDitta.BackColor = System.Drawing.Color.White
        Me.lbDitta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDitta.Location = New System.Drawing.Point(51, 20)
        Me.lbDitta.Name = "lbDitta"
        Me.lbDitta.NTSDbField = ""
        Me.lbDitta.Size = New System.Drawing.Size(100, 19)
        Me.lbDitta.TabIndex = 7
        Me.lbDitta.Text = "SOLNONEX Informatica"
        Me.lbDitta.Tooltip = ""
        Me.lbDitta.UseMnemonic = False
        '
        'lbNomeUtente
        '
        Me.lbNomeUtente.BackColor = System.Drawing.Color.White
        Me.lbNomeUtente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNomeUtente.Location = New System.Drawing.Point(51, 1)
        Me.lbNomeUtente.Name = "lbNomeUtente"
        Me.lbNomeUtente.NTSDbField = ""
        Me.lbNomeUtente.Size = New System.Drawing.Size(100, 18)
        Me.lbNomeUtente.TabIndex = 6
        Me.lbNomeUtente.Text = "Nome Cognome"
        Me.lbNomeUtente.Tooltip = ""
        Me.lbNomeUtente.UseMnemonic = False
        '
        'imgUser
        '
        Me.imgUser.AllowDrop = True
        Me.imgUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgUser.EditValue = resources.GetObject("imgUser.EditValue")
        Me.imgUser.Location = New System.Drawing.Point(4, 2)
        Me.imgUser.Name = "imgUser"
        Me.imgUser.NTSContextMenu = Nothing
        Me.imgUser.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.imgUser.Properties.Appearance.Options.UseBackColor = True
        Me.imgUser.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgUser.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.imgUser.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.imgUser.Properties.ShowMenu = False
        Me.imgUser.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.imgUser.Size = New System.Drawing.Size(45, 40)
        Me.imgUser.TabIndex = 5
        Me.imgUser.ToolTip = "Click destro per cambiare immagine"
        '
        'lbWhite3
        '
        Me.lbWhite3.BackColor = System.Drawing.Color.White
        Me.lbWhite3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbWhite3.Location = New System.Drawing.Point(0, 0)
        Me.lbWhite3.Name = "lbWhite3"
        Me.lbWhite3.NTSDbField = ""
        Me.lbWhite3.Size = New System.Drawing.Size(151, 48)
        Me.lbWhite3.TabIndex = 17
        Me.lbWhite3.Tooltip = ""
        Me.lbWhite3.UseMnemonic = False
        '
        'cmdRelazioni
        '
        Me.cmdRelazioni.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdRelazioni.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRelazioni.Appearance.Options.UseBackColor = True
        Me.cmdRelazioni.Appearance.Options.UseFont = True
        Me.cmdRelazioni.Appearance.Options.UseTextOptions = True
        Me.cmdRelazioni.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdRelazioni.ImagePath = ""
        Me.cmdRelazioni.ImageText = ""
        Me.cmdRelazioni.Location = New System.Drawing.Point(4, 48)
        Me.cmdRelazioni.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.cmdRelazioni.Name = "cmdRelazioni"
        Me.cmdRelazioni.NTSContextMenu = Nothing
        Me.cmdRelazioni.Size = New System.Drawing.Size(142, 30)
        Me.cmdRelazioni.TabIndex = 1
        Me.cmdRelazioni.TabStop = False
        Me.cmdRelazioni.Text = "Relazioni"
        '
        'cmdNotizie
        '
        Me.cmdNotizie.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdNotizie.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNotizie.Appearance.Options.UseBackColor = True
        Me.cmdNotizie.Appearance.Options.UseFont = True
        Me.cmdNotizie.Appearance.Options.UseTextOptions = True
        Me.cmdNotizie.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdNotizie.ImagePath = ""
        Me.cmdNotizie.ImageText = ""
        Me.cmdNotizie.Location = New System.Drawing.Point(4, 80)
        Me.cmdNotizie.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.cmdNotizie.Name = "cmdNotizie"
        Me.cmdNotizie.NTSContextMenu = Nothing
        Me.cmdNotizie.Size = New System.Drawing.Size(142, 30)
        Me.cmdNotizie.TabIndex = 3
        Me.cmdNotizie.TabStop = False
        Me.cmdNotizie.Text = "Notizie"
        '
        'cmdEventi
        '
        Me.cmdEventi.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdEventi.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEventi.Appearance.Options.UseBackColor = True
        Me.cmdEventi.Appearance.Options.UseFont = True
        Me.cmdEventi.Appearance.Options.UseTextOptions = True
        Me.cmdEventi.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdEventi.ImagePath = ""
        Me.cmdEventi.ImageText = ""
        Me.cmdEventi.Location = New System.Drawing.Point(4, 144)
        Me.cmdEventi.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.cmdEventi.Name = "cmdEventi"
        Me.cmdEventi.NTSContextMenu = Nothing
        Me.cmdEventi.Size = New System.Drawing.Size(142, 30)
        Me.cmdEventi.TabIndex = 5
        Me.cmdEventi.TabStop = False
        Me.cmdEventi.Text = "Eventi"
        '
        'cmdMessaggi
        '
        Me.cmdMessaggi.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdMessaggi.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMessaggi.Appearance.Options.UseBackColor = True
        Me.cmdMessaggi.Appearance.Options.UseFont = True
        Me.cmdMessaggi.Appearance.Options.UseTextOptions = True
        Me.cmdMessaggi.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdMessaggi.ImagePath = ""
        Me.cmdMessaggi.ImageText = ""
        Me.cmdMessaggi.Location = New System.Drawing.Point(4, 112)
        Me.cmdMessaggi.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.cmdMessaggi.Name = "cmdMessaggi"
        Me.cmdMessaggi.NTSContextMenu = Nothing
        Me.cmdMessaggi.Size = New System.Drawing.Size(142, 30)
        Me.cmdMessaggi.TabIndex = 4
        Me.cmdMessaggi.TabStop = False
        Me.cmdMessaggi.Text = "Messaggi"
        '
        'lbWhite4
        '
        Me.lbWhite4.BackColor = System.Drawing.Color.White
        Me.lbWhite4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbWhite4.Location = New System.Drawing.Point(0, 0)
        Me.lbWhite4.Name = "lbWhite4"
        Me.lbWhite4.NTSDbField = ""
        Me.lbWhite4.Size = New System.Drawing.Size(151, 441)
        Me.lbWhite4.TabIndex = 17
        Me.lbWhite4.Tooltip = ""
        Me.lbWhite4.UseMnemonic = False
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'FRM__MENU_X
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(649, 441)
        Me.Controls.Add(Me.pnGmen)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton = True
        Me.Name = "FRM__MENU_X"
        Me.Text = "MENU PROGRAMMI"
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnGmen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGmen.ResumeLayout(False)
        CType(Me.pnBusMenuBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnBusMenuBase.ResumeLayout(False)
        CType(Me.pnBusMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnBusMenu.ResumeLayout(False)
        CType(Me.pnMenuPers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMenuPers.ResumeLayout(False)
        CType(Me.pcLogoriv.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnBusMenuTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnBusMenuTop.ResumeLayout(False)
        Me.pnBusMenuTop.PerformLayout()
        CType(Me.cbRecentPrg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edEseguiProg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnMessaggio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMessaggio.ResumeLayout(False)
        CType(Me.pnMessaggiFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMessaggiFill.ResumeLayout(False)
        CType(Me.grMessaggi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvMessaggi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnMessaggiTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMessaggiTop.ResumeLayout(False)
        CType(Me.pnRelazioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRelazioni.ResumeLayout(False)
        CType(Me.pnRelazioniFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRelazioniFill.ResumeLayout(False)
        CType(Me.pnRelazioniUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRelazioniUser.ResumeLayout(False)
        CType(Me.pnRelazioniBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRelazioniBottom.ResumeLayout(False)
        CType(Me.pnRelazioniTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRelazioniTop.ResumeLayout(False)
        CType(Me.edCercaUtenti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnRelazioniTipo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRelazioniTipo.ResumeLayout(False)
        CType(Me.pnRelazioniListe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRelazioniListe.ResumeLayout(False)
        CType(Me.pnNotizie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnNotizie.ResumeLayout(False)
        CType(Me.pnNotizieFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnNotizieFill.ResumeLayout(False)
        CType(Me.grNotizie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvNotizie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnTopNotizie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTopNotizie.ResumeLayout(False)
        CType(Me.pnAgenda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnAgenda.ResumeLayout(False)
        CType(Me.pnMenuLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMenuLeft.ResumeLayout(False)
        CType(Me.pnMe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMe.ResumeLayout(False)
        CType(Me.imgUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

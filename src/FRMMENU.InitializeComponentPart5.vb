#Region "Imports"


Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Imports SytaVan.CReport


#End Region

Partial Public Class FRMMENU
    Inherits SytaVan.FRM__CHIL


#Region " Windows Form Designer generated code "

    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMMENU))
        '
        'lbMenuBorder2
        '
        Me.lbMenuBorder2.Location = New System.Drawing.Point(0, 37)
        Me.lbMenuBorder2.Name = "lbMenuBorder2"
        Me.lbMenuBorder2.NTSDbField = ""
        Me.lbMenuBorder2.Size = New System.Drawing.Size(416, 1)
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
        Me.cmdTrash.Location = New System.Drawing.Point(187, 1)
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
        Me.cmdAddLista.Location = New System.Drawing.Point(145, 1)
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
        Me.cmdListeNext.Location = New System.Drawing.Point(370, 1)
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
        Me.lbGrayRelaz2.Size = New System.Drawing.Size(416, 38)
        Me.lbGrayRelaz2.TabIndex = 6
        Me.lbGrayRelaz2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbGrayRelaz2.Tooltip = ""
        Me.lbGrayRelaz2.UseMnemonic = False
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
        Me.pnBusMenuBase.Location = New System.Drawing.Point(0, 0)
        Me.pnBusMenuBase.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnBusMenuBase.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnBusMenuBase.Name = "pnBusMenuBase"
        Me.pnBusMenuBase.NTSActiveTrasparency = True
        Me.pnBusMenuBase.Size = New System.Drawing.Size(416, 371)
        Me.pnBusMenuBase.TabIndex = 1
        Me.pnBusMenuBase.Text = "NtsPanel1"
        '
        'pnBusMenu
        '
        Me.pnBusMenu.AllowDrop = True
        Me.pnBusMenu.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnBusMenu.Appearance.Options.UseBackColor = True
        Me.pnBusMenu.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnBusMenu.Controls.Add(Me.lbLockedIcon)
        Me.pnBusMenu.Controls.Add(Me.cmdTrashMenu)
        Me.pnBusMenu.Controls.Add(Me.cmdMenuLock)
        Me.pnBusMenu.Controls.Add(Me.trMenu)
        Me.pnBusMenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnBusMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnBusMenu.Location = New System.Drawing.Point(0, 80)
        Me.pnBusMenu.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnBusMenu.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnBusMenu.Name = "pnBusMenu"
        Me.pnBusMenu.NTSActiveTrasparency = True
        Me.pnBusMenu.Size = New System.Drawing.Size(416, 291)
        Me.pnBusMenu.TabIndex = 1
        Me.pnBusMenu.Text = "NtsPanel1"
        '
        'lbLockedIcon
        '
        Me.lbLockedIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbLockedIcon.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.lbLockedIcon.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLockedIcon.ForeColor = System.Drawing.Color.DarkRed
        Me.lbLockedIcon.Location = New System.Drawing.Point(130, 260)
        Me.lbLockedIcon.Name = "lbLockedIcon"
        Me.lbLockedIcon.NTSDbField = ""
        Me.lbLockedIcon.Size = New System.Drawing.Size(196, 29)
        Me.lbLockedIcon.TabIndex = 3
        Me.lbLockedIcon.Text = "Non è possibile spostare le icone se il lucchetto è bloccato"
        Me.lbLockedIcon.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbLockedIcon.Tooltip = ""
        Me.lbLockedIcon.UseMnemonic = False
        Me.lbLockedIcon.Visible = False
        '
        'pnBusMenuTop
        '
        Me.pnBusMenuTop.AllowDrop = True
        Me.pnBusMenuTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnBusMenuTop.Appearance.Options.UseBackColor = True
        Me.pnBusMenuTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnBusMenuTop.Controls.Add(Me.cbRecentPrg)
        Me.pnBusMenuTop.Controls.Add(Me.edEseguiProg)
        Me.pnBusMenuTop.Controls.Add(Me.cmdRun)
        Me.pnBusMenuTop.Controls.Add(Me.lbGrayMenuTop)
        Me.pnBusMenuTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnBusMenuTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnBusMenuTop.Location = New System.Drawing.Point(0, 0)
        Me.pnBusMenuTop.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnBusMenuTop.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnBusMenuTop.Name = "pnBusMenuTop"
        Me.pnBusMenuTop.NTSActiveTrasparency = True
        Me.pnBusMenuTop.Size = New System.Drawing.Size(416, 80)
        Me.pnBusMenuTop.TabIndex = 1
        Me.pnBusMenuTop.Text = "NtsPanel1"
        '
        'cbRecentPrg
        '
        Me.cbRecentPrg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbRecentPrg.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbRecentPrg.DataSource = Nothing
        Me.cbRecentPrg.DisplayMember = ""
        Me.cbRecentPrg.Location = New System.Drawing.Point(72, 48)
        Me.cbRecentPrg.Name = "cbRecentPrg"
        Me.cbRecentPrg.NTSDbField = ""
        Me.cbRecentPrg.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbRecentPrg.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRecentPrg.Properties.Appearance.Options.UseBackColor = True
        Me.cbRecentPrg.Properties.Appearance.Options.UseFont = True
        Me.cbRecentPrg.Properties.AutoHeight = False
        Me.cbRecentPrg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbRecentPrg.Properties.DropDownRows = 30
        Me.cbRecentPrg.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbRecentPrg.SelectedValue = ""
        Me.cbRecentPrg.Size = New System.Drawing.Size(238, 26)
        Me.cbRecentPrg.TabIndex = 19
        Me.cbRecentPrg.ValueMember = ""
        '
        'edEseguiProg
        '
        Me.edEseguiProg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.edEseguiProg.Size = New System.Drawing.Size(238, 30)
        Me.edEseguiProg.TabIndex = 18
        '
        'cmdRun
        '
        Me.cmdRun.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRun.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.cmdRun.Appearance.Options.UseFont = True
        Me.cmdRun.ImagePath = ""
        Me.cmdRun.ImageText = ""
        Me.cmdRun.Location = New System.Drawing.Point(321, 9)
        Me.cmdRun.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdRun.MinimumSize = New System.Drawing.Size(1, 29)
        Me.cmdRun.Name = "cmdRun"
        Me.cmdRun.NTSContextMenu = Nothing
        Me.cmdRun.Size = New System.Drawing.Size(89, 30)
        Me.cmdRun.TabIndex = 17
        Me.cmdRun.Text = "Avvia"
        '
        'pnAgenda
        '
        Me.pnAgenda.AllowDrop = True
        Me.pnAgenda.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAgenda.Appearance.Options.UseBackColor = True
        Me.pnAgenda.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAgenda.Controls.Add(Me.cePlan)
        Me.pnAgenda.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAgenda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAgenda.Location = New System.Drawing.Point(0, 0)
        Me.pnAgenda.Name = "pnAgenda"
        Me.pnAgenda.NTSActiveTrasparency = True
        Me.pnAgenda.Size = New System.Drawing.Size(416, 371)
        Me.pnAgenda.TabIndex = 3
        Me.pnAgenda.Text = "NtsPanel1"
        '
        'cePlan
        '
        Me.cePlan.Cursor = System.Windows.Forms.Cursors.Default
        Me.cePlan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cePlan.Location = New System.Drawing.Point(0, 0)
        Me.cePlan.MinimumSize = New System.Drawing.Size(373, 341)
        Me.cePlan.Name = "cePlan"
        Me.cePlan.NTSMenu = Nothing
        Me.cePlan.Size = New System.Drawing.Size(416, 371)
        Me.cePlan.strNomeCampo = ""
        Me.cePlan.TabIndex = 0
        '
        'pnRicerca
        '
        Me.pnRicerca.AllowDrop = True
        Me.pnRicerca.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnRicerca.Appearance.Options.UseBackColor = True
        Me.pnRicerca.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnRicerca.Controls.Add(Me.fmRicercaProgrammi)
        Me.pnRicerca.Controls.Add(Me.fmRicercaClienti)
        Me.pnRicerca.Controls.Add(Me.fmRicercaArticoli)
        Me.pnRicerca.Controls.Add(Me.pnRicercaNoRes)
        Me.pnRicerca.Controls.Add(Me.lbBackRicerca)
        Me.pnRicerca.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnRicerca.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnRicerca.Location = New System.Drawing.Point(0, 0)
        Me.pnRicerca.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnRicerca.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnRicerca.Name = "pnRicerca"
        Me.pnRicerca.NTSActiveTrasparency = True
        Me.pnRicerca.Size = New System.Drawing.Size(416, 371)
        Me.pnRicerca.TabIndex = 2
        Me.pnRicerca.Text = "NtsPanel1"
        '
        'fmRicercaProgrammi
        '
        Me.fmRicercaProgrammi.AllowDrop = True
        Me.fmRicercaProgrammi.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.fmRicercaProgrammi.Appearance.Options.UseBackColor = True
        Me.fmRicercaProgrammi.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmRicercaProgrammi.Location = New System.Drawing.Point(86, 314)
        Me.fmRicercaProgrammi.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.fmRicercaProgrammi.LookAndFeel.UseDefaultLookAndFeel = False
        Me.fmRicercaProgrammi.Name = "fmRicercaProgrammi"
        Me.fmRicercaProgrammi.Size = New System.Drawing.Size(200, 65)
        Me.fmRicercaProgrammi.TabIndex = 3
        Me.fmRicercaProgrammi.Text = "Programmi"
        '
        'fmRicercaClienti
        '
        Me.fmRicercaClienti.AllowDrop = True
        Me.fmRicercaClienti.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.fmRicercaClienti.Appearance.Options.UseBackColor = True
        Me.fmRicercaClienti.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmRicercaClienti.Location = New System.Drawing.Point(86, 189)
        Me.fmRicercaClienti.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.fmRicercaClienti.LookAndFeel.UseDefaultLookAndFeel = False
        Me.fmRicercaClienti.Name = "fmRicercaClienti"
        Me.fmRicercaClienti.Size = New System.Drawing.Size(200, 100)
        Me.fmRicercaClienti.TabIndex = 3
        Me.fmRicercaClienti.Text = "Clienti e fornitori"
        '
        'fmRicercaArticoli
        '
        Me.fmRicercaArticoli.AllowDrop = True
        Me.fmRicercaArticoli.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.fmRicercaArticoli.Appearance.ForeColor = System.Drawing.Color.White
        Me.fmRicercaArticoli.Appearance.Options.UseBackColor = True
        Me.fmRicercaArticoli.Appearance.Options.UseForeColor = True
        Me.fmRicercaArticoli.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmRicercaArticoli.Location = New System.Drawing.Point(45, 83)
        Me.fmRicercaArticoli.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.fmRicercaArticoli.LookAndFeel.UseDefaultLookAndFeel = False
        Me.fmRicercaArticoli.Name = "fmRicercaArticoli"
        Me.fmRicercaArticoli.Size = New System.Drawing.Size(200, 100)
        Me.fmRicercaArticoli.TabIndex = 2
        Me.fmRicercaArticoli.Text = "Articoli"
        '
        'pnRicercaNoRes
        '
        Me.pnRicercaNoRes.AllowDrop = True
        Me.pnRicercaNoRes.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnRicercaNoRes.Appearance.Options.UseBackColor = True
        Me.pnRicercaNoRes.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnRicercaNoRes.Controls.Add(Me.cmdRicercaArticoli)
        Me.pnRicercaNoRes.Controls.Add(Me.cmdRicercaClienti)
        Me.pnRicercaNoRes.Controls.Add(Me.cmdRicercaProgrammi)
        Me.pnRicercaNoRes.Controls.Add(Me.lbGray4)
        Me.pnRicercaNoRes.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnRicercaNoRes.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnRicercaNoRes.Location = New System.Drawing.Point(0, 0)
        Me.pnRicercaNoRes.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnRicercaNoRes.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnRicercaNoRes.Name = "pnRicercaNoRes"
        Me.pnRicercaNoRes.NTSActiveTrasparency = True
        Me.pnRicercaNoRes.Size = New System.Drawing.Size(416, 42)
        Me.pnRicercaNoRes.TabIndex = 1
        Me.pnRicercaNoRes.Text = "NtsPanel1"
        '
        'cmdRicercaArticoli
        '
        Me.cmdRicercaArticoli.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdRicercaArticoli.Appearance.BackColor = System.Drawing.Color.Beige
        Me.cmdRicercaArticoli.Appearance.Options.UseBackColor = True
        Me.cmdRicercaArticoli.Appearance.Options.UseTextOptions = True
        Me.cmdRicercaArticoli.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.cmdRicercaArticoli.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cmdRicercaArticoli.Image = CType(resources.GetObject("cmdRicercaArticoli.Image"), System.Drawing.Image)
        Me.cmdRicercaArticoli.ImagePath = ""
        Me.cmdRicercaArticoli.ImageText = ""
        Me.cmdRicercaArticoli.Location = New System.Drawing.Point(220, 2)
        Me.cmdRicercaArticoli.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdRicercaArticoli.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdRicercaArticoli.Name = "cmdRicercaArticoli"
        Me.cmdRicercaArticoli.NTSContextMenu = Nothing
        Me.cmdRicercaArticoli.Size = New System.Drawing.Size(105, 37)
        Me.cmdRicercaArticoli.TabIndex = 13
        Me.cmdRicercaArticoli.Text = "Articoli (0)"
        '
        'cmdRicercaClienti
        '
        Me.cmdRicercaClienti.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdRicercaClienti.Appearance.BackColor = System.Drawing.Color.Beige
        Me.cmdRicercaClienti.Appearance.Options.UseBackColor = True
        Me.cmdRicercaClienti.Appearance.Options.UseTextOptions = True
        Me.cmdRicercaClienti.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.cmdRicercaClienti.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cmdRicercaClienti.Image = CType(resources.GetObject("cmdRicercaClienti.Image"), System.Drawing.Image)
        Me.cmdRicercaClienti.ImagePath = ""
        Me.cmdRicercaClienti.ImageText = ""
        Me.cmdRicercaClienti.Location = New System.Drawing.Point(109, 2)
        Me.cmdRicercaClienti.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdRicercaClienti.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdRicercaClienti.Name = "cmdRicercaClienti"
        Me.cmdRicercaClienti.NTSContextMenu = Nothing
        Me.cmdRicercaClienti.Size = New System.Drawing.Size(105, 37)
        Me.cmdRicercaClienti.TabIndex = 12
        Me.cmdRicercaClienti.Text = "Clienti (0)"
        '
        'cmdRicercaProgrammi
        '
        Me.cmdRicercaProgrammi.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdRicercaProgrammi.Appearance.BackColor = System.Drawing.Color.Beige
        Me.cmdRicercaProgrammi.Appearance.Options.UseBackColor = True
        Me.cmdRicercaProgrammi.Appearance.Options.UseTextOptions = True
        Me.cmdRicercaProgrammi.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.cmdRicercaProgrammi.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cmdRicercaProgrammi.Image = CType(resources.GetObject("cmdRicercaProgrammi.Image"), System.Drawing.Image)
        Me.cmdRicercaProgrammi.ImagePath = ""
        Me.cmdRicercaProgrammi.ImageText = ""
        Me.cmdRicercaProgrammi.Location = New System.Drawing.Point(-2, 2)
        Me.cmdRicercaProgrammi.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdRicercaProgrammi.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdRicercaProgrammi.Name = "cmdRicercaProgrammi"
        Me.cmdRicercaProgrammi.NTSContextMenu = Nothing
        Me.cmdRicercaProgrammi.Size = New System.Drawing.Size(105, 37)
        Me.cmdRicercaProgrammi.TabIndex = 11
        Me.cmdRicercaProgrammi.Text = "Programmi (0)"
        '
        'lbGray4
        '
        Me.lbGray4.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.lbGray4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbGray4.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lbGray4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lbGray4.Location = New System.Drawing.Point(0, 0)
        Me.lbGray4.Name = "lbGray4"
        Me.lbGray4.NTSDbField = ""
        Me.lbGray4.Size = New System.Drawing.Size(416, 42)
        Me.lbGray4.TabIndex = 14
        Me.lbGray4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbGray4.Tooltip = ""
        Me.lbGray4.UseMnemonic = False
        '
        'lbBackRicerca
        '
        Me.lbBackRicerca.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackRicerca.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackRicerca.Location = New System.Drawing.Point(0, 0)
        Me.lbBackRicerca.Name = "lbBackRicerca"
        Me.lbBackRicerca.NTSDbField = ""
        Me.lbBackRicerca.Size = New System.Drawing.Size(416, 371)
        Me.lbBackRicerca.TabIndex = 4
        Me.lbBackRicerca.Tooltip = ""
        Me.lbBackRicerca.UseMnemonic = False
        '
        'pnTop
        '
        Me.pnTop.AllowDrop = True
        Me.pnTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTop.Appearance.Options.UseBackColor = True
        Me.pnTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTop.Controls.Add(Me.imgFriendly)
        Me.pnTop.Controls.Add(Me.pbBarra2)
        Me.pnTop.Controls.Add(Me.pbBarra1)
        Me.pnTop.Controls.Add(Me.wbLogo)
        Me.pnTop.Controls.Add(Me.lbSocialERP)
        Me.pnTop.Controls.Add(Me.lbDataOggi)
        Me.pnTop.Controls.Add(Me.lbWhite7)
        Me.pnTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTop.Location = New System.Drawing.Point(0, 0)
        Me.pnTop.Name = "pnTop"
        Me.pnTop.NTSActiveTrasparency = True
        Me.pnTop.Size = New System.Drawing.Size(800, 63)
        Me.pnTop.TabIndex = 3
        Me.pnTop.Text = "NtsPanel1"
        '
        'imgFriendly
        '
        Me.imgFriendly.AllowDrop = True
        Me.imgFriendly.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgFriendly.EditValue = CType(resources.GetObject("imgFriendly.EditValue"), Object)
        Me.imgFriendly.Location = New System.Drawing.Point(195, 5)
        Me.imgFriendly.Name = "imgFriendly"
        Me.imgFriendly.NTSContextMenu = Nothing
        Me.imgFriendly.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.imgFriendly.Properties.Appearance.Options.UseBackColor = True
        Me.imgFriendly.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.imgFriendly.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.imgFriendly.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.imgFriendly.Properties.ShowMenu = False
        Me.imgFriendly.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.imgFriendly.Size = New System.Drawing.Size(228, 49)
        Me.imgFriendly.TabIndex = 9
        Me.imgFriendly.Visible = False
        '
        'pbBarra2
        '
        Me.pbBarra2.AllowDrop = True
        Me.pbBarra2.Cursor = System.Windows.Forms.Cursors.Default
        Me.pbBarra2.EditValue = CType(resources.GetObject("pbBarra2.EditValue"), Object)
        Me.pbBarra2.Location = New System.Drawing.Point(426, 5)
        Me.pbBarra2.Name = "pbBarra2"
        Me.pbBarra2.NTSContextMenu = Nothing
        Me.pbBarra2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pbBarra2.Properties.Appearance.Options.UseBackColor = True
        Me.pbBarra2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pbBarra2.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pbBarra2.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pbBarra2.Properties.ShowMenu = False
        Me.pbBarra2.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.pbBarra2.Size = New System.Drawing.Size(3, 50)
        Me.pbBarra2.TabIndex = 8
        '
        'pbBarra1
        '
        Me.pbBarra1.AllowDrop = True
        Me.pbBarra1.Cursor = System.Windows.Forms.Cursors.Default
        Me.pbBarra1.EditValue = CType(resources.GetObject("pbBarra1.EditValue"), Object)
        Me.pbBarra1.Location = New System.Drawing.Point(190, 5)
        Me.pbBarra1.Name = "pbBarra1"
        Me.pbBarra1.NTSContextMenu = Nothing
        Me.pbBarra1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pbBarra1.Properties.Appearance.Options.UseBackColor = True
        Me.pbBarra1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pbBarra1.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pbBarra1.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pbBarra1.Properties.ShowMenu = False
        Me.pbBarra1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.pbBarra1.Size = New System.Drawing.Size(3, 50)
        Me.pbBarra1.TabIndex = 7
        '
        'wbLogo
        '
        Me.wbLogo.AllowWebBrowserDrop = False
        Me.wbLogo.DocumentHtml = ""
        Me.wbLogo.Location = New System.Drawing.Point(4, 5)
        Me.wbLogo.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbLogo.Name = "wbLogo"
        Me.wbLogo.ScriptErrorsSuppressed = True
        Me.wbLogo.ScrollBarsEnabled = False
        Me.wbLogo.Size = New System.Drawing.Size(183, 58)
        Me.wbLogo.TabIndex = 6
        '
        'lbSocialERP
        '
        Me.lbSocialERP.AutoSize = True
        Me.lbSocialERP.BackColor = System.Drawing.Color.White
        Me.lbSocialERP.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSocialERP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.lbSocialERP.Location = New System.Drawing.Point(189, 3)
        Me.lbSocialERP.Name = "lbSocialERP"
        Me.lbSocialERP.NTSDbField = ""
        Me.lbSocialERP.Size = New System.Drawing.Size(235, 25)
        Me.lbSocialERP.TabIndex = 6
        Me.lbSocialERP.Text = "BUSINESS FOR PEOPLE"
        Me.lbSocialERP.Tooltip = ""
        Me.lbSocialERP.UseMnemonic = False
        '
        'lbDataOggi
        '
        Me.lbDataOggi.AutoSize = True
        Me.lbDataOggi.BackColor = System.Drawing.Color.White
        Me.lbDataOggi.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDataOggi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.lbDataOggi.Location = New System.Drawing.Point(430, 3)
        Me.lbDataOggi.Name = "lbDataOggi"
        Me.lbDataOggi.NTSDbField = ""
        Me.lbDataOggi.Size = New System.Drawing.Size(366, 25)
        Me.lbDataOggi.TabIndex = 5
        Me.lbDataOggi.Text = "GIOVEDI 06 SETTEMBRE 2012 h12.21"
        Me.lbDataOggi.Tooltip = ""
        Me.lbDataOggi.UseMnemonic = False
        '
        'lbWhite7
        '
        Me.lbWhite7.BackColor = System.Drawing.Color.White
        Me.lbWhite7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbWhite7.Location = New System.Drawing.Point(0, 0)
        Me.lbWhite7.Name = "lbWhite7"
        Me.lbWhite7.NTSDbField = ""
        Me.lbWhite7.Size = New System.Drawing.Size(800, 63)
        Me.lbWhite7.TabIndex = 0
        Me.lbWhite7.Tooltip = ""
        Me.lbWhite7.UseMnemonic = False
        '
        'NtsBarManager1
        '
        Me.NtsBarManager1.AllowCustomization = False
        Me.NtsBarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.NtsBar1})
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlTop)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlRight)
        Me.NtsBarManager1.Form = Me
        Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbUtente, Me.tlbUserCambiaImg, Me.tlbCambioDitta, Me.tlbDitta1, Me.tlbDitta2, Me.tlbDitta3, Me.tlbDitta4, Me.tlbDitta5, Me.tlbDitta6, Me.tlbDitta7, Me.tlbDitta8, Me.tlbDitta9, Me.tlbDitta10, Me.tlbPermessi, Me.tlbAmmi, Me.tlbAmmiSelezImg})
        Me.NtsBarManager1.MaxItemId = 17
        '
        'NtsBar1
        '
        Me.NtsBar1.BarName = "tlbMain"
        Me.NtsBar1.DockCol = 0
        Me.NtsBar1.DockRow = 0
        Me.NtsBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.NtsBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbUtente), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbAmmi)})
        Me.NtsBar1.OptionsBar.AllowQuickCustomization = False
        Me.NtsBar1.OptionsBar.DisableClose = True
        Me.NtsBar1.OptionsBar.DrawDragBorder = False
        Me.NtsBar1.OptionsBar.UseWholeRow = True
        Me.NtsBar1.Text = "tlbMain"
        Me.NtsBar1.Visible = False
        '
        'tlbUtente
        '
        Me.tlbUtente.Caption = "Utente"
        Me.tlbUtente.GlyphPath = ""
        Me.tlbUtente.Id = 0
        Me.tlbUtente.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCambioDitta), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbUserCambiaImg), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbPermessi)})
        Me.tlbUtente.Name = "tlbUtente"
        Me.tlbUtente.Visible = True
        '
        'tlbCambioDitta
        '
        Me.tlbCambioDitta.Caption = "Cambio ditta"
        Me.tlbCambioDitta.GlyphPath = ""
        Me.tlbCambioDitta.Id = 3
        Me.tlbCambioDitta.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta1), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta2), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta3), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta4), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta5), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta6), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta7), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta8), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta9), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDitta10)})
        Me.tlbCambioDitta.Name = "tlbCambioDitta"
        Me.tlbCambioDitta.Visible = True
        '
        'tlbDitta1
        '
        Me.tlbDitta1.Caption = "Ditta 1"
        Me.tlbDitta1.GlyphPath = ""
        Me.tlbDitta1.Id = 4
        Me.tlbDitta1.Name = "tlbDitta1"
        Me.tlbDitta1.NTSIsCheckBox = True
        Me.tlbDitta1.Visible = True
        '
        'tlbDitta2
        '
        Me.tlbDitta2.Caption = "Ditta 2"
        Me.tlbDitta2.GlyphPath = ""
        Me.tlbDitta2.Id = 5
        Me.tlbDitta2.Name = "tlbDitta2"
        Me.tlbDitta2.NTSIsCheckBox = True
        Me.tlbDitta2.Visible = True
        '
        'tlbDitta3
        '
        Me.tlbDitta3.Caption = "Ditta 3"
        Me.tlbDitta3.GlyphPath = ""
        Me.tlbDitta3.Id = 6
        Me.tlbDitta3.Name = "tlbDitta3"
        Me.tlbDitta3.NTSIsCheckBox = True
        Me.tlbDitta3.Visible = True
        '
        'tlbDitta4
        '
        Me.tlbDitta4.Caption = "Ditta 4"
        Me.tlbDitta4.GlyphPath = ""
        Me.tlbDitta4.Id = 7
        Me.tlbDitta4.Name = "tlbDitta4"
        Me.tlbDitta4.NTSIsCheckBox = True
        Me.tlbDitta4.Visible = True
        '
        'tlbDitta5
        '
        Me.tlbDitta5.Caption = "Ditta 5"
        Me.tlbDitta5.GlyphPath = ""
        Me.tlbDitta5.Id = 8
        Me.tlbDitta5.Name = "tlbDitta5"
        Me.tlbDitta5.NTSIsCheckBox = True
        Me.tlbDitta5.Visible = True
        '
        'tlbDitta6
        '
        Me.tlbDitta6.Caption = "Ditta 6"
        Me.tlbDitta6.GlyphPath = ""
        Me.tlbDitta6.Id = 9
        Me.tlbDitta6.Name = "tlbDitta6"
        Me.tlbDitta6.NTSIsCheckBox = True
        Me.tlbDitta6.Visible = True
        '
        'tlbDitta7
        '
        Me.tlbDitta7.Caption = "Ditta 7"
        Me.tlbDitta7.GlyphPath = ""
        Me.tlbDitta7.Id = 10
        Me.tlbDitta7.Name = "tlbDitta7"
        Me.tlbDitta7.NTSIsCheckBox = True
        Me.tlbDitta7.Visible = True
        '
        'tlbDitta8
        '
        Me.tlbDitta8.Caption = "Ditta 8"
        Me.tlbDitta8.GlyphPath = ""
        Me.tlbDitta8.Id = 11
        Me.tlbDitta8.Name = "tlbDitta8"
        Me.tlbDitta8.NTSIsCheckBox = True
        Me.tlbDitta8.Visible = True
        '
        'tlbDitta9
        '
        Me.tlbDitta9.Caption = "Ditta 9"
        Me.tlbDitta9.GlyphPath = ""
        Me.tlbDitta9.Id = 12
        Me.tlbDitta9.Name = "tlbDitta9"
        Me.tlbDitta9.NTSIsCheckBox = True
        Me.tlbDitta9.Visible = True
        '
        'tlbDitta10
        '
        Me.tlbDitta10.Caption = "Ditta 10"
        Me.tlbDitta10.GlyphPath = ""
        Me.tlbDitta10.Id = 13
        Me.tlbDitta10.Name = "tlbDitta10"
        Me.tlbDitta10.NTSIsCheckBox = True
        Me.tlbDitta10.Visible = True
        '
        'tlbUserCambiaImg
        '
        Me.tlbUserCambiaImg.Caption = "Seleziona immagine"
        Me.tlbUserCambiaImg.GlyphPath = ""
    End Sub

#End Region


End Class

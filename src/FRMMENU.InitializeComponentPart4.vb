Partial Public Class FRMMENU
    Inherits FRM__CHIL

    Private Sub InitializeComponentPart4()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMMENU))
        Me.cmdMessaggiNext.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdMessaggiNext.Name = "cmdMessaggiNext"
        Me.cmdMessaggiNext.NTSContextMenu = Nothing
        Me.cmdMessaggiNext.Size = New System.Drawing.Size(40, 30)
        Me.cmdMessaggiNext.TabIndex = 2
        Me.cmdMessaggiPrev.Image = CType(resources.GetObject("cmdMessaggiPrev.Image"), System.Drawing.Image)
        Me.cmdMessaggiPrev.ImagePath = ""
        Me.cmdMessaggiPrev.ImageText = ""
        Me.cmdMessaggiPrev.Location = New System.Drawing.Point(2, 1)
        Me.cmdMessaggiPrev.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdMessaggiPrev.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdMessaggiPrev.Name = "cmdMessaggiPrev"
        Me.cmdMessaggiPrev.NTSContextMenu = Nothing
        Me.cmdMessaggiPrev.Size = New System.Drawing.Size(40, 30)
        Me.cmdMessaggiPrev.TabIndex = 1
        '
        'lbMessaggiPagina
        '
        Me.lbMessaggiPagina.BackColor = System.Drawing.Color.LightGray
        Me.lbMessaggiPagina.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbMessaggiPagina.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMessaggiPagina.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lbMessaggiPagina.Location = New System.Drawing.Point(0, 0)
        Me.lbMessaggiPagina.Name = "lbMessaggiPagina"
        Me.lbMessaggiPagina.NTSDbField = ""
        Me.lbMessaggiPagina.Size = New System.Drawing.Size(416, 32)
        Me.lbMessaggiPagina.TabIndex = 3
        Me.lbMessaggiPagina.Text = "Pagina x di n"
        Me.lbMessaggiPagina.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbMessaggiPagina.Tooltip = ""
        Me.lbMessaggiPagina.UseMnemonic = False
        '
        'pnMessaggiTop
        '
        Me.pnMessaggiTop.AllowDrop = True
        Me.pnMessaggiTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnMessaggiTop.Appearance.Options.UseBackColor = True
        Me.pnMessaggiTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnMessaggiTop.Controls.Add(Me.cmdMsgMore)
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
        Me.pnMessaggiTop.Size = New System.Drawing.Size(416, 36)
        Me.pnMessaggiTop.TabIndex = 0
        Me.pnMessaggiTop.Text = "NtsPanel1"
        '
        'cmdMsgMore
        '
        Me.cmdMsgMore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMsgMore.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.cmdMsgMore.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMsgMore.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.cmdMsgMore.Appearance.Options.UseBackColor = True
        Me.cmdMsgMore.Appearance.Options.UseFont = True
        Me.cmdMsgMore.Appearance.Options.UseForeColor = True
        Me.cmdMsgMore.ImagePath = ""
        Me.cmdMsgMore.ImageText = ""
        Me.cmdMsgMore.Location = New System.Drawing.Point(56, 4)
        Me.cmdMsgMore.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdMsgMore.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdMsgMore.Name = "cmdMsgMore"
        Me.cmdMsgMore.NTSContextMenu = Nothing
        Me.cmdMsgMore.Size = New System.Drawing.Size(111, 29)
        Me.cmdMsgMore.TabIndex = 3
        Me.cmdMsgMore.TabStop = False
        Me.cmdMsgMore.Text = "Più messaggi"
        '
        'cmdMsgResp
        '
        Me.cmdMsgResp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMsgResp.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.cmdMsgResp.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMsgResp.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.cmdMsgResp.Appearance.Options.UseBackColor = True
        Me.cmdMsgResp.Appearance.Options.UseFont = True
        Me.cmdMsgResp.Appearance.Options.UseForeColor = True
        Me.cmdMsgResp.ImagePath = ""
        Me.cmdMsgResp.ImageText = ""
        Me.cmdMsgResp.Location = New System.Drawing.Point(168, 4)
        Me.cmdMsgResp.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdMsgResp.LookAndFeel.UseDefaultLookAndFeel = False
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
        Me.cmdMsgNuovo.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMsgNuovo.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.cmdMsgNuovo.Appearance.Options.UseBackColor = True
        Me.cmdMsgNuovo.Appearance.Options.UseFont = True
        Me.cmdMsgNuovo.Appearance.Options.UseForeColor = True
        Me.cmdMsgNuovo.Image = CType(resources.GetObject("cmdMsgNuovo.Image"), System.Drawing.Image)
        Me.cmdMsgNuovo.ImagePath = ""
        Me.cmdMsgNuovo.ImageText = ""
        Me.cmdMsgNuovo.Location = New System.Drawing.Point(259, 4)
        Me.cmdMsgNuovo.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdMsgNuovo.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdMsgNuovo.Name = "cmdMsgNuovo"
        Me.cmdMsgNuovo.NTSContextMenu = Nothing
        Me.cmdMsgNuovo.Size = New System.Drawing.Size(154, 29)
        Me.cmdMsgNuovo.TabIndex = 0
        Me.cmdMsgNuovo.TabStop = False
        Me.cmdMsgNuovo.Text = "Nuovo messaggio"
        '
        'lbMsgInfo
        '
        Me.lbMsgInfo.BackColor = System.Drawing.Color.LightGray
        Me.lbMsgInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbMsgInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMsgInfo.Location = New System.Drawing.Point(0, 0)
        Me.lbMsgInfo.Name = "lbMsgInfo"
        Me.lbMsgInfo.NTSDbField = ""
        Me.lbMsgInfo.Size = New System.Drawing.Size(416, 36)
        Me.lbMsgInfo.TabIndex = 1
        Me.lbMsgInfo.Text = "Lista messaggi"
        Me.lbMsgInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbMsgInfo.Tooltip = ""
        Me.lbMsgInfo.UseMnemonic = False
        '
        'pnNotizie
        '
        Me.pnNotizie.AllowDrop = True
        Me.pnNotizie.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnNotizie.Appearance.Options.UseBackColor = True
        Me.pnNotizie.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnNotizie.Controls.Add(Me.pnNotizieFill)
        Me.pnNotizie.Controls.Add(Me.pnNuovoMessaggio)
        Me.pnNotizie.Controls.Add(Me.pnTopNotizie)
        Me.pnNotizie.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnNotizie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnNotizie.Location = New System.Drawing.Point(0, 0)
        Me.pnNotizie.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnNotizie.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnNotizie.Name = "pnNotizie"
        Me.pnNotizie.NTSActiveTrasparency = True
        Me.pnNotizie.Size = New System.Drawing.Size(416, 371)
        Me.pnNotizie.TabIndex = 1
        Me.pnNotizie.Text = "NtsPanel2"
        '
        'pnNotizieFill
        '
        Me.pnNotizieFill.AllowDrop = True
        Me.pnNotizieFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnNotizieFill.Appearance.Options.UseBackColor = True
        Me.pnNotizieFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnNotizieFill.Controls.Add(Me.pnNotizieScroll)
        Me.pnNotizieFill.Controls.Add(Me.vScrollNotizie)
        Me.pnNotizieFill.Controls.Add(Me.lbBackNotizie)
        Me.pnNotizieFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnNotizieFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnNotizieFill.Location = New System.Drawing.Point(0, 243)
        Me.pnNotizieFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnNotizieFill.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnNotizieFill.Name = "pnNotizieFill"
        Me.pnNotizieFill.NTSActiveTrasparency = True
        Me.pnNotizieFill.Size = New System.Drawing.Size(416, 128)
        Me.pnNotizieFill.TabIndex = 2
        Me.pnNotizieFill.Text = "NtsPanel2"
        '
        'pnNotizieScroll
        '
        Me.pnNotizieScroll.AllowDrop = True
        Me.pnNotizieScroll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnNotizieScroll.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnNotizieScroll.Appearance.Options.UseBackColor = True
        Me.pnNotizieScroll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnNotizieScroll.Controls.Add(Me.lbBackNotizieScroll)
        Me.pnNotizieScroll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnNotizieScroll.Location = New System.Drawing.Point(0, 0)
        Me.pnNotizieScroll.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnNotizieScroll.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnNotizieScroll.Name = "pnNotizieScroll"
        Me.pnNotizieScroll.NTSActiveTrasparency = True
        Me.pnNotizieScroll.Size = New System.Drawing.Size(305, 156)
        Me.pnNotizieScroll.TabIndex = 1
        Me.pnNotizieScroll.Text = "NtsPanel1"
        '
        'lbBackNotizieScroll
        '
        Me.lbBackNotizieScroll.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackNotizieScroll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackNotizieScroll.Location = New System.Drawing.Point(0, 0)
        Me.lbBackNotizieScroll.Name = "lbBackNotizieScroll"
        Me.lbBackNotizieScroll.NTSDbField = ""
        Me.lbBackNotizieScroll.Size = New System.Drawing.Size(305, 156)
        Me.lbBackNotizieScroll.TabIndex = 1
        Me.lbBackNotizieScroll.Tooltip = ""
        Me.lbBackNotizieScroll.UseMnemonic = False
        '
        'vScrollNotizie
        '
        Me.vScrollNotizie.Dock = System.Windows.Forms.DockStyle.Right
        Me.vScrollNotizie.Location = New System.Drawing.Point(399, 0)
        Me.vScrollNotizie.Name = "vScrollNotizie"
        Me.vScrollNotizie.Size = New System.Drawing.Size(17, 128)
        Me.vScrollNotizie.TabIndex = 0
        '
        'lbBackNotizie
        '
        Me.lbBackNotizie.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackNotizie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackNotizie.Location = New System.Drawing.Point(0, 0)
        Me.lbBackNotizie.Name = "lbBackNotizie"
        Me.lbBackNotizie.NTSDbField = ""
        Me.lbBackNotizie.Size = New System.Drawing.Size(416, 128)
        Me.lbBackNotizie.TabIndex = 2
        Me.lbBackNotizie.Tooltip = ""
        Me.lbBackNotizie.UseMnemonic = False
        '
        'pnNuovoMessaggio
        '
        Me.pnNuovoMessaggio.AllowDrop = True
        Me.pnNuovoMessaggio.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnNuovoMessaggio.Appearance.Options.UseBackColor = True
        Me.pnNuovoMessaggio.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnNuovoMessaggio.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnNuovoMessaggio.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnNuovoMessaggio.Location = New System.Drawing.Point(0, 36)
        Me.pnNuovoMessaggio.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnNuovoMessaggio.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnNuovoMessaggio.Name = "pnNuovoMessaggio"
        Me.pnNuovoMessaggio.NTSActiveTrasparency = True
        Me.pnNuovoMessaggio.Size = New System.Drawing.Size(416, 207)
        Me.pnNuovoMessaggio.TabIndex = 1
        Me.pnNuovoMessaggio.Text = "NtsPanel2"
        Me.pnNuovoMessaggio.Visible = False
        '
        'pnTopNotizie
        '
        Me.pnTopNotizie.AllowDrop = True
        Me.pnTopNotizie.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTopNotizie.Appearance.Options.UseBackColor = True
        Me.pnTopNotizie.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTopNotizie.Controls.Add(Me.cmdApriNotizia)
        Me.pnTopNotizie.Controls.Add(Me.cmdFiltri)
        Me.pnTopNotizie.Controls.Add(Me.cmdMostraAltreNotizie)
        Me.pnTopNotizie.Controls.Add(Me.cmdNuovoMessaggio)
        Me.pnTopNotizie.Controls.Add(Me.lbGray1)
        Me.pnTopNotizie.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTopNotizie.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTopNotizie.Location = New System.Drawing.Point(0, 0)
        Me.pnTopNotizie.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnTopNotizie.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnTopNotizie.Name = "pnTopNotizie"
        Me.pnTopNotizie.NTSActiveTrasparency = True
        Me.pnTopNotizie.Size = New System.Drawing.Size(416, 36)
        Me.pnTopNotizie.TabIndex = 0
        Me.pnTopNotizie.Text = "NtsPanel2"
        '
        'cmdApriNotizia
        '
        Me.cmdApriNotizia.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.cmdApriNotizia.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApriNotizia.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.cmdApriNotizia.Appearance.Options.UseBackColor = True
        Me.cmdApriNotizia.Appearance.Options.UseFont = True
        Me.cmdApriNotizia.Appearance.Options.UseForeColor = True
        Me.cmdApriNotizia.ImagePath = ""
        Me.cmdApriNotizia.ImageText = ""
        Me.cmdApriNotizia.Location = New System.Drawing.Point(203, 4)
        Me.cmdApriNotizia.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdApriNotizia.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdApriNotizia.Name = "cmdApriNotizia"
        Me.cmdApriNotizia.NTSContextMenu = Nothing
        Me.cmdApriNotizia.Size = New System.Drawing.Size(64, 29)
        Me.cmdApriNotizia.TabIndex = 6
        Me.cmdApriNotizia.Text = "Apri"
        '
        'cmdFiltri
        '
        Me.cmdFiltri.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.cmdFiltri.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFiltri.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.cmdFiltri.Appearance.Options.UseBackColor = True
        Me.cmdFiltri.Appearance.Options.UseFont = True
        Me.cmdFiltri.Appearance.Options.UseForeColor = True
        Me.cmdFiltri.Image = CType(resources.GetObject("cmdFiltri.Image"), System.Drawing.Image)
        Me.cmdFiltri.ImagePath = ""
        Me.cmdFiltri.ImageText = ""
        Me.cmdFiltri.Location = New System.Drawing.Point(139, 4)
        Me.cmdFiltri.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdFiltri.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdFiltri.Name = "cmdFiltri"
        Me.cmdFiltri.NTSContextMenu = Nothing
        Me.cmdFiltri.Size = New System.Drawing.Size(53, 29)
        Me.cmdFiltri.TabIndex = 4
        Me.cmdFiltri.Text = "Filtri"
        '
        'cmdMostraAltreNotizie
        '
        Me.cmdMostraAltreNotizie.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.cmdMostraAltreNotizie.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMostraAltreNotizie.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.cmdMostraAltreNotizie.Appearance.Options.UseBackColor = True
        Me.cmdMostraAltreNotizie.Appearance.Options.UseFont = True
        Me.cmdMostraAltreNotizie.Appearance.Options.UseForeColor = True
        Me.cmdMostraAltreNotizie.Image = CType(resources.GetObject("cmdMostraAltreNotizie.Image"), System.Drawing.Image)
        Me.cmdMostraAltreNotizie.ImagePath = ""
        Me.cmdMostraAltreNotizie.ImageText = ""
        Me.cmdMostraAltreNotizie.Location = New System.Drawing.Point(6, 4)
        Me.cmdMostraAltreNotizie.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdMostraAltreNotizie.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdMostraAltreNotizie.Name = "cmdMostraAltreNotizie"
        Me.cmdMostraAltreNotizie.NTSContextMenu = Nothing
        Me.cmdMostraAltreNotizie.Size = New System.Drawing.Size(127, 29)
        Me.cmdMostraAltreNotizie.TabIndex = 2
        Me.cmdMostraAltreNotizie.Text = "Mostra più notizie"
        '
        'cmdNuovoMessaggio
        '
        Me.cmdNuovoMessaggio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuovoMessaggio.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.cmdNuovoMessaggio.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNuovoMessaggio.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.cmdNuovoMessaggio.Appearance.Options.UseBackColor = True
        Me.cmdNuovoMessaggio.Appearance.Options.UseFont = True
        Me.cmdNuovoMessaggio.Appearance.Options.UseForeColor = True
        Me.cmdNuovoMessaggio.Image = CType(resources.GetObject("cmdNuovoMessaggio.Image"), System.Drawing.Image)
        Me.cmdNuovoMessaggio.ImagePath = ""
        Me.cmdNuovoMessaggio.ImageText = ""
        Me.cmdNuovoMessaggio.Location = New System.Drawing.Point(321, 4)
        Me.cmdNuovoMessaggio.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdNuovoMessaggio.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdNuovoMessaggio.Name = "cmdNuovoMessaggio"
        Me.cmdNuovoMessaggio.NTSContextMenu = Nothing
        Me.cmdNuovoMessaggio.Size = New System.Drawing.Size(90, 29)
        Me.cmdNuovoMessaggio.TabIndex = 1
        Me.cmdNuovoMessaggio.Text = "Nuovo post"
        '
        'lbGray1
        '
        Me.lbGray1.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.lbGray1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbGray1.Location = New System.Drawing.Point(0, 0)
        Me.lbGray1.Name = "lbGray1"
        Me.lbGray1.NTSDbField = ""
        Me.lbGray1.Size = New System.Drawing.Size(416, 36)
        Me.lbGray1.TabIndex = 3
        Me.lbGray1.Tooltip = ""
        Me.lbGray1.UseMnemonic = False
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
        Me.pnRelazioni.Location = New System.Drawing.Point(0, 0)
        Me.pnRelazioni.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnRelazioni.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnRelazioni.Name = "pnRelazioni"
        Me.pnRelazioni.NTSActiveTrasparency = True
        Me.pnRelazioni.Size = New System.Drawing.Size(416, 371)
        Me.pnRelazioni.TabIndex = 0
        Me.pnRelazioni.Text = "NtsPanel1"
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
        Me.pnRelazioniFill.Size = New System.Drawing.Size(416, 175)
        Me.pnRelazioniFill.TabIndex = 2
        Me.pnRelazioniFill.Text = "NtsPanel1"
        '
        'lbBackRelaz1
        '
        Me.lbBackRelaz1.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackRelaz1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackRelaz1.Location = New System.Drawing.Point(0, 0)
        Me.lbBackRelaz1.Name = "lbBackRelaz1"
        Me.lbBackRelaz1.NTSDbField = ""
        Me.lbBackRelaz1.Size = New System.Drawing.Size(416, 175)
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
        Me.pnRelazioniUser.Location = New System.Drawing.Point(0, 243)
        Me.pnRelazioniUser.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnRelazioniUser.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnRelazioniUser.Name = "pnRelazioniUser"
        Me.pnRelazioniUser.NTSActiveTrasparency = True
        Me.pnRelazioniUser.Size = New System.Drawing.Size(416, 38)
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
        Me.cmdTrashRelaz.Location = New System.Drawing.Point(207, 1)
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
        Me.cmdRelazNext.Location = New System.Drawing.Point(370, 1)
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
        Me.lbGrayRelaz1.Size = New System.Drawing.Size(416, 38)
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
        Me.pnRelazioniBottom.Location = New System.Drawing.Point(0, 281)
        Me.pnRelazioniBottom.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnRelazioniBottom.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnRelazioniBottom.Name = "pnRelazioniBottom"
        Me.pnRelazioniBottom.NTSActiveTrasparency = True
        Me.pnRelazioniBottom.Size = New System.Drawing.Size(416, 52)
        Me.pnRelazioniBottom.TabIndex = 3
        Me.pnRelazioniBottom.Text = "NtsPanel1"
        '
        'lbBackRelaz3
        '
        Me.lbBackRelaz3.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackRelaz3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackRelaz3.Location = New System.Drawing.Point(0, 0)
        Me.lbBackRelaz3.Name = "lbBackRelaz3"
        Me.lbBackRelaz3.NTSDbField = ""
        Me.lbBackRelaz3.Size = New System.Drawing.Size(416, 52)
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
        Me.pnRelazioniTop.Size = New System.Drawing.Size(416, 32)
        Me.pnRelazioniTop.TabIndex = 1
        Me.pnRelazioniTop.Text = "NtsPanel1"
        '
        'cmdRelazRefresh
        '
        Me.cmdRelazRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRelazRefresh.ImagePath = ""
        Me.cmdRelazRefresh.ImageText = ""
        Me.cmdRelazRefresh.Location = New System.Drawing.Point(331, 3)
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
        Me.edCercaUtenti.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close, "", -1, True, False, False, DevExpress.Utils.HorzAlignment.Center, Nothing)})
        Me.edCercaUtenti.Properties.MaxLength = 65536
        Me.edCercaUtenti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edCercaUtenti.Size = New System.Drawing.Size(321, 26)
        Me.edCercaUtenti.TabIndex = 0
        '
        'lbBackRelaz2
        '
        Me.lbBackRelaz2.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackRelaz2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackRelaz2.Location = New System.Drawing.Point(0, 0)
        Me.lbBackRelaz2.Name = "lbBackRelaz2"
        Me.lbBackRelaz2.NTSDbField = ""
        Me.lbBackRelaz2.Size = New System.Drawing.Size(416, 32)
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
        Me.pnRelazioniTipo.Size = New System.Drawing.Size(416, 36)
        Me.pnRelazioniTipo.TabIndex = 5
        Me.pnRelazioniTipo.Text = "NtsPanel1"
        '
        'cmdRelazioniTipo
        '
        Me.cmdRelazioniTipo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRelazioniTipo.Appearance.BackColor = System.Drawing.Color.LightGray
        Me.cmdRelazioniTipo.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRelazioniTipo.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.cmdRelazioniTipo.Appearance.Options.UseBackColor = True
        Me.cmdRelazioniTipo.Appearance.Options.UseFont = True
        Me.cmdRelazioniTipo.Appearance.Options.UseForeColor = True
        Me.cmdRelazioniTipo.Image = CType(resources.GetObject("cmdRelazioniTipo.Image"), System.Drawing.Image)
        Me.cmdRelazioniTipo.ImagePath = ""
        Me.cmdRelazioniTipo.ImageText = ""
        Me.cmdRelazioniTipo.Location = New System.Drawing.Point(240, 4)
        Me.cmdRelazioniTipo.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdRelazioniTipo.LookAndFeel.UseDefaultLookAndFeel = False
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
        Me.lbRelazioniDesc.Size = New System.Drawing.Size(416, 36)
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
        Me.pnRelazioniListe.Location = New System.Drawing.Point(0, 333)
        Me.pnRelazioniListe.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnRelazioniListe.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnRelazioniListe.Name = "pnRelazioniListe"
        Me.pnRelazioniListe.NTSActiveTrasparency = True
        Me.pnRelazioniListe.Size = New System.Drawing.Size(416, 38)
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
        Me.cmdRenameLista.Location = New System.Drawing.Point(229, 1)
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
    End Sub
End Class

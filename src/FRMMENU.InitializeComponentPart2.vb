Partial Public Class FRMMENU
    Inherits SytaVan.FRM__CHIL

    Private Sub InitializeComponentPart2()
        'N.B.: Tutto questo codice è stato spostato dal Initialize component 
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMMENU))
        '
        'wbBanner3
        '
        Me.wbBanner3.Location = New System.Drawing.Point(2, 226)
        Me.wbBanner3.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbBanner3.Name = "wbBanner3"
        Me.wbBanner3.ScriptErrorsSuppressed = True
        Me.wbBanner3.ScrollBarsEnabled = False
        Me.wbBanner3.Size = New System.Drawing.Size(190, 110)
        Me.wbBanner3.TabIndex = 6
        '
        'wbBanner4
        '
        Me.wbBanner4.AllowWebBrowserDrop = False
        Me.wbBanner4.DocumentHtml = ""
        Me.wbBanner4.Location = New System.Drawing.Point(2, 339)
        Me.wbBanner4.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbBanner4.Name = "wbBanner4"
        Me.wbBanner4.ScriptErrorsSuppressed = True
        Me.wbBanner4.ScrollBarsEnabled = False
        Me.wbBanner4.Size = New System.Drawing.Size(190, 110)
        Me.wbBanner4.TabIndex = 5
        '
        'wbBanner5
        '
        Me.wbBanner5.AllowWebBrowserDrop = False
        Me.wbBanner5.DocumentHtml = ""
        Me.wbBanner5.Location = New System.Drawing.Point(2, 452)
        Me.wbBanner5.Margin = New System.Windows.Forms.Padding(0)
        Me.wbBanner5.Name = "wbBanner5"
        Me.wbBanner5.ScriptErrorsSuppressed = True
        Me.wbBanner5.ScrollBarsEnabled = False
        Me.wbBanner5.Size = New System.Drawing.Size(190, 110)
        Me.wbBanner5.TabIndex = 3
        Me.wbBanner5.Url = New System.Uri("http://www.sytavan.example/busforpeople.html", System.UriKind.Absolute)
        '
        'lbWhite6
        '
        Me.lbWhite6.BackColor = System.Drawing.Color.White
        Me.lbWhite6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbWhite6.Location = New System.Drawing.Point(0, 0)
        Me.lbWhite6.Name = "lbWhite6"
        Me.lbWhite6.NTSDbField = ""
        Me.lbWhite6.Size = New System.Drawing.Size(194, 493)
        Me.lbWhite6.TabIndex = 17
        Me.lbWhite6.Tooltip = ""
        Me.lbWhite6.UseMnemonic = False
        '
        'mnuPop
        '
        Me.mnuPop.AllowDrop = True
        Me.mnuPop.Name = "mnuPop"
        Me.mnuPop.Size = New System.Drawing.Size(61, 4)
        '
        'pnMenuLeft
        '
        Me.pnMenuLeft.AllowDrop = True
        Me.pnMenuLeft.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnMenuLeft.Appearance.Options.UseBackColor = True
        Me.pnMenuLeft.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnMenuLeft.Controls.Add(Me.pnLeftFill)
        Me.pnMenuLeft.Controls.Add(Me.pnLeftButton)
        Me.pnMenuLeft.Controls.Add(Me.pnLeftBottom)
        Me.pnMenuLeft.Controls.Add(Me.pnMe)
        Me.pnMenuLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnMenuLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnMenuLeft.Location = New System.Drawing.Point(0, 63)
        Me.pnMenuLeft.Name = "pnMenuLeft"
        Me.pnMenuLeft.NTSActiveTrasparency = True
        Me.pnMenuLeft.Size = New System.Drawing.Size(190, 493)
        Me.pnMenuLeft.TabIndex = 1
        '
        'pnLeftFill
        '
        Me.pnLeftFill.AllowDrop = True
        Me.pnLeftFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnLeftFill.Appearance.Options.UseBackColor = True
        Me.pnLeftFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnLeftFill.Controls.Add(Me.ceEvent3)
        Me.pnLeftFill.Controls.Add(Me.ceEvent2)
        Me.pnLeftFill.Controls.Add(Me.ceEvent1)
        Me.pnLeftFill.Controls.Add(Me.lbWhite1)
        Me.pnLeftFill.Controls.Add(Me.pnRicercaStart)
        Me.pnLeftFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnLeftFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnLeftFill.Location = New System.Drawing.Point(0, 240)
        Me.pnLeftFill.Name = "pnLeftFill"
        Me.pnLeftFill.NTSActiveTrasparency = True
        Me.pnLeftFill.Size = New System.Drawing.Size(190, 220)
        Me.pnLeftFill.TabIndex = 13
        Me.pnLeftFill.Text = "NtsPanel1"
        '
        'ceEvent3
        '
        Me.ceEvent3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ceEvent3.Location = New System.Drawing.Point(0, -47)
        Me.ceEvent3.Name = "ceEvent3"
        Me.ceEvent3.pnImage = Nothing
        Me.ceEvent3.Size = New System.Drawing.Size(190, 70)
        Me.ceEvent3.strNomeCampo = ""
        Me.ceEvent3.TabIndex = 19
        '
        'ceEvent2
        '
        Me.ceEvent2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ceEvent2.Location = New System.Drawing.Point(0, 23)
        Me.ceEvent2.Name = "ceEvent2"
        Me.ceEvent2.pnImage = Nothing
        Me.ceEvent2.Size = New System.Drawing.Size(190, 70)
        Me.ceEvent2.strNomeCampo = ""
        Me.ceEvent2.TabIndex = 18
        '
        'ceEvent1
        '
        Me.ceEvent1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ceEvent1.Location = New System.Drawing.Point(0, 93)
        Me.ceEvent1.Name = "ceEvent1"
        Me.ceEvent1.pnImage = Nothing
        Me.ceEvent1.Size = New System.Drawing.Size(190, 70)
        Me.ceEvent1.strNomeCampo = ""
        Me.ceEvent1.TabIndex = 17
        '
        'lbWhite1
        '
        Me.lbWhite1.BackColor = System.Drawing.Color.White
        Me.lbWhite1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbWhite1.Location = New System.Drawing.Point(0, 0)
        Me.lbWhite1.Name = "lbWhite1"
        Me.lbWhite1.NTSDbField = ""
        Me.lbWhite1.Size = New System.Drawing.Size(190, 163)
        Me.lbWhite1.TabIndex = 16
        Me.lbWhite1.Tooltip = ""
        Me.lbWhite1.UseMnemonic = False
        '
        'pnRicercaStart
        '
        Me.pnRicercaStart.AllowDrop = True
        Me.pnRicercaStart.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnRicercaStart.Appearance.Options.UseBackColor = True
        Me.pnRicercaStart.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnRicercaStart.Controls.Add(Me.NtsPictureBox2)
        Me.pnRicercaStart.Controls.Add(Me.edCerca)
        Me.pnRicercaStart.Controls.Add(Me.lbCerca)
        Me.pnRicercaStart.Controls.Add(Me.cmdCerca)
        Me.pnRicercaStart.Controls.Add(Me.lbWhite2)
        Me.pnRicercaStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnRicercaStart.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnRicercaStart.Location = New System.Drawing.Point(0, 163)
        Me.pnRicercaStart.Name = "pnRicercaStart"
        Me.pnRicercaStart.NTSActiveTrasparency = True
        Me.pnRicercaStart.Size = New System.Drawing.Size(190, 57)
        Me.pnRicercaStart.TabIndex = 20
        Me.pnRicercaStart.Text = "NtsPanel1"
        '
        'NtsPictureBox2
        '
        Me.NtsPictureBox2.AllowDrop = True
        Me.NtsPictureBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.NtsPictureBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.NtsPictureBox2.EditValue = CType(resources.GetObject("NtsPictureBox2.EditValue"), Object)
        Me.NtsPictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.NtsPictureBox2.Name = "NtsPictureBox2"
        Me.NtsPictureBox2.NTSContextMenu = Nothing
        Me.NtsPictureBox2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.NtsPictureBox2.Properties.Appearance.Options.UseBackColor = True
        Me.NtsPictureBox2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.NtsPictureBox2.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.NtsPictureBox2.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.NtsPictureBox2.Properties.ShowMenu = False
        Me.NtsPictureBox2.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.NtsPictureBox2.Size = New System.Drawing.Size(190, 10)
        Me.NtsPictureBox2.TabIndex = 19
        '
        'edCerca
        '
        Me.edCerca.Cursor = System.Windows.Forms.Cursors.Default
        Me.edCerca.EditValue = ""
        Me.edCerca.Location = New System.Drawing.Point(4, 13)
        Me.edCerca.Name = "edCerca"
        Me.edCerca.NTSDbField = ""
        Me.edCerca.NTSForzaVisZoom = False
        Me.edCerca.NTSOldValue = ""
        Me.edCerca.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edCerca.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edCerca.Properties.AutoHeight = False
        Me.edCerca.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edCerca.Properties.MaxLength = 65536
        Me.edCerca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edCerca.Size = New System.Drawing.Size(148, 26)
        Me.edCerca.TabIndex = 0
        '
        'lbCerca
        '
        Me.lbCerca.BackColor = System.Drawing.Color.White
        Me.lbCerca.Location = New System.Drawing.Point(4, 40)
        Me.lbCerca.Name = "lbCerca"
        Me.lbCerca.NTSDbField = ""
        Me.lbCerca.Size = New System.Drawing.Size(183, 13)
        Me.lbCerca.TabIndex = 11
        Me.lbCerca.Tooltip = ""
        Me.lbCerca.UseMnemonic = False
        '
        'cmdCerca
        '
        Me.cmdCerca.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdCerca.Appearance.Options.UseBackColor = True
        Me.cmdCerca.Image = CType(resources.GetObject("cmdCerca.Image"), System.Drawing.Image)
        Me.cmdCerca.ImagePath = ""
        Me.cmdCerca.ImageText = ""
        Me.cmdCerca.Location = New System.Drawing.Point(157, 13)
        Me.cmdCerca.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdCerca.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdCerca.Name = "cmdCerca"
        Me.cmdCerca.NTSContextMenu = Nothing
        Me.cmdCerca.Size = New System.Drawing.Size(30, 26)
        Me.cmdCerca.TabIndex = 1
        Me.cmdCerca.TabStop = False
        Me.cmdCerca.ToolTip = "Cerca"
        '
        'lbWhite2
        '
        Me.lbWhite2.BackColor = System.Drawing.Color.White
        Me.lbWhite2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbWhite2.Location = New System.Drawing.Point(0, 0)
        Me.lbWhite2.Name = "lbWhite2"
        Me.lbWhite2.NTSDbField = ""
        Me.lbWhite2.Size = New System.Drawing.Size(190, 57)
        Me.lbWhite2.TabIndex = 17
        Me.lbWhite2.Tooltip = ""
        Me.lbWhite2.UseMnemonic = False
        '
        'pnLeftButton
        '
        Me.pnLeftButton.AllowDrop = True
        Me.pnLeftButton.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnLeftButton.Appearance.Options.UseBackColor = True
        Me.pnLeftButton.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnLeftButton.Controls.Add(Me.cmdBusMenu)
        Me.pnLeftButton.Controls.Add(Me.pbBarra)
        Me.pnLeftButton.Controls.Add(Me.cmdRelazioni)
        Me.pnLeftButton.Controls.Add(Me.cmdNotizie)
        Me.pnLeftButton.Controls.Add(Me.cmdMessaggi)
        Me.pnLeftButton.Controls.Add(Me.cmdConsole)
        Me.pnLeftButton.Controls.Add(Me.cmdEventi)
        Me.pnLeftButton.Controls.Add(Me.lbWhite4)
        Me.pnLeftButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnLeftButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnLeftButton.Location = New System.Drawing.Point(0, 48)
        Me.pnLeftButton.Name = "pnLeftButton"
        Me.pnLeftButton.NTSActiveTrasparency = True
        Me.pnLeftButton.Size = New System.Drawing.Size(190, 192)
        Me.pnLeftButton.TabIndex = 12
        Me.pnLeftButton.Text = "NtsPanel1"
        '
        'cmdBusMenu
        '
        Me.cmdBusMenu.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdBusMenu.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBusMenu.Appearance.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdBusMenu.Appearance.Options.UseBackColor = True
        Me.cmdBusMenu.Appearance.Options.UseFont = True
        Me.cmdBusMenu.Appearance.Options.UseForeColor = True
        Me.cmdBusMenu.Appearance.Options.UseTextOptions = True
        Me.cmdBusMenu.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdBusMenu.ImagePath = ""
        Me.cmdBusMenu.ImageText = ""
        Me.cmdBusMenu.Location = New System.Drawing.Point(4, 130)
        Me.cmdBusMenu.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdBusMenu.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdBusMenu.Name = "cmdBusMenu"
        Me.cmdBusMenu.NTSContextMenu = Nothing
        Me.cmdBusMenu.Size = New System.Drawing.Size(186, 30)
        Me.cmdBusMenu.TabIndex = 19
        Me.cmdBusMenu.TabStop = False
        Me.cmdBusMenu.Text = "Programmi"
        Me.cmdBusMenu.ToolTip = "Premere SHIFT e trascinare i programmi negli spazi liberi del menù per generare u" & _
                                "n collegamento veloce"
        '
        'pbBarra
        '
        Me.pbBarra.AllowDrop = True
        Me.pbBarra.Cursor = System.Windows.Forms.Cursors.Default
        Me.pbBarra.Dock = System.Windows.Forms.DockStyle.Top
        Me.pbBarra.EditValue = CType(resources.GetObject("pbBarra.EditValue"), Object)
        Me.pbBarra.Location = New System.Drawing.Point(0, 0)
        Me.pbBarra.Name = "pbBarra"
        Me.pbBarra.NTSContextMenu = Nothing
        Me.pbBarra.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.pbBarra.Properties.Appearance.Options.UseBackColor = True
        Me.pbBarra.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pbBarra.Properties.ShowMenu = False
        Me.pbBarra.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.pbBarra.Size = New System.Drawing.Size(190, 10)
        Me.pbBarra.TabIndex = 18
        '
        'cmdRelazioni
        '
        Me.cmdRelazioni.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdRelazioni.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRelazioni.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmdRelazioni.Appearance.Options.UseBackColor = True
        Me.cmdRelazioni.Appearance.Options.UseFont = True
        Me.cmdRelazioni.Appearance.Options.UseForeColor = True
        Me.cmdRelazioni.Appearance.Options.UseTextOptions = True
        Me.cmdRelazioni.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdRelazioni.ImagePath = ""
        Me.cmdRelazioni.ImageText = ""
        Me.cmdRelazioni.Location = New System.Drawing.Point(4, 10)
        Me.cmdRelazioni.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdRelazioni.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdRelazioni.Name = "cmdRelazioni"
        Me.cmdRelazioni.NTSContextMenu = Nothing
        Me.cmdRelazioni.Size = New System.Drawing.Size(186, 30)
        Me.cmdRelazioni.TabIndex = 1
        Me.cmdRelazioni.TabStop = False
        Me.cmdRelazioni.Text = "Relazioni"
        '
        'cmdNotizie
        '
        Me.cmdNotizie.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdNotizie.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNotizie.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmdNotizie.Appearance.Options.UseBackColor = True
        Me.cmdNotizie.Appearance.Options.UseFont = True
        Me.cmdNotizie.Appearance.Options.UseForeColor = True
        Me.cmdNotizie.Appearance.Options.UseTextOptions = True
        Me.cmdNotizie.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdNotizie.ImagePath = ""
        Me.cmdNotizie.ImageText = ""
        Me.cmdNotizie.Location = New System.Drawing.Point(4, 40)
        Me.cmdNotizie.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdNotizie.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdNotizie.Name = "cmdNotizie"
        Me.cmdNotizie.NTSContextMenu = Nothing
        Me.cmdNotizie.Size = New System.Drawing.Size(186, 30)
        Me.cmdNotizie.TabIndex = 3
        Me.cmdNotizie.TabStop = False
        Me.cmdNotizie.Text = "Notizie"
        '
        'cmdMessaggi
        '
        Me.cmdMessaggi.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdMessaggi.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMessaggi.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmdMessaggi.Appearance.Options.UseBackColor = True
        Me.cmdMessaggi.Appearance.Options.UseFont = True
        Me.cmdMessaggi.Appearance.Options.UseForeColor = True
        Me.cmdMessaggi.Appearance.Options.UseTextOptions = True
        Me.cmdMessaggi.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdMessaggi.ImagePath = ""
        Me.cmdMessaggi.ImageText = ""
        Me.cmdMessaggi.Location = New System.Drawing.Point(4, 70)
        Me.cmdMessaggi.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdMessaggi.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdMessaggi.Name = "cmdMessaggi"
        Me.cmdMessaggi.NTSContextMenu = Nothing
        Me.cmdMessaggi.Size = New System.Drawing.Size(186, 30)
        Me.cmdMessaggi.TabIndex = 4
        Me.cmdMessaggi.TabStop = False
        Me.cmdMessaggi.Text = "Messaggi"
        '
        'cmdConsole
        '
        Me.cmdConsole.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdConsole.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConsole.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmdConsole.Appearance.Options.UseBackColor = True
        Me.cmdConsole.Appearance.Options.UseFont = True
        Me.cmdConsole.Appearance.Options.UseForeColor = True
        Me.cmdConsole.Appearance.Options.UseTextOptions = True
        Me.cmdConsole.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdConsole.ImagePath = ""
        Me.cmdConsole.ImageText = ""
        Me.cmdConsole.Location = New System.Drawing.Point(4, 160)
        Me.cmdConsole.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdConsole.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdConsole.Name = "cmdConsole"
        Me.cmdConsole.NTSContextMenu = Nothing
        Me.cmdConsole.Size = New System.Drawing.Size(186, 30)
        Me.cmdConsole.TabIndex = 5
        Me.cmdConsole.TabStop = False
        Me.cmdConsole.Text = "Consolle"
        '
        'cmdEventi
        '
        Me.cmdEventi.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdEventi.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEventi.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmdEventi.Appearance.Options.UseBackColor = True
        Me.cmdEventi.Appearance.Options.UseFont = True
        Me.cmdEventi.Appearance.Options.UseForeColor = True
        Me.cmdEventi.Appearance.Options.UseTextOptions = True
        Me.cmdEventi.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdEventi.ImagePath = ""
        Me.cmdEventi.ImageText = ""
        Me.cmdEventi.Location = New System.Drawing.Point(4, 100)
        Me.cmdEventi.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdEventi.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdEventi.Name = "cmdEventi"
        Me.cmdEventi.NTSContextMenu = Nothing
        Me.cmdEventi.Size = New System.Drawing.Size(186, 30)
        Me.cmdEventi.TabIndex = 5
        Me.cmdEventi.TabStop = False
        Me.cmdEventi.Text = "Eventi"
        '
        'lbWhite4
        '
        Me.lbWhite4.BackColor = System.Drawing.Color.White
        Me.lbWhite4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbWhite4.Location = New System.Drawing.Point(0, 0)
        Me.lbWhite4.Name = "lbWhite4"
        Me.lbWhite4.NTSDbField = ""
        Me.lbWhite4.Size = New System.Drawing.Size(190, 192)
        Me.lbWhite4.TabIndex = 17
        Me.lbWhite4.Tooltip = ""
        Me.lbWhite4.UseMnemonic = False
        '
        'pnLeftBottom
        '
        Me.pnLeftBottom.AllowDrop = True
        Me.pnLeftBottom.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnLeftBottom.Appearance.Options.UseBackColor = True
        Me.pnLeftBottom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnLeftBottom.Controls.Add(Me.cmdSocialRiduci)
        Me.pnLeftBottom.Controls.Add(Me.cmdAmministra)
        Me.pnLeftBottom.Controls.Add(Me.cmdSocialMassimizza)
        Me.pnLeftBottom.Controls.Add(Me.cmdSocialChiudi)
        Me.pnLeftBottom.Controls.Add(Me.lbWhite5)
        Me.pnLeftBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnLeftBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnLeftBottom.Location = New System.Drawing.Point(0, 460)
        Me.pnLeftBottom.Name = "pnLeftBottom"
        Me.pnLeftBottom.NTSActiveTrasparency = True
        Me.pnLeftBottom.Size = New System.Drawing.Size(190, 33)
        Me.pnLeftBottom.TabIndex = 11
        Me.pnLeftBottom.Text = "NtsPanel1"
        '
        'cmdSocialRiduci
        '
        Me.cmdSocialRiduci.AllowFocus = False
        Me.cmdSocialRiduci.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdSocialRiduci.Appearance.Options.UseBackColor = True
        Me.cmdSocialRiduci.Image = CType(resources.GetObject("cmdSocialRiduci.Image"), System.Drawing.Image)
        Me.cmdSocialRiduci.ImagePath = ""
        Me.cmdSocialRiduci.ImageText = ""
        Me.cmdSocialRiduci.Location = New System.Drawing.Point(56, 9)
        Me.cmdSocialRiduci.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdSocialRiduci.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdSocialRiduci.Name = "cmdSocialRiduci"
        Me.cmdSocialRiduci.NTSContextMenu = Nothing
        Me.cmdSocialRiduci.Size = New System.Drawing.Size(24, 22)
        Me.cmdSocialRiduci.TabIndex = 20
        Me.cmdSocialRiduci.TabStop = False
        Me.cmdSocialRiduci.ToolTip = "Riduci a icona"
        '
        'cmdAmministra
        '
        Me.cmdAmministra.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdAmministra.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAmministra.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmdAmministra.Appearance.Options.UseBackColor = True
        Me.cmdAmministra.Appearance.Options.UseFont = True
        Me.cmdAmministra.Appearance.Options.UseForeColor = True
        Me.cmdAmministra.Appearance.Options.UseTextOptions = True
        Me.cmdAmministra.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdAmministra.Image = CType(resources.GetObject("cmdAmministra.Image"), System.Drawing.Image)
        Me.cmdAmministra.ImagePath = ""
        Me.cmdAmministra.ImageText = ""
        Me.cmdAmministra.Location = New System.Drawing.Point(163, 9)
        Me.cmdAmministra.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdAmministra.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAmministra.Name = "cmdAmministra"
        Me.cmdAmministra.NTSContextMenu = Nothing
        Me.cmdAmministra.Size = New System.Drawing.Size(24, 22)
        Me.cmdAmministra.TabIndex = 10
        Me.cmdAmministra.TabStop = False
        Me.cmdAmministra.ToolTip = "Amministrazione"
        '
        'cmdSocialMassimizza
        '
        Me.cmdSocialMassimizza.AllowFocus = False
        Me.cmdSocialMassimizza.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdSocialMassimizza.Appearance.Options.UseBackColor = True
        Me.cmdSocialMassimizza.Image = CType(resources.GetObject("cmdSocialMassimizza.Image"), System.Drawing.Image)
        Me.cmdSocialMassimizza.ImagePath = ""
        Me.cmdSocialMassimizza.ImageText = ""
        Me.cmdSocialMassimizza.Location = New System.Drawing.Point(30, 9)
        Me.cmdSocialMassimizza.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdSocialMassimizza.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdSocialMassimizza.Name = "cmdSocialMassimizza"
        Me.cmdSocialMassimizza.NTSContextMenu = Nothing
        Me.cmdSocialMassimizza.Size = New System.Drawing.Size(24, 22)
        Me.cmdSocialMassimizza.TabIndex = 19
        Me.cmdSocialMassimizza.TabStop = False
        Me.cmdSocialMassimizza.ToolTip = "Modalità finestra"
        '
        'cmdSocialChiudi
        '
        Me.cmdSocialChiudi.AllowFocus = False
        Me.cmdSocialChiudi.Appearance.BackColor = System.Drawing.Color.White
        Me.cmdSocialChiudi.Appearance.Options.UseBackColor = True
        Me.cmdSocialChiudi.Image = CType(resources.GetObject("cmdSocialChiudi.Image"), System.Drawing.Image)
        Me.cmdSocialChiudi.ImagePath = ""
        Me.cmdSocialChiudi.ImageText = ""
        Me.cmdSocialChiudi.Location = New System.Drawing.Point(4, 9)
        Me.cmdSocialChiudi.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdSocialChiudi.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdSocialChiudi.Name = "cmdSocialChiudi"
        Me.cmdSocialChiudi.NTSContextMenu = Nothing
        Me.cmdSocialChiudi.Size = New System.Drawing.Size(24, 22)
        Me.cmdSocialChiudi.TabIndex = 18
        Me.cmdSocialChiudi.TabStop = False
        Me.cmdSocialChiudi.ToolTip = "Chiudi"
        '
        'lbWhite5
        '
        Me.lbWhite5.BackColor = System.Drawing.Color.White
        Me.lbWhite5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbWhite5.Location = New System.Drawing.Point(0, 0)
        Me.lbWhite5.Name = "lbWhite5"
        Me.lbWhite5.NTSDbField = ""
        Me.lbWhite5.Size = New System.Drawing.Size(190, 33)
        Me.lbWhite5.TabIndex = 17
        Me.lbWhite5.Tooltip = ""
        Me.lbWhite5.UseMnemonic = False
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
        Me.pnMe.Size = New System.Drawing.Size(190, 48)
        Me.pnMe.TabIndex = 0
        Me.pnMe.Text = "NtsPanel1"
        '
        'lbDitta
        '
        Me.lbDitta.AutoSize = True
        Me.lbDitta.BackColor = System.Drawing.Color.White
        Me.lbDitta.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDitta.Location = New System.Drawing.Point(58, 17)
        Me.lbDitta.Name = "lbDitta"
        Me.lbDitta.NTSDbField = ""
        Me.lbDitta.Size = New System.Drawing.Size(101, 16)
        Me.lbDitta.TabIndex = 7
        Me.lbDitta.Text = "NTS Informatica"
        Me.lbDitta.Tooltip = ""
        Me.lbDitta.UseMnemonic = False
        '
        'lbNomeUtente
        '
        Me.lbNomeUtente.AutoSize = True
        Me.lbNomeUtente.BackColor = System.Drawing.Color.White
        Me.lbNomeUtente.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNomeUtente.Location = New System.Drawing.Point(58, 1)
        Me.lbNomeUtente.Name = "lbNomeUtente"
        Me.lbNomeUtente.NTSDbField = ""
        Me.lbNomeUtente.Size = New System.Drawing.Size(106, 16)
        Me.lbNomeUtente.TabIndex = 6
        Me.lbNomeUtente.Text = "Nome Cognome"
        Me.lbNomeUtente.Tooltip = ""
        Me.lbNomeUtente.UseMnemonic = False
        '
        'imgUser
        '
        Me.imgUser.AllowDrop = True
        Me.imgUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgUser.EditValue = CType(resources.GetObject("imgUser.EditValue"), Object)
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
        Me.imgUser.Size = New System.Drawing.Size(52, 45)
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
        Me.lbWhite3.Size = New System.Drawing.Size(190, 48)
        Me.lbWhite3.TabIndex = 17
        Me.lbWhite3.Tooltip = ""
        Me.lbWhite3.UseMnemonic = False
        '
        'pnAll
        '
        Me.pnAll.AllowDrop = True
        Me.pnAll.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAll.Appearance.Options.UseBackColor = True
        Me.pnAll.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAll.Controls.Add(Me.pnCenter)
        Me.pnAll.Controls.Add(Me.pnMenuBusiness)
        Me.pnAll.Controls.Add(Me.pnMenuLeft)
        Me.pnAll.Controls.Add(Me.pnMenuRight)
        Me.pnAll.Controls.Add(Me.pnTop)
        Me.pnAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAll.Location = New System.Drawing.Point(0, 24)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.NTSActiveTrasparency = True
        Me.pnAll.Size = New System.Drawing.Size(800, 556)
        Me.pnAll.TabIndex = 2
        Me.pnAll.Text = "NtsPanel4"
        '
        'pnCenter
        '
        Me.pnCenter.AllowDrop = True
        Me.pnCenter.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnCenter.Appearance.Options.UseBackColor = True
        Me.pnCenter.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnCenter.Controls.Add(Me.pnAmministra)
        Me.pnCenter.Controls.Add(Me.pnMessaggio)
        Me.pnCenter.Controls.Add(Me.pnNotizie)
        Me.pnCenter.Controls.Add(Me.pnRelazioni)
        Me.pnCenter.Controls.Add(Me.pnBusMenuBase)
        Me.pnCenter.Controls.Add(Me.pnAgenda)
        Me.pnCenter.Controls.Add(Me.pnRicerca)
        Me.pnCenter.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnCenter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnCenter.Location = New System.Drawing.Point(190, 63)
        Me.pnCenter.Name = "pnCenter"
        Me.pnCenter.NTSActiveTrasparency = True
        Me.pnCenter.Size = New System.Drawing.Size(416, 371)
        Me.pnCenter.TabIndex = 2
        Me.pnCenter.Text = "NtsPanel1"
        '
        'pnAmministra
        '
        Me.pnAmministra.AllowDrop = True
        Me.pnAmministra.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAmministra.Appearance.Options.UseBackColor = True
        Me.pnAmministra.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAmministra.Controls.Add(Me.pnAmmiFill)
        Me.pnAmministra.Controls.Add(Me.pnAmmiLeft)
        Me.pnAmministra.Controls.Add(Me.pnAmmiTop)
        Me.pnAmministra.Controls.Add(Me.pnAmmiBotton)
        Me.pnAmministra.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAmministra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAmministra.Location = New System.Drawing.Point(0, 0)
        Me.pnAmministra.Name = "pnAmministra"
        Me.pnAmministra.NTSActiveTrasparency = True
        Me.pnAmministra.Size = New System.Drawing.Size(416, 371)
        Me.pnAmministra.TabIndex = 11
        Me.pnAmministra.Text = "NtsPanel1"
        '
        'pnAmmiFill
        '
        Me.pnAmmiFill.AllowDrop = True
        Me.pnAmmiFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAmmiFill.Appearance.Options.UseBackColor = True
        Me.pnAmmiFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAmmiFill.Controls.Add(Me.lbNome)
        Me.pnAmmiFill.Controls.Add(Me.lbCognome)
        Me.pnAmmiFill.Controls.Add(Me.lbDatiOperSocial)
        Me.pnAmmiFill.Controls.Add(Me.imgOpSuImage)
        Me.pnAmmiFill.Controls.Add(Me.grRelaz)
        Me.pnAmmiFill.Controls.Add(Me.lbRelazioni)
        Me.pnAmmiFill.Controls.Add(Me.edOpDescont)
        Me.pnAmmiFill.Controls.Add(Me.lbAmmiPwd)
        Me.pnAmmiFill.Controls.Add(Me.edOpDescont2)
        Me.pnAmmiFill.Controls.Add(Me.edOpPasswd)
        Me.pnAmmiFill.Controls.Add(Me.edOpSumail)
        Me.pnAmmiFill.Controls.Add(Me.lbEmail)
        Me.pnAmmiFill.Controls.Add(Me.lbAmmiBack)
        Me.pnAmmiFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAmmiFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnAmmiFill.Location = New System.Drawing.Point(200, 36)
        Me.pnAmmiFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnAmmiFill.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnAmmiFill.Name = "pnAmmiFill"
        Me.pnAmmiFill.NTSActiveTrasparency = True
        Me.pnAmmiFill.Size = New System.Drawing.Size(216, 299)
        Me.pnAmmiFill.TabIndex = 16
        Me.pnAmmiFill.Text = "NtsPanel1"
        '
        'lbNome
        '
        Me.lbNome.BackColor = System.Drawing.Color.DarkBlue
        Me.lbNome.ForeColor = System.Drawing.Color.White
        Me.lbNome.Location = New System.Drawing.Point(58, 49)
        Me.lbNome.Name = "lbNome"
        Me.lbNome.NTSDbField = ""
        Me.lbNome.Size = New System.Drawing.Size(51, 13)
        Me.lbNome.TabIndex = 18
        Me.lbNome.Text = "Nome"
        Me.lbNome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbNome.Tooltip = ""
        Me.lbNome.UseMnemonic = False
        '
        'lbCognome
        '
        Me.lbCognome.BackColor = System.Drawing.Color.DarkBlue
        Me.lbCognome.ForeColor = System.Drawing.Color.White
        Me.lbCognome.Location = New System.Drawing.Point(58, 23)
        Me.lbCognome.Name = "lbCognome"
        Me.lbCognome.NTSDbField = ""
        Me.lbCognome.Size = New System.Drawing.Size(52, 13)
        Me.lbCognome.TabIndex = 18
        Me.lbCognome.Text = "Cognome"
        Me.lbCognome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbCognome.Tooltip = ""
        Me.lbCognome.UseMnemonic = False
    End Sub

End Class

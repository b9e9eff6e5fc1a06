Partial Public Class FRMMENU
    Inherits SytaVan.FRM__CHIL

#Region " Windows Form Designer generated code "
    Public Overridable Sub InitializeComponentStd()
        Me.trMenu = New SytaVan.NTSTreeView
        Me.pnRight = New SytaVan.NTSPanel
        Me.lbRam = New SytaVan.NTSLabel
        Me.lbProdotto = New SytaVan.NTSLabel
        Me.lbPassaa = New SytaVan.NTSLabel
        Me.lbHelp = New SytaVan.NTSLabel
        Me.lbCustom = New SytaVan.NTSLabel
        Me.lbRecent = New SytaVan.NTSLabel
        Me.liMnucustom = New SytaVan.NTSListBox
        Me.lbCambioDB = New SytaVan.NTSLabel
        Me.lbCambioDitta = New SytaVan.NTSLabel
        Me.lbProp = New SytaVan.NTSLabel
        Me.liPassaa = New SytaVan.NTSListBox
        Me.liRecent = New SytaVan.NTSListBox
        Me.edEsegui = New SytaVan.NTSTextBoxStr
        Me.lbEsci = New SytaVan.NTSLabel
        Me.lbMenu = New SytaVan.NTSLabel
        Me.lbTitolo = New SytaVan.NTSLabel
        Me.lbChiudiMenu = New SytaVan.NTSLabel
        Me.pnLeft = New SytaVan.NTSPanel
        Me.pnTree = New SytaVan.NTSPanel
        Me.pnEsegui = New SytaVan.NTSPanel
        Me.pnBottom = New SytaVan.NTSPanel
        Me.pnRight.SuspendLayout()
        CType(Me.edEsegui.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnLeft.SuspendLayout()
        CType(Me.pnTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTree.SuspendLayout()
        CType(Me.pnEsegui, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnEsegui.SuspendLayout()
        CType(Me.pnBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.SystemColors.Info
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
        'trMenu
        '
        Me.trMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trMenu.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trMenu.Location = New System.Drawing.Point(0, 0)
        Me.trMenu.Name = "trMenu"
        Me.trMenu.Size = New System.Drawing.Size(147, 417)
        Me.trMenu.TabIndex = 0
        '
        'pnRight
        '
        Me.pnRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.pnRight.Controls.Add(Me.lbRam)
        Me.pnRight.Controls.Add(Me.lbProdotto)
        Me.pnRight.Controls.Add(Me.lbPassaa)
        Me.pnRight.Controls.Add(Me.lbHelp)
        Me.pnRight.Controls.Add(Me.lbCustom)
        Me.pnRight.Controls.Add(Me.lbRecent)
        Me.pnRight.Controls.Add(Me.liMnucustom)
        Me.pnRight.Controls.Add(Me.lbCambioDB)
        Me.pnRight.Controls.Add(Me.lbCambioDitta)
        Me.pnRight.Controls.Add(Me.lbProp)
        Me.pnRight.Controls.Add(Me.liPassaa)
        Me.pnRight.Controls.Add(Me.liRecent)
        Me.pnRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnRight.Location = New System.Drawing.Point(151, 25)
        Me.pnRight.Name = "pnRight"
        Me.pnRight.Size = New System.Drawing.Size(198, 444)
        Me.pnRight.TabIndex = 2
        '
        'lbRam
        '
        Me.lbRam.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbRam.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRam.ForeColor = System.Drawing.Color.Black
        Me.lbRam.Location = New System.Drawing.Point(83, 248)
        Me.lbRam.Name = "lbRam"
        Me.lbRam.Size = New System.Drawing.Size(112, 10)
        Me.lbRam.TabIndex = 10
        Me.lbRam.Text = "RAM"
        Me.lbRam.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbRam.Visible = False
        '
        'lbProdotto
        '
        Me.lbProdotto.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lbProdotto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbProdotto.Font = New System.Drawing.Font("Thaoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProdotto.ForeColor = System.Drawing.Color.Black
        Me.lbProdotto.Location = New System.Drawing.Point(98, 416)
        Me.lbProdotto.Name = "lbProdotto"
        Me.lbProdotto.Size = New System.Drawing.Size(98, 27)
        Me.lbProdotto.TabIndex = 9
        Me.lbProdotto.Text = "Inf. prodotto"
        Me.lbProdotto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbPassaa
        '
        Me.lbPassaa.AutoSize = True
        Me.lbPassaa.ForeColor = System.Drawing.Color.DarkRed
        Me.lbPassaa.Location = New System.Drawing.Point(6, 247)
        Me.lbPassaa.Name = "lbPassaa"
        Me.lbPassaa.Size = New System.Drawing.Size(59, 13)
        Me.lbPassaa.TabIndex = 8
        Me.lbPassaa.Text = "Passa a ..."
        '
        'lbHelp
        '
        Me.lbHelp.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lbHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbHelp.Font = New System.Drawing.Font("Thaoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbHelp.ForeColor = System.Drawing.Color.Black
        Me.lbHelp.Location = New System.Drawing.Point(0, 416)
        Me.lbHelp.Name = "lbHelp"
        Me.lbHelp.Size = New System.Drawing.Size(98, 27)
        Me.lbHelp.TabIndex = 7
        Me.lbHelp.Text = "Guida"
        Me.lbHelp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbCustom
        '
        Me.lbCustom.AutoSize = True
        Me.lbCustom.ForeColor = System.Drawing.Color.DarkRed
        Me.lbCustom.Location = New System.Drawing.Point(6, 114)
        Me.lbCustom.Name = "lbCustom"
        Me.lbCustom.Size = New System.Drawing.Size(105, 13)
        Me.lbCustom.TabIndex = 7
        Me.lbCustom.Text = "Menu personalizzato"
        '
        'lbRecent
        '
        Me.lbRecent.AutoSize = True
        Me.lbRecent.ForeColor = System.Drawing.Color.DarkRed
        Me.lbRecent.Location = New System.Drawing.Point(3, 0)
        Me.lbRecent.Name = "lbRecent"
        Me.lbRecent.Size = New System.Drawing.Size(93, 13)
        Me.lbRecent.TabIndex = 6
        Me.lbRecent.Text = "Programmi recenti"
        '
        'liMnucustom
        '
        Me.liMnucustom.AllowDrop = True
        Me.liMnucustom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.liMnucustom.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.liMnucustom.ItemHeight = 20
        Me.liMnucustom.Location = New System.Drawing.Point(0, 129)
        Me.liMnucustom.Name = "liMnucustom"
        Me.liMnucustom.Size = New System.Drawing.Size(195, 116)
        Me.liMnucustom.TabIndex = 3
        '
        'lbCambioDB
        '
        Me.lbCambioDB.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lbCambioDB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbCambioDB.Font = New System.Drawing.Font("Thaoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCambioDB.ForeColor = System.Drawing.Color.Black
        Me.lbCambioDB.Location = New System.Drawing.Point(0, 364)
        Me.lbCambioDB.Name = "lbCambioDB"
        Me.lbCambioDB.Size = New System.Drawing.Size(98, 26)
        Me.lbCambioDB.TabIndex = 6
        Me.lbCambioDB.Text = "Cambio azienda"
        Me.lbCambioDB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbCambioDitta
        '
        Me.lbCambioDitta.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lbCambioDitta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbCambioDitta.Font = New System.Drawing.Font("Thaoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCambioDitta.ForeColor = System.Drawing.Color.Black
        Me.lbCambioDitta.Location = New System.Drawing.Point(98, 364)
        Me.lbCambioDitta.Name = "lbCambioDitta"
        Me.lbCambioDitta.Size = New System.Drawing.Size(98, 26)
        Me.lbCambioDitta.TabIndex = 5
        Me.lbCambioDitta.Text = "Cambio ditta"
        Me.lbCambioDitta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbProp
        '
        Me.lbProp.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lbProp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbProp.Font = New System.Drawing.Font("Thaoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProp.ForeColor = System.Drawing.Color.Black
        Me.lbProp.Location = New System.Drawing.Point(0, 390)
        Me.lbProp.Name = "lbProp"
        Me.lbProp.Size = New System.Drawing.Size(196, 26)
        Me.lbProp.TabIndex = 8
        Me.lbProp.Text = "Proprietà"
        Me.lbProp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'liPassaa
        '
        Me.liPassaa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.liPassaa.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.liPassaa.ItemHeight = 20
        Me.liPassaa.Items.AddRange(New Object() {"Prima nota", "Anagrafica articoli", "Gestione Docum. di magazzino", "Gestione Ordini", "Stampa schede articoli", "Stampa Bilancio", "Stampa partitari", "Stampa brogliaccio ordini"})
        Me.liPassaa.Location = New System.Drawing.Point(0, 261)
        Me.liPassaa.Name = "liPassaa"
        Me.liPassaa.Size = New System.Drawing.Size(195, 100)
        Me.liPassaa.TabIndex = 4
        '
        'liRecent
        '
        Me.liRecent.AllowDrop = True
        Me.liRecent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.liRecent.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.liRecent.ItemHeight = 20
        Me.liRecent.Items.AddRange(New Object() {"Prima nota", "Anagrafica articoli", "Gestione Docum. di magazzino", "Gestione Ordini", "Stampa schede articoli", "Stampa Bilancio", "Stampa partitari", "Stampa brogliaccio ordini"})
        Me.liRecent.Location = New System.Drawing.Point(0, 13)
        Me.liRecent.Name = "liRecent"
        Me.liRecent.Size = New System.Drawing.Size(195, 100)
        Me.liRecent.TabIndex = 2
        '
        'edEsegui
        '
        Me.edEsegui.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edEsegui.EditValue = ""
        Me.edEsegui.Location = New System.Drawing.Point(0, 2)
        Me.edEsegui.Name = "edEsegui"
        Me.edEsegui.NTSDbField = ""
        Me.edEsegui.NTSForzaVisZoom = False
        Me.edEsegui.NTSOldValue = ""
        Me.edEsegui.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEsegui.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEsegui.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.edEsegui.Properties.MaxLength = 65536
        Me.edEsegui.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEsegui.Size = New System.Drawing.Size(147, 20)
        Me.edEsegui.TabIndex = 1
        '
        'lbEsci
        '
        Me.lbEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbEsci.BackColor = System.Drawing.Color.Black
        Me.lbEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEsci.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbEsci.Location = New System.Drawing.Point(307, 0)
        Me.lbEsci.Margin = New System.Windows.Forms.Padding(0)
        Me.lbEsci.Name = "lbEsci"
        Me.lbEsci.Size = New System.Drawing.Size(26, 26)
        Me.lbEsci.TabIndex = 9
        Me.lbEsci.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbMenu
        '
        Me.lbMenu.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.lbMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbMenu.Location = New System.Drawing.Point(0, 0)
        Me.lbMenu.Name = "lbMenu"
        Me.lbMenu.Size = New System.Drawing.Size(349, 32)
        Me.lbMenu.TabIndex = 3
        Me.lbMenu.TabStop = False
        '
        'lbTitolo
        '
        Me.lbTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lbTitolo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbTitolo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTitolo.ForeColor = System.Drawing.Color.Black
        Me.lbTitolo.Location = New System.Drawing.Point(0, 0)
        Me.lbTitolo.Name = "lbTitolo"
        Me.lbTitolo.Size = New System.Drawing.Size(349, 25)
        Me.lbTitolo.TabIndex = 0
        Me.lbTitolo.Text = "Business NET - Mirto - PR12 <PROVA>"
        Me.lbTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbChiudiMenu
        '
        Me.lbChiudiMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbChiudiMenu.BackColor = System.Drawing.Color.Black
        Me.lbChiudiMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbChiudiMenu.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbChiudiMenu.Location = New System.Drawing.Point(315, 3)
        Me.lbChiudiMenu.Margin = New System.Windows.Forms.Padding(0)
        Me.lbChiudiMenu.Name = "lbChiudiMenu"
        Me.lbChiudiMenu.Size = New System.Drawing.Size(22, 22)
        Me.lbChiudiMenu.TabIndex = 10
        Me.lbChiudiMenu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnLeft
        '
        Me.pnLeft.AllowDrop = True
        Me.pnLeft.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnLeft.Appearance.Options.UseBackColor = True
        Me.pnLeft.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnLeft.Controls.Add(Me.pnTree)
        Me.pnLeft.Controls.Add(Me.pnEsegui)
        Me.pnLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnLeft.Location = New System.Drawing.Point(0, 25)
        Me.pnLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.pnLeft.Name = "pnLeft"
        Me.pnLeft.Padding = New System.Windows.Forms.Padding(2)
        Me.pnLeft.Size = New System.Drawing.Size(151, 444)
        Me.pnLeft.TabIndex = 11
        Me.pnLeft.Text = "NtsPanel1"
        '
        'pnTree
        '
        Me.pnTree.AllowDrop = True
        Me.pnTree.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTree.Appearance.Options.UseBackColor = True
        Me.pnTree.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTree.Controls.Add(Me.trMenu)
        Me.pnTree.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTree.Location = New System.Drawing.Point(2, 2)
        Me.pnTree.Margin = New System.Windows.Forms.Padding(2)
        Me.pnTree.Name = "pnTree"
        Me.pnTree.Size = New System.Drawing.Size(147, 417)
        Me.pnTree.TabIndex = 3
        Me.pnTree.Text = "NtsPanel1"
        '
        'pnEsegui
        '
        Me.pnEsegui.AllowDrop = True
        Me.pnEsegui.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnEsegui.Appearance.Options.UseBackColor = True
        Me.pnEsegui.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnEsegui.Controls.Add(Me.edEsegui)
        Me.pnEsegui.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnEsegui.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnEsegui.Location = New System.Drawing.Point(2, 419)
        Me.pnEsegui.Margin = New System.Windows.Forms.Padding(2)
        Me.pnEsegui.Name = "pnEsegui"
        Me.pnEsegui.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.pnEsegui.Size = New System.Drawing.Size(147, 23)
        Me.pnEsegui.TabIndex = 2
        Me.pnEsegui.Text = "NtsPanel1"
        '
        'pnBottom
        '
        Me.pnBottom.AllowDrop = True
        Me.pnBottom.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnBottom.Appearance.Options.UseBackColor = True
        Me.pnBottom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnBottom.Controls.Add(Me.lbEsci)
        Me.pnBottom.Controls.Add(Me.lbMenu)
        Me.pnBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnBottom.Location = New System.Drawing.Point(0, 469)
        Me.pnBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.pnBottom.Name = "pnBottom"
        Me.pnBottom.Size = New System.Drawing.Size(349, 32)
        Me.pnBottom.TabIndex = 10
        Me.pnBottom.Text = "NtsPanel1"
        '
        'FRMMENU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(349, 501)
        Me.Controls.Add(Me.pnLeft)
        Me.Controls.Add(Me.lbChiudiMenu)
        Me.Controls.Add(Me.pnRight)
        Me.Controls.Add(Me.pnBottom)
        Me.Controls.Add(Me.lbTitolo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FRMMENU"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "BUS.NET"
        Me.pnRight.ResumeLayout(False)
        Me.pnRight.PerformLayout()
        CType(Me.edEsegui.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnLeft.ResumeLayout(False)
        CType(Me.pnTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTree.ResumeLayout(False)
        CType(Me.pnEsegui, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnEsegui.ResumeLayout(False)
        CType(Me.pnBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class

Partial Public Class FRM__ACQU

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM__ACQU))
        Me.cmdAcquista = New NTSButton()
        Me.cmdAnnulla = New NTSButton()
        Me.lbIntro = New NTSLabel()
        Me.edRagSoc = New NTSTextBoxStr()
        Me.lbRagSoc = New NTSLabel()
        Me.edPIVA = New NTSTextBoxStr()
        Me.lbPiva = New NTSLabel()
        Me.lbTel = New NTSLabel()
        Me.lbFax = New NTSLabel()
        Me.lbEmail = New NTSLabel()
        Me.edTel = New NTSTextBoxStr()
        Me.edEmail = New NTSTextBoxStr()
        Me.edFax = New NTSTextBoxStr()
        Me.edCap = New NTSTextBoxStr()
        Me.lbCap = New NTSLabel()
        Me.edIndirizzo = New NTSTextBoxStr()
        Me.lbIndirizzo = New NTSLabel()
        Me.edCitta = New NTSTextBoxStr()
        Me.lbCitta = New NTSLabel()
        Me.lbUtenti = New NTSLabel()
        Me.edDesAttività = New NTSTextBoxStr()
        Me.lbDesAttività = New NTSLabel()
        Me.edLegaleRapp = New NTSTextBoxStr()
        Me.lbLegaleRapp = New NTSLabel()
        Me.lbProvincia = New NTSLabel()
        Me.lbSegnalatoRive = New NTSLabel()
        Me.lbTrattamentodati = New NTSLabel()
        Me.lklPrivacy = New System.Windows.Forms.LinkLabel()
        Me.cbUtenti = New NTSComboBox()
        Me.cbProv = New NTSComboBox()
        Me.pnRive = New NTSPanel()
        Me.opNo = New NTSRadioButton()
        Me.opSI = New NTSRadioButton()
        Me.edRagSocRiveNTS = New NTSTextBoxStr()
        Me.lbRagSocRiveNTS = New NTSLabel()
        Me.pnTrattDati = New NTSPanel()
        Me.opConsensoNO = New NTSRadioButton()
        Me.opConsensoSI = New NTSRadioButton()
        CType(Me.edRagSoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edPIVA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edTel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edFax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edCap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edIndirizzo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edCitta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDesAttività.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edLegaleRapp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbUtenti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbProv.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnRive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnRive.SuspendLayout()
        CType(Me.opNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.opSI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edRagSocRiveNTS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnTrattDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTrattDati.SuspendLayout()
        CType(Me.opConsensoNO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.opConsensoSI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'cmdAcquista
        '
        Me.cmdAcquista.ImageText = ""
        Me.cmdAcquista.Location = New System.Drawing.Point(208, 441)
        Me.cmdAcquista.Name = "cmdAcquista"
        Me.cmdAcquista.Size = New System.Drawing.Size(91, 21)
        Me.cmdAcquista.TabIndex = 2
        Me.cmdAcquista.Text = "Acquista"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(388, 441)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(91, 21)
        Me.cmdAnnulla.TabIndex = 3
        Me.cmdAnnulla.Text = "Annulla"
        '
        'lbIntro
        '
        Me.lbIntro.BackColor = System.Drawing.Color.Transparent
        Me.lbIntro.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIntro.Location = New System.Drawing.Point(4, 9)
        Me.lbIntro.Name = "lbIntro"
        Me.lbIntro.NTSDbField = ""
        Me.lbIntro.Size = New System.Drawing.Size(686, 41)
        Me.lbIntro.TabIndex = 5
        Me.lbIntro.Text = resources.GetString("lbIntro.Text")
        Me.lbIntro.Tooltip = ""
        Me.lbIntro.UseMnemonic = False
        '
        'edRagSoc
        '
        Me.edRagSoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edRagSoc.Location = New System.Drawing.Point(57, 74)
        Me.edRagSoc.Name = "edRagSoc"
        Me.edRagSoc.NTSDbField = ""
        Me.edRagSoc.NTSForzaVisZoom = False
        Me.edRagSoc.NTSOldValue = ""
        Me.edRagSoc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edRagSoc.Properties.Appearance.Options.UseBackColor = True
        Me.edRagSoc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edRagSoc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edRagSoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edRagSoc.Properties.MaxLength = 65536
        Me.edRagSoc.Properties.ReadOnly = True
        Me.edRagSoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edRagSoc.Size = New System.Drawing.Size(353, 20)
        Me.edRagSoc.TabIndex = 7
        '
        'lbRagSoc
        '
        Me.lbRagSoc.AutoSize = True
        Me.lbRagSoc.BackColor = System.Drawing.Color.Transparent
        Me.lbRagSoc.Location = New System.Drawing.Point(5, 77)
        Me.lbRagSoc.Name = "lbRagSoc"
        Me.lbRagSoc.NTSDbField = ""
        Me.lbRagSoc.Size = New System.Drawing.Size(46, 13)
        Me.lbRagSoc.TabIndex = 6
        Me.lbRagSoc.Text = "Rag Soc"
        Me.lbRagSoc.Tooltip = ""
        Me.lbRagSoc.UseMnemonic = False
        '
        'edPIVA
        '
        Me.edPIVA.Cursor = System.Windows.Forms.Cursors.Default
        Me.edPIVA.EditValue = ""
        Me.edPIVA.Location = New System.Drawing.Point(547, 74)
        Me.edPIVA.Name = "edPIVA"
        Me.edPIVA.NTSDbField = ""
        Me.edPIVA.NTSForzaVisZoom = False
        Me.edPIVA.NTSOldValue = ""
        Me.edPIVA.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edPIVA.Properties.Appearance.Options.UseBackColor = True
        Me.edPIVA.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edPIVA.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edPIVA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edPIVA.Properties.MaxLength = 65536
        Me.edPIVA.Properties.ReadOnly = True
        Me.edPIVA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edPIVA.Size = New System.Drawing.Size(143, 20)
        Me.edPIVA.TabIndex = 9
        '
        'lbPiva
        '
        Me.lbPiva.AutoSize = True
        Me.lbPiva.BackColor = System.Drawing.Color.Transparent
        Me.lbPiva.Location = New System.Drawing.Point(515, 77)
        Me.lbPiva.Name = "lbPiva"
        Me.lbPiva.NTSDbField = ""
        Me.lbPiva.Size = New System.Drawing.Size(27, 13)
        Me.lbPiva.TabIndex = 8
        Me.lbPiva.Text = "Piva"
        Me.lbPiva.Tooltip = ""
        Me.lbPiva.UseMnemonic = False
        '
        'lbTel
        '
        Me.lbTel.AutoSize = True
        Me.lbTel.BackColor = System.Drawing.Color.Transparent
        Me.lbTel.Location = New System.Drawing.Point(4, 116)
        Me.lbTel.Name = "lbTel"
        Me.lbTel.NTSDbField = ""
        Me.lbTel.Size = New System.Drawing.Size(21, 13)
        Me.lbTel.TabIndex = 10
        Me.lbTel.Text = "Tel"
        Me.lbTel.Tooltip = ""
        Me.lbTel.UseMnemonic = False
        '
        'lbFax
        '
        Me.lbFax.AutoSize = True
        Me.lbFax.BackColor = System.Drawing.Color.Transparent
        Me.lbFax.Location = New System.Drawing.Point(231, 116)
        Me.lbFax.Name = "lbFax"
        Me.lbFax.NTSDbField = ""
        Me.lbFax.Size = New System.Drawing.Size(25, 13)
        Me.lbFax.TabIndex = 11
        Me.lbFax.Text = "Fax"
        Me.lbFax.Tooltip = ""
        Me.lbFax.UseMnemonic = False
        '
        'lbEmail
        '
        Me.lbEmail.AutoSize = True
        Me.lbEmail.BackColor = System.Drawing.Color.Transparent
        Me.lbEmail.Location = New System.Drawing.Point(428, 116)
        Me.lbEmail.Name = "lbEmail"
        Me.lbEmail.NTSDbField = ""
        Me.lbEmail.Size = New System.Drawing.Size(35, 13)
        Me.lbEmail.TabIndex = 12
        Me.lbEmail.Text = "E-mail"
        Me.lbEmail.Tooltip = ""
        Me.lbEmail.UseMnemonic = False
        '
        'edTel
        '
        Me.edTel.Cursor = System.Windows.Forms.Cursors.Default
        Me.edTel.Location = New System.Drawing.Point(57, 113)
        Me.edTel.Name = "edTel"
        Me.edTel.NTSDbField = ""
        Me.edTel.NTSForzaVisZoom = False
        Me.edTel.NTSOldValue = ""
        Me.edTel.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edTel.Properties.Appearance.Options.UseBackColor = True
        Me.edTel.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edTel.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edTel.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edTel.Properties.MaxLength = 65536
        Me.edTel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edTel.Size = New System.Drawing.Size(152, 20)
        Me.edTel.TabIndex = 13
        '
        'edEmail
        '
        Me.edEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEmail.EditValue = ""
        Me.edEmail.Location = New System.Drawing.Point(467, 113)
        Me.edEmail.Name = "edEmail"
        Me.edEmail.NTSDbField = ""
        Me.edEmail.NTSForzaVisZoom = False
        Me.edEmail.NTSOldValue = ""
        Me.edEmail.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEmail.Properties.Appearance.Options.UseBackColor = True
        Me.edEmail.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEmail.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEmail.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEmail.Properties.MaxLength = 65536
        Me.edEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEmail.Size = New System.Drawing.Size(223, 20)
        Me.edEmail.TabIndex = 14
        '
        'edFax
        '
        Me.edFax.Cursor = System.Windows.Forms.Cursors.Default
        Me.edFax.Location = New System.Drawing.Point(258, 113)
        Me.edFax.Name = "edFax"
        Me.edFax.NTSDbField = ""
        Me.edFax.NTSForzaVisZoom = False
        Me.edFax.NTSOldValue = ""
        Me.edFax.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edFax.Properties.Appearance.Options.UseBackColor = True
        Me.edFax.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edFax.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edFax.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edFax.Properties.MaxLength = 65536
        Me.edFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edFax.Size = New System.Drawing.Size(152, 20)
        Me.edFax.TabIndex = 15
        '
        'edCap
        '
        Me.edCap.Cursor = System.Windows.Forms.Cursors.Default
        Me.edCap.Location = New System.Drawing.Point(547, 152)
        Me.edCap.Name = "edCap"
        Me.edCap.NTSDbField = ""
        Me.edCap.NTSForzaVisZoom = False
        Me.edCap.NTSOldValue = ""
        Me.edCap.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edCap.Properties.Appearance.Options.UseBackColor = True
        Me.edCap.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edCap.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edCap.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edCap.Properties.MaxLength = 65536
        Me.edCap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edCap.Size = New System.Drawing.Size(143, 20)
        Me.edCap.TabIndex = 19
        '
        'lbCap
        '
        Me.lbCap.AutoSize = True
        Me.lbCap.BackColor = System.Drawing.Color.Transparent
        Me.lbCap.Location = New System.Drawing.Point(515, 155)
        Me.lbCap.Name = "lbCap"
        Me.lbCap.NTSDbField = ""
        Me.lbCap.Size = New System.Drawing.Size(26, 13)
        Me.lbCap.TabIndex = 18
        Me.lbCap.Text = "Cap"
        Me.lbCap.Tooltip = ""
        Me.lbCap.UseMnemonic = False
        '
        'edIndirizzo
        '
        Me.edIndirizzo.Cursor = System.Windows.Forms.Cursors.Default
        Me.edIndirizzo.Location = New System.Drawing.Point(57, 152)
        Me.edIndirizzo.Name = "edIndirizzo"
        Me.edIndirizzo.NTSDbField = ""
        Me.edIndirizzo.NTSForzaVisZoom = False
        Me.edIndirizzo.NTSOldValue = ""
        Me.edIndirizzo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edIndirizzo.Properties.Appearance.Options.UseBackColor = True
        Me.edIndirizzo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edIndirizzo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edIndirizzo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edIndirizzo.Properties.MaxLength = 65536
        Me.edIndirizzo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edIndirizzo.Size = New System.Drawing.Size(442, 20)
        Me.edIndirizzo.TabIndex = 17
        '
        'lbIndirizzo
        '
        Me.lbIndirizzo.AutoSize = True
        Me.lbIndirizzo.BackColor = System.Drawing.Color.Transparent
        Me.lbIndirizzo.Location = New System.Drawing.Point(5, 155)
        Me.lbIndirizzo.Name = "lbIndirizzo"
        Me.lbIndirizzo.NTSDbField = ""
        Me.lbIndirizzo.Size = New System.Drawing.Size(47, 13)
        Me.lbIndirizzo.TabIndex = 16
        Me.lbIndirizzo.Text = "Indirizzo"
        Me.lbIndirizzo.Tooltip = ""
        Me.lbIndirizzo.UseMnemonic = False
        '
        'edCitta
        '
        Me.edCitta.Cursor = System.Windows.Forms.Cursors.Default
        Me.edCitta.Location = New System.Drawing.Point(57, 190)
        Me.edCitta.Name = "edCitta"
        Me.edCitta.NTSDbField = ""
        Me.edCitta.NTSForzaVisZoom = False
        Me.edCitta.NTSOldValue = ""
        Me.edCitta.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edCitta.Properties.Appearance.Options.UseBackColor = True
        Me.edCitta.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edCitta.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edCitta.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edCitta.Properties.MaxLength = 65536
        Me.edCitta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edCitta.Size = New System.Drawing.Size(442, 20)
        Me.edCitta.TabIndex = 21
        '
        'lbCitta
        '
        Me.lbCitta.AutoSize = True
        Me.lbCitta.BackColor = System.Drawing.Color.Transparent
        Me.lbCitta.Location = New System.Drawing.Point(5, 193)
        Me.lbCitta.Name = "lbCitta"
        Me.lbCitta.NTSDbField = ""
        Me.lbCitta.Size = New System.Drawing.Size(30, 13)
        Me.lbCitta.TabIndex = 20
        Me.lbCitta.Text = "Città"
        Me.lbCitta.Tooltip = ""
        Me.lbCitta.UseMnemonic = False
        '
        'lbUtenti
        '
        Me.lbUtenti.AutoSize = True
        Me.lbUtenti.BackColor = System.Drawing.Color.Transparent
        Me.lbUtenti.Location = New System.Drawing.Point(515, 230)
        Me.lbUtenti.Name = "lbUtenti"
        Me.lbUtenti.NTSDbField = ""
        Me.lbUtenti.Size = New System.Drawing.Size(85, 13)
        Me.lbUtenti.TabIndex = 22
        Me.lbUtenti.Text = "N° Utenti chiave"
        Me.lbUtenti.Tooltip = ""
        Me.lbUtenti.UseMnemonic = False
        '
        'edDesAttività
        '
        Me.edDesAttività.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDesAttività.Location = New System.Drawing.Point(138, 266)
        Me.edDesAttività.Name = "edDesAttività"
        Me.edDesAttività.NTSDbField = ""
        Me.edDesAttività.NTSForzaVisZoom = False
        Me.edDesAttività.NTSOldValue = ""
        Me.edDesAttività.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDesAttività.Properties.Appearance.Options.UseBackColor = True
        Me.edDesAttività.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDesAttività.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDesAttività.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edDesAttività.Properties.MaxLength = 65536
        Me.edDesAttività.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDesAttività.Size = New System.Drawing.Size(552, 20)
        Me.edDesAttività.TabIndex = 26
        '
        'lbDesAttività
        '
        Me.lbDesAttività.AutoSize = True
        Me.lbDesAttività.BackColor = System.Drawing.Color.Transparent
        Me.lbDesAttività.Location = New System.Drawing.Point(5, 269)
        Me.lbDesAttività.Name = "lbDesAttività"
        Me.lbDesAttività.NTSDbField = ""
        Me.lbDesAttività.Size = New System.Drawing.Size(131, 13)
        Me.lbDesAttività.TabIndex = 25
        Me.lbDesAttività.Text = "Descrizione Attività svolta"
        Me.lbDesAttività.Tooltip = ""
        Me.lbDesAttività.UseMnemonic = False
        '
        'edLegaleRapp
        '
        Me.edLegaleRapp.Cursor = System.Windows.Forms.Cursors.Default
        Me.edLegaleRapp.Location = New System.Drawing.Point(138, 227)
        Me.edLegaleRapp.Name = "edLegaleRapp"
        Me.edLegaleRapp.NTSDbField = ""
        Me.edLegaleRapp.NTSForzaVisZoom = False
        Me.edLegaleRapp.NTSOldValue = ""
        Me.edLegaleRapp.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edLegaleRapp.Properties.Appearance.Options.UseBackColor = True
        Me.edLegaleRapp.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edLegaleRapp.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edLegaleRapp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edLegaleRapp.Properties.MaxLength = 65536
        Me.edLegaleRapp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edLegaleRapp.Size = New System.Drawing.Size(361, 20)
        Me.edLegaleRapp.TabIndex = 24
        '
        'lbLegaleRapp
        '
        Me.lbLegaleRapp.AutoSize = True
        Me.lbLegaleRapp.BackColor = System.Drawing.Color.Transparent
        Me.lbLegaleRapp.Location = New System.Drawing.Point(5, 230)
        Me.lbLegaleRapp.Name = "lbLegaleRapp"
        Me.lbLegaleRapp.NTSDbField = ""
        Me.lbLegaleRapp.Size = New System.Drawing.Size(119, 13)
        Me.lbLegaleRapp.TabIndex = 23
        Me.lbLegaleRapp.Text = "Legale Rappresentante"
        Me.lbLegaleRapp.Tooltip = ""
        Me.lbLegaleRapp.UseMnemonic = False
        '
        'lbProvincia
        '
        Me.lbProvincia.AutoSize = True
        Me.lbProvincia.BackColor = System.Drawing.Color.Transparent
        Me.lbProvincia.Location = New System.Drawing.Point(515, 193)
        Me.lbProvincia.Name = "lbProvincia"
        Me.lbProvincia.NTSDbField = ""
        Me.lbProvincia.Size = New System.Drawing.Size(50, 13)
        Me.lbProvincia.TabIndex = 27
        Me.lbProvincia.Text = "Provincia"
        Me.lbProvincia.Tooltip = ""
        Me.lbProvincia.UseMnemonic = False
        '
        'lbSegnalatoRive
        '
        Me.lbSegnalatoRive.AutoSize = True
        Me.lbSegnalatoRive.BackColor = System.Drawing.Color.Transparent
        Me.lbSegnalatoRive.Location = New System.Drawing.Point(5, 310)
        Me.lbSegnalatoRive.Name = "lbSegnalatoRive"
        Me.lbSegnalatoRive.NTSDbField = ""
        Me.lbSegnalatoRive.Size = New System.Drawing.Size(256, 13)
        Me.lbSegnalatoRive.TabIndex = 28
        Me.lbSegnalatoRive.Text = "Friendly è stato a Lei segnalato da un Partner Zentrix ?"
        Me.lbSegnalatoRive.Tooltip = ""
        Me.lbSegnalatoRive.UseMnemonic = False
        '
        'lbTrattamentodati
        '
        Me.lbTrattamentodati.AutoSize = True
        Me.lbTrattamentodati.BackColor = System.Drawing.Color.Transparent
        Me.lbTrattamentodati.Location = New System.Drawing.Point(4, 377)
        Me.lbTrattamentodati.Name = "lbTrattamentodati"
        Me.lbTrattamentodati.NTSDbField = ""
        Me.lbTrattamentodati.Size = New System.Drawing.Size(223, 13)
        Me.lbTrattamentodati.TabIndex = 29
        Me.lbTrattamentodati.Text = "Autorizzazione al trattamento dati (privacy) :"
        Me.lbTrattamentodati.Tooltip = ""
        Me.lbTrattamentodati.UseMnemonic = False
        '
        'lklPrivacy
        '
        Me.lklPrivacy.AutoSize = True
        Me.lklPrivacy.Location = New System.Drawing.Point(4, 403)
        Me.lklPrivacy.Name = "lklPrivacy"
        Me.lklPrivacy.Size = New System.Drawing.Size(348, 13)
        Me.lklPrivacy.TabIndex = 30
        Me.lklPrivacy.TabStop = True
        Me.lklPrivacy.Text = "Informazioni sul trattamento dei dati secondo la normativa sulla Privacy"
        '
        'cbUtenti
        '
        Me.cbUtenti.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbUtenti.DataSource = Nothing
        Me.cbUtenti.DisplayMember = ""
        Me.cbUtenti.Location = New System.Drawing.Point(604, 227)
        Me.cbUtenti.Name = "cbUtenti"
        Me.cbUtenti.NTSDbField = ""
        Me.cbUtenti.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbUtenti.Properties.Appearance.Options.UseBackColor = True
        Me.cbUtenti.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbUtenti.Properties.DropDownRows = 30
        Me.cbUtenti.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbUtenti.SelectedValue = ""
        Me.cbUtenti.Size = New System.Drawing.Size(86, 20)
        Me.cbUtenti.TabIndex = 31
        Me.cbUtenti.ValueMember = ""
        '
        'cbProv
        '
        Me.cbProv.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbProv.DataSource = Nothing
        Me.cbProv.DisplayMember = ""
        Me.cbProv.Location = New System.Drawing.Point(604, 190)
        Me.cbProv.Name = "cbProv"
        Me.cbProv.NTSDbField = ""
        Me.cbProv.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbProv.Properties.Appearance.Options.UseBackColor = True
        Me.cbProv.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbProv.Properties.DropDownRows = 30
        Me.cbProv.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbProv.SelectedValue = ""
        Me.cbProv.Size = New System.Drawing.Size(86, 20)
        Me.cbProv.TabIndex = 32
        Me.cbProv.ValueMember = ""
        '
        'pnRive
        '
        Me.pnRive.AllowDrop = True
        Me.pnRive.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnRive.Appearance.Options.UseBackColor = True
        Me.pnRive.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnRive.Controls.Add(Me.opNo)
        Me.pnRive.Controls.Add(Me.opSI)
        Me.pnRive.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnRive.Location = New System.Drawing.Point(261, 303)
        Me.pnRive.Name = "pnRive"
        Me.pnRive.NTSActiveTrasparency = True
        Me.pnRive.Size = New System.Drawing.Size(112, 28)
        Me.pnRive.TabIndex = 95
        Me.pnRive.Text = "NtsPanel1"
        '
        'opNo
        '
        Me.opNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.opNo.EditValue = True
        Me.opNo.Location = New System.Drawing.Point(60, 6)
        Me.opNo.Name = "opNo"
        Me.opNo.NTSCheckValue = "S"
        Me.opNo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opNo.Properties.Appearance.Options.UseBackColor = True
        Me.opNo.Properties.Caption = "No"
        Me.opNo.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Default
        Me.opNo.Size = New System.Drawing.Size(44, 19)
        Me.opNo.TabIndex = 1
        Me.opNo.TabStop = False
        '
        'opSI
        '
        Me.opSI.Cursor = System.Windows.Forms.Cursors.Default
        Me.opSI.Location = New System.Drawing.Point(9, 6)
        Me.opSI.Name = "opSI"
        Me.opSI.NTSCheckValue = "S"
        Me.opSI.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opSI.Properties.Appearance.Options.UseBackColor = True
        Me.opSI.Properties.Caption = "Si"
        Me.opSI.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Default
        Me.opSI.Size = New System.Drawing.Size(45, 19)
        Me.opSI.TabIndex = 0
        '
        'edRagSocRiveNTS
        '
        Me.edRagSocRiveNTS.Cursor = System.Windows.Forms.Cursors.Default
        Me.edRagSocRiveNTS.EditValue = ""
        Me.edRagSocRiveNTS.Enabled = False
        Me.edRagSocRiveNTS.Location = New System.Drawing.Point(261, 333)
        Me.edRagSocRiveNTS.Name = "edRagSocRiveNTS"
        Me.edRagSocRiveNTS.NTSDbField = ""
        Me.edRagSocRiveNTS.NTSForzaVisZoom = False
        Me.edRagSocRiveNTS.NTSOldValue = ""
        Me.edRagSocRiveNTS.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edRagSocRiveNTS.Properties.Appearance.Options.UseBackColor = True
        Me.edRagSocRiveNTS.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edRagSocRiveNTS.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edRagSocRiveNTS.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edRagSocRiveNTS.Properties.MaxLength = 65536
        Me.edRagSocRiveNTS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edRagSocRiveNTS.Size = New System.Drawing.Size(429, 20)
        Me.edRagSocRiveNTS.TabIndex = 97
        '
        'lbRagSocRiveNTS
        '
        Me.lbRagSocRiveNTS.AutoSize = True
        Me.lbRagSocRiveNTS.BackColor = System.Drawing.Color.Transparent
        Me.lbRagSocRiveNTS.Location = New System.Drawing.Point(111, 336)
        Me.lbRagSocRiveNTS.Name = "lbRagSocRiveNTS"
        Me.lbRagSocRiveNTS.NTSDbField = ""
        Me.lbRagSocRiveNTS.Size = New System.Drawing.Size(143, 13)
        Me.lbRagSocRiveNTS.TabIndex = 96
        Me.lbRagSocRiveNTS.Text = "Ragione Sociale Partner Zentrix"
        Me.lbRagSocRiveNTS.Tooltip = ""
        Me.lbRagSocRiveNTS.UseMnemonic = False
        '
        'pnTrattDati
        '
        Me.pnTrattDati.AllowDrop = True
        Me.pnTrattDati.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTrattDati.Appearance.Options.UseBackColor = True
        Me.pnTrattDati.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTrattDati.Controls.Add(Me.opConsensoNO)
        Me.pnTrattDati.Controls.Add(Me.opConsensoSI)
        Me.pnTrattDati.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTrattDati.Location = New System.Drawing.Point(229, 370)
        Me.pnTrattDati.Name = "pnTrattDati"
        Me.pnTrattDati.NTSActiveTrasparency = True
        Me.pnTrattDati.Size = New System.Drawing.Size(266, 28)
        Me.pnTrattDati.TabIndex = 98
        '
        'opConsensoNO
        '
        Me.opConsensoNO.Cursor = System.Windows.Forms.Cursors.Default
        Me.opConsensoNO.Location = New System.Drawing.Point(113, 5)
        Me.opConsensoNO.Name = "opConsensoNO"
        Me.opConsensoNO.NTSCheckValue = "S"
        Me.opConsensoNO.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opConsensoNO.Properties.Appearance.Options.UseBackColor = True
        Me.opConsensoNO.Properties.Caption = "Nego il consenso"
        Me.opConsensoNO.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Default
        Me.opConsensoNO.Size = New System.Drawing.Size(143, 19)
        Me.opConsensoNO.TabIndex = 1
        Me.opConsensoNO.TabStop = False
        '
        'opConsensoSI
        '
        Me.opConsensoSI.Cursor = System.Windows.Forms.Cursors.Default
        Me.opConsensoSI.Location = New System.Drawing.Point(6, 5)
        Me.opConsensoSI.Name = "opConsensoSI"
        Me.opConsensoSI.NTSCheckValue = "S"
        Me.opConsensoSI.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opConsensoSI.Properties.Appearance.Options.UseBackColor = True
        Me.opConsensoSI.Properties.Caption = "Do il consenso"
        Me.opConsensoSI.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Default
        Me.opConsensoSI.Size = New System.Drawing.Size(114, 19)
        Me.opConsensoSI.TabIndex = 0
        '
        'FRM__ACQU
        '
        Me.AcceptButton = Me.cmdAcquista
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(695, 471)
        Me.Controls.Add(Me.pnTrattDati)
        Me.Controls.Add(Me.edRagSocRiveNTS)
        Me.Controls.Add(Me.lbRagSocRiveNTS)
        Me.Controls.Add(Me.pnRive)
        Me.Controls.Add(Me.cbProv)
        Me.Controls.Add(Me.cbUtenti)
        Me.Controls.Add(Me.lklPrivacy)
        Me.Controls.Add(Me.lbTrattamentodati)
        Me.Controls.Add(Me.lbSegnalatoRive)
        Me.Controls.Add(Me.lbProvincia)
        Me.Controls.Add(Me.edDesAttività)
        Me.Controls.Add(Me.lbDesAttività)
        Me.Controls.Add(Me.edLegaleRapp)
        Me.Controls.Add(Me.lbLegaleRapp)
        Me.Controls.Add(Me.lbUtenti)
        Me.Controls.Add(Me.edCitta)
        Me.Controls.Add(Me.lbCitta)
        Me.Controls.Add(Me.edCap)
        Me.Controls.Add(Me.lbCap)
        Me.Controls.Add(Me.edIndirizzo)
        Me.Controls.Add(Me.lbIndirizzo)
        Me.Controls.Add(Me.edFax)
        Me.Controls.Add(Me.edEmail)
        Me.Controls.Add(Me.edTel)
        Me.Controls.Add(Me.lbEmail)
        Me.Controls.Add(Me.lbFax)
        Me.Controls.Add(Me.lbTel)
        Me.Controls.Add(Me.edPIVA)
        Me.Controls.Add(Me.lbPiva)
        Me.Controls.Add(Me.edRagSoc)
        Me.Controls.Add(Me.lbRagSoc)
        Me.Controls.Add(Me.lbIntro)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdAcquista)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(298, 151)
        Me.Name = "FRM__ACQU"
        Me.Text = "RICHIESTA D'ACQUISTO  PRODOTTO"
        CType(Me.edRagSoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edPIVA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edTel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edFax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edCap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edIndirizzo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edCitta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDesAttività.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edLegaleRapp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbUtenti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbProv.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnRive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRive.ResumeLayout(False)
        Me.pnRive.PerformLayout()
        CType(Me.opNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.opSI.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edRagSocRiveNTS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnTrattDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTrattDati.ResumeLayout(False)
        Me.pnTrattDati.PerformLayout()
        CType(Me.opConsensoNO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.opConsensoSI.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#Region "Variabili public associate ai controls"
    Public WithEvents cmdAcquista As NTSButton
    Public WithEvents cmdAnnulla As NTSButton
    Public WithEvents lbIntro As NTSLabel
    Public WithEvents edRagSoc As NTSTextBoxStr
    Public WithEvents lbRagSoc As NTSLabel
    Public WithEvents edPIVA As NTSTextBoxStr
    Public WithEvents lbPiva As NTSLabel
    Public WithEvents lbTel As NTSLabel
    Public WithEvents lbFax As NTSLabel
    Public WithEvents lbEmail As NTSLabel
    Public WithEvents edTel As NTSTextBoxStr
    Public WithEvents edEmail As NTSTextBoxStr
    Public WithEvents edFax As NTSTextBoxStr
    Public WithEvents edCap As NTSTextBoxStr
    Public WithEvents lbCap As NTSLabel
    Public WithEvents edIndirizzo As NTSTextBoxStr
    Public WithEvents lbIndirizzo As NTSLabel
    Public WithEvents edCitta As NTSTextBoxStr
    Public WithEvents lbCitta As NTSLabel
    Public WithEvents lbUtenti As NTSLabel
    Public WithEvents edDesAttività As NTSTextBoxStr
    Public WithEvents lbDesAttività As NTSLabel
    Public WithEvents edLegaleRapp As NTSTextBoxStr
    Public WithEvents lbLegaleRapp As NTSLabel
    Public WithEvents lbProvincia As NTSLabel
    Public WithEvents lbSegnalatoRive As NTSLabel
    Public WithEvents lbTrattamentodati As NTSLabel
    Public WithEvents lklPrivacy As System.Windows.Forms.LinkLabel
    Public WithEvents cbUtenti As NTSComboBox
    Public WithEvents cbProv As NTSComboBox
    Public WithEvents pnRive As NTSPanel
    Public WithEvents opNo As NTSRadioButton
    Public WithEvents opSI As NTSRadioButton
    Public WithEvents edRagSocRiveNTS As NTSTextBoxStr
    Public WithEvents lbRagSocRiveNTS As NTSLabel
    Public WithEvents pnTrattDati As NTSPanel
    Public WithEvents opConsensoNO As NTSRadioButton
    Public WithEvents opConsensoSI As NTSRadioButton
#End Region

End Class

Partial Class FRMSTYLE
    Inherits FRM__CHIL

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata con Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Public Overridable Sub InitializeComponent()
        Me.cmdApplica = New NTSButton()
        Me.cmdReset = New NTSButton()
        Me.cmdEsci = New NTSButton()
        Me.cbStyle = New NTSComboBox()
        Me.NtsLabel2 = New NTSLabel()
        Me.colorReadOnly = New DevExpress.XtraEditors.ColorEdit()
        Me.NtsLabel3 = New NTSLabel()
        Me.colorRequired = New DevExpress.XtraEditors.ColorEdit()
        Me.NtsLabel4 = New NTSLabel()
        Me.colorFocus = New DevExpress.XtraEditors.ColorEdit()
        Me.NtsLabel1 = New NTSLabel()
        Me.NtsLabel5 = New NTSLabel()
        Me.tsProp = New NTSTabControl()
        Me.NtsTabPage2 = New NTSTabPage()
        Me.pnDue = New NTSPanel()
        Me.fmLiveUpdate = New NTSGroupBox()
        Me.ckBusAggLiveOpz = New NTSCheckBox()
        Me.edBusAggLiveSched = New NTSTextBoxNum()
        Me.cbBusAggLiveTipo = New NTSComboBox()
        Me.cbBusAggLive = New NTSComboBox()
        Me.lbDataBusAggLiveLastCheck = New NTSLabel()
        Me.lbBusAggLiveLastCheck = New NTSLabel()
        Me.lbBusAggLiveTipo = New NTSLabel()
        Me.lbBusAggLiveSched = New NTSLabel()
        Me.lbBusAggLive = New NTSLabel()
        Me.fmAggiornamenti = New NTSGroupBox()
        Me.edBusaggPwd = New NTSTextBoxStr()
        Me.edBusaggUser = New NTSTextBoxStr()
        Me.lbUserPwd = New NTSLabel()
        Me.edBustmp = New NTSTextBoxStr()
        Me.edAggdir = New NTSTextBoxStr()
        Me.ckAggServer = New NTSCheckBox()
        Me.ckAggBusstart = New NTSCheckBox()
        Me.lbBustmp = New NTSLabel()
        Me.lbAggdir = New NTSLabel()
        Me.cmdInstUtente = New NTSButton()
        Me.cmdInstMacchina = New NTSButton()
        Me.lbTipoinst = New NTSLabel()
        Me.NtsTabPage1 = New NTSTabPage()
        Me.pnStile = New NTSPanel()
        Me.edDimensioniInterfaccia = New NTSTextBoxNum()
        Me.lbPerc = New NTSLabel()
        Me.lbMoltiplicatoreInterfaccia = New NTSLabel()
        Me.cbRecent = New NTSComboBox()
        Me.lbRecent = New NTSLabel()
        Me.cbAuto = New NTSComboBox()
        Me.NtsLabel8 = New NTSLabel()
        Me.NtsLabel7 = New NTSLabel()
        Me.colorRiga = New DevExpress.XtraEditors.ColorEdit()
        Me.cbMinimizza = New NTSComboBox()
        Me.NtsLabel6 = New NTSLabel()
        Me.cbZoom = New NTSComboBox()
        Me.ckCmbList = New NTSCheckBox()
        Me.lbtipoMenu = New NTSLabel()
        Me.cbTipoMenu = New NTSComboBox()
        Me.ckBigmenu = New NTSCheckBox()
        Me.ckMinimizza = New NTSCheckBox()
        Me.NtsTabPage3 = New NTSTabPage()
        Me.pnTre = New NTSPanel()
        Me.lbTipochiave = New NTSLabel()
        Me.lbTipochiaveLabel = New NTSLabel()
        Me.lbUtentiLabel = New NTSLabel()
        Me.lbUtenti = New NTSLabel()
        Me.lbModulirivextLabel = New NTSLabel()
        Me.lbModulirivLabel = New NTSLabel()
        Me.lbModulisupextLabel = New NTSLabel()
        Me.lbModulisupLabel = New NTSLabel()
        Me.lbOpzioniLabel = New NTSLabel()
        Me.lbChiaveLabel = New NTSLabel()
        Me.lbModuliExtLabel = New NTSLabel()
        Me.lbModuliLabel = New NTSLabel()
        Me.lbMatricolaLabel = New NTSLabel()
        Me.lbPivaLabel = New NTSLabel()
        Me.lbCittaLabel = New NTSLabel()
        Me.lbTitlicLabel = New NTSLabel()
        Me.lbModulirivext = New NTSLabel()
        Me.lbModuliriv = New NTSLabel()
        Me.lbModulisupext = New NTSLabel()
        Me.lbModulisup = New NTSLabel()
        Me.lbOpzioni = New NTSLabel()
        Me.lbChiave = New NTSLabel()
        Me.lbModuliExt = New NTSLabel()
        Me.lbModuli = New NTSLabel()
        Me.lbMatricola = New NTSLabel()
        Me.lbPiva = New NTSLabel()
        Me.lbCitta = New NTSLabel()
        Me.lbTitlic = New NTSLabel()
        Me.NtsTabPage4 = New NTSTabPage()
        Me.lbDbBackupLogLabel = New NTSLabel()
        Me.lbDbBackupLabel = New NTSLabel()
        Me.NtsLabel9 = New NTSLabel()
        Me.lbDbBackupLog = New NTSLabel()
        Me.lbDbBackup = New NTSLabel()
        Me.lbArcprocBackupLog = New NTSLabel()
        Me.lbArcprocBackup = New NTSLabel()
        Me.lbArcprocBackupLabel = New NTSLabel()
        Me.lbDircmbLabel = New NTSLabel()
        Me.lbDircmb = New NTSLabel()
        Me.lbVermodprcLabel = New NTSLabel()
        Me.lbVermodazLabel = New NTSLabel()
        Me.lbVermodprc = New NTSLabel()
        Me.lbVermodaz = New NTSLabel()
        Me.lbVerprcLabel = New NTSLabel()
        Me.lbVerazLabel = New NTSLabel()
        Me.lbDirofficeLabel = New NTSLabel()
        Me.lbDirrptLabel = New NTSLabel()
        Me.lbDirprcLabel = New NTSLabel()
        Me.lbDirazLabel = New NTSLabel()
        Me.lbVerprc = New NTSLabel()
        Me.lbVeraz = New NTSLabel()
        Me.lbDiroffice = New NTSLabel()
        Me.lbDirrpt = New NTSLabel()
        Me.lbDirprc = New NTSLabel()
        Me.lbDiraz = New NTSLabel()
        Me.NtsTabPage5 = New NTSTabPage()
        Me.pnCinque = New NTSPanel()
        Me.lbUtenteCorrente = New NTSLabel()
        Me.cmdCambiaUtente = New NTSButton()
        Me.edNome = New NTSTextBoxStr()
        Me.lbNome = New NTSLabel()
        Me.edPwd = New NTSTextBoxStr()
        Me.lbPwd = New NTSLabel()
        Me.cmdSysInfo = New NTSButton()
        Me.lbProssimaVerifica = New NTSLabel()
        Me.lbDataProssimaVerifica = New NTSLabel()
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbStyle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.colorReadOnly.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.colorRequired.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.colorFocus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tsProp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsProp.SuspendLayout()
        Me.NtsTabPage2.SuspendLayout()
        CType(Me.pnDue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnDue.SuspendLayout()
        CType(Me.fmLiveUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmLiveUpdate.SuspendLayout()
        CType(Me.ckBusAggLiveOpz.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edBusAggLiveSched.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbBusAggLiveTipo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbBusAggLive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmAggiornamenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmAggiornamenti.SuspendLayout()
        CType(Me.edBusaggPwd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edBusaggUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edBustmp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edAggdir.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckAggServer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckAggBusstart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NtsTabPage1.SuspendLayout()
        CType(Me.pnStile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnStile.SuspendLayout()
        CType(Me.edDimensioniInterfaccia.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbRecent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbAuto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.colorRiga.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMinimizza.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbZoom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckCmbList.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbTipoMenu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckBigmenu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckMinimizza.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NtsTabPage3.SuspendLayout()
        CType(Me.pnTre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTre.SuspendLayout()
        Me.NtsTabPage4.SuspendLayout()
        Me.NtsTabPage5.SuspendLayout()
        CType(Me.pnCinque, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCinque.SuspendLayout()
        CType(Me.edNome.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edPwd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.frmAuto.Appearance.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.frmAuto.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmAuto.Appearance.Options.UseBackColor = True
        Me.frmAuto.Appearance.Options.UseImage = True
        '
        'cmdApplica
        '
        Me.cmdApplica.ImageText = ""
        Me.cmdApplica.Location = New System.Drawing.Point(484, 293)
        Me.cmdApplica.Name = "cmdApplica"
        Me.cmdApplica.NTSContextMenu = Nothing
        Me.cmdApplica.Size = New System.Drawing.Size(126, 24)
        Me.cmdApplica.TabIndex = 5
        Me.cmdApplica.Text = "Applica"
        '
        'cmdReset
        '
        Me.cmdReset.ImageText = ""
        Me.cmdReset.Location = New System.Drawing.Point(484, 269)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.NTSContextMenu = Nothing
        Me.cmdReset.Size = New System.Drawing.Size(126, 24)
        Me.cmdReset.TabIndex = 5
        Me.cmdReset.Text = "Reset"
        '
        'cmdEsci
        '
        Me.cmdEsci.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdEsci.ImageText = ""
        Me.cmdEsci.Location = New System.Drawing.Point(489, 359)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.NTSContextMenu = Nothing
        Me.cmdEsci.Size = New System.Drawing.Size(126, 24)
        Me.cmdEsci.TabIndex = 6
        Me.cmdEsci.Text = "Esci"
        '
        'cbStyle
        '
        Me.cbStyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbStyle.DataSource = Nothing
        Me.cbStyle.DisplayMember = ""
        Me.cbStyle.Location = New System.Drawing.Point(252, 6)
        Me.cbStyle.Name = "cbStyle"
        Me.cbStyle.NTSDbField = ""
        Me.cbStyle.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbStyle.Properties.Appearance.Options.UseBackColor = True
        Me.cbStyle.Properties.AutoHeight = False
        Me.cbStyle.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbStyle.Properties.DropDownRows = 30
        Me.cbStyle.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbStyle.SelectedValue = ""
        Me.cbStyle.Size = New System.Drawing.Size(166, 20)
        Me.cbStyle.TabIndex = 0
        Me.cbStyle.ValueMember = ""
        '
        'NtsLabel2
        '
        Me.NtsLabel2.AutoSize = True
        Me.NtsLabel2.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel2.Location = New System.Drawing.Point(7, 31)
        Me.NtsLabel2.Name = "NtsLabel2"
        Me.NtsLabel2.NTSDbField = ""
        Me.NtsLabel2.Size = New System.Drawing.Size(121, 13)
        Me.NtsLabel2.TabIndex = 4
        Me.NtsLabel2.Text = "Controlli non modificabili"
        Me.NtsLabel2.Tooltip = ""
        Me.NtsLabel2.UseMnemonic = False
        '
        'colorReadOnly
        '
        Me.colorReadOnly.EditValue = System.Drawing.Color.Empty
        Me.colorReadOnly.Location = New System.Drawing.Point(252, 28)
        Me.colorReadOnly.Name = "colorReadOnly"
        Me.colorReadOnly.Properties.AutoHeight = False
        Me.colorReadOnly.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.colorReadOnly.Size = New System.Drawing.Size(166, 20)
        Me.colorReadOnly.TabIndex = 1
        '
        'NtsLabel3
        '
        Me.NtsLabel3.AutoSize = True
        Me.NtsLabel3.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel3.Location = New System.Drawing.Point(7, 53)
        Me.NtsLabel3.Name = "NtsLabel3"
        Me.NtsLabel3.NTSDbField = ""
        Me.NtsLabel3.Size = New System.Drawing.Size(90, 13)
        Me.NtsLabel3.TabIndex = 6
        Me.NtsLabel3.Text = "Campi evidenziati"
        Me.NtsLabel3.Tooltip = ""
        Me.NtsLabel3.UseMnemonic = False
        '
        'colorRequired
        '
        Me.colorRequired.EditValue = System.Drawing.Color.Empty
        Me.colorRequired.Location = New System.Drawing.Point(252, 50)
        Me.colorRequired.Name = "colorRequired"
        Me.colorRequired.Properties.AutoHeight = False
        Me.colorRequired.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.colorRequired.Size = New System.Drawing.Size(166, 20)
        Me.colorRequired.TabIndex = 2
        '
        'NtsLabel4
        '
        Me.NtsLabel4.AutoSize = True
        Me.NtsLabel4.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel4.Location = New System.Drawing.Point(9, 300)
        Me.NtsLabel4.Name = "NtsLabel4"
        Me.NtsLabel4.NTSDbField = ""
        Me.NtsLabel4.Size = New System.Drawing.Size(332, 13)
        Me.NtsLabel4.TabIndex = 8
        Me.NtsLabel4.Text = "NB: per applicare alcune impostazioni occorre riavviare il programma"
        Me.NtsLabel4.Tooltip = ""
        Me.NtsLabel4.UseMnemonic = False
        '
        'colorFocus
        '
        Me.colorFocus.EditValue = System.Drawing.Color.Empty
        Me.colorFocus.Location = New System.Drawing.Point(252, 72)
        Me.colorFocus.Name = "colorFocus"
        Me.colorFocus.Properties.AutoHeight = False
        Me.colorFocus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.colorFocus.Size = New System.Drawing.Size(166, 20)
        Me.colorFocus.TabIndex = 3
        '
        'NtsLabel1
        '
        Me.NtsLabel1.AutoSize = True
        Me.NtsLabel1.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel1.Location = New System.Drawing.Point(7, 75)
        Me.NtsLabel1.Name = "NtsLabel1"
        Me.NtsLabel1.NTSDbField = ""
        Me.NtsLabel1.Size = New System.Drawing.Size(89, 13)
        Me.NtsLabel1.TabIndex = 10
        Me.NtsLabel1.Text = "Campo con focus"
        Me.NtsLabel1.Tooltip = ""
        Me.NtsLabel1.UseMnemonic = False
        '
        'NtsLabel5
        '
        Me.NtsLabel5.AutoSize = True
        Me.NtsLabel5.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel5.Location = New System.Drawing.Point(7, 9)
        Me.NtsLabel5.Name = "NtsLabel5"
        Me.NtsLabel5.NTSDbField = ""
        Me.NtsLabel5.Size = New System.Drawing.Size(27, 13)
        Me.NtsLabel5.TabIndex = 11
        Me.NtsLabel5.Text = "Stile"
        Me.NtsLabel5.Tooltip = ""
        Me.NtsLabel5.UseMnemonic = False
        '
        'tsProp
        '
        Me.tsProp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsProp.Location = New System.Drawing.Point(2, 3)
        Me.tsProp.Name = "tsProp"
        Me.tsProp.SelectedTabPage = Me.NtsTabPage2
        Me.tsProp.Size = New System.Drawing.Size(621, 350)
        Me.tsProp.TabIndex = 13
        Me.tsProp.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.NtsTabPage1, Me.NtsTabPage2, Me.NtsTabPage3, Me.NtsTabPage4, Me.NtsTabPage5})
        Me.tsProp.Text = "NtsTabControl1"
        '
        'NtsTabPage2
        '
        Me.NtsTabPage2.AllowDrop = True
        Me.NtsTabPage2.Controls.Add(Me.pnDue)
        Me.NtsTabPage2.Enable = True
        Me.NtsTabPage2.Name = "NtsTabPage2"
        Me.NtsTabPage2.Size = New System.Drawing.Size(612, 320)
        Me.NtsTabPage2.Text = "&2 - Tipo installazione/aggiornamenti"
        '
        'pnDue
        '
        Me.pnDue.AllowDrop = True
        Me.pnDue.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnDue.Appearance.Options.UseBackColor = True
        Me.pnDue.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnDue.Controls.Add(Me.fmLiveUpdate)
        Me.pnDue.Controls.Add(Me.fmAggiornamenti)
        Me.pnDue.Controls.Add(Me.cmdInstUtente)
        Me.pnDue.Controls.Add(Me.cmdInstMacchina)
        Me.pnDue.Controls.Add(Me.lbTipoinst)
        Me.pnDue.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnDue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnDue.Location = New System.Drawing.Point(0, 0)
        Me.pnDue.Name = "pnDue"
        Me.pnDue.NTSActiveTrasparency = True
        Me.pnDue.Size = New System.Drawing.Size(612, 320)
        Me.pnDue.TabIndex = 0
        Me.pnDue.Text = "NtsPanel1"
        '
        'fmLiveUpdate
        '
        Me.fmLiveUpdate.AllowDrop = True
        Me.fmLiveUpdate.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmLiveUpdate.Appearance.Options.UseBackColor = True
        Me.fmLiveUpdate.Controls.Add(Me.ckBusAggLiveOpz)
        Me.fmLiveUpdate.Controls.Add(Me.edBusAggLiveSched)
        Me.fmLiveUpdate.Controls.Add(Me.cbBusAggLiveTipo)
        Me.fmLiveUpdate.Controls.Add(Me.cbBusAggLive)
        Me.fmLiveUpdate.Controls.Add(Me.lbDataProssimaVerifica)
        Me.fmLiveUpdate.Controls.Add(Me.lbDataBusAggLiveLastCheck)
        Me.fmLiveUpdate.Controls.Add(Me.lbProssimaVerifica)
        Me.fmLiveUpdate.Controls.Add(Me.lbBusAggLiveLastCheck)
        Me.fmLiveUpdate.Controls.Add(Me.lbBusAggLiveTipo)
        Me.fmLiveUpdate.Controls.Add(Me.lbBusAggLiveSched)
        Me.fmLiveUpdate.Controls.Add(Me.lbBusAggLive)
        Me.fmLiveUpdate.Location = New System.Drawing.Point(7, 219)
        Me.fmLiveUpdate.Name = "fmLiveUpdate"
        Me.fmLiveUpdate.Size = New System.Drawing.Size(602, 95)
        Me.fmLiveUpdate.TabIndex = 5
        Me.fmLiveUpdate.Text = "Aggiornamenti online (Live Update)"
        '
        'ckBusAggLiveOpz
        '
        Me.ckBusAggLiveOpz.Location = New System.Drawing.Point(380, 25)
        Me.ckBusAggLiveOpz.Name = "ckBusAggLiveOpz"
        Me.ckBusAggLiveOpz.NTSCheckValue = "S"
        Me.ckBusAggLiveOpz.NTSUnCheckValue = "N"
        Me.ckBusAggLiveOpz.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckBusAggLiveOpz.Properties.Appearance.Options.UseBackColor = True
        Me.ckBusAggLiveOpz.Properties.AutoHeight = False
        Me.ckBusAggLiveOpz.Properties.Caption = "Rileva anche gli aggiornamenti opzionali"
        Me.ckBusAggLiveOpz.Size = New System.Drawing.Size(217, 17)
        Me.ckBusAggLiveOpz.TabIndex = 7
        '
        'edBusAggLiveSched
        '
        Me.edBusAggLiveSched.EditValue = "0"
        Me.edBusAggLiveSched.Location = New System.Drawing.Point(163, 71)
        Me.edBusAggLiveSched.Name = "edBusAggLiveSched"
        Me.edBusAggLiveSched.NTSDbField = ""
        Me.edBusAggLiveSched.NTSFormat = "0"
        Me.edBusAggLiveSched.NTSForzaVisZoom = False
        Me.edBusAggLiveSched.NTSOldValue = ""
        Me.edBusAggLiveSched.Properties.Appearance.Options.UseTextOptions = True
        Me.edBusAggLiveSched.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edBusAggLiveSched.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edBusAggLiveSched.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edBusAggLiveSched.Properties.AutoHeight = False
        Me.edBusAggLiveSched.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edBusAggLiveSched.Properties.MaxLength = 65536
        Me.edBusAggLiveSched.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edBusAggLiveSched.Size = New System.Drawing.Size(56, 20)
        Me.edBusAggLiveSched.TabIndex = 6
        Me.edBusAggLiveSched.TextDec = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edBusAggLiveSched.TextInt = CType(0, Long)
        '
        'cbBusAggLiveTipo
        '
        Me.cbBusAggLiveTipo.DataSource = Nothing
        Me.cbBusAggLiveTipo.DisplayMember = ""
        Me.cbBusAggLiveTipo.Location = New System.Drawing.Point(163, 47)
        Me.cbBusAggLiveTipo.Name = "cbBusAggLiveTipo"
        Me.cbBusAggLiveTipo.NTSDbField = ""
        Me.cbBusAggLiveTipo.Properties.AutoHeight = False
        Me.cbBusAggLiveTipo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbBusAggLiveTipo.Properties.DropDownRows = 30
        Me.cbBusAggLiveTipo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbBusAggLiveTipo.SelectedValue = ""
        Me.cbBusAggLiveTipo.Size = New System.Drawing.Size(434, 20)
        Me.cbBusAggLiveTipo.TabIndex = 5
        Me.cbBusAggLiveTipo.ValueMember = ""
        '
        'cbBusAggLive
        '
        Me.cbBusAggLive.DataSource = Nothing
        Me.cbBusAggLive.DisplayMember = ""
        Me.cbBusAggLive.Location = New System.Drawing.Point(163, 22)
        Me.cbBusAggLive.Name = "cbBusAggLive"
        Me.cbBusAggLive.NTSDbField = ""
        Me.cbBusAggLive.Properties.AutoHeight = False
        Me.cbBusAggLive.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbBusAggLive.Properties.DropDownRows = 30
        Me.cbBusAggLive.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbBusAggLive.SelectedValue = ""
        Me.cbBusAggLive.Size = New System.Drawing.Size(143, 20)
        Me.cbBusAggLive.TabIndex = 5
        Me.cbBusAggLive.ValueMember = ""
        '
        'lbDataBusAggLiveLastCheck
        '
        Me.lbDataBusAggLiveLastCheck.BackColor = System.Drawing.Color.Transparent
        Me.lbDataBusAggLiveLastCheck.Location = New System.Drawing.Point(371, 74)
        Me.lbDataBusAggLiveLastCheck.Name = "lbDataBusAggLiveLastCheck"
        Me.lbDataBusAggLiveLastCheck.NTSDbField = ""
        Me.lbDataBusAggLiveLastCheck.Size = New System.Drawing.Size(64, 15)
        Me.lbDataBusAggLiveLastCheck.TabIndex = 4
        Me.lbDataBusAggLiveLastCheck.Text = "01/01/1900"
        Me.lbDataBusAggLiveLastCheck.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbDataBusAggLiveLastCheck.Tooltip = ""
        Me.lbDataBusAggLiveLastCheck.UseMnemonic = False
        '
        'lbBusAggLiveLastCheck
        '
        Me.lbBusAggLiveLastCheck.AutoSize = True
        Me.lbBusAggLiveLastCheck.BackColor = System.Drawing.Color.Transparent
        Me.lbBusAggLiveLastCheck.Location = New System.Drawing.Point(225, 74)
        Me.lbBusAggLiveLastCheck.Name = "lbBusAggLiveLastCheck"
        Me.lbBusAggLiveLastCheck.NTSDbField = ""
        Me.lbBusAggLiveLastCheck.Size = New System.Drawing.Size(145, 13)
        Me.lbBusAggLiveLastCheck.TabIndex = 4
        Me.lbBusAggLiveLastCheck.Text = "Ultima verifica aggiornamenti"
        Me.lbBusAggLiveLastCheck.Tooltip = ""
        Me.lbBusAggLiveLastCheck.UseMnemonic = False
        '
        'lbBusAggLiveTipo
        '
        Me.lbBusAggLiveTipo.AutoSize = True
        Me.lbBusAggLiveTipo.BackColor = System.Drawing.Color.Transparent
        Me.lbBusAggLiveTipo.Location = New System.Drawing.Point(13, 50)
        Me.lbBusAggLiveTipo.Name = "lbBusAggLiveTipo"
        Me.lbBusAggLiveTipo.NTSDbField = ""
        Me.lbBusAggLiveTipo.Size = New System.Drawing.Size(98, 13)
        Me.lbBusAggLiveTipo.TabIndex = 4
        Me.lbBusAggLiveTipo.Text = "Tipo aggiornamenti"
        Me.lbBusAggLiveTipo.Tooltip = ""
        Me.lbBusAggLiveTipo.UseMnemonic = False
        '
        'lbBusAggLiveSched
        '
        Me.lbBusAggLiveSched.AutoSize = True
        Me.lbBusAggLiveSched.BackColor = System.Drawing.Color.Transparent
        Me.lbBusAggLiveSched.Location = New System.Drawing.Point(13, 74)
        Me.lbBusAggLiveSched.Name = "lbBusAggLiveSched"
        Me.lbBusAggLiveSched.NTSDbField = ""
        Me.lbBusAggLiveSched.Size = New System.Drawing.Size(142, 13)
        Me.lbBusAggLiveSched.TabIndex = 4
        Me.lbBusAggLiveSched.Text = "Frequenza controllo in giorni"
        Me.lbBusAggLiveSched.Tooltip = ""
        Me.lbBusAggLiveSched.UseMnemonic = False
        '
        'lbBusAggLive
        '
        Me.lbBusAggLive.AutoSize = True
        Me.lbBusAggLive.BackColor = System.Drawing.Color.Transparent
        Me.lbBusAggLive.Location = New System.Drawing.Point(13, 25)
        Me.lbBusAggLive.Name = "lbBusAggLive"
        Me.lbBusAggLive.NTSDbField = ""
        Me.lbBusAggLive.Size = New System.Drawing.Size(144, 13)
        Me.lbBusAggLive.TabIndex = 4
        Me.lbBusAggLive.Text = "Installa aggiornamenti online"
        Me.lbBusAggLive.Tooltip = ""
        Me.lbBusAggLive.UseMnemonic = False
        '
        'fmAggiornamenti
        '
        Me.fmAggiornamenti.AllowDrop = True
        Me.fmAggiornamenti.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmAggiornamenti.Appearance.Options.UseBackColor = True
        Me.fmAggiornamenti.Controls.Add(Me.edBusaggPwd)
        Me.fmAggiornamenti.Controls.Add(Me.edBusaggUser)
        Me.fmAggiornamenti.Controls.Add(Me.lbUserPwd)
        Me.fmAggiornamenti.Controls.Add(Me.edBustmp)
        Me.fmAggiornamenti.Controls.Add(Me.edAggdir)
        Me.fmAggiornamenti.Controls.Add(Me.ckAggServer)
        Me.fmAggiornamenti.Controls.Add(Me.ckAggBusstart)
        Me.fmAggiornamenti.Controls.Add(Me.lbBustmp)
        Me.fmAggiornamenti.Controls.Add(Me.lbAggdir)
        Me.fmAggiornamenti.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmAggiornamenti.Location = New System.Drawing.Point(7, 119)
        Me.fmAggiornamenti.Name = "fmAggiornamenti"
        Me.fmAggiornamenti.Size = New System.Drawing.Size(602, 93)
        Me.fmAggiornamenti.TabIndex = 4
        Me.fmAggiornamenti.Text = "Aggiornamenti locali"
        '
        'edBusaggPwd
        '
        Me.edBusaggPwd.Cursor = System.Windows.Forms.Cursors.Default
        Me.edBusaggPwd.EditValue = ""
        Me.edBusaggPwd.Location = New System.Drawing.Point(460, 64)
        Me.edBusaggPwd.Name = "edBusaggPwd"
        Me.edBusaggPwd.NTSDbField = ""
        Me.edBusaggPwd.NTSForzaVisZoom = False
        Me.edBusaggPwd.NTSOldValue = ""
        Me.edBusaggPwd.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edBusaggPwd.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edBusaggPwd.Properties.AutoHeight = False
        Me.edBusaggPwd.Properties.MaxLength = 65536
        Me.edBusaggPwd.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.edBusaggPwd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edBusaggPwd.Size = New System.Drawing.Size(137, 20)
        Me.edBusaggPwd.TabIndex = 11
        Me.edBusaggPwd.TextStr = ""
        '
        'edBusaggUser
        '
        Me.edBusaggUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.edBusaggUser.EditValue = ""
        Me.edBusaggUser.Location = New System.Drawing.Point(310, 64)
        Me.edBusaggUser.Name = "edBusaggUser"
        Me.edBusaggUser.NTSDbField = ""
        Me.edBusaggUser.NTSForzaVisZoom = False
        Me.edBusaggUser.NTSOldValue = ""
        Me.edBusaggUser.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edBusaggUser.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edBusaggUser.Properties.AutoHeight = False
        Me.edBusaggUser.Properties.MaxLength = 65536
        Me.edBusaggUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edBusaggUser.Size = New System.Drawing.Size(135, 20)
        Me.edBusaggUser.TabIndex = 10
        Me.edBusaggUser.TextStr = ""
        '
        'lbUserPwd
        '
        Me.lbUserPwd.AutoSize = True
        Me.lbUserPwd.BackColor = System.Drawing.Color.Transparent
        Me.lbUserPwd.Location = New System.Drawing.Point(13, 67)
        Me.lbUserPwd.Name = "lbUserPwd"
        Me.lbUserPwd.NTSDbField = ""
        Me.lbUserPwd.Size = New System.Drawing.Size(255, 13)
        Me.lbUserPwd.TabIndex = 9
        Me.lbUserPwd.Text = "Dominio\utente / Pwd di windows per aggiornamenti"
        Me.lbUserPwd.Tooltip = ""
        Me.lbUserPwd.UseMnemonic = False
        '
        'edBustmp
        '
        Me.edBustmp.Cursor = System.Windows.Forms.Cursors.Default
        Me.edBustmp.EditValue = ""
        Me.edBustmp.Location = New System.Drawing.Point(175, 162)
        Me.edBustmp.Name = "edBustmp"
        Me.edBustmp.NTSDbField = ""
        Me.edBustmp.NTSForzaVisZoom = False
        Me.edBustmp.NTSOldValue = ""
        Me.edBustmp.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edBustmp.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edBustmp.Properties.AutoHeight = False
        Me.edBustmp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edBustmp.Properties.MaxLength = 65536
        Me.edBustmp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edBustmp.Size = New System.Drawing.Size(131, 20)
        Me.edBustmp.TabIndex = 8
        Me.edBustmp.TextStr = ""
        Me.edBustmp.Visible = False
        '
        'edAggdir
        '
        Me.edAggdir.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAggdir.EditValue = ""
        Me.edAggdir.Location = New System.Drawing.Point(175, 22)
        Me.edAggdir.Name = "edAggdir"
        Me.edAggdir.NTSDbField = ""
        Me.edAggdir.NTSForzaVisZoom = False
        Me.edAggdir.NTSOldValue = ""
        Me.edAggdir.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAggdir.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAggdir.Properties.AutoHeight = False
        Me.edAggdir.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edAggdir.Properties.MaxLength = 65536
        Me.edAggdir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAggdir.Size = New System.Drawing.Size(422, 20)
        Me.edAggdir.TabIndex = 7
        Me.edAggdir.TextStr = ""
        '
        'ckAggServer
        '
        Me.ckAggServer.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckAggServer.Location = New System.Drawing.Point(12, 142)
        Me.ckAggServer.Name = "ckAggServer"
        Me.ckAggServer.NTSCheckValue = "S"
        Me.ckAggServer.NTSUnCheckValue = "N"
        Me.ckAggServer.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckAggServer.Properties.Appearance.Options.UseBackColor = True
        Me.ckAggServer.Properties.AutoHeight = False
        Me.ckAggServer.Properties.Caption = "Questa macchina distribuisce gli aggiornamenti sulla rete"
        Me.ckAggServer.Size = New System.Drawing.Size(294, 19)
        Me.ckAggServer.TabIndex = 6
        Me.ckAggServer.Visible = False
        '
        'ckAggBusstart
        '
        Me.ckAggBusstart.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckAggBusstart.Location = New System.Drawing.Point(12, 44)
        Me.ckAggBusstart.Name = "ckAggBusstart"
        Me.ckAggBusstart.NTSCheckValue = "S"
        Me.ckAggBusstart.NTSUnCheckValue = "N"
        Me.ckAggBusstart.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckAggBusstart.Properties.Appearance.Options.UseBackColor = True
        Me.ckAggBusstart.Properties.AutoHeight = False
        Me.ckAggBusstart.Properties.Caption = "Installa automaticam. gli aggiornamenti all'avvio"
        Me.ckAggBusstart.Size = New System.Drawing.Size(256, 19)
        Me.ckAggBusstart.TabIndex = 5
        '
        'lbBustmp
        '
        Me.lbBustmp.AutoSize = True
        Me.lbBustmp.BackColor = System.Drawing.Color.Transparent
        Me.lbBustmp.Location = New System.Drawing.Point(13, 165)
        Me.lbBustmp.Name = "lbBustmp"
        Me.lbBustmp.NTSDbField = ""
        Me.lbBustmp.Size = New System.Drawing.Size(105, 13)
        Me.lbBustmp.TabIndex = 4
        Me.lbBustmp.Text = "Cartella temporanea"
        Me.lbBustmp.Tooltip = ""
        Me.lbBustmp.UseMnemonic = False
        Me.lbBustmp.Visible = False
        '
        'lbAggdir
        '
        Me.lbAggdir.AutoSize = True
        Me.lbAggdir.BackColor = System.Drawing.Color.Transparent
        Me.lbAggdir.Location = New System.Drawing.Point(13, 25)
        Me.lbAggdir.Name = "lbAggdir"
        Me.lbAggdir.NTSDbField = ""
        Me.lbAggdir.Size = New System.Drawing.Size(115, 13)
        Me.lbAggdir.TabIndex = 3
        Me.lbAggdir.Text = "Cartella aggiornamenti"
        Me.lbAggdir.Tooltip = ""
        Me.lbAggdir.UseMnemonic = False
        '
        'cmdInstUtente
        '
        Me.cmdInstUtente.ImageText = ""
        Me.cmdInstUtente.Location = New System.Drawing.Point(23, 52)
        Me.cmdInstUtente.Name = "cmdInstUtente"
        Me.cmdInstUtente.NTSContextMenu = Nothing
        Me.cmdInstUtente.Size = New System.Drawing.Size(581, 24)
        Me.cmdInstUtente.TabIndex = 2
        Me.cmdInstUtente.Text = "Converti ad installazione per Utente"
        '
        'cmdInstMacchina
        '
        Me.cmdInstMacchina.ImageText = ""
        Me.cmdInstMacchina.Location = New System.Drawing.Point(23, 23)
        Me.cmdInstMacchina.Name = "cmdInstMacchina"
        Me.cmdInstMacchina.NTSContextMenu = Nothing
        Me.cmdInstMacchina.Size = New System.Drawing.Size(581, 24)
        Me.cmdInstMacchina.TabIndex = 1
        Me.cmdInstMacchina.Text = "Converti ad installazione per Macchina"
        '
        'lbTipoinst
        '
        Me.lbTipoinst.AutoSize = True
        Me.lbTipoinst.BackColor = System.Drawing.Color.Transparent
        Me.lbTipoinst.Location = New System.Drawing.Point(20, 7)
        Me.lbTipoinst.Name = "lbTipoinst"
        Me.lbTipoinst.NTSDbField = ""
        Me.lbTipoinst.Size = New System.Drawing.Size(156, 13)
        Me.lbTipoinst.TabIndex = 0
        Me.lbTipoinst.Text = "Tipo installazione: per XXXXXXX"
        Me.lbTipoinst.Tooltip = ""
        Me.lbTipoinst.UseMnemonic = False
        '
        'NtsTabPage1
        '
        Me.NtsTabPage1.AllowDrop = True
        Me.NtsTabPage1.Controls.Add(Me.pnStile)
        Me.NtsTabPage1.Enable = True
        Me.NtsTabPage1.Name = "NtsTabPage1"
        Me.NtsTabPage1.Size = New System.Drawing.Size(612, 320)
        Me.NtsTabPage1.Text = "&1 - Stile"
        '
        'pnStile
        '
        Me.pnStile.AllowDrop = True
        Me.pnStile.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnStile.Appearance.Options.UseBackColor = True
        Me.pnStile.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnStile.Controls.Add(Me.edDimensioniInterfaccia)
        Me.pnStile.Controls.Add(Me.lbPerc)
        Me.pnStile.Controls.Add(Me.lbMoltiplicatoreInterfaccia)
        Me.pnStile.Controls.Add(Me.cbRecent)
        Me.pnStile.Controls.Add(Me.lbRecent)
        Me.pnStile.Controls.Add(Me.cbAuto)
        Me.pnStile.Controls.Add(Me.NtsLabel8)
        Me.pnStile.Controls.Add(Me.NtsLabel7)
        Me.pnStile.Controls.Add(Me.colorRiga)
        Me.pnStile.Controls.Add(Me.cbMinimizza)
        Me.pnStile.Controls.Add(Me.NtsLabel6)
        Me.pnStile.Controls.Add(Me.cbZoom)
        Me.pnStile.Controls.Add(Me.ckCmbList)
        Me.pnStile.Controls.Add(Me.lbtipoMenu)
        Me.pnStile.Controls.Add(Me.cbTipoMenu)
        Me.pnStile.Controls.Add(Me.ckBigmenu)
        Me.pnStile.Controls.Add(Me.ckMinimizza)
        Me.pnStile.Controls.Add(Me.NtsLabel5)
        Me.pnStile.Controls.Add(Me.colorReadOnly)
        Me.pnStile.Controls.Add(Me.cbStyle)
        Me.pnStile.Controls.Add(Me.NtsLabel2)
        Me.pnStile.Controls.Add(Me.NtsLabel4)
        Me.pnStile.Controls.Add(Me.cmdApplica)
        Me.pnStile.Controls.Add(Me.cmdReset)
        Me.pnStile.Controls.Add(Me.NtsLabel1)
        Me.pnStile.Controls.Add(Me.colorRequired)
        Me.pnStile.Controls.Add(Me.NtsLabel3)
        Me.pnStile.Controls.Add(Me.colorFocus)
        Me.pnStile.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnStile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnStile.Location = New System.Drawing.Point(0, 0)
        Me.pnStile.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnStile.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnStile.Name = "pnStile"
        Me.pnStile.NTSActiveTrasparency = True
        Me.pnStile.Size = New System.Drawing.Size(612, 320)
        Me.pnStile.TabIndex = 0
        Me.pnStile.Text = "NtsPanel1"
        '
        'edDimensioniInterfaccia
        '
        Me.edDimensioniInterfaccia.EditValue = "0"
        Me.edDimensioniInterfaccia.Location = New System.Drawing.Point(252, 116)
        Me.edDimensioniInterfaccia.Name = "edDimensioniInterfaccia"
        Me.edDimensioniInterfaccia.NTSDbField = ""
        Me.edDimensioniInterfaccia.NTSFormat = "0"
        Me.edDimensioniInterfaccia.NTSForzaVisZoom = False
        Me.edDimensioniInterfaccia.NTSOldValue = ""
        Me.edDimensioniInterfaccia.Properties.Appearance.Options.UseTextOptions = True
        Me.edDimensioniInterfaccia.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edDimensioniInterfaccia.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDimensioniInterfaccia.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDimensioniInterfaccia.Properties.AutoHeight = False
        Me.edDimensioniInterfaccia.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edDimensioniInterfaccia.Properties.MaxLength = 65536
        Me.edDimensioniInterfaccia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDimensioniInterfaccia.Size = New System.Drawing.Size(42, 20)
        Me.edDimensioniInterfaccia.TabIndex = 26
        Me.edDimensioniInterfaccia.TextDec = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edDimensioniInterfaccia.TextInt = CType(0, Long)
        Me.edDimensioniInterfaccia.Visible = False
        '
        'lbPerc
        '
        Me.lbPerc.AutoSize = True
        Me.lbPerc.BackColor = System.Drawing.Color.Transparent
        Me.lbPerc.Location = New System.Drawing.Point(300, 119)
        Me.lbPerc.Name = "lbPerc"
        Me.lbPerc.NTSDbField = ""
        Me.lbPerc.Size = New System.Drawing.Size(18, 13)
        Me.lbPerc.TabIndex = 25
        Me.lbPerc.Text = "%"
        Me.lbPerc.Tooltip = ""
        Me.lbPerc.UseMnemonic = False
        Me.lbPerc.Visible = False
        '
        'lbMoltiplicatoreInterfaccia
        '
        Me.lbMoltiplicatoreInterfaccia.AutoSize = True
        Me.lbMoltiplicatoreInterfaccia.BackColor = System.Drawing.Color.Transparent
        Me.lbMoltiplicatoreInterfaccia.Location = New System.Drawing.Point(7, 119)
        Me.lbMoltiplicatoreInterfaccia.Name = "lbMoltiplicatoreInterfaccia"
        Me.lbMoltiplicatoreInterfaccia.NTSDbField = ""
        Me.lbMoltiplicatoreInterfaccia.Size = New System.Drawing.Size(201, 13)
        Me.lbMoltiplicatoreInterfaccia.TabIndex = 25
        Me.lbMoltiplicatoreInterfaccia.Text = "Aumenta le dimensioni dell'interfaccia del"
        Me.lbMoltiplicatoreInterfaccia.Tooltip = ""
        Me.lbMoltiplicatoreInterfaccia.UseMnemonic = False
        Me.lbMoltiplicatoreInterfaccia.Visible = False
        '
        'cbRecent
        '
        Me.cbRecent.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbRecent.DataSource = Nothing
        Me.cbRecent.DisplayMember = ""
        Me.cbRecent.Location = New System.Drawing.Point(551, 193)
        Me.cbRecent.Name = "cbRecent"
        Me.cbRecent.NTSDbField = ""
        Me.cbRecent.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbRecent.Properties.Appearance.Options.UseBackColor = True
        Me.cbRecent.Properties.AutoHeight = False
        Me.cbRecent.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbRecent.Properties.DropDownRows = 30
        Me.cbRecent.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbRecent.SelectedValue = ""
        Me.cbRecent.Size = New System.Drawing.Size(58, 20)
        Me.cbRecent.TabIndex = 24
        Me.cbRecent.ValueMember = ""
        '
        'lbRecent
        '
        Me.lbRecent.AutoSize = True
        Me.lbRecent.BackColor = System.Drawing.Color.Transparent
        Me.lbRecent.Location = New System.Drawing.Point(424, 196)
        Me.lbRecent.Name = "lbRecent"
        Me.lbRecent.NTSDbField = ""
        Me.lbRecent.Size = New System.Drawing.Size(122, 13)
        Me.lbRecent.TabIndex = 23
        Me.lbRecent.Text = "Recent con 'doppio click'"
        Me.lbRecent.Tooltip = ""
        Me.lbRecent.UseMnemonic = False
        '
        'cbAuto
        '
        Me.cbAuto.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbAuto.DataSource = Nothing
        Me.cbAuto.DisplayMember = ""
        Me.cbAuto.Location = New System.Drawing.Point(252, 193)
        Me.cbAuto.Name = "cbAuto"
        Me.cbAuto.NTSDbField = ""
        Me.cbAuto.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbAuto.Properties.Appearance.Options.UseBackColor = True
        Me.cbAuto.Properties.AutoHeight = False
        Me.cbAuto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbAuto.Properties.DropDownRows = 30
        Me.cbAuto.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbAuto.SelectedValue = ""
        Me.cbAuto.Size = New System.Drawing.Size(166, 20)
        Me.cbAuto.TabIndex = 21
        Me.cbAuto.ValueMember = ""
        '
        'NtsLabel8
        '
        Me.NtsLabel8.AutoSize = True
        Me.NtsLabel8.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel8.Location = New System.Drawing.Point(7, 196)
        Me.NtsLabel8.Name = "NtsLabel8"
        Me.NtsLabel8.NTSDbField = ""
        Me.NtsLabel8.Size = New System.Drawing.Size(179, 13)
        Me.NtsLabel8.TabIndex = 20
        Me.NtsLabel8.Text = "Autocompletamento campi zoomabili"
        Me.NtsLabel8.Tooltip = ""
        Me.NtsLabel8.UseMnemonic = False
        '
        'NtsLabel7
        '
        Me.NtsLabel7.AutoSize = True
        Me.NtsLabel7.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel7.Location = New System.Drawing.Point(7, 97)
        Me.NtsLabel7.Name = "NtsLabel7"
        Me.NtsLabel7.NTSDbField = ""
        Me.NtsLabel7.Size = New System.Drawing.Size(114, 13)
        Me.NtsLabel7.TabIndex = 19
        Me.NtsLabel7.Text = "Riga di griglia corrente"
        Me.NtsLabel7.Tooltip = ""
        Me.NtsLabel7.UseMnemonic = False
        '
        'colorRiga
        '
        Me.colorRiga.EditValue = System.Drawing.Color.Empty
        Me.colorRiga.Location = New System.Drawing.Point(252, 94)
        Me.colorRiga.Name = "colorRiga"
        Me.colorRiga.Properties.AutoHeight = False
        Me.colorRiga.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.colorRiga.Size = New System.Drawing.Size(166, 20)
        Me.colorRiga.TabIndex = 18
        '
        'cbMinimizza
        '
        Me.cbMinimizza.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbMinimizza.DataSource = Nothing
        Me.cbMinimizza.DisplayMember = ""
        Me.cbMinimizza.Location = New System.Drawing.Point(255, 241)
        Me.cbMinimizza.Name = "cbMinimizza"
        Me.cbMinimizza.NTSDbField = ""
        Me.cbMinimizza.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbMinimizza.Properties.Appearance.Options.UseBackColor = True
        Me.cbMinimizza.Properties.AutoHeight = False
        Me.cbMinimizza.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbMinimizza.Properties.DropDownRows = 30
        Me.cbMinimizza.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbMinimizza.SelectedValue = ""
        Me.cbMinimizza.Size = New System.Drawing.Size(166, 20)
        Me.cbMinimizza.TabIndex = 17
        Me.cbMinimizza.ValueMember = ""
        Me.cbMinimizza.Visible = False
        '
        'NtsLabel6
        '
        Me.NtsLabel6.AutoSize = True
        Me.NtsLabel6.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel6.Location = New System.Drawing.Point(7, 174)
        Me.NtsLabel6.Name = "NtsLabel6"
        Me.NtsLabel6.NTSDbField = ""
        Me.NtsLabel6.Size = New System.Drawing.Size(147, 13)
        Me.NtsLabel6.TabIndex = 16
        Me.NtsLabel6.Text = "Zoom/nuovo/apri su controllo"
        Me.NtsLabel6.Tooltip = ""
        Me.NtsLabel6.UseMnemonic = False
        '
        'cbZoom
        '
        Me.cbZoom.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbZoom.DataSource = Nothing
        Me.cbZoom.DisplayMember = ""
        Me.cbZoom.Location = New System.Drawing.Point(252, 171)
        Me.cbZoom.Name = "cbZoom"
        Me.cbZoom.NTSDbField = ""
        Me.cbZoom.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbZoom.Properties.Appearance.Options.UseBackColor = True
        Me.cbZoom.Properties.AutoHeight = False
        Me.cbZoom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbZoom.Properties.DropDownRows = 30
        Me.cbZoom.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbZoom.SelectedValue = ""
        Me.cbZoom.Size = New System.Drawing.Size(166, 20)
        Me.cbZoom.TabIndex = 15
        Me.cbZoom.ValueMember = ""
        '
        'ckCmbList
        '
        Me.ckCmbList.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckCmbList.Location = New System.Drawing.Point(10, 267)
        Me.ckCmbList.Name = "ckCmbList"
        Me.ckCmbList.NTSCheckValue = "S"
        Me.ckCmbList.NTSUnCheckValue = "N"
        Me.ckCmbList.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckCmbList.Properties.Appearance.Options.UseBackColor = True
        Me.ckCmbList.Properties.AutoHeight = False
        Me.ckCmbList.Properties.Caption = "Visualizza lista a fianco del Combobox"
        Me.ckCmbList.Size = New System.Drawing.Size(218, 19)
        Me.ckCmbList.TabIndex = 14
        '
        'lbtipoMenu
        '
        Me.lbtipoMenu.AutoSize = True
        Me.lbtipoMenu.BackColor = System.Drawing.Color.Transparent
        Me.lbtipoMenu.Location = New System.Drawing.Point(7, 152)
        Me.lbtipoMenu.Name = "lbtipoMenu"
        Me.lbtipoMenu.NTSDbField = ""
        Me.lbtipoMenu.Size = New System.Drawing.Size(161, 13)
        Me.lbtipoMenu.TabIndex = 13
        Me.lbtipoMenu.Text = "Stile menu per utenti non 'Social'"
        Me.lbtipoMenu.Tooltip = ""
        Me.lbtipoMenu.UseMnemonic = False
        '
        'cbTipoMenu
        '
        Me.cbTipoMenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbTipoMenu.DataSource = Nothing
        Me.cbTipoMenu.DisplayMember = ""
        Me.cbTipoMenu.Location = New System.Drawing.Point(252, 149)
        Me.cbTipoMenu.Name = "cbTipoMenu"
        Me.cbTipoMenu.NTSDbField = ""
        Me.cbTipoMenu.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbTipoMenu.Properties.Appearance.Options.UseBackColor = True
        Me.cbTipoMenu.Properties.AutoHeight = False
        Me.cbTipoMenu.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbTipoMenu.Properties.DropDownRows = 30
        Me.cbTipoMenu.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbTipoMenu.SelectedValue = ""
        Me.cbTipoMenu.Size = New System.Drawing.Size(166, 20)
        Me.cbTipoMenu.TabIndex = 12
        Me.cbTipoMenu.ValueMember = ""
        '
        'ckBigmenu
        '
        Me.ckBigmenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckBigmenu.Location = New System.Drawing.Point(10, 218)
        Me.ckBigmenu.Name = "ckBigmenu"
        Me.ckBigmenu.NTSCheckValue = "S"
        Me.ckBigmenu.NTSUnCheckValue = "N"
        Me.ckBigmenu.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckBigmenu.Properties.Appearance.Options.UseBackColor = True
        Me.ckBigmenu.Properties.AutoHeight = False
        Me.ckBigmenu.Properties.Caption = "Visualizza menu stile 'Predefinito' grande"
        Me.ckBigmenu.Size = New System.Drawing.Size(254, 19)
        Me.ckBigmenu.TabIndex = 6
        '
        'ckMinimizza
        '
        Me.ckMinimizza.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckMinimizza.Location = New System.Drawing.Point(10, 242)
        Me.ckMinimizza.Name = "ckMinimizza"
        Me.ckMinimizza.NTSCheckValue = "S"
        Me.ckMinimizza.NTSUnCheckValue = "N"
        Me.ckMinimizza.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckMinimizza.Properties.Appearance.Options.UseBackColor = True
        Me.ckMinimizza.Properties.AutoHeight = False
        Me.ckMinimizza.Properties.Caption = "Menu predefinito: minimizza all'avvio dei progr."
        Me.ckMinimizza.Size = New System.Drawing.Size(254, 19)
        Me.ckMinimizza.TabIndex = 7
        '
        'NtsTabPage3
        '
        Me.NtsTabPage3.AllowDrop = True
        Me.NtsTabPage3.Controls.Add(Me.pnTre)
        Me.NtsTabPage3.Enable = True
        Me.NtsTabPage3.Name = "NtsTabPage3"
        Me.NtsTabPage3.Size = New System.Drawing.Size(612, 320)
        Me.NtsTabPage3.Text = "&3 - Avanzate"
        '
        'pnTre
        '
        Me.pnTre.AllowDrop = True
        Me.pnTre.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTre.Appearance.Options.UseBackColor = True
        Me.pnTre.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTre.Controls.Add(Me.lbTipochiave)
        Me.pnTre.Controls.Add(Me.lbTipochiaveLabel)
        Me.pnTre.Controls.Add(Me.lbUtentiLabel)
        Me.pnTre.Controls.Add(Me.lbUtenti)
        Me.pnTre.Controls.Add(Me.lbModulirivextLabel)
        Me.pnTre.Controls.Add(Me.lbModulirivLabel)
        Me.pnTre.Controls.Add(Me.lbModulisupextLabel)
        Me.pnTre.Controls.Add(Me.lbModulisupLabel)
        Me.pnTre.Controls.Add(Me.lbOpzioniLabel)
        Me.pnTre.Controls.Add(Me.lbChiaveLabel)
        Me.pnTre.Controls.Add(Me.lbModuliExtLabel)
        Me.pnTre.Controls.Add(Me.lbModuliLabel)
        Me.pnTre.Controls.Add(Me.lbMatricolaLabel)
        Me.pnTre.Controls.Add(Me.lbPivaLabel)
        Me.pnTre.Controls.Add(Me.lbCittaLabel)
        Me.pnTre.Controls.Add(Me.lbTitlicLabel)
        Me.pnTre.Controls.Add(Me.lbModulirivext)
        Me.pnTre.Controls.Add(Me.lbModuliriv)
        Me.pnTre.Controls.Add(Me.lbModulisupext)
        Me.pnTre.Controls.Add(Me.lbModulisup)
        Me.pnTre.Controls.Add(Me.lbOpzioni)
        Me.pnTre.Controls.Add(Me.lbChiave)
        Me.pnTre.Controls.Add(Me.lbModuliExt)
        Me.pnTre.Controls.Add(Me.lbModuli)
        Me.pnTre.Controls.Add(Me.lbMatricola)
        Me.pnTre.Controls.Add(Me.lbPiva)
        Me.pnTre.Controls.Add(Me.lbCitta)
        Me.pnTre.Controls.Add(Me.lbTitlic)
        Me.pnTre.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTre.Location = New System.Drawing.Point(0, 0)
        Me.pnTre.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnTre.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnTre.Name = "pnTre"
        Me.pnTre.NTSActiveTrasparency = True
        Me.pnTre.Size = New System.Drawing.Size(612, 320)
        Me.pnTre.TabIndex = 1
        Me.pnTre.Text = "NtsPanel1"
        '
        'lbTipochiave
        '
        Me.lbTipochiave.BackColor = System.Drawing.Color.Transparent
        Me.lbTipochiave.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbTipochiave.Location = New System.Drawing.Point(118, 260)
        Me.lbTipochiave.Name = "lbTipochiave"
        Me.lbTipochiave.NTSDbField = ""
        Me.lbTipochiave.Size = New System.Drawing.Size(436, 19)
        Me.lbTipochiave.TabIndex = 49
        Me.lbTipochiave.Text = "lbTipochiave"
        Me.lbTipochiave.Tooltip = ""
        Me.lbTipochiave.UseMnemonic = False
        '
        'lbTipochiaveLabel
        '
        Me.lbTipochiaveLabel.AutoSize = True
        Me.lbTipochiaveLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbTipochiaveLabel.Location = New System.Drawing.Point(7, 261)
        Me.lbTipochiaveLabel.Name = "lbTipochiaveLabel"
        Me.lbTipochiaveLabel.NTSDbField = ""
        Me.lbTipochiaveLabel.Size = New System.Drawing.Size(61, 13)
        Me.lbTipochiaveLabel.TabIndex = 48
        Me.lbTipochiaveLabel.Text = "Tipo chiave"
        Me.lbTipochiaveLabel.Tooltip = ""
        Me.lbTipochiaveLabel.UseMnemonic = False
        '
        'lbUtentiLabel
        '
        Me.lbUtentiLabel.AutoSize = True
        Me.lbUtentiLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbUtentiLabel.Location = New System.Drawing.Point(7, 242)
        Me.lbUtentiLabel.Name = "lbUtentiLabel"
        Me.lbUtentiLabel.NTSDbField = ""
        Me.lbUtentiLabel.Size = New System.Drawing.Size(110, 13)
        Me.lbUtentiLabel.TabIndex = 47
        Me.lbUtentiLabel.Text = "Utenti chiave attivaz."
        Me.lbUtentiLabel.Tooltip = ""
        Me.lbUtentiLabel.UseMnemonic = False
        '
        'lbUtenti
        '
        Me.lbUtenti.BackColor = System.Drawing.Color.Transparent
        Me.lbUtenti.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbUtenti.Location = New System.Drawing.Point(118, 241)
        Me.lbUtenti.Name = "lbUtenti"
        Me.lbUtenti.NTSDbField = ""
        Me.lbUtenti.Size = New System.Drawing.Size(436, 19)
        Me.lbUtenti.TabIndex = 46
        Me.lbUtenti.Text = "lbUtenti"
        Me.lbUtenti.Tooltip = ""
        Me.lbUtenti.UseMnemonic = False
        '
        'lbModulirivextLabel
        '
        Me.lbModulirivextLabel.AutoSize = True
        Me.lbModulirivextLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbModulirivextLabel.Location = New System.Drawing.Point(7, 223)
        Me.lbModulirivextLabel.Name = "lbModulirivextLabel"
        Me.lbModulirivextLabel.NTSDbField = ""
        Me.lbModulirivextLabel.Size = New System.Drawing.Size(97, 13)
        Me.lbModulirivextLabel.TabIndex = 45
        Me.lbModulirivextLabel.Text = "Moduli patn. estesi"
        Me.lbModulirivextLabel.Tooltip = ""
        Me.lbModulirivextLabel.UseMnemonic = False
        '
        'lbModulirivLabel
        '
        Me.lbModulirivLabel.AutoSize = True
        Me.lbModulirivLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbModulirivLabel.Location = New System.Drawing.Point(7, 204)
        Me.lbModulirivLabel.Name = "lbModulirivLabel"
        Me.lbModulirivLabel.NTSDbField = ""
        Me.lbModulirivLabel.Size = New System.Drawing.Size(66, 13)
        Me.lbModulirivLabel.TabIndex = 44
        Me.lbModulirivLabel.Text = "Moduli patn."
        Me.lbModulirivLabel.Tooltip = ""
        Me.lbModulirivLabel.UseMnemonic = False
        '
        'lbModulisupextLabel
        '
        Me.lbModulisupextLabel.AutoSize = True
        Me.lbModulisupextLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbModulisupextLabel.Location = New System.Drawing.Point(7, 185)
        Me.lbModulisupextLabel.Name = "lbModulisupextLabel"
        Me.lbModulisupextLabel.NTSDbField = ""
        Me.lbModulisupextLabel.Size = New System.Drawing.Size(92, 13)
        Me.lbModulisupextLabel.TabIndex = 43
        Me.lbModulisupextLabel.Text = "Moduli sup. estesi"
        Me.lbModulisupextLabel.Tooltip = ""
        Me.lbModulisupextLabel.UseMnemonic = False
        '
        'lbModulisupLabel
        '
        Me.lbModulisupLabel.AutoSize = True
        Me.lbModulisupLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbModulisupLabel.Location = New System.Drawing.Point(7, 166)
        Me.lbModulisupLabel.Name = "lbModulisupLabel"
        Me.lbModulisupLabel.NTSDbField = ""
        Me.lbModulisupLabel.Size = New System.Drawing.Size(61, 13)
        Me.lbModulisupLabel.TabIndex = 42
        Me.lbModulisupLabel.Text = "Moduli sup."
        Me.lbModulisupLabel.Tooltip = ""
        Me.lbModulisupLabel.UseMnemonic = False
        '
        'lbOpzioniLabel
        '
        Me.lbOpzioniLabel.AutoSize = True
        Me.lbOpzioniLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbOpzioniLabel.Location = New System.Drawing.Point(7, 147)
        Me.lbOpzioniLabel.Name = "lbOpzioniLabel"
        Me.lbOpzioniLabel.NTSDbField = ""
        Me.lbOpzioniLabel.Size = New System.Drawing.Size(66, 13)
        Me.lbOpzioniLabel.TabIndex = 41
        Me.lbOpzioniLabel.Text = "Altre opzioni"
        Me.lbOpzioniLabel.Tooltip = ""
        Me.lbOpzioniLabel.UseMnemonic = False
        '
        'lbChiaveLabel
        '
        Me.lbChiaveLabel.AutoSize = True
        Me.lbChiaveLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbChiaveLabel.Location = New System.Drawing.Point(7, 128)
        Me.lbChiaveLabel.Name = "lbChiaveLabel"
        Me.lbChiaveLabel.NTSDbField = ""
        Me.lbChiaveLabel.Size = New System.Drawing.Size(107, 13)
        Me.lbChiaveLabel.TabIndex = 40
        Me.lbChiaveLabel.Text = "Chiave di attivazione"
        Me.lbChiaveLabel.Tooltip = ""
        Me.lbChiaveLabel.UseMnemonic = False
        '
        'lbModuliExtLabel
        '
        Me.lbModuliExtLabel.AutoSize = True
        Me.lbModuliExtLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbModuliExtLabel.Location = New System.Drawing.Point(7, 109)
        Me.lbModuliExtLabel.Name = "lbModuliExtLabel"
        Me.lbModuliExtLabel.NTSDbField = ""
        Me.lbModuliExtLabel.Size = New System.Drawing.Size(92, 13)
        Me.lbModuliExtLabel.TabIndex = 39
        Me.lbModuliExtLabel.Text = "Moduli acq. estesi"
        Me.lbModuliExtLabel.Tooltip = ""
        Me.lbModuliExtLabel.UseMnemonic = False
        '
        'lbModuliLabel
        '
        Me.lbModuliLabel.AutoSize = True
        Me.lbModuliLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbModuliLabel.Location = New System.Drawing.Point(7, 90)
        Me.lbModuliLabel.Name = "lbModuliLabel"
        Me.lbModuliLabel.NTSDbField = ""
        Me.lbModuliLabel.Size = New System.Drawing.Size(86, 13)
        Me.lbModuliLabel.TabIndex = 38
        Me.lbModuliLabel.Text = "Moduli acquistati"
        Me.lbModuliLabel.Tooltip = ""
        Me.lbModuliLabel.UseMnemonic = False
        '
        'lbMatricolaLabel
        '
        Me.lbMatricolaLabel.AutoSize = True
        Me.lbMatricolaLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbMatricolaLabel.Location = New System.Drawing.Point(7, 71)
        Me.lbMatricolaLabel.Name = "lbMatricolaLabel"
        Me.lbMatricolaLabel.NTSDbField = ""
        Me.lbMatricolaLabel.Size = New System.Drawing.Size(50, 13)
        Me.lbMatricolaLabel.TabIndex = 37
        Me.lbMatricolaLabel.Text = "Matricola"
        Me.lbMatricolaLabel.Tooltip = ""
        Me.lbMatricolaLabel.UseMnemonic = False
        '
        'lbPivaLabel
        '
        Me.lbPivaLabel.AutoSize = True
        Me.lbPivaLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbPivaLabel.Location = New System.Drawing.Point(7, 52)
        Me.lbPivaLabel.Name = "lbPivaLabel"
        Me.lbPivaLabel.NTSDbField = ""
        Me.lbPivaLabel.Size = New System.Drawing.Size(59, 13)
        Me.lbPivaLabel.TabIndex = 36
        Me.lbPivaLabel.Text = "Partita IVA"
        Me.lbPivaLabel.Tooltip = ""
        Me.lbPivaLabel.UseMnemonic = False
        '
        'lbCittaLabel
        '
        Me.lbCittaLabel.AutoSize = True
        Me.lbCittaLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbCittaLabel.Location = New System.Drawing.Point(7, 33)
        Me.lbCittaLabel.Name = "lbCittaLabel"
        Me.lbCittaLabel.NTSDbField = ""
        Me.lbCittaLabel.Size = New System.Drawing.Size(89, 13)
        Me.lbCittaLabel.TabIndex = 35
        Me.lbCittaLabel.Text = "Città licenziatario"
        Me.lbCittaLabel.Tooltip = ""
        Me.lbCittaLabel.UseMnemonic = False
        '
        'lbTitlicLabel
        '
        Me.lbTitlicLabel.AutoSize = True
        Me.lbTitlicLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbTitlicLabel.Location = New System.Drawing.Point(7, 13)
        Me.lbTitlicLabel.Name = "lbTitlicLabel"
        Me.lbTitlicLabel.NTSDbField = ""
        Me.lbTitlicLabel.Size = New System.Drawing.Size(78, 13)
        Me.lbTitlicLabel.TabIndex = 34
        Me.lbTitlicLabel.Text = "Titolare licenza"
        Me.lbTitlicLabel.Tooltip = ""
        Me.lbTitlicLabel.UseMnemonic = False
        '
        'lbModulirivext
        '
        Me.lbModulirivext.BackColor = System.Drawing.Color.Transparent
        Me.lbModulirivext.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbModulirivext.Location = New System.Drawing.Point(118, 222)
        Me.lbModulirivext.Name = "lbModulirivext"
        Me.lbModulirivext.NTSDbField = ""
        Me.lbModulirivext.Size = New System.Drawing.Size(436, 19)
        Me.lbModulirivext.TabIndex = 33
        Me.lbModulirivext.Text = "lbModulirivext"
        Me.lbModulirivext.Tooltip = ""
        Me.lbModulirivext.UseMnemonic = False
        '
        'lbModuliriv
        '
        Me.lbModuliriv.BackColor = System.Drawing.Color.Transparent
        Me.lbModuliriv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbModuliriv.Location = New System.Drawing.Point(118, 203)
        Me.lbModuliriv.Name = "lbModuliriv"
        Me.lbModuliriv.NTSDbField = ""
        Me.lbModuliriv.Size = New System.Drawing.Size(436, 19)
        Me.lbModuliriv.TabIndex = 32
        Me.lbModuliriv.Text = "lbModuliriv"
        Me.lbModuliriv.Tooltip = ""
        Me.lbModuliriv.UseMnemonic = False
        '
        'lbModulisupext
        '
        Me.lbModulisupext.BackColor = System.Drawing.Color.Transparent
        Me.lbModulisupext.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbModulisupext.Location = New System.Drawing.Point(118, 184)
        Me.lbModulisupext.Name = "lbModulisupext"
        Me.lbModulisupext.NTSDbField = ""
        Me.lbModulisupext.Size = New System.Drawing.Size(436, 19)
        Me.lbModulisupext.TabIndex = 31
        Me.lbModulisupext.Text = "lbModulisupext"
        Me.lbModulisupext.Tooltip = ""
        Me.lbModulisupext.UseMnemonic = False
        '
        'lbModulisup
        '
        Me.lbModulisup.BackColor = System.Drawing.Color.Transparent
        Me.lbModulisup.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbModulisup.Location = New System.Drawing.Point(118, 165)
        Me.lbModulisup.Name = "lbModulisup"
        Me.lbModulisup.NTSDbField = ""
        Me.lbModulisup.Size = New System.Drawing.Size(436, 19)
        Me.lbModulisup.TabIndex = 30
        Me.lbModulisup.Text = "lbModulisup"
        Me.lbModulisup.Tooltip = ""
        Me.lbModulisup.UseMnemonic = False
        '
        'lbOpzioni
        '
        Me.lbOpzioni.BackColor = System.Drawing.Color.Transparent
        Me.lbOpzioni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbOpzioni.Location = New System.Drawing.Point(118, 146)
        Me.lbOpzioni.Name = "lbOpzioni"
        Me.lbOpzioni.NTSDbField = ""
        Me.lbOpzioni.Size = New System.Drawing.Size(436, 19)
        Me.lbOpzioni.TabIndex = 29
        Me.lbOpzioni.Text = "lbOpzioni"
        Me.lbOpzioni.Tooltip = ""
        Me.lbOpzioni.UseMnemonic = False
        '
        'lbChiave
        '
        Me.lbChiave.BackColor = System.Drawing.Color.Transparent
        Me.lbChiave.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbChiave.Location = New System.Drawing.Point(118, 127)
        Me.lbChiave.Name = "lbChiave"
        Me.lbChiave.NTSDbField = ""
        Me.lbChiave.Size = New System.Drawing.Size(436, 19)
        Me.lbChiave.TabIndex = 28
        Me.lbChiave.Text = "lbChiave"
        Me.lbChiave.Tooltip = ""
        Me.lbChiave.UseMnemonic = False
        '
        'lbModuliExt
        '
        Me.lbModuliExt.BackColor = System.Drawing.Color.Transparent
        Me.lbModuliExt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbModuliExt.Location = New System.Drawing.Point(118, 108)
        Me.lbModuliExt.Name = "lbModuliExt"
        Me.lbModuliExt.NTSDbField = ""
        Me.lbModuliExt.Size = New System.Drawing.Size(436, 19)
        Me.lbModuliExt.TabIndex = 27
        Me.lbModuliExt.Text = "lbModuliExt"
        Me.lbModuliExt.Tooltip = ""
        Me.lbModuliExt.UseMnemonic = False
        '
        'lbModuli
        '
        Me.lbModuli.BackColor = System.Drawing.Color.Transparent
        Me.lbModuli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbModuli.Location = New System.Drawing.Point(118, 89)
        Me.lbModuli.Name = "lbModuli"
        Me.lbModuli.NTSDbField = ""
        Me.lbModuli.Size = New System.Drawing.Size(436, 19)
        Me.lbModuli.TabIndex = 26
        Me.lbModuli.Text = "lbModuli"
        Me.lbModuli.Tooltip = ""
        Me.lbModuli.UseMnemonic = False
        '
        'lbMatricola
        '
        Me.lbMatricola.BackColor = System.Drawing.Color.Transparent
        Me.lbMatricola.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbMatricola.Location = New System.Drawing.Point(118, 70)
        Me.lbMatricola.Name = "lbMatricola"
        Me.lbMatricola.NTSDbField = ""
        Me.lbMatricola.Size = New System.Drawing.Size(436, 19)
        Me.lbMatricola.TabIndex = 25
        Me.lbMatricola.Text = "lbMatricola"
        Me.lbMatricola.Tooltip = ""
        Me.lbMatricola.UseMnemonic = False
        '
        'lbPiva
        '
        Me.lbPiva.BackColor = System.Drawing.Color.Transparent
        Me.lbPiva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbPiva.Location = New System.Drawing.Point(118, 51)
        Me.lbPiva.Name = "lbPiva"
        Me.lbPiva.NTSDbField = ""
        Me.lbPiva.Size = New System.Drawing.Size(436, 19)
        Me.lbPiva.TabIndex = 24
        Me.lbPiva.Text = "lbPiva"
        Me.lbPiva.Tooltip = ""
        Me.lbPiva.UseMnemonic = False
        '
        'lbCitta
        '
        Me.lbCitta.BackColor = System.Drawing.Color.Transparent
        Me.lbCitta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbCitta.Location = New System.Drawing.Point(118, 32)
        Me.lbCitta.Name = "lbCitta"
        Me.lbCitta.NTSDbField = ""
        Me.lbCitta.Size = New System.Drawing.Size(436, 19)
        Me.lbCitta.TabIndex = 23
        Me.lbCitta.Text = "lbCitta"
        Me.lbCitta.Tooltip = ""
        Me.lbCitta.UseMnemonic = False
        '
        'lbTitlic
        '
        Me.lbTitlic.BackColor = System.Drawing.Color.Transparent
        Me.lbTitlic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbTitlic.Location = New System.Drawing.Point(118, 12)
        Me.lbTitlic.Name = "lbTitlic"
        Me.lbTitlic.NTSDbField = ""
        Me.lbTitlic.Size = New System.Drawing.Size(436, 19)
        Me.lbTitlic.TabIndex = 22
        Me.lbTitlic.Text = "lbTitlic"
        Me.lbTitlic.Tooltip = ""
        Me.lbTitlic.UseMnemonic = False
        '
        'NtsTabPage4
        '
        Me.NtsTabPage4.AllowDrop = True
        Me.NtsTabPage4.Controls.Add(Me.lbDbBackupLogLabel)
        Me.NtsTabPage4.Controls.Add(Me.lbDbBackupLabel)
        Me.NtsTabPage4.Controls.Add(Me.NtsLabel9)
        Me.NtsTabPage4.Controls.Add(Me.lbDbBackupLog)
        Me.NtsTabPage4.Controls.Add(Me.lbDbBackup)
        Me.NtsTabPage4.Controls.Add(Me.lbArcprocBackupLog)
        Me.NtsTabPage4.Controls.Add(Me.lbArcprocBackup)
        Me.NtsTabPage4.Controls.Add(Me.lbArcprocBackupLabel)
        Me.NtsTabPage4.Controls.Add(Me.lbDircmbLabel)
        Me.NtsTabPage4.Controls.Add(Me.lbDircmb)
        Me.NtsTabPage4.Controls.Add(Me.lbVermodprcLabel)
        Me.NtsTabPage4.Controls.Add(Me.lbVermodazLabel)
        Me.NtsTabPage4.Controls.Add(Me.lbVermodprc)
        Me.NtsTabPage4.Controls.Add(Me.lbVermodaz)
        Me.NtsTabPage4.Controls.Add(Me.lbVerprcLabel)
        Me.NtsTabPage4.Controls.Add(Me.lbVerazLabel)
        Me.NtsTabPage4.Controls.Add(Me.lbDirofficeLabel)
        Me.NtsTabPage4.Controls.Add(Me.lbDirrptLabel)
        Me.NtsTabPage4.Controls.Add(Me.lbDirprcLabel)
        Me.NtsTabPage4.Controls.Add(Me.lbDirazLabel)
        Me.NtsTabPage4.Controls.Add(Me.lbVerprc)
        Me.NtsTabPage4.Controls.Add(Me.lbVeraz)
        Me.NtsTabPage4.Controls.Add(Me.lbDiroffice)
        Me.NtsTabPage4.Controls.Add(Me.lbDirrpt)
        Me.NtsTabPage4.Controls.Add(Me.lbDirprc)
        Me.NtsTabPage4.Controls.Add(Me.lbDiraz)
        Me.NtsTabPage4.Enable = True
        Me.NtsTabPage4.Name = "NtsTabPage4"
        Me.NtsTabPage4.Size = New System.Drawing.Size(612, 320)
        Me.NtsTabPage4.Text = "&4 - Archivi"
        '
        'lbDbBackupLogLabel
        '
        Me.lbDbBackupLogLabel.AutoSize = True
        Me.lbDbBackupLogLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbDbBackupLogLabel.Location = New System.Drawing.Point(7, 294)
        Me.lbDbBackupLogLabel.Name = "lbDbBackupLogLabel"
        Me.lbDbBackupLogLabel.NTSDbField = ""
        Me.lbDbBackupLogLabel.Size = New System.Drawing.Size(190, 13)
        Me.lbDbBackupLogLabel.TabIndex = 68
        Me.lbDbBackupLogLabel.Text = "Ultimo backup log DB azienda corrente"
        Me.lbDbBackupLogLabel.Tooltip = ""
        Me.lbDbBackupLogLabel.UseMnemonic = False
        '
        'lbDbBackupLabel
        '
        Me.lbDbBackupLabel.AutoSize = True
        Me.lbDbBackupLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbDbBackupLabel.Location = New System.Drawing.Point(7, 275)
        Me.lbDbBackupLabel.Name = "lbDbBackupLabel"
        Me.lbDbBackupLabel.NTSDbField = ""
        Me.lbDbBackupLabel.Size = New System.Drawing.Size(201, 13)
        Me.lbDbBackupLabel.TabIndex = 67
        Me.lbDbBackupLabel.Text = "Ultimo backup completo DB azienda corr."
        Me.lbDbBackupLabel.Tooltip = ""
        Me.lbDbBackupLabel.UseMnemonic = False
        '
        'NtsLabel9
        '
        Me.NtsLabel9.AutoSize = True
        Me.NtsLabel9.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel9.Location = New System.Drawing.Point(7, 256)
        Me.NtsLabel9.Name = "NtsLabel9"
        Me.NtsLabel9.NTSDbField = ""
        Me.NtsLabel9.Size = New System.Drawing.Size(182, 13)
        Me.NtsLabel9.TabIndex = 66
        Me.NtsLabel9.Text = "Ultimo backup log archivio procedura"
        Me.NtsLabel9.Tooltip = ""
        Me.NtsLabel9.UseMnemonic = False
        '
        'lbDbBackupLog
        '
        Me.lbDbBackupLog.BackColor = System.Drawing.Color.Transparent
        Me.lbDbBackupLog.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDbBackupLog.Location = New System.Drawing.Point(219, 293)
        Me.lbDbBackupLog.Name = "lbDbBackupLog"
        Me.lbDbBackupLog.NTSDbField = ""
        Me.lbDbBackupLog.Size = New System.Drawing.Size(351, 19)
        Me.lbDbBackupLog.TabIndex = 65
        Me.lbDbBackupLog.Text = "lbDbBackupLog"
        Me.lbDbBackupLog.Tooltip = ""
        Me.lbDbBackupLog.UseMnemonic = False
        '
        'lbDbBackup
        '
        Me.lbDbBackup.BackColor = System.Drawing.Color.Transparent
        Me.lbDbBackup.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDbBackup.Location = New System.Drawing.Point(219, 274)
        Me.lbDbBackup.Name = "lbDbBackup"
        Me.lbDbBackup.NTSDbField = ""
        Me.lbDbBackup.Size = New System.Drawing.Size(351, 19)
        Me.lbDbBackup.TabIndex = 64
        Me.lbDbBackup.Text = "lbDbBackup"
        Me.lbDbBackup.Tooltip = ""
        Me.lbDbBackup.UseMnemonic = False
        '
        'lbArcprocBackupLog
        '
        Me.lbArcprocBackupLog.BackColor = System.Drawing.Color.Transparent
        Me.lbArcprocBackupLog.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbArcprocBackupLog.Location = New System.Drawing.Point(219, 255)
        Me.lbArcprocBackupLog.Name = "lbArcprocBackupLog"
        Me.lbArcprocBackupLog.NTSDbField = ""
        Me.lbArcprocBackupLog.Size = New System.Drawing.Size(351, 19)
        Me.lbArcprocBackupLog.TabIndex = 63
        Me.lbArcprocBackupLog.Text = "lbArcprocBackupLog"
        Me.lbArcprocBackupLog.Tooltip = ""
        Me.lbArcprocBackupLog.UseMnemonic = False
        '
        'lbArcprocBackup
        '
        Me.lbArcprocBackup.BackColor = System.Drawing.Color.Transparent
        Me.lbArcprocBackup.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbArcprocBackup.Location = New System.Drawing.Point(219, 236)
        Me.lbArcprocBackup.Name = "lbArcprocBackup"
        Me.lbArcprocBackup.NTSDbField = ""
        Me.lbArcprocBackup.Size = New System.Drawing.Size(351, 19)
        Me.lbArcprocBackup.TabIndex = 62
        Me.lbArcprocBackup.Text = "lbArcprocBackup"
        Me.lbArcprocBackup.Tooltip = ""
        Me.lbArcprocBackup.UseMnemonic = False
        '
        'lbArcprocBackupLabel
        '
        Me.lbArcprocBackupLabel.AutoSize = True
        Me.lbArcprocBackupLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbArcprocBackupLabel.Location = New System.Drawing.Point(7, 237)
        Me.lbArcprocBackupLabel.Name = "lbArcprocBackupLabel"
        Me.lbArcprocBackupLabel.NTSDbField = ""
        Me.lbArcprocBackupLabel.Size = New System.Drawing.Size(211, 13)
        Me.lbArcprocBackupLabel.TabIndex = 61
        Me.lbArcprocBackupLabel.Text = "Ultimo backup completo archivio procedura"
        Me.lbArcprocBackupLabel.Tooltip = ""
        Me.lbArcprocBackupLabel.UseMnemonic = False
        '
        'lbDircmbLabel
        '
        Me.lbDircmbLabel.AutoSize = True
        Me.lbDircmbLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbDircmbLabel.Location = New System.Drawing.Point(7, 14)
        Me.lbDircmbLabel.Name = "lbDircmbLabel"
        Me.lbDircmbLabel.NTSDbField = ""
        Me.lbDircmbLabel.Size = New System.Drawing.Size(146, 13)
        Me.lbDircmbLabel.TabIndex = 60
        Me.lbDircmbLabel.Text = "Cartella di installazione/modx"
        Me.lbDircmbLabel.Tooltip = ""
        Me.lbDircmbLabel.UseMnemonic = False
        '
        'lbDircmb
        '
        Me.lbDircmb.BackColor = System.Drawing.Color.Transparent
        Me.lbDircmb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDircmb.Location = New System.Drawing.Point(219, 13)
        Me.lbDircmb.Name = "lbDircmb"
        Me.lbDircmb.NTSDbField = ""
        Me.lbDircmb.Size = New System.Drawing.Size(351, 19)
        Me.lbDircmb.TabIndex = 59
        Me.lbDircmb.Text = "lbDircmb"
        Me.lbDircmb.Tooltip = ""
        Me.lbDircmb.UseMnemonic = False
        '
        'lbVermodprcLabel
        '
        Me.lbVermodprcLabel.AutoSize = True
        Me.lbVermodprcLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbVermodprcLabel.Location = New System.Drawing.Point(7, 198)
        Me.lbVermodprcLabel.Name = "lbVermodprcLabel"
        Me.lbVermodprcLabel.NTSDbField = ""
        Me.lbVermodprcLabel.Size = New System.Drawing.Size(139, 13)
        Me.lbVermodprcLabel.TabIndex = 58
        Me.lbVermodprcLabel.Text = "Versione modello procedura"
        Me.lbVermodprcLabel.Tooltip = ""
        Me.lbVermodprcLabel.UseMnemonic = False
        '
        'lbVermodazLabel
        '
        Me.lbVermodazLabel.AutoSize = True
        Me.lbVermodazLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbVermodazLabel.Location = New System.Drawing.Point(7, 179)
        Me.lbVermodazLabel.Name = "lbVermodazLabel"
        Me.lbVermodazLabel.NTSDbField = ""
        Me.lbVermodazLabel.Size = New System.Drawing.Size(127, 13)
        Me.lbVermodazLabel.TabIndex = 57
        Me.lbVermodazLabel.Text = "Versione modello azienda"
        Me.lbVermodazLabel.Tooltip = ""
        Me.lbVermodazLabel.UseMnemonic = False
        '
        'lbVermodprc
        '
        Me.lbVermodprc.BackColor = System.Drawing.Color.Transparent
        Me.lbVermodprc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbVermodprc.Location = New System.Drawing.Point(219, 197)
        Me.lbVermodprc.Name = "lbVermodprc"
        Me.lbVermodprc.NTSDbField = ""
        Me.lbVermodprc.Size = New System.Drawing.Size(351, 19)
        Me.lbVermodprc.TabIndex = 56
        Me.lbVermodprc.Text = "lbVermodprc"
        Me.lbVermodprc.Tooltip = ""
        Me.lbVermodprc.UseMnemonic = False
        '
        'lbVermodaz
        '
        Me.lbVermodaz.BackColor = System.Drawing.Color.Transparent
        Me.lbVermodaz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbVermodaz.Location = New System.Drawing.Point(219, 178)
        Me.lbVermodaz.Name = "lbVermodaz"
        Me.lbVermodaz.NTSDbField = ""
        Me.lbVermodaz.Size = New System.Drawing.Size(351, 19)
        Me.lbVermodaz.TabIndex = 55
        Me.lbVermodaz.Text = "lbVermodaz"
        Me.lbVermodaz.Tooltip = ""
        Me.lbVermodaz.UseMnemonic = False
        '
        'lbVerprcLabel
        '
        Me.lbVerprcLabel.AutoSize = True
        Me.lbVerprcLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbVerprcLabel.Location = New System.Drawing.Point(7, 160)
        Me.lbVerprcLabel.Name = "lbVerprcLabel"
        Me.lbVerprcLabel.NTSDbField = ""
        Me.lbVerprcLabel.Size = New System.Drawing.Size(140, 13)
        Me.lbVerprcLabel.TabIndex = 54
        Me.lbVerprcLabel.Text = "Versione archivio procedura"
        Me.lbVerprcLabel.Tooltip = ""
        Me.lbVerprcLabel.UseMnemonic = False
        '
        'lbVerazLabel
        '
        Me.lbVerazLabel.AutoSize = True
        Me.lbVerazLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbVerazLabel.Location = New System.Drawing.Point(7, 141)
        Me.lbVerazLabel.Name = "lbVerazLabel"
        Me.lbVerazLabel.NTSDbField = ""
        Me.lbVerazLabel.Size = New System.Drawing.Size(128, 13)
        Me.lbVerazLabel.TabIndex = 53
        Me.lbVerazLabel.Text = "Versione archivio azienda"
        Me.lbVerazLabel.Tooltip = ""
        Me.lbVerazLabel.UseMnemonic = False
        '
        'lbDirofficeLabel
        '
        Me.lbDirofficeLabel.AutoSize = True
        Me.lbDirofficeLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbDirofficeLabel.Location = New System.Drawing.Point(7, 91)
        Me.lbDirofficeLabel.Name = "lbDirofficeLabel"
        Me.lbDirofficeLabel.NTSDbField = ""
        Me.lbDirofficeLabel.Size = New System.Drawing.Size(121, 13)
        Me.lbDirofficeLabel.TabIndex = 51
        Me.lbDirofficeLabel.Text = "Cartella dei file di Office"
        Me.lbDirofficeLabel.Tooltip = ""
        Me.lbDirofficeLabel.UseMnemonic = False
        '
        'lbDirrptLabel
        '
        Me.lbDirrptLabel.AutoSize = True
        Me.lbDirrptLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbDirrptLabel.Location = New System.Drawing.Point(7, 72)
        Me.lbDirrptLabel.Name = "lbDirrptLabel"
        Me.lbDirrptLabel.NTSDbField = ""
        Me.lbDirrptLabel.Size = New System.Drawing.Size(94, 13)
        Me.lbDirrptLabel.TabIndex = 50
        Me.lbDirrptLabel.Text = "Cartella dei report"
        Me.lbDirrptLabel.Tooltip = ""
        Me.lbDirrptLabel.UseMnemonic = False
        '
        'lbDirprcLabel
        '
        Me.lbDirprcLabel.AutoSize = True
        Me.lbDirprcLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbDirprcLabel.Location = New System.Drawing.Point(7, 53)
        Me.lbDirprcLabel.Name = "lbDirprcLabel"
        Me.lbDirprcLabel.NTSDbField = ""
        Me.lbDirprcLabel.Size = New System.Drawing.Size(136, 13)
        Me.lbDirprcLabel.TabIndex = 49
        Me.lbDirprcLabel.Text = "Cartella archivio procedura"
        Me.lbDirprcLabel.Tooltip = ""
        Me.lbDirprcLabel.UseMnemonic = False
        Me.lbDirprcLabel.Visible = False
        '
        'lbDirazLabel
        '
        Me.lbDirazLabel.AutoSize = True
        Me.lbDirazLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbDirazLabel.Location = New System.Drawing.Point(7, 33)
        Me.lbDirazLabel.Name = "lbDirazLabel"
        Me.lbDirazLabel.NTSDbField = ""
        Me.lbDirazLabel.Size = New System.Drawing.Size(119, 13)
        Me.lbDirazLabel.TabIndex = 48
        Me.lbDirazLabel.Text = "Cartella dei file ascii/log"
        Me.lbDirazLabel.Tooltip = ""
        Me.lbDirazLabel.UseMnemonic = False
        '
        'lbVerprc
        '
        Me.lbVerprc.BackColor = System.Drawing.Color.Transparent
        Me.lbVerprc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbVerprc.Location = New System.Drawing.Point(219, 159)
        Me.lbVerprc.Name = "lbVerprc"
        Me.lbVerprc.NTSDbField = ""
        Me.lbVerprc.Size = New System.Drawing.Size(351, 19)
        Me.lbVerprc.TabIndex = 47
        Me.lbVerprc.Text = "lbVerprc"
        Me.lbVerprc.Tooltip = ""
        Me.lbVerprc.UseMnemonic = False
        '
        'lbVeraz
        '
        Me.lbVeraz.BackColor = System.Drawing.Color.Transparent
        Me.lbVeraz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbVeraz.Location = New System.Drawing.Point(219, 140)
        Me.lbVeraz.Name = "lbVeraz"
        Me.lbVeraz.NTSDbField = ""
        Me.lbVeraz.Size = New System.Drawing.Size(351, 19)
        Me.lbVeraz.TabIndex = 46
        Me.lbVeraz.Text = "lbVeraz"
        Me.lbVeraz.Tooltip = ""
        Me.lbVeraz.UseMnemonic = False
        '
        'lbDiroffice
        '
        Me.lbDiroffice.BackColor = System.Drawing.Color.Transparent
        Me.lbDiroffice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDiroffice.Location = New System.Drawing.Point(219, 90)
        Me.lbDiroffice.Name = "lbDiroffice"
        Me.lbDiroffice.NTSDbField = ""
        Me.lbDiroffice.Size = New System.Drawing.Size(351, 19)
        Me.lbDiroffice.TabIndex = 44
        Me.lbDiroffice.Text = "lbDiroffice"
        Me.lbDiroffice.Tooltip = ""
        Me.lbDiroffice.UseMnemonic = False
        '
        'lbDirrpt
        '
        Me.lbDirrpt.BackColor = System.Drawing.Color.Transparent
        Me.lbDirrpt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDirrpt.Location = New System.Drawing.Point(219, 71)
        Me.lbDirrpt.Name = "lbDirrpt"
        Me.lbDirrpt.NTSDbField = ""
        Me.lbDirrpt.Size = New System.Drawing.Size(351, 19)
        Me.lbDirrpt.TabIndex = 43
        Me.lbDirrpt.Text = "lbDirrpt"
        Me.lbDirrpt.Tooltip = ""
        Me.lbDirrpt.UseMnemonic = False
        '
        'lbDirprc
        '
        Me.lbDirprc.BackColor = System.Drawing.Color.Transparent
        Me.lbDirprc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDirprc.Location = New System.Drawing.Point(219, 52)
        Me.lbDirprc.Name = "lbDirprc"
        Me.lbDirprc.NTSDbField = ""
        Me.lbDirprc.Size = New System.Drawing.Size(351, 19)
        Me.lbDirprc.TabIndex = 42
        Me.lbDirprc.Text = "lbDirprc"
        Me.lbDirprc.Tooltip = ""
        Me.lbDirprc.UseMnemonic = False
        Me.lbDirprc.Visible = False
        '
        'lbDiraz
        '
        Me.lbDiraz.BackColor = System.Drawing.Color.Transparent
        Me.lbDiraz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDiraz.Location = New System.Drawing.Point(219, 32)
        Me.lbDiraz.Name = "lbDiraz"
        Me.lbDiraz.NTSDbField = ""
        Me.lbDiraz.Size = New System.Drawing.Size(351, 19)
        Me.lbDiraz.TabIndex = 41
        Me.lbDiraz.Text = "lbDiraz"
        Me.lbDiraz.Tooltip = ""
        Me.lbDiraz.UseMnemonic = False
        '
        'NtsTabPage5
        '
        Me.NtsTabPage5.AllowDrop = True
        Me.NtsTabPage5.Controls.Add(Me.pnCinque)
        Me.NtsTabPage5.Enable = True
        Me.NtsTabPage5.Name = "NtsTabPage5"
        Me.NtsTabPage5.Size = New System.Drawing.Size(612, 320)
        Me.NtsTabPage5.Text = "&5 - Cambia Utente"
        '
        'pnCinque
        '
        Me.pnCinque.AllowDrop = True
        Me.pnCinque.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnCinque.Appearance.Options.UseBackColor = True
        Me.pnCinque.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnCinque.Controls.Add(Me.lbUtenteCorrente)
        Me.pnCinque.Controls.Add(Me.cmdCambiaUtente)
        Me.pnCinque.Controls.Add(Me.edNome)
        Me.pnCinque.Controls.Add(Me.lbNome)
        Me.pnCinque.Controls.Add(Me.edPwd)
        Me.pnCinque.Controls.Add(Me.lbPwd)
        Me.pnCinque.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnCinque.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnCinque.Location = New System.Drawing.Point(0, 0)
        Me.pnCinque.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnCinque.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnCinque.Name = "pnCinque"
        Me.pnCinque.NTSActiveTrasparency = True
        Me.pnCinque.Size = New System.Drawing.Size(612, 320)
        Me.pnCinque.TabIndex = 6
        Me.pnCinque.Text = "NtsPanel1"
        '
        'lbUtenteCorrente
        '
        Me.lbUtenteCorrente.AutoSize = True
        Me.lbUtenteCorrente.BackColor = System.Drawing.Color.Transparent
        Me.lbUtenteCorrente.Location = New System.Drawing.Point(128, 15)
        Me.lbUtenteCorrente.Name = "lbUtenteCorrente"
        Me.lbUtenteCorrente.NTSDbField = ""
        Me.lbUtenteCorrente.Size = New System.Drawing.Size(131, 13)
        Me.lbUtenteCorrente.TabIndex = 16
        Me.lbUtenteCorrente.Text = "UTENTE CORRENTE: 'XXX'"
        Me.lbUtenteCorrente.Tooltip = ""
        Me.lbUtenteCorrente.UseMnemonic = False
        '
        'cmdCambiaUtente
        '
        Me.cmdCambiaUtente.ImageText = ""
        Me.cmdCambiaUtente.Location = New System.Drawing.Point(131, 104)
        Me.cmdCambiaUtente.Name = "cmdCambiaUtente"
        Me.cmdCambiaUtente.NTSContextMenu = Nothing
        Me.cmdCambiaUtente.Size = New System.Drawing.Size(269, 24)
        Me.cmdCambiaUtente.TabIndex = 15
        Me.cmdCambiaUtente.Text = "Cambia Utente"
        '
        'edNome
        '
        Me.edNome.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNome.EditValue = ""
        Me.edNome.Location = New System.Drawing.Point(131, 42)
        Me.edNome.Name = "edNome"
        Me.edNome.NTSDbField = ""
        Me.edNome.NTSForzaVisZoom = False
        Me.edNome.NTSOldValue = ""
        Me.edNome.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edNome.Properties.Appearance.Options.UseBackColor = True
        Me.edNome.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNome.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNome.Properties.AutoHeight = False
        Me.edNome.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edNome.Properties.MaxLength = 65536
        Me.edNome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNome.Size = New System.Drawing.Size(269, 20)
        Me.edNome.TabIndex = 0
        Me.edNome.TextStr = ""
        '
        'lbNome
        '
        Me.lbNome.AutoSize = True
        Me.lbNome.BackColor = System.Drawing.Color.Transparent
        Me.lbNome.Location = New System.Drawing.Point(17, 45)
        Me.lbNome.Name = "lbNome"
        Me.lbNome.NTSDbField = ""
        Me.lbNome.Size = New System.Drawing.Size(70, 13)
        Me.lbNome.TabIndex = 0
        Me.lbNome.Text = "Nome Utente"
        Me.lbNome.Tooltip = ""
        Me.lbNome.UseMnemonic = False
        '
        'edPwd
        '
        Me.edPwd.Cursor = System.Windows.Forms.Cursors.Default
        Me.edPwd.EditValue = ""
        Me.edPwd.Location = New System.Drawing.Point(131, 67)
        Me.edPwd.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.edPwd.Name = "edPwd"
        Me.edPwd.NTSDbField = ""
        Me.edPwd.NTSForzaVisZoom = False
        Me.edPwd.NTSOldValue = ""
        Me.edPwd.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edPwd.Properties.Appearance.Options.UseBackColor = True
        Me.edPwd.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edPwd.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edPwd.Properties.AutoHeight = False
        Me.edPwd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edPwd.Properties.MaxLength = 65536
        Me.edPwd.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.edPwd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edPwd.Size = New System.Drawing.Size(269, 20)
        Me.edPwd.TabIndex = 1
        Me.edPwd.TextStr = ""
        '
        'lbPwd
        '
        Me.lbPwd.AutoSize = True
        Me.lbPwd.BackColor = System.Drawing.Color.Transparent
        Me.lbPwd.Location = New System.Drawing.Point(17, 70)
        Me.lbPwd.Name = "lbPwd"
        Me.lbPwd.NTSDbField = ""
        Me.lbPwd.Size = New System.Drawing.Size(89, 13)
        Me.lbPwd.TabIndex = 1
        Me.lbPwd.Text = "Password Utente"
        Me.lbPwd.Tooltip = ""
        Me.lbPwd.UseMnemonic = False
        '
        'cmdSysInfo
        '
        Me.cmdSysInfo.ImageText = ""
        Me.cmdSysInfo.Location = New System.Drawing.Point(7, 359)
        Me.cmdSysInfo.Name = "cmdSysInfo"
        Me.cmdSysInfo.NTSContextMenu = Nothing
        Me.cmdSysInfo.Size = New System.Drawing.Size(211, 24)
        Me.cmdSysInfo.TabIndex = 14
        Me.cmdSysInfo.Text = "Informazioni sul sistema"
        '
        'lbProssimaVerifica
        '
        Me.lbProssimaVerifica.AutoSize = True
        Me.lbProssimaVerifica.BackColor = System.Drawing.Color.Transparent
        Me.lbProssimaVerifica.Location = New System.Drawing.Point(445, 74)
        Me.lbProssimaVerifica.Name = "lbProssimaVerifica"
        Me.lbProssimaVerifica.NTSDbField = ""
        Me.lbProssimaVerifica.Size = New System.Drawing.Size(87, 13)
        Me.lbProssimaVerifica.TabIndex = 4
        Me.lbProssimaVerifica.Text = "prossima verifica"
        Me.lbProssimaVerifica.Tooltip = ""
        Me.lbProssimaVerifica.UseMnemonic = False
        '
        'lbDataProssimaVerifica
        '
        Me.lbDataProssimaVerifica.BackColor = System.Drawing.Color.Transparent
        Me.lbDataProssimaVerifica.Location = New System.Drawing.Point(532, 74)
        Me.lbDataProssimaVerifica.Name = "lbDataProssimaVerifica"
        Me.lbDataProssimaVerifica.NTSDbField = ""
        Me.lbDataProssimaVerifica.Size = New System.Drawing.Size(64, 15)
        Me.lbDataProssimaVerifica.TabIndex = 4
        Me.lbDataProssimaVerifica.Text = "01/01/1900"
        Me.lbDataProssimaVerifica.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbDataProssimaVerifica.Tooltip = ""
        Me.lbDataProssimaVerifica.UseMnemonic = False
        '
        'FRMSTYLE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(629, 394)
        Me.Controls.Add(Me.cmdSysInfo)
        Me.Controls.Add(Me.tsProp)
        Me.Controls.Add(Me.cmdEsci)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(298, 151)
        Me.Name = "FRMSTYLE"
        Me.Text = "PROPRIETÀ"
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbStyle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.colorReadOnly.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.colorRequired.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.colorFocus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tsProp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsProp.ResumeLayout(False)
        Me.NtsTabPage2.ResumeLayout(False)
        CType(Me.pnDue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnDue.ResumeLayout(False)
        Me.pnDue.PerformLayout()
        CType(Me.fmLiveUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmLiveUpdate.ResumeLayout(False)
        Me.fmLiveUpdate.PerformLayout()
        CType(Me.ckBusAggLiveOpz.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edBusAggLiveSched.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbBusAggLiveTipo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbBusAggLive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmAggiornamenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmAggiornamenti.ResumeLayout(False)
        Me.fmAggiornamenti.PerformLayout()
        CType(Me.edBusaggPwd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edBusaggUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edBustmp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edAggdir.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckAggServer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckAggBusstart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NtsTabPage1.ResumeLayout(False)
        CType(Me.pnStile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnStile.ResumeLayout(False)
        Me.pnStile.PerformLayout()
        CType(Me.edDimensioniInterfaccia.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbRecent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbAuto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.colorRiga.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMinimizza.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbZoom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckCmbList.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbTipoMenu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckBigmenu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckMinimizza.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NtsTabPage3.ResumeLayout(False)
        CType(Me.pnTre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTre.ResumeLayout(False)
        Me.pnTre.PerformLayout()
        Me.NtsTabPage4.ResumeLayout(False)
        Me.NtsTabPage4.PerformLayout()
        Me.NtsTabPage5.ResumeLayout(False)
        CType(Me.pnCinque, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCinque.ResumeLayout(False)
        Me.pnCinque.PerformLayout()
        CType(Me.edNome.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edPwd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

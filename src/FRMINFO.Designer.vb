Imports SytaVan.CLN__STD
Imports SytaVan.CLA__MENU
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMINFO
    Inherits SytaVan.FRM__CHIL

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMINFO))
        Me.tsInfo = New SytaVan.NTSTabControl
        Me.NtsTabPage2 = New SytaVan.NTSTabPage
        Me.pnDue = New SytaVan.NTSPanel
        Me.pcMicrosoft = New SytaVan.NTSPictureBox
        Me.pcNts = New SytaVan.NTSPictureBox
        Me.lbNtsmail = New SytaVan.NTSLabel
        Me.lbNtsweb = New SytaVan.NTSLabel
        Me.lbNtsfax = New SytaVan.NTSLabel
        Me.lbNtstel = New SytaVan.NTSLabel
        Me.lbNtscitta = New SytaVan.NTSLabel
        Me.lbNtsindir = New SytaVan.NTSLabel
        Me.lbNts = New SytaVan.NTSLabel
        Me.lbCopy = New SytaVan.NTSLabel
        Me.lbSerie2 = New SytaVan.NTSLabel
        Me.lbBusnet = New SytaVan.NTSLabel
        Me.pcBus = New SytaVan.NTSPictureBox
        Me.NtsTabPage1 = New SytaVan.NTSTabPage
        Me.pnUno = New SytaVan.NTSPanel
        Me.lbCopyright = New SytaVan.NTSLabel
        Me.lbAlert = New SytaVan.NTSLabel
        Me.lbSerie = New SytaVan.NTSLabel
        Me.lbPariva = New SytaVan.NTSLabel
        Me.lbCittalic = New SytaVan.NTSLabel
        Me.lbNomlic = New SytaVan.NTSLabel
        Me.lbLicuso = New SytaVan.NTSLabel
        Me.NtsTabPage3 = New SytaVan.NTSTabPage
        Me.pnTre = New SytaVan.NTSPanel
        Me.lbMailriv = New SytaVan.NTSLabel
        Me.lbWebriv = New SytaVan.NTSLabel
        Me.lbTelriv = New SytaVan.NTSLabel
        Me.lbCittariv = New SytaVan.NTSLabel
        Me.lbIndriv = New SytaVan.NTSLabel
        Me.lbNomriv = New SytaVan.NTSLabel
        Me.lbRivenditoreAutorizzato = New SytaVan.NTSLabel
        Me.pcLogo = New SytaVan.NTSPictureBox
        Me.cmdChiudi = New SytaVan.NTSButton
        CType(Me.tsInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsInfo.SuspendLayout()
        Me.NtsTabPage2.SuspendLayout()
        CType(Me.pnDue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnDue.SuspendLayout()
        CType(Me.pcMicrosoft.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcNts.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcBus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NtsTabPage1.SuspendLayout()
        CType(Me.pnUno, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnUno.SuspendLayout()
        Me.NtsTabPage3.SuspendLayout()
        CType(Me.pnTre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTre.SuspendLayout()
        CType(Me.pcLogo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'tsInfo
        '
        Me.tsInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsInfo.Location = New System.Drawing.Point(0, 0)
        Me.tsInfo.Name = "tsInfo"
        Me.tsInfo.SelectedTabPage = Me.NtsTabPage1
        Me.tsInfo.Size = New System.Drawing.Size(476, 379)
        Me.tsInfo.TabIndex = 0
        Me.tsInfo.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.NtsTabPage1, Me.NtsTabPage2, Me.NtsTabPage3})
        Me.tsInfo.Text = "NtsTabControl1"
        '
        'NtsTabPage2
        '
        Me.NtsTabPage2.AllowDrop = True
        Me.NtsTabPage2.Controls.Add(Me.pnDue)
        Me.NtsTabPage2.Enable = True
        Me.NtsTabPage2.Name = "NtsTabPage2"
        Me.NtsTabPage2.Size = New System.Drawing.Size(467, 349)
        Me.NtsTabPage2.Text = "&2 - Generale"
        '
        'pnDue
        '
        Me.pnDue.AllowDrop = True
        Me.pnDue.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnDue.Appearance.Options.UseBackColor = True
        Me.pnDue.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnDue.Controls.Add(Me.pcMicrosoft)
        Me.pnDue.Controls.Add(Me.pcNts)
        Me.pnDue.Controls.Add(Me.lbNtsmail)
        Me.pnDue.Controls.Add(Me.lbNtsweb)
        Me.pnDue.Controls.Add(Me.lbNtsfax)
        Me.pnDue.Controls.Add(Me.lbNtstel)
        Me.pnDue.Controls.Add(Me.lbNtscitta)
        Me.pnDue.Controls.Add(Me.lbNtsindir)
        Me.pnDue.Controls.Add(Me.lbNts)
        Me.pnDue.Controls.Add(Me.lbCopy)
        Me.pnDue.Controls.Add(Me.lbSerie2)
        Me.pnDue.Controls.Add(Me.lbBusnet)
        Me.pnDue.Controls.Add(Me.pcBus)
        Me.pnDue.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnDue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnDue.Location = New System.Drawing.Point(0, 0)
        Me.pnDue.Name = "pnDue"
        Me.pnDue.Size = New System.Drawing.Size(467, 349)
        Me.pnDue.TabIndex = 1
        Me.pnDue.Text = "NtsPanel1"
        '
        'pcMicrosoft
        '
        Me.pcMicrosoft.AllowDrop = True
        Me.pcMicrosoft.Cursor = System.Windows.Forms.Cursors.Default
        Me.pcMicrosoft.EditValue = resources.GetObject("pcMicrosoft.EditValue")
        Me.pcMicrosoft.Location = New System.Drawing.Point(308, 277)
        Me.pcMicrosoft.Name = "pcMicrosoft"
        Me.pcMicrosoft.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pcMicrosoft.Properties.Appearance.Options.UseBackColor = True
        Me.pcMicrosoft.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pcMicrosoft.Properties.ShowMenu = False
        Me.pcMicrosoft.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.pcMicrosoft.Size = New System.Drawing.Size(122, 60)
        Me.pcMicrosoft.TabIndex = 15
        '
        'pcNts
        '
        Me.pcNts.AllowDrop = True
        Me.pcNts.Cursor = System.Windows.Forms.Cursors.Default
        Me.pcNts.EditValue = resources.GetObject("pcNts.EditValue")
        Me.pcNts.Location = New System.Drawing.Point(297, 194)
        Me.pcNts.Name = "pcNts"
        Me.pcNts.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pcNts.Properties.Appearance.Options.UseBackColor = True
        Me.pcNts.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pcNts.Properties.ShowMenu = False
        Me.pcNts.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.pcNts.Size = New System.Drawing.Size(147, 65)
        Me.pcNts.TabIndex = 14
        '
        'lbNtsmail
        '
        Me.lbNtsmail.AutoSize = True
        Me.lbNtsmail.BackColor = System.Drawing.Color.Transparent
        Me.lbNtsmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNtsmail.Location = New System.Drawing.Point(9, 324)
        Me.lbNtsmail.Name = "lbNtsmail"
        Me.lbNtsmail.NTSDbField = ""
        Me.lbNtsmail.Size = New System.Drawing.Size(145, 13)
        Me.lbNtsmail.TabIndex = 13
        Me.lbNtsmail.Text = "E-mail: info@softwarehouse.example"
        Me.lbNtsmail.Tooltip = ""
        Me.lbNtsmail.UseMnemonic = False
        '
        'lbNtsweb
        '
        Me.lbNtsweb.AutoSize = True
        Me.lbNtsweb.BackColor = System.Drawing.Color.Transparent
        Me.lbNtsweb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNtsweb.Location = New System.Drawing.Point(9, 311)
        Me.lbNtsweb.Name = "lbNtsweb"
        Me.lbNtsweb.NTSDbField = ""
        Me.lbNtsweb.Size = New System.Drawing.Size(142, 13)
        Me.lbNtsweb.TabIndex = 12
        Me.lbNtsweb.Text = "Web: www.softwarehouse.example"
        Me.lbNtsweb.Tooltip = ""
        Me.lbNtsweb.UseMnemonic = False
        '
        'lbNtsfax
        '
        Me.lbNtsfax.AutoSize = True
        Me.lbNtsfax.BackColor = System.Drawing.Color.Transparent
        Me.lbNtsfax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNtsfax.Location = New System.Drawing.Point(9, 298)
        Me.lbNtsfax.Name = "lbNtsfax"
        Me.lbNtsfax.NTSDbField = ""
        Me.lbNtsfax.Size = New System.Drawing.Size(118, 13)
        Me.lbNtsfax.TabIndex = 11
        Me.lbNtsfax.Text = "Fax: +39 000 0000002"
        Me.lbNtsfax.Tooltip = ""
        Me.lbNtsfax.UseMnemonic = False
        '
        'lbNtstel
        '
        Me.lbNtstel.AutoSize = True
        Me.lbNtstel.BackColor = System.Drawing.Color.Transparent
        Me.lbNtstel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNtstel.Location = New System.Drawing.Point(9, 285)
        Me.lbNtstel.Name = "lbNtstel"
        Me.lbNtstel.NTSDbField = ""
        Me.lbNtstel.Size = New System.Drawing.Size(118, 13)
        Me.lbNtstel.TabIndex = 10
        Me.lbNtstel.Text = "Tel.: +39 000 0000001"
        Me.lbNtstel.Tooltip = ""
        Me.lbNtstel.UseMnemonic = False
        '
        'lbNtscitta
        '
        Me.lbNtscitta.AutoSize = True
        Me.lbNtscitta.BackColor = System.Drawing.Color.Transparent
        Me.lbNtscitta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNtscitta.Location = New System.Drawing.Point(9, 272)
        Me.lbNtscitta.Name = "lbNtscitta"
        Me.lbNtscitta.NTSDbField = ""
        Me.lbNtscitta.Size = New System.Drawing.Size(99, 13)
        Me.lbNtscitta.TabIndex = 9
        Me.lbNtscitta.Text = "00000 CITTA (XX)"
        Me.lbNtscitta.Tooltip = ""
        Me.lbNtscitta.UseMnemonic = False
        '
        'lbNtsindir
        '
        Me.lbNtsindir.AutoSize = True
        Me.lbNtsindir.BackColor = System.Drawing.Color.Transparent
        Me.lbNtsindir.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNtsindir.Location = New System.Drawing.Point(9, 259)
        Me.lbNtsindir.Name = "lbNtsindir"
        Me.lbNtsindir.NTSDbField = ""
        Me.lbNtsindir.Size = New System.Drawing.Size(137, 13)
        Me.lbNtsindir.TabIndex = 8
        Me.lbNtsindir.Text = "Via Esempio, 1"
        Me.lbNtsindir.Tooltip = ""
        Me.lbNtsindir.UseMnemonic = False
        '
        'lbNts
        '
        Me.lbNts.AutoSize = True
        Me.lbNts.BackColor = System.Drawing.Color.Transparent
        Me.lbNts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNts.Location = New System.Drawing.Point(9, 246)
        Me.lbNts.Name = "lbNts"
        Me.lbNts.NTSDbField = ""
        Me.lbNts.Size = New System.Drawing.Size(98, 13)
        Me.lbNts.TabIndex = 7
        Me.lbNts.Text = "Software House"
        Me.lbNts.Tooltip = ""
        Me.lbNts.UseMnemonic = False
        '
        'lbCopy
        '
        Me.lbCopy.AutoSize = True
        Me.lbCopy.BackColor = System.Drawing.Color.Transparent
        Me.lbCopy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCopy.Location = New System.Drawing.Point(9, 156)
        Me.lbCopy.Name = "lbCopy"
        Me.lbCopy.NTSDbField = ""
        Me.lbCopy.Size = New System.Drawing.Size(173, 13)
        Me.lbCopy.TabIndex = 6
        Me.lbCopy.Text = "Copyright © - Tutti i diritti riservati"
        Me.lbCopy.Tooltip = ""
        Me.lbCopy.UseMnemonic = False
        '
        'lbSerie2
        '
        Me.lbSerie2.AutoSize = True
        Me.lbSerie2.BackColor = System.Drawing.Color.Transparent
        Me.lbSerie2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSerie2.Location = New System.Drawing.Point(9, 132)
        Me.lbSerie2.Name = "lbSerie2"
        Me.lbSerie2.NTSDbField = ""
        Me.lbSerie2.Size = New System.Drawing.Size(53, 13)
        Me.lbSerie2.TabIndex = 5
        Me.lbSerie2.Text = "lbSerie2"
        Me.lbSerie2.Tooltip = ""
        Me.lbSerie2.UseMnemonic = False
        '
        'lbBusnet
        '
        Me.lbBusnet.AutoSize = True
        Me.lbBusnet.BackColor = System.Drawing.Color.Transparent
        Me.lbBusnet.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbBusnet.Location = New System.Drawing.Point(9, 109)
        Me.lbBusnet.Name = "lbBusnet"
        Me.lbBusnet.NTSDbField = ""
        Me.lbBusnet.Size = New System.Drawing.Size(91, 13)
        Me.lbBusnet.TabIndex = 2
        Me.lbBusnet.Text = "Business NET ..."
        Me.lbBusnet.Tooltip = ""
        Me.lbBusnet.UseMnemonic = False
        '
        'pcBus
        '
        Me.pcBus.AllowDrop = True
        Me.pcBus.Cursor = System.Windows.Forms.Cursors.Default
        Me.pcBus.EditValue = resources.GetObject("pcBus.EditValue")
        Me.pcBus.Location = New System.Drawing.Point(9, 3)
        Me.pcBus.Name = "pcBus"
        Me.pcBus.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.pcBus.Properties.Appearance.Options.UseBackColor = True
        Me.pcBus.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.pcBus.Properties.ShowMenu = False
        Me.pcBus.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.pcBus.Size = New System.Drawing.Size(452, 92)
        Me.pcBus.TabIndex = 1
        '
        'NtsTabPage1
        '
        Me.NtsTabPage1.AllowDrop = True
        Me.NtsTabPage1.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.NtsTabPage1.Appearance.Header.Options.UseFont = True
        Me.NtsTabPage1.Controls.Add(Me.pnUno)
        Me.NtsTabPage1.Enable = True
        Me.NtsTabPage1.Name = "NtsTabPage1"
        Me.NtsTabPage1.Size = New System.Drawing.Size(467, 349)
        Me.NtsTabPage1.Text = "&1- Licenza d'uso"
        '
        'pnUno
        '
        Me.pnUno.AllowDrop = True
        Me.pnUno.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnUno.Appearance.Options.UseBackColor = True
        Me.pnUno.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnUno.Controls.Add(Me.cmdChiudi)
        Me.pnUno.Controls.Add(Me.lbCopyright)
        Me.pnUno.Controls.Add(Me.lbAlert)
        Me.pnUno.Controls.Add(Me.lbSerie)
        Me.pnUno.Controls.Add(Me.lbPariva)
        Me.pnUno.Controls.Add(Me.lbCittalic)
        Me.pnUno.Controls.Add(Me.lbNomlic)
        Me.pnUno.Controls.Add(Me.lbLicuso)
        Me.pnUno.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnUno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnUno.Location = New System.Drawing.Point(0, 0)
        Me.pnUno.Name = "pnUno"
        Me.pnUno.Size = New System.Drawing.Size(467, 349)
        Me.pnUno.TabIndex = 0
        Me.pnUno.Text = "NtsPanel1"
        '
        'lbCopyright
        '
        Me.lbCopyright.AutoSize = True
        Me.lbCopyright.BackColor = System.Drawing.Color.Transparent
        Me.lbCopyright.Location = New System.Drawing.Point(19, 197)
        Me.lbCopyright.Name = "lbCopyright"
        Me.lbCopyright.NTSDbField = ""
        Me.lbCopyright.Size = New System.Drawing.Size(429, 130)
        Me.lbCopyright.TabIndex = 6
        Me.lbCopyright.Text = resources.GetString("lbCopyright.Text")
        Me.lbCopyright.Tooltip = ""
        Me.lbCopyright.UseMnemonic = False
        '
        'lbAlert
        '
        Me.lbAlert.AutoSize = True
        Me.lbAlert.BackColor = System.Drawing.Color.Transparent
        Me.lbAlert.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAlert.ForeColor = System.Drawing.Color.Red
        Me.lbAlert.Location = New System.Drawing.Point(19, 145)
        Me.lbAlert.Name = "lbAlert"
        Me.lbAlert.NTSDbField = ""
        Me.lbAlert.Size = New System.Drawing.Size(372, 32)
        Me.lbAlert.TabIndex = 5
        Me.lbAlert.Text = "Attenzione: controllate che i dati sopra riportati, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "corrispondano a" & _
            "lla Ragione sociale della Vostra azienda!"
        Me.lbAlert.Tooltip = ""
        Me.lbAlert.UseMnemonic = False
        '
        'lbSerie
        '
        Me.lbSerie.AutoSize = True
        Me.lbSerie.BackColor = System.Drawing.Color.Transparent
        Me.lbSerie.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSerie.Location = New System.Drawing.Point(19, 115)
        Me.lbSerie.Name = "lbSerie"
        Me.lbSerie.NTSDbField = ""
        Me.lbSerie.Size = New System.Drawing.Size(46, 13)
        Me.lbSerie.TabIndex = 4
        Me.lbSerie.Text = "lbSerie"
        Me.lbSerie.Tooltip = ""
        Me.lbSerie.UseMnemonic = False
        '
        'lbPariva
        '
        Me.lbPariva.AutoSize = True
        Me.lbPariva.BackColor = System.Drawing.Color.Transparent
        Me.lbPariva.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPariva.Location = New System.Drawing.Point(19, 93)
        Me.lbPariva.Name = "lbPariva"
        Me.lbPariva.NTSDbField = ""
        Me.lbPariva.Size = New System.Drawing.Size(53, 13)
        Me.lbPariva.TabIndex = 3
        Me.lbPariva.Text = "lbPariva"
        Me.lbPariva.Tooltip = ""
        Me.lbPariva.UseMnemonic = False
        '
        'lbCittalic
        '
        Me.lbCittalic.AutoSize = True
        Me.lbCittalic.BackColor = System.Drawing.Color.Transparent
        Me.lbCittalic.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCittalic.Location = New System.Drawing.Point(19, 70)
        Me.lbCittalic.Name = "lbCittalic"
        Me.lbCittalic.NTSDbField = ""
        Me.lbCittalic.Size = New System.Drawing.Size(56, 13)
        Me.lbCittalic.TabIndex = 2
        Me.lbCittalic.Text = "lbCittalic"
        Me.lbCittalic.Tooltip = ""
        Me.lbCittalic.UseMnemonic = False
        '
        'lbNomlic
        '
        Me.lbNomlic.AutoSize = True
        Me.lbNomlic.BackColor = System.Drawing.Color.Transparent
        Me.lbNomlic.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNomlic.Location = New System.Drawing.Point(19, 48)
        Me.lbNomlic.Name = "lbNomlic"
        Me.lbNomlic.NTSDbField = ""
        Me.lbNomlic.Size = New System.Drawing.Size(54, 13)
        Me.lbNomlic.TabIndex = 1
        Me.lbNomlic.Text = "lbNomlic"
        Me.lbNomlic.Tooltip = ""
        Me.lbNomlic.UseMnemonic = False
        '
        'lbLicuso
        '
        Me.lbLicuso.AutoSize = True
        Me.lbLicuso.BackColor = System.Drawing.Color.Transparent
        Me.lbLicuso.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLicuso.Location = New System.Drawing.Point(19, 22)
        Me.lbLicuso.Name = "lbLicuso"
        Me.lbLicuso.NTSDbField = ""
        Me.lbLicuso.Size = New System.Drawing.Size(135, 13)
        Me.lbLicuso.TabIndex = 0
        Me.lbLicuso.Text = "Titolare della licenza d'uso:"
        Me.lbLicuso.Tooltip = ""
        Me.lbLicuso.UseMnemonic = False
        '
        'NtsTabPage3
        '
        Me.NtsTabPage3.AllowDrop = True
        Me.NtsTabPage3.Controls.Add(Me.pnTre)
        Me.NtsTabPage3.Enable = True
        Me.NtsTabPage3.Name = "NtsTabPage3"
        Me.NtsTabPage3.Size = New System.Drawing.Size(467, 349)
        Me.NtsTabPage3.Text = "&3 - Rivenditore"
        '
        'pnTre
        '
        Me.pnTre.AllowDrop = True
        Me.pnTre.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTre.Appearance.Options.UseBackColor = True
        Me.pnTre.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTre.Controls.Add(Me.lbMailriv)
        Me.pnTre.Controls.Add(Me.lbWebriv)
        Me.pnTre.Controls.Add(Me.lbTelriv)
        Me.pnTre.Controls.Add(Me.lbCittariv)
        Me.pnTre.Controls.Add(Me.lbIndriv)
        Me.pnTre.Controls.Add(Me.lbNomriv)
        Me.pnTre.Controls.Add(Me.lbRivenditoreAutorizzato)
        Me.pnTre.Controls.Add(Me.pcLogo)
        Me.pnTre.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTre.Location = New System.Drawing.Point(0, 0)
        Me.pnTre.Name = "pnTre"
        Me.pnTre.Size = New System.Drawing.Size(467, 349)
        Me.pnTre.TabIndex = 1
        Me.pnTre.Text = "NtsPanel1"
        '
        'lbMailriv
        '
        Me.lbMailriv.AutoSize = True
        Me.lbMailriv.BackColor = System.Drawing.Color.Transparent
        Me.lbMailriv.Location = New System.Drawing.Point(29, 298)
        Me.lbMailriv.Name = "lbMailriv"
        Me.lbMailriv.NTSDbField = ""
        Me.lbMailriv.Size = New System.Drawing.Size(45, 13)
        Me.lbMailriv.TabIndex = 7
        Me.lbMailriv.Text = "lbMailriv"
        Me.lbMailriv.Tooltip = ""
        Me.lbMailriv.UseMnemonic = False
        '
        'lbWebriv
        '
        Me.lbWebriv.AutoSize = True
        Me.lbWebriv.BackColor = System.Drawing.Color.Transparent
        Me.lbWebriv.Location = New System.Drawing.Point(29, 275)
        Me.lbWebriv.Name = "lbWebriv"
        Me.lbWebriv.NTSDbField = ""
        Me.lbWebriv.Size = New System.Drawing.Size(49, 13)
        Me.lbWebriv.TabIndex = 6
        Me.lbWebriv.Text = "lbWebriv"
        Me.lbWebriv.Tooltip = ""
        Me.lbWebriv.UseMnemonic = False
        '
        'lbTelriv
        '
        Me.lbTelriv.AutoSize = True
        Me.lbTelriv.BackColor = System.Drawing.Color.Transparent
        Me.lbTelriv.Location = New System.Drawing.Point(29, 252)
        Me.lbTelriv.Name = "lbTelriv"
        Me.lbTelriv.NTSDbField = ""
        Me.lbTelriv.Size = New System.Drawing.Size(41, 13)
        Me.lbTelriv.TabIndex = 5
        Me.lbTelriv.Text = "lbTelriv"
        Me.lbTelriv.Tooltip = ""
        Me.lbTelriv.UseMnemonic = False
        '
        'lbCittariv
        '
        Me.lbCittariv.AutoSize = True
        Me.lbCittariv.BackColor = System.Drawing.Color.Transparent
        Me.lbCittariv.Location = New System.Drawing.Point(29, 229)
        Me.lbCittariv.Name = "lbCittariv"
        Me.lbCittariv.NTSDbField = ""
        Me.lbCittariv.Size = New System.Drawing.Size(50, 13)
        Me.lbCittariv.TabIndex = 4
        Me.lbCittariv.Text = "lbCittariv"
        Me.lbCittariv.Tooltip = ""
        Me.lbCittariv.UseMnemonic = False
        '
        'lbIndriv
        '
        Me.lbIndriv.AutoSize = True
        Me.lbIndriv.BackColor = System.Drawing.Color.Transparent
        Me.lbIndriv.Location = New System.Drawing.Point(29, 206)
        Me.lbIndriv.Name = "lbIndriv"
        Me.lbIndriv.NTSDbField = ""
        Me.lbIndriv.Size = New System.Drawing.Size(43, 13)
        Me.lbIndriv.TabIndex = 3
        Me.lbIndriv.Text = "lbIndriv"
        Me.lbIndriv.Tooltip = ""
        Me.lbIndriv.UseMnemonic = False
        '
        'lbNomriv
        '
        Me.lbNomriv.AutoSize = True
        Me.lbNomriv.BackColor = System.Drawing.Color.Transparent
        Me.lbNomriv.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNomriv.Location = New System.Drawing.Point(29, 183)
        Me.lbNomriv.Name = "lbNomriv"
        Me.lbNomriv.NTSDbField = ""
        Me.lbNomriv.Size = New System.Drawing.Size(57, 13)
        Me.lbNomriv.TabIndex = 2
        Me.lbNomriv.Text = "lbNomriv"
        Me.lbNomriv.Tooltip = ""
        Me.lbNomriv.UseMnemonic = False
        '
        'lbRivenditoreAutorizzato
        '
        Me.lbRivenditoreAutorizzato.AutoSize = True
        Me.lbRivenditoreAutorizzato.BackColor = System.Drawing.Color.Transparent
        Me.lbRivenditoreAutorizzato.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRivenditoreAutorizzato.Location = New System.Drawing.Point(29, 156)
        Me.lbRivenditoreAutorizzato.Name = "lbRivenditoreAutorizzato"
        Me.lbRivenditoreAutorizzato.NTSDbField = ""
        Me.lbRivenditoreAutorizzato.Size = New System.Drawing.Size(123, 13)
        Me.lbRivenditoreAutorizzato.TabIndex = 1
        Me.lbRivenditoreAutorizzato.Text = "Rivenditore autorizzato:"
        Me.lbRivenditoreAutorizzato.Tooltip = ""
        Me.lbRivenditoreAutorizzato.UseMnemonic = False
        '
        'pcLogo
        '
        Me.pcLogo.AllowDrop = True
        Me.pcLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.pcLogo.Location = New System.Drawing.Point(58, 18)
        Me.pcLogo.Name = "pcLogo"
        Me.pcLogo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.pcLogo.Properties.Appearance.Options.UseBackColor = True
        Me.pcLogo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.pcLogo.Properties.ShowMenu = False
        Me.pcLogo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.pcLogo.Size = New System.Drawing.Size(343, 117)
        Me.pcLogo.TabIndex = 0
        '
        'cmdChiudi
        '
        Me.cmdChiudi.ImageText = ""
        Me.cmdChiudi.Location = New System.Drawing.Point(386, 320)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 23)
        Me.cmdChiudi.TabIndex = 7
        Me.cmdChiudi.Text = "Chiudi"
        '
        'FRMINFO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(476, 379)
        Me.Controls.Add(Me.tsInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMINFO"
        Me.Text = "INFORMAZIONI PRODOTTO"
        CType(Me.tsInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsInfo.ResumeLayout(False)
        Me.NtsTabPage2.ResumeLayout(False)
        CType(Me.pnDue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnDue.ResumeLayout(False)
        Me.pnDue.PerformLayout()
        CType(Me.pcMicrosoft.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcNts.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcBus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NtsTabPage1.ResumeLayout(False)
        CType(Me.pnUno, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnUno.ResumeLayout(False)
        Me.pnUno.PerformLayout()
        Me.NtsTabPage3.ResumeLayout(False)
        CType(Me.pnTre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTre.ResumeLayout(False)
        Me.pnTre.PerformLayout()
        CType(Me.pcLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents NtsTabPage3 As NTSTabPage
    Public WithEvents NtsTabPage1 As NTSTabPage
    Public WithEvents NtsTabPage2 As NTSTabPage
    Public WithEvents tsInfo As NTSTabControl
    Public WithEvents pnUno As NTSPanel
    Public WithEvents pnDue As NTSPanel
    Public WithEvents pnTre As NTSPanel
    Public WithEvents lbCopyright As NTSLabel
    Public WithEvents lbAlert As NTSLabel
    Public WithEvents lbSerie As NTSLabel
    Public WithEvents lbPariva As NTSLabel
    Public WithEvents lbCittalic As NTSLabel
    Public WithEvents lbNomlic As NTSLabel
    Public WithEvents lbLicuso As NTSLabel
    Public WithEvents lbMailriv As NTSLabel
    Public WithEvents lbWebriv As NTSLabel
    Public WithEvents lbTelriv As NTSLabel
    Public WithEvents lbCittariv As NTSLabel
    Public WithEvents lbIndriv As NTSLabel
    Public WithEvents lbNomriv As NTSLabel
    Public WithEvents lbRivenditoreAutorizzato As NTSLabel
    Public WithEvents pcLogo As NTSPictureBox
    Public WithEvents lbCopy As NTSLabel
    Public WithEvents lbSerie2 As NTSLabel
    Public WithEvents lbBusnet As NTSLabel
    Public WithEvents pcBus As NTSPictureBox
    Public WithEvents lbNtsweb As NTSLabel
    Public WithEvents lbNtsfax As NTSLabel
    Public WithEvents lbNtstel As NTSLabel
    Public WithEvents lbNtscitta As NTSLabel
    Public WithEvents lbNtsindir As NTSLabel
    Public WithEvents lbNts As NTSLabel
    Public WithEvents lbNtsmail As NTSLabel
    Public WithEvents pcMicrosoft As NTSPictureBox
    Public WithEvents pcNts As NTSPictureBox
    Public WithEvents cmdChiudi As NTSButton
End Class

Partial Class FRM__SCOP
  Inherits SytaVan.FRM__CHIL

  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  Private components As System.ComponentModel.IContainer

  Public WithEvents cmdAnnulla As NTSButton
  Public WithEvents fmUser As NTSGroupBox
  Public WithEvents edPwd As NTSTextBoxStr
  Public WithEvents edNome As NTSTextBoxStr
  Public WithEvents lbPwd As NTSLabel
  Public WithEvents lbNome As NTSLabel
  Public WithEvents cmdBrowse As NTSButton
  Public WithEvents cmdProcedi As NTSButton
  Public WithEvents pnGrid As NTSPanel
  Public WithEvents cmdCambiaPwd As NTSButton
  Public WithEvents grAziende As NTSGrid
  Public WithEvents grvAziende As NTSGridView
  Public WithEvents AzCodaz As NTSGridColumn
  Public WithEvents AzDescr As NTSGridColumn
  Public WithEvents pcUser As NTSPictureBox
  Public WithEvents pnTop As NTSPanel
  Public WithEvents cbUser As NTSComboBox
  Public WithEvents xxserver As NTSGridColumn
  Public WithEvents cbLingua As NTSComboBox
  Public WithEvents cbCaratteri As NTSComboBox

  Public Overridable Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM__SCOP))
    Me.cmdProcedi = New SytaVan.NTSButton
    Me.cmdAnnulla = New SytaVan.NTSButton
    Me.fmUser = New SytaVan.NTSGroupBox
    Me.cbLingua = New SytaVan.NTSComboBox
    Me.pcUser = New SytaVan.NTSPictureBox
    Me.cmdCambiaPwd = New SytaVan.NTSButton
    Me.edPwd = New SytaVan.NTSTextBoxStr
    Me.edNome = New SytaVan.NTSTextBoxStr
    Me.lbPwd = New SytaVan.NTSLabel
    Me.lbNome = New SytaVan.NTSLabel
    Me.cbCaratteri = New SytaVan.NTSComboBox
    Me.cmdBrowse = New SytaVan.NTSButton
    Me.pnGrid = New SytaVan.NTSPanel
    Me.grAziende = New SytaVan.NTSGrid
    Me.grvAziende = New SytaVan.NTSGridView
    Me.AzCodaz = New SytaVan.NTSGridColumn
    Me.AzDescr = New SytaVan.NTSGridColumn
    Me.xxserver = New SytaVan.NTSGridColumn
    Me.pnTop = New SytaVan.NTSPanel
    Me.cbUser = New SytaVan.NTSComboBox
    CType(Me.fmUser, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.fmUser.SuspendLayout()
    CType(Me.cbLingua.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pcUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.edPwd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.edNome.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.cbCaratteri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnGrid.SuspendLayout()
    CType(Me.grAziende, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.grvAziende, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pnTop, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnTop.SuspendLayout()
    CType(Me.cbUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
    'cmdProcedi
    '
    Me.cmdProcedi.ImageText = ""
    Me.cmdProcedi.Location = New System.Drawing.Point(321, 7)
    Me.cmdProcedi.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
    Me.cmdProcedi.Name = "cmdProcedi"
    Me.cmdProcedi.NTSContextMenu = Nothing
    Me.cmdProcedi.Size = New System.Drawing.Size(89, 26)
    Me.cmdProcedi.TabIndex = 1
    Me.cmdProcedi.Text = "&Procedi"
    '
    'cmdAnnulla
    '
    Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.cmdAnnulla.ImageText = ""
    Me.cmdAnnulla.Location = New System.Drawing.Point(321, 33)
    Me.cmdAnnulla.Margin = New System.Windows.Forms.Padding(3, 0, 3, 1)
    Me.cmdAnnulla.Name = "cmdAnnulla"
    Me.cmdAnnulla.NTSContextMenu = Nothing
    Me.cmdAnnulla.Size = New System.Drawing.Size(89, 26)
    Me.cmdAnnulla.TabIndex = 2
    Me.cmdAnnulla.Text = "&Annulla"
    '
    'fmUser
    '
    Me.fmUser.AllowDrop = True
    Me.fmUser.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.fmUser.Appearance.Options.UseBackColor = True
    Me.fmUser.Controls.Add(Me.cbLingua)
    Me.fmUser.Controls.Add(Me.pcUser)
    Me.fmUser.Controls.Add(Me.cmdCambiaPwd)
    Me.fmUser.Controls.Add(Me.edPwd)
    Me.fmUser.Controls.Add(Me.edNome)
    Me.fmUser.Controls.Add(Me.lbPwd)
    Me.fmUser.Controls.Add(Me.lbNome)
    Me.fmUser.Cursor = System.Windows.Forms.Cursors.Default
    Me.fmUser.Location = New System.Drawing.Point(7, 3)
    Me.fmUser.Name = "fmUser"
    Me.fmUser.Size = New System.Drawing.Size(303, 106)
    Me.fmUser.TabIndex = 0
    Me.fmUser.Text = "Informazioni di accesso"
    '
    'cbLingua
    '
    Me.cbLingua.Cursor = System.Windows.Forms.Cursors.Hand
    Me.cbLingua.DataSource = Nothing
    Me.cbLingua.DisplayMember = ""
    Me.cbLingua.Location = New System.Drawing.Point(137, 0)
    Me.cbLingua.Name = "cbLingua"
    Me.cbLingua.NTSDbField = ""
    Me.cbLingua.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cbLingua.Properties.Appearance.Options.UseFont = True
    Me.cbLingua.Properties.AutoHeight = False
    Me.cbLingua.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.cbLingua.Properties.DropDownRows = 30
    Me.cbLingua.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
    Me.cbLingua.SelectedValue = ""
    Me.cbLingua.Size = New System.Drawing.Size(161, 19)
    Me.cbLingua.TabIndex = 5
    Me.cbLingua.ValueMember = ""
    '
    'pcUser
    '
    Me.pcUser.AllowDrop = True
    Me.pcUser.Cursor = System.Windows.Forms.Cursors.Default
    Me.pcUser.EditValue = resources.GetObject("pcUser.EditValue")
    Me.pcUser.Location = New System.Drawing.Point(5, 35)
    Me.pcUser.Name = "pcUser"
    Me.pcUser.NTSContextMenu = Nothing
    Me.pcUser.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.pcUser.Properties.Appearance.Options.UseBackColor = True
    Me.pcUser.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.pcUser.Properties.ShowMenu = False
    Me.pcUser.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
    Me.pcUser.Size = New System.Drawing.Size(52, 45)
    Me.pcUser.TabIndex = 4
    Me.pcUser.ToolTip = "Nome file: ""user_""  + nome operatore + "".gif"""
    '
    'cmdCambiaPwd
    '
    Me.cmdCambiaPwd.ImageText = ""
    Me.cmdCambiaPwd.Location = New System.Drawing.Point(247, 63)
    Me.cmdCambiaPwd.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
    Me.cmdCambiaPwd.Name = "cmdCambiaPwd"
    Me.cmdCambiaPwd.NTSContextMenu = Nothing
    Me.cmdCambiaPwd.Size = New System.Drawing.Size(51, 22)
    Me.cmdCambiaPwd.TabIndex = 3
    Me.cmdCambiaPwd.TabStop = False
    Me.cmdCambiaPwd.Text = "Varia"
    '
    'edPwd
    '
    Me.edPwd.Cursor = System.Windows.Forms.Cursors.Default
    Me.edPwd.Location = New System.Drawing.Point(137, 64)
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
    Me.edPwd.Size = New System.Drawing.Size(111, 20)
    Me.edPwd.TabIndex = 1
    '
    'edNome
    '
    Me.edNome.Cursor = System.Windows.Forms.Cursors.Default
    Me.edNome.Location = New System.Drawing.Point(137, 32)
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
    Me.edNome.Size = New System.Drawing.Size(161, 20)
    Me.edNome.TabIndex = 0
    '
    'lbPwd
    '
    Me.lbPwd.AutoSize = True
    Me.lbPwd.BackColor = System.Drawing.Color.Transparent
    Me.lbPwd.Location = New System.Drawing.Point(81, 67)
    Me.lbPwd.Name = "lbPwd"
    Me.lbPwd.NTSDbField = ""
    Me.lbPwd.Size = New System.Drawing.Size(53, 13)
    Me.lbPwd.TabIndex = 1
    Me.lbPwd.Text = "Password"
    Me.lbPwd.Tooltip = ""
    Me.lbPwd.UseMnemonic = False
    '
    'lbNome
    '
    Me.lbNome.AutoSize = True
    Me.lbNome.BackColor = System.Drawing.Color.Transparent
    Me.lbNome.Location = New System.Drawing.Point(81, 35)
    Me.lbNome.Name = "lbNome"
    Me.lbNome.NTSDbField = ""
    Me.lbNome.Size = New System.Drawing.Size(34, 13)
    Me.lbNome.TabIndex = 0
    Me.lbNome.Text = "Nome"
    Me.lbNome.Tooltip = ""
    Me.lbNome.UseMnemonic = False
    '
    'cbCaratteri
    '
    Me.cbCaratteri.Cursor = System.Windows.Forms.Cursors.Hand
    Me.cbCaratteri.DataSource = Nothing
    Me.cbCaratteri.DisplayMember = ""
    Me.cbCaratteri.Location = New System.Drawing.Point(321, 90)
    Me.cbCaratteri.Name = "cbCaratteri"
    Me.cbCaratteri.NTSDbField = ""
    Me.cbCaratteri.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cbCaratteri.Properties.Appearance.Options.UseFont = True
    Me.cbCaratteri.Properties.AutoHeight = False
    Me.cbCaratteri.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.cbCaratteri.Properties.DropDownRows = 30
    Me.cbCaratteri.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
    Me.cbCaratteri.SelectedValue = ""
    Me.cbCaratteri.Size = New System.Drawing.Size(89, 19)
    Me.cbCaratteri.TabIndex = 6
    Me.cbCaratteri.ValueMember = ""
    '
    'cmdBrowse
    '
    Me.cmdBrowse.ImageText = ""
    Me.cmdBrowse.Location = New System.Drawing.Point(321, 60)
    Me.cmdBrowse.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
    Me.cmdBrowse.Name = "cmdBrowse"
    Me.cmdBrowse.NTSContextMenu = Nothing
    Me.cmdBrowse.Size = New System.Drawing.Size(89, 26)
    Me.cmdBrowse.TabIndex = 3
    Me.cmdBrowse.Text = "&Aziende"
    '
    'pnGrid
    '
    Me.pnGrid.AllowDrop = True
    Me.pnGrid.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.pnGrid.Appearance.Options.UseBackColor = True
    Me.pnGrid.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.pnGrid.Controls.Add(Me.grAziende)
    Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnGrid.Location = New System.Drawing.Point(0, 112)
    Me.pnGrid.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
    Me.pnGrid.LookAndFeel.UseDefaultLookAndFeel = False
    Me.pnGrid.Name = "pnGrid"
    Me.pnGrid.NTSActiveTrasparency = True
    Me.pnGrid.Size = New System.Drawing.Size(414, 162)
    Me.pnGrid.TabIndex = 4
    '
    'grAziende
    '
    Me.grAziende.Dock = System.Windows.Forms.DockStyle.Fill
    Me.grAziende.EmbeddedNavigator.Name = ""
    Me.grAziende.Location = New System.Drawing.Point(0, 0)
    Me.grAziende.MainView = Me.grvAziende
    Me.grAziende.Name = "grAziende"
    Me.grAziende.Size = New System.Drawing.Size(414, 162)
    Me.grAziende.TabIndex = 1
    Me.grAziende.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvAziende})
    '
    'grvAziende
    '
    Me.grvAziende.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.AzCodaz, Me.AzDescr, Me.xxserver})
    Me.grvAziende.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
    Me.grvAziende.Enabled = False
    Me.grvAziende.GridControl = Me.grAziende
    Me.grvAziende.GroupPanelText = "Per raggruppare: Tasto DX sulla colonna -> Group by this column *** Per totali p" & _
        "arziali/generali: sul piede di gruppo della colonna tasto DX -> SUM "
    Me.grvAziende.MinRowHeight = 14
    Me.grvAziende.Name = "grvAziende"
    Me.grvAziende.NTSAllowDelete = False
    Me.grvAziende.NTSAllowInsert = False
    Me.grvAziende.NTSAllowUpdate = False
    Me.grvAziende.NTSMenuContext = Nothing
    Me.grvAziende.OptionsBehavior.Editable = False
    Me.grvAziende.OptionsCustomization.AllowRowSizing = True
    Me.grvAziende.OptionsFilter.AllowFilterEditor = False
    Me.grvAziende.OptionsNavigation.EnterMoveNextColumn = True
    Me.grvAziende.OptionsNavigation.UseTabKey = False
    Me.grvAziende.OptionsSelection.EnableAppearanceFocusedRow = False
    Me.grvAziende.OptionsView.ColumnAutoWidth = False
    Me.grvAziende.OptionsView.EnableAppearanceEvenRow = True
    Me.grvAziende.OptionsView.ShowGroupPanel = False
    Me.grvAziende.RowHeight = 16
    '
    'AzCodaz
    '
    Me.AzCodaz.AppearanceCell.Options.UseBackColor = True
    Me.AzCodaz.AppearanceCell.Options.UseTextOptions = True
    Me.AzCodaz.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
    Me.AzCodaz.Caption = "Codice"
    Me.AzCodaz.Enabled = True
    Me.AzCodaz.FieldName = "AzCodaz"
    Me.AzCodaz.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.AzCodaz.Name = "AzCodaz"
    Me.AzCodaz.NTSRepositoryComboBox = Nothing
    Me.AzCodaz.NTSRepositoryItemCheck = Nothing
    Me.AzCodaz.NTSRepositoryItemMemo = Nothing
    Me.AzCodaz.NTSRepositoryItemText = Nothing
    Me.AzCodaz.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
    Me.AzCodaz.Visible = True
    Me.AzCodaz.VisibleIndex = 0
    Me.AzCodaz.Width = 89
    '
    'AzDescr
    '
    Me.AzDescr.AppearanceCell.Options.UseBackColor = True
    Me.AzDescr.AppearanceCell.Options.UseTextOptions = True
    Me.AzDescr.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
    Me.AzDescr.Caption = "Descrizione"
    Me.AzDescr.Enabled = True
    Me.AzDescr.FieldName = "AzDescr"
    Me.AzDescr.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.AzDescr.Name = "AzDescr"
    Me.AzDescr.NTSRepositoryComboBox = Nothing
    Me.AzDescr.NTSRepositoryItemCheck = Nothing
    Me.AzDescr.NTSRepositoryItemMemo = Nothing
    Me.AzDescr.NTSRepositoryItemText = Nothing
    Me.AzDescr.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
    Me.AzDescr.Visible = True
    Me.AzDescr.VisibleIndex = 1
    Me.AzDescr.Width = 282
    '
    'xxserver
    '
    Me.xxserver.AppearanceCell.Options.UseBackColor = True
    Me.xxserver.AppearanceCell.Options.UseTextOptions = True
    Me.xxserver.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
    Me.xxserver.Caption = "Server"
    Me.xxserver.Enabled = True
    Me.xxserver.FieldName = "xxserver"
    Me.xxserver.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
    Me.xxserver.Name = "xxserver"
    Me.xxserver.NTSRepositoryComboBox = Nothing
    Me.xxserver.NTSRepositoryItemCheck = Nothing
    Me.xxserver.NTSRepositoryItemMemo = Nothing
    Me.xxserver.NTSRepositoryItemText = Nothing
    Me.xxserver.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
    Me.xxserver.Visible = True
    Me.xxserver.VisibleIndex = 2
    '
    'pnTop
    '
    Me.pnTop.AllowDrop = True
    Me.pnTop.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.pnTop.Appearance.Options.UseBackColor = True
    Me.pnTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.pnTop.Controls.Add(Me.cbCaratteri)
    Me.pnTop.Controls.Add(Me.cbUser)
    Me.pnTop.Controls.Add(Me.fmUser)
    Me.pnTop.Controls.Add(Me.cmdBrowse)
    Me.pnTop.Controls.Add(Me.cmdProcedi)
    Me.pnTop.Controls.Add(Me.cmdAnnulla)
    Me.pnTop.Cursor = System.Windows.Forms.Cursors.Default
    Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnTop.Location = New System.Drawing.Point(0, 0)
    Me.pnTop.Name = "pnTop"
    Me.pnTop.NTSActiveTrasparency = True
    Me.pnTop.Size = New System.Drawing.Size(414, 112)
    Me.pnTop.TabIndex = 5
    Me.pnTop.Text = "NtsPanel1"
    '
    'cbUser
    '
    Me.cbUser.Cursor = System.Windows.Forms.Cursors.Hand
    Me.cbUser.DataSource = Nothing
    Me.cbUser.DisplayMember = ""
    Me.cbUser.Location = New System.Drawing.Point(301, 74)
    Me.cbUser.Name = "cbUser"
    Me.cbUser.NTSDbField = ""
    Me.cbUser.Properties.AutoHeight = False
    Me.cbUser.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.cbUser.Properties.DropDownRows = 30
    Me.cbUser.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
    Me.cbUser.SelectedValue = ""
    Me.cbUser.Size = New System.Drawing.Size(26, 20)
    Me.cbUser.TabIndex = 4
    Me.cbUser.ValueMember = ""
    Me.cbUser.Visible = False
    '
    'FRM__SCOP
    '
    Me.AcceptButton = Me.cmdProcedi
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.CancelButton = Me.cmdAnnulla
    Me.ClientSize = New System.Drawing.Size(414, 274)
    Me.Controls.Add(Me.pnGrid)
    Me.Controls.Add(Me.pnTop)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FRM__SCOP"
    Me.NTSLastControlFocussed = Me.grAziende
    Me.ShowInTaskbar = True
    Me.Text = "IDENTIFICAZIONE OPERATORE"
    CType(Me.fmUser, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fmUser.ResumeLayout(False)
    Me.fmUser.PerformLayout()
    CType(Me.cbLingua.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pcUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edPwd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edNome.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.cbCaratteri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnGrid.ResumeLayout(False)
    CType(Me.grAziende, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grvAziende, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pnTop, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnTop.ResumeLayout(False)
    CType(Me.cbUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
End Class

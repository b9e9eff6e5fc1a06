Imports SytaVan.CLN__STD
Imports System.Math

Partial Class FRMMENU
    Inherits SytaVan.FRM__CHIL

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMMENU))
        Me.lbDatiOperSocial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbDatiOperSocial.BackColor = System.Drawing.Color.DarkBlue
        Me.lbDatiOperSocial.ForeColor = System.Drawing.Color.White
        Me.lbDatiOperSocial.Location = New System.Drawing.Point(3, 3)
        Me.lbDatiOperSocial.Name = "lbDatiOperSocial"
        Me.lbDatiOperSocial.NTSDbField = ""
        Me.lbDatiOperSocial.Size = New System.Drawing.Size(211, 13)
        Me.lbDatiOperSocial.TabIndex = 17
        Me.lbDatiOperSocial.Text = "Dati operatore selezionato"
        Me.lbDatiOperSocial.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDatiOperSocial.Tooltip = ""
        Me.lbDatiOperSocial.UseMnemonic = False
        '
        'imgOpSuImage
        '
        Me.imgOpSuImage.AllowDrop = True
        Me.imgOpSuImage.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgOpSuImage.EditValue = CType(resources.GetObject("imgOpSuImage.EditValue"), Object)
        Me.imgOpSuImage.Location = New System.Drawing.Point(3, 18)
        Me.imgOpSuImage.Name = "imgOpSuImage"
        Me.imgOpSuImage.NTSContextMenu = Nothing
        Me.imgOpSuImage.Properties.Appearance.BackColor = System.Drawing.Color.DarkBlue
        Me.imgOpSuImage.Properties.Appearance.Options.UseBackColor = True
        Me.imgOpSuImage.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.imgOpSuImage.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.imgOpSuImage.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.imgOpSuImage.Properties.ShowMenu = False
        Me.imgOpSuImage.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.imgOpSuImage.Size = New System.Drawing.Size(53, 50)
        Me.imgOpSuImage.TabIndex = 6
        Me.imgOpSuImage.ToolTip = "Nome file: ""user_""  + nome operatore + "".gif"""
        '
        'grRelaz
        '
        Me.grRelaz.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.grRelaz.EmbeddedNavigator.Name = ""
        Me.grRelaz.Location = New System.Drawing.Point(3, 173)
        Me.grRelaz.MainView = Me.grvRelaz
        Me.grRelaz.Name = "grRelaz"
        Me.grRelaz.Size = New System.Drawing.Size(211, 125)
        Me.grRelaz.TabIndex = 3
        Me.grRelaz.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvRelaz})
        '
        'grvRelaz
        '
        Me.grvRelaz.ActiveFilterEnabled = False
        Me.grvRelaz.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.op2descont, Me.op2descont2, Me.op2sutipouser})
        Me.grvRelaz.Enabled = True
        Me.grvRelaz.GridControl = Me.grRelaz
        Me.grvRelaz.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.grvRelaz.MinRowHeight = 14
        Me.grvRelaz.Name = "grvRelaz"
        Me.grvRelaz.NTSAllowDelete = True
        Me.grvRelaz.NTSAllowInsert = True
        Me.grvRelaz.NTSAllowUpdate = True
        Me.grvRelaz.NTSMenuContext = Nothing
        Me.grvRelaz.OptionsCustomization.AllowRowSizing = True
        Me.grvRelaz.OptionsFilter.AllowFilterEditor = False
        Me.grvRelaz.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvRelaz.OptionsNavigation.UseTabKey = False
        Me.grvRelaz.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvRelaz.OptionsView.ColumnAutoWidth = False
        Me.grvRelaz.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvRelaz.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvRelaz.OptionsView.ShowGroupPanel = False
        Me.grvRelaz.RowHeight = 14
        '
        'op2descont
        '
        Me.op2descont.AppearanceCell.Options.UseBackColor = True
        Me.op2descont.AppearanceCell.Options.UseTextOptions = True
        Me.op2descont.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.op2descont.Caption = "Cognome"
        Me.op2descont.Enabled = True
        Me.op2descont.FieldName = "op2descont"
        Me.op2descont.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.op2descont.Name = "op2descont"
        Me.op2descont.NTSRepositoryComboBox = Nothing
        Me.op2descont.NTSRepositoryItemCheck = Nothing
        Me.op2descont.NTSRepositoryItemMemo = Nothing
        Me.op2descont.NTSRepositoryItemText = Nothing
        Me.op2descont.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.op2descont.OptionsFilter.AllowFilter = False
        Me.op2descont.Visible = True
        Me.op2descont.VisibleIndex = 0
        '
        'op2descont2
        '
        Me.op2descont2.AppearanceCell.Options.UseBackColor = True
        Me.op2descont2.AppearanceCell.Options.UseTextOptions = True
        Me.op2descont2.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.op2descont2.Caption = "Nome"
        Me.op2descont2.Enabled = True
        Me.op2descont2.FieldName = "op2descont2"
        Me.op2descont2.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.op2descont2.Name = "op2descont2"
        Me.op2descont2.NTSRepositoryComboBox = Nothing
        Me.op2descont2.NTSRepositoryItemCheck = Nothing
        Me.op2descont2.NTSRepositoryItemMemo = Nothing
        Me.op2descont2.NTSRepositoryItemText = Nothing
        Me.op2descont2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.op2descont2.OptionsFilter.AllowFilter = False
        Me.op2descont2.Visible = True
        Me.op2descont2.VisibleIndex = 1
        '
        'op2sutipouser
        '
        Me.op2sutipouser.AppearanceCell.Options.UseBackColor = True
        Me.op2sutipouser.AppearanceCell.Options.UseTextOptions = True
        Me.op2sutipouser.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.op2sutipouser.Caption = "Tipo utente"
        Me.op2sutipouser.Enabled = True
        Me.op2sutipouser.FieldName = "op2sutipouser"
        Me.op2sutipouser.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.op2sutipouser.Name = "op2sutipouser"
        Me.op2sutipouser.NTSRepositoryComboBox = Nothing
        Me.op2sutipouser.NTSRepositoryItemCheck = Nothing
        Me.op2sutipouser.NTSRepositoryItemMemo = Nothing
        Me.op2sutipouser.NTSRepositoryItemText = Nothing
        Me.op2sutipouser.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.op2sutipouser.OptionsFilter.AllowFilter = False
        Me.op2sutipouser.Visible = True
        Me.op2sutipouser.VisibleIndex = 2
        '
        'lbRelazioni
        '
        Me.lbRelazioni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbRelazioni.BackColor = System.Drawing.Color.DarkBlue
        Me.lbRelazioni.ForeColor = System.Drawing.Color.White
        Me.lbRelazioni.Location = New System.Drawing.Point(3, 158)
        Me.lbRelazioni.Name = "lbRelazioni"
        Me.lbRelazioni.NTSDbField = ""
        Me.lbRelazioni.Size = New System.Drawing.Size(207, 13)
        Me.lbRelazioni.TabIndex = 13
        Me.lbRelazioni.Text = "Relazioni"
        Me.lbRelazioni.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbRelazioni.Tooltip = ""
        Me.lbRelazioni.UseMnemonic = False
        '
        'edOpDescont
        '
        Me.edOpDescont.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edOpDescont.Cursor = System.Windows.Forms.Cursors.Default
        Me.edOpDescont.EditValue = ""
        Me.edOpDescont.Location = New System.Drawing.Point(111, 18)
        Me.edOpDescont.Name = "edOpDescont"
        Me.edOpDescont.NTSDbField = ""
        Me.edOpDescont.NTSForzaVisZoom = False
        Me.edOpDescont.NTSOldValue = ""
        Me.edOpDescont.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edOpDescont.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edOpDescont.Properties.AutoHeight = False
        Me.edOpDescont.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edOpDescont.Properties.MaxLength = 65536
        Me.edOpDescont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edOpDescont.Size = New System.Drawing.Size(103, 24)
        Me.edOpDescont.TabIndex = 7
        '
        'lbAmmiPwd
        '
        Me.lbAmmiPwd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbAmmiPwd.BackColor = System.Drawing.Color.DarkBlue
        Me.lbAmmiPwd.ForeColor = System.Drawing.Color.White
        Me.lbAmmiPwd.Location = New System.Drawing.Point(3, 114)
        Me.lbAmmiPwd.Name = "lbAmmiPwd"
        Me.lbAmmiPwd.NTSDbField = ""
        Me.lbAmmiPwd.Size = New System.Drawing.Size(207, 13)
        Me.lbAmmiPwd.TabIndex = 12
        Me.lbAmmiPwd.Text = "Password"
        Me.lbAmmiPwd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbAmmiPwd.Tooltip = ""
        Me.lbAmmiPwd.UseMnemonic = False
        '
        'edOpDescont2
        '
        Me.edOpDescont2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edOpDescont2.Cursor = System.Windows.Forms.Cursors.Default
        Me.edOpDescont2.EditValue = ""
        Me.edOpDescont2.Location = New System.Drawing.Point(111, 44)
        Me.edOpDescont2.Name = "edOpDescont2"
        Me.edOpDescont2.NTSDbField = ""
        Me.edOpDescont2.NTSForzaVisZoom = False
        Me.edOpDescont2.NTSOldValue = ""
        Me.edOpDescont2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edOpDescont2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edOpDescont2.Properties.AutoHeight = False
        Me.edOpDescont2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edOpDescont2.Properties.MaxLength = 65536
        Me.edOpDescont2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edOpDescont2.Size = New System.Drawing.Size(103, 24)
        Me.edOpDescont2.TabIndex = 8
        '
        'edOpPasswd
        '
        Me.edOpPasswd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edOpPasswd.Cursor = System.Windows.Forms.Cursors.Default
        Me.edOpPasswd.EditValue = ""
        Me.edOpPasswd.Location = New System.Drawing.Point(3, 130)
        Me.edOpPasswd.Name = "edOpPasswd"
        Me.edOpPasswd.NTSDbField = ""
        Me.edOpPasswd.NTSForzaVisZoom = False
        Me.edOpPasswd.NTSOldValue = ""
        Me.edOpPasswd.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edOpPasswd.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edOpPasswd.Properties.AutoHeight = False
        Me.edOpPasswd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edOpPasswd.Properties.MaxLength = 65536
        Me.edOpPasswd.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.edOpPasswd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edOpPasswd.Size = New System.Drawing.Size(211, 24)
        Me.edOpPasswd.TabIndex = 11
        '
        'edOpSumail
        '
        Me.edOpSumail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edOpSumail.Cursor = System.Windows.Forms.Cursors.Default
        Me.edOpSumail.EditValue = ""
        Me.edOpSumail.Location = New System.Drawing.Point(3, 87)
        Me.edOpSumail.Name = "edOpSumail"
        Me.edOpSumail.NTSDbField = ""
        Me.edOpSumail.NTSForzaVisZoom = False
        Me.edOpSumail.NTSOldValue = ""
        Me.edOpSumail.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edOpSumail.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edOpSumail.Properties.AutoHeight = False
        Me.edOpSumail.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edOpSumail.Properties.MaxLength = 65536
        Me.edOpSumail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edOpSumail.Size = New System.Drawing.Size(211, 24)
        Me.edOpSumail.TabIndex = 9
        '
        'lbEmail
        '
        Me.lbEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbEmail.BackColor = System.Drawing.Color.DarkBlue
        Me.lbEmail.ForeColor = System.Drawing.Color.White
        Me.lbEmail.Location = New System.Drawing.Point(3, 72)
        Me.lbEmail.Name = "lbEmail"
        Me.lbEmail.NTSDbField = ""
        Me.lbEmail.Size = New System.Drawing.Size(207, 13)
        Me.lbEmail.TabIndex = 10
        Me.lbEmail.Text = "Email"
        Me.lbEmail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbEmail.Tooltip = ""
        Me.lbEmail.UseMnemonic = False
        '
        'lbAmmiBack
        '
        Me.lbAmmiBack.BackColor = System.Drawing.Color.DarkBlue
        Me.lbAmmiBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbAmmiBack.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbAmmiBack.Location = New System.Drawing.Point(0, 0)
        Me.lbAmmiBack.Name = "lbAmmiBack"
        Me.lbAmmiBack.NTSDbField = ""
        Me.lbAmmiBack.Size = New System.Drawing.Size(216, 299)
        Me.lbAmmiBack.TabIndex = 14
        Me.lbAmmiBack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbAmmiBack.Tooltip = ""
        Me.lbAmmiBack.UseMnemonic = False
        '
        'pnAmmiLeft
        '
        Me.pnAmmiLeft.AllowDrop = True
        Me.pnAmmiLeft.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAmmiLeft.Appearance.Options.UseBackColor = True
        Me.pnAmmiLeft.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAmmiLeft.Controls.Add(Me.lbOperSocial)
        Me.pnAmmiLeft.Controls.Add(Me.grUser)
        Me.pnAmmiLeft.Controls.Add(Me.lbAmmiBack2)
        Me.pnAmmiLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAmmiLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnAmmiLeft.Location = New System.Drawing.Point(0, 36)
        Me.pnAmmiLeft.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnAmmiLeft.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnAmmiLeft.Name = "pnAmmiLeft"
        Me.pnAmmiLeft.NTSActiveTrasparency = True
        Me.pnAmmiLeft.Size = New System.Drawing.Size(200, 299)
        Me.pnAmmiLeft.TabIndex = 15
        Me.pnAmmiLeft.Text = "NtsPanel1"
        '
        'lbOperSocial
        '
        Me.lbOperSocial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbOperSocial.BackColor = System.Drawing.Color.DarkBlue
        Me.lbOperSocial.ForeColor = System.Drawing.Color.White
        Me.lbOperSocial.Location = New System.Drawing.Point(1, 2)
        Me.lbOperSocial.Name = "lbOperSocial"
        Me.lbOperSocial.NTSDbField = ""
        Me.lbOperSocial.Size = New System.Drawing.Size(199, 13)
        Me.lbOperSocial.TabIndex = 16
        Me.lbOperSocial.Text = "Operatori con accesso Social"
        Me.lbOperSocial.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbOperSocial.Tooltip = ""
        Me.lbOperSocial.UseMnemonic = False
        '
        'grUser
        '
        Me.grUser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.grUser.EmbeddedNavigator.Name = ""
        Me.grUser.Location = New System.Drawing.Point(2, 18)
        Me.grUser.MainView = Me.grvUser
        Me.grUser.Name = "grUser"
        Me.grUser.Size = New System.Drawing.Size(198, 280)
        Me.grUser.TabIndex = 2
        Me.grUser.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvUser})
        '
        'grvUser
        '
        Me.grvUser.ActiveFilterEnabled = False
        Me.grvUser.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.opnome, Me.opdescont, Me.opdescont2, Me.opsutipouser})
        Me.grvUser.Enabled = True
        Me.grvUser.GridControl = Me.grUser
        Me.grvUser.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.grvUser.MinRowHeight = 14
        Me.grvUser.Name = "grvUser"
        Me.grvUser.NTSAllowDelete = True
        Me.grvUser.NTSAllowInsert = True
        Me.grvUser.NTSAllowUpdate = True
        Me.grvUser.NTSMenuContext = Nothing
        Me.grvUser.OptionsCustomization.AllowRowSizing = True
        Me.grvUser.OptionsFilter.AllowFilterEditor = False
        Me.grvUser.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvUser.OptionsNavigation.UseTabKey = False
        Me.grvUser.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvUser.OptionsView.ColumnAutoWidth = False
        Me.grvUser.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvUser.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvUser.OptionsView.ShowGroupPanel = False
        Me.grvUser.RowHeight = 14
        '
        'opnome
        '
        Me.opnome.AppearanceCell.Options.UseBackColor = True
        Me.opnome.AppearanceCell.Options.UseTextOptions = True
        Me.opnome.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.opnome.Caption = "Operatore"
        Me.opnome.Enabled = True
        Me.opnome.FieldName = "opnome"
        Me.opnome.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.opnome.Name = "opnome"
        Me.opnome.NTSRepositoryComboBox = Nothing
        Me.opnome.NTSRepositoryItemCheck = Nothing
        Me.opnome.NTSRepositoryItemMemo = Nothing
        Me.opnome.NTSRepositoryItemText = Nothing
        Me.opnome.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.opnome.OptionsFilter.AllowFilter = False
        Me.opnome.Visible = True
        Me.opnome.VisibleIndex = 0
        '
        'opdescont
        '
        Me.opdescont.AppearanceCell.Options.UseBackColor = True
        Me.opdescont.AppearanceCell.Options.UseTextOptions = True
        Me.opdescont.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.opdescont.Caption = "Cognome"
        Me.opdescont.Enabled = True
        Me.opdescont.FieldName = "opdescont"
        Me.opdescont.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.opdescont.Name = "opdescont"
        Me.opdescont.NTSRepositoryComboBox = Nothing
        Me.opdescont.NTSRepositoryItemCheck = Nothing
        Me.opdescont.NTSRepositoryItemMemo = Nothing
        Me.opdescont.NTSRepositoryItemText = Nothing
        Me.opdescont.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.opdescont.OptionsFilter.AllowFilter = False
        Me.opdescont.Visible = True
        Me.opdescont.VisibleIndex = 1
        '
        'opdescont2
        '
        Me.opdescont2.AppearanceCell.Options.UseBackColor = True
        Me.opdescont2.AppearanceCell.Options.UseTextOptions = True
        Me.opdescont2.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.opdescont2.Caption = "Nome"
        Me.opdescont2.Enabled = True
        Me.opdescont2.FieldName = "opdescont2"
        Me.opdescont2.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.opdescont2.Name = "opdescont2"
        Me.opdescont2.NTSRepositoryComboBox = Nothing
        Me.opdescont2.NTSRepositoryItemCheck = Nothing
        Me.opdescont2.NTSRepositoryItemMemo = Nothing
        Me.opdescont2.NTSRepositoryItemText = Nothing
        Me.opdescont2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.opdescont2.OptionsFilter.AllowFilter = False
        Me.opdescont2.Visible = True
        Me.opdescont2.VisibleIndex = 2
        '
        'opsutipouser
        '
        Me.opsutipouser.AppearanceCell.Options.UseBackColor = True
        Me.opsutipouser.AppearanceCell.Options.UseTextOptions = True
        Me.opsutipouser.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.opsutipouser.Caption = "Tipo utente"
        Me.opsutipouser.Enabled = True
        Me.opsutipouser.FieldName = "opsutipouser"
        Me.opsutipouser.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.opsutipouser.Name = "opsutipouser"
        Me.opsutipouser.NTSRepositoryComboBox = Nothing
        Me.opsutipouser.NTSRepositoryItemCheck = Nothing
        Me.opsutipouser.NTSRepositoryItemMemo = Nothing
        Me.opsutipouser.NTSRepositoryItemText = Nothing
        Me.opsutipouser.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.opsutipouser.OptionsFilter.AllowFilter = False
        Me.opsutipouser.Visible = True
        Me.opsutipouser.VisibleIndex = 3
        '
        'lbAmmiBack2
        '
        Me.lbAmmiBack2.BackColor = System.Drawing.Color.DarkBlue
        Me.lbAmmiBack2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbAmmiBack2.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbAmmiBack2.Location = New System.Drawing.Point(0, 0)
        Me.lbAmmiBack2.Name = "lbAmmiBack2"
        Me.lbAmmiBack2.NTSDbField = ""
        Me.lbAmmiBack2.Size = New System.Drawing.Size(200, 299)
        Me.lbAmmiBack2.TabIndex = 15
        Me.lbAmmiBack2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbAmmiBack2.Tooltip = ""
        Me.lbAmmiBack2.UseMnemonic = False
        '
        'pnAmmiTop
        '
        Me.pnAmmiTop.AllowDrop = True
        Me.pnAmmiTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAmmiTop.Appearance.Options.UseBackColor = True
        Me.pnAmmiTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAmmiTop.Controls.Add(Me.lbTitoloAdmin)
        Me.pnAmmiTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAmmiTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnAmmiTop.Location = New System.Drawing.Point(0, 0)
        Me.pnAmmiTop.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnAmmiTop.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnAmmiTop.Name = "pnAmmiTop"
        Me.pnAmmiTop.NTSActiveTrasparency = True
        Me.pnAmmiTop.Size = New System.Drawing.Size(416, 36)
        Me.pnAmmiTop.TabIndex = 14
        Me.pnAmmiTop.Text = "NtsPanel1"
        '
        'lbTitoloAdmin
        '
        Me.lbTitoloAdmin.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.lbTitoloAdmin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbTitoloAdmin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTitoloAdmin.Location = New System.Drawing.Point(0, 0)
        Me.lbTitoloAdmin.Name = "lbTitoloAdmin"
        Me.lbTitoloAdmin.NTSDbField = ""
        Me.lbTitoloAdmin.Size = New System.Drawing.Size(416, 36)
        Me.lbTitoloAdmin.TabIndex = 0
        Me.lbTitoloAdmin.Text = "Pannello di amministrazione Utenti Social"
        Me.lbTitoloAdmin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbTitoloAdmin.Tooltip = ""
        Me.lbTitoloAdmin.UseMnemonic = False
        '
        'pnAmmiBotton
        '
        Me.pnAmmiBotton.AllowDrop = True
        Me.pnAmmiBotton.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnAmmiBotton.Appearance.Options.UseBackColor = True
        Me.pnAmmiBotton.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnAmmiBotton.Controls.Add(Me.lbBorderMenu1)
        Me.pnAmmiBotton.Controls.Add(Me.cmdAmmiCancRelaz)
        Me.pnAmmiBotton.Controls.Add(Me.lbAmmiModDisabilitate)
        Me.pnAmmiBotton.Controls.Add(Me.cmdAmmiConfig)
        Me.pnAmmiBotton.Controls.Add(Me.cmdAmmiAbilitaMod)
        Me.pnAmmiBotton.Controls.Add(Me.cmdCancellaUser)
        Me.pnAmmiBotton.Controls.Add(Me.cmdNuovoUser)
        Me.pnAmmiBotton.Controls.Add(Me.lbGray7)
        Me.pnAmmiBotton.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnAmmiBotton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnAmmiBotton.Location = New System.Drawing.Point(0, 335)
        Me.pnAmmiBotton.Name = "pnAmmiBotton"
        Me.pnAmmiBotton.NTSActiveTrasparency = True
        Me.pnAmmiBotton.Size = New System.Drawing.Size(416, 36)
        Me.pnAmmiBotton.TabIndex = 17
        Me.pnAmmiBotton.Text = "NtsPanel1"
        '
        'lbBorderMenu1
        '
        Me.lbBorderMenu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.lbBorderMenu1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbBorderMenu1.Location = New System.Drawing.Point(0, 35)
        Me.lbBorderMenu1.Name = "lbBorderMenu1"
        Me.lbBorderMenu1.NTSDbField = ""
        Me.lbBorderMenu1.Size = New System.Drawing.Size(416, 1)
        Me.lbBorderMenu1.TabIndex = 9
        Me.lbBorderMenu1.Tooltip = ""
        Me.lbBorderMenu1.UseMnemonic = False
        '
        'cmdAmmiCancRelaz
        '
        Me.cmdAmmiCancRelaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAmmiCancRelaz.Image = CType(resources.GetObject("cmdAmmiCancRelaz.Image"), System.Drawing.Image)
        Me.cmdAmmiCancRelaz.ImagePath = ""
        Me.cmdAmmiCancRelaz.ImageText = ""
        Me.cmdAmmiCancRelaz.Location = New System.Drawing.Point(329, 1)
        Me.cmdAmmiCancRelaz.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdAmmiCancRelaz.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAmmiCancRelaz.Name = "cmdAmmiCancRelaz"
        Me.cmdAmmiCancRelaz.NTSContextMenu = Nothing
        Me.cmdAmmiCancRelaz.Size = New System.Drawing.Size(40, 34)
        Me.cmdAmmiCancRelaz.TabIndex = 4
        Me.cmdAmmiCancRelaz.ToolTip = "Rimuovi relazione"
        '
        'lbAmmiModDisabilitate
        '
        Me.lbAmmiModDisabilitate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lbAmmiModDisabilitate.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.lbAmmiModDisabilitate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAmmiModDisabilitate.ForeColor = System.Drawing.Color.Red
        Me.lbAmmiModDisabilitate.Location = New System.Drawing.Point(14, 3)
        Me.lbAmmiModDisabilitate.Name = "lbAmmiModDisabilitate"
        Me.lbAmmiModDisabilitate.NTSDbField = ""
        Me.lbAmmiModDisabilitate.Size = New System.Drawing.Size(147, 30)
        Me.lbAmmiModDisabilitate.TabIndex = 3
        Me.lbAmmiModDisabilitate.Text = "Per abilitare le modifiche premi il lucchetto"
        Me.lbAmmiModDisabilitate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbAmmiModDisabilitate.Tooltip = ""
        Me.lbAmmiModDisabilitate.UseMnemonic = False
        Me.lbAmmiModDisabilitate.Visible = False
        '
        'cmdAmmiConfig
        '
        Me.cmdAmmiConfig.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdAmmiConfig.Image = CType(resources.GetObject("cmdAmmiConfig.Image"), System.Drawing.Image)
        Me.cmdAmmiConfig.ImagePath = ""
        Me.cmdAmmiConfig.ImageText = ""
        Me.cmdAmmiConfig.Location = New System.Drawing.Point(204, 1)
        Me.cmdAmmiConfig.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdAmmiConfig.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAmmiConfig.Name = "cmdAmmiConfig"
        Me.cmdAmmiConfig.NTSContextMenu = Nothing
        Me.cmdAmmiConfig.Size = New System.Drawing.Size(40, 34)
        Me.cmdAmmiConfig.TabIndex = 2
        Me.cmdAmmiConfig.ToolTip = "Cancellazione Dati Utenti Social"
        '
        'cmdAmmiAbilitaMod
        '
        Me.cmdAmmiAbilitaMod.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdAmmiAbilitaMod.Image = CType(resources.GetObject("cmdAmmiAbilitaMod.Image"), System.Drawing.Image)
        Me.cmdAmmiAbilitaMod.ImagePath = ""
        Me.cmdAmmiAbilitaMod.ImageText = ""
        Me.cmdAmmiAbilitaMod.Location = New System.Drawing.Point(163, 1)
        Me.cmdAmmiAbilitaMod.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdAmmiAbilitaMod.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAmmiAbilitaMod.Name = "cmdAmmiAbilitaMod"
        Me.cmdAmmiAbilitaMod.NTSContextMenu = Nothing
        Me.cmdAmmiAbilitaMod.Size = New System.Drawing.Size(40, 34)
        Me.cmdAmmiAbilitaMod.TabIndex = 2
        Me.cmdAmmiAbilitaMod.ToolTip = "Abilita/disabilita modifica utenti"
        '
        'cmdCancellaUser
        '
        Me.cmdCancellaUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancellaUser.Image = CType(resources.GetObject("cmdCancellaUser.Image"), System.Drawing.Image)
        Me.cmdCancellaUser.ImagePath = ""
        Me.cmdCancellaUser.ImageText = ""
        Me.cmdCancellaUser.Location = New System.Drawing.Point(373, 1)
        Me.cmdCancellaUser.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdCancellaUser.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdCancellaUser.Name = "cmdCancellaUser"
        Me.cmdCancellaUser.NTSContextMenu = Nothing
        Me.cmdCancellaUser.Size = New System.Drawing.Size(40, 34)
        Me.cmdCancellaUser.TabIndex = 1
        Me.cmdCancellaUser.ToolTip = "Cancella utente"
        '
        'cmdNuovoUser
        '
        Me.cmdNuovoUser.Image = CType(resources.GetObject("cmdNuovoUser.Image"), System.Drawing.Image)
        Me.cmdNuovoUser.ImagePath = ""
        Me.cmdNuovoUser.ImageText = ""
        Me.cmdNuovoUser.Location = New System.Drawing.Point(1, 1)
        Me.cmdNuovoUser.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.cmdNuovoUser.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdNuovoUser.Name = "cmdNuovoUser"
        Me.cmdNuovoUser.NTSContextMenu = Nothing
        Me.cmdNuovoUser.Size = New System.Drawing.Size(40, 34)
        Me.cmdNuovoUser.TabIndex = 0
        Me.cmdNuovoUser.ToolTip = "Nuovo utente"
        '
        'lbGray7
        '
        Me.lbGray7.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.lbGray7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbGray7.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lbGray7.Location = New System.Drawing.Point(0, 0)
        Me.lbGray7.Name = "lbGray7"
        Me.lbGray7.NTSDbField = ""
        Me.lbGray7.Size = New System.Drawing.Size(416, 36)
        Me.lbGray7.TabIndex = 7
        Me.lbGray7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbGray7.Tooltip = ""
        Me.lbGray7.UseMnemonic = False
        '
        'pnMessaggio
        '
        Me.pnMessaggio.AllowDrop = True
        Me.pnMessaggio.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnMessaggio.Appearance.Options.UseBackColor = True
        Me.pnMessaggio.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnMessaggio.Controls.Add(Me.pnMessaggiFill)
        Me.pnMessaggio.Controls.Add(Me.pnMessaggiBottom)
        Me.pnMessaggio.Controls.Add(Me.pnMessaggiTop)
        Me.pnMessaggio.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnMessaggio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMessaggio.Location = New System.Drawing.Point(0, 0)
        Me.pnMessaggio.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnMessaggio.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnMessaggio.Name = "pnMessaggio"
        Me.pnMessaggio.NTSActiveTrasparency = True
        Me.pnMessaggio.Size = New System.Drawing.Size(416, 371)
        Me.pnMessaggio.TabIndex = 0
        Me.pnMessaggio.Text = "NtsPanel1"
        '
        'pnMessaggiFill
        '
        Me.pnMessaggiFill.AllowDrop = True
        Me.pnMessaggiFill.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnMessaggiFill.Appearance.Options.UseBackColor = True
        Me.pnMessaggiFill.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnMessaggiFill.Controls.Add(Me.lbBackMessaggi)
        Me.pnMessaggiFill.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnMessaggiFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnMessaggiFill.Location = New System.Drawing.Point(0, 36)
        Me.pnMessaggiFill.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnMessaggiFill.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnMessaggiFill.Name = "pnMessaggiFill"
        Me.pnMessaggiFill.NTSActiveTrasparency = True
        Me.pnMessaggiFill.Size = New System.Drawing.Size(416, 303)
        Me.pnMessaggiFill.TabIndex = 1
        Me.pnMessaggiFill.Text = "NtsPanel2"
        '
        'lbBackMessaggi
        '
        Me.lbBackMessaggi.BackColor = System.Drawing.Color.DarkBlue
        Me.lbBackMessaggi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbBackMessaggi.Location = New System.Drawing.Point(0, 0)
        Me.lbBackMessaggi.Name = "lbBackMessaggi"
        Me.lbBackMessaggi.NTSDbField = ""
        Me.lbBackMessaggi.Size = New System.Drawing.Size(416, 303)
        Me.lbBackMessaggi.TabIndex = 4
        Me.lbBackMessaggi.Tag = "NO_CANCEL"
        Me.lbBackMessaggi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbBackMessaggi.Tooltip = ""
        Me.lbBackMessaggi.UseMnemonic = False
        '
        'pnMessaggiBottom
        '
        Me.pnMessaggiBottom.AllowDrop = True
        Me.pnMessaggiBottom.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnMessaggiBottom.Appearance.Options.UseBackColor = True
        Me.pnMessaggiBottom.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnMessaggiBottom.Controls.Add(Me.lbMenuBorder3)
        Me.pnMessaggiBottom.Controls.Add(Me.cmdMessaggiNext)
        Me.pnMessaggiBottom.Controls.Add(Me.cmdMessaggiPrev)
        Me.pnMessaggiBottom.Controls.Add(Me.lbMessaggiPagina)
        Me.pnMessaggiBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnMessaggiBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnMessaggiBottom.Location = New System.Drawing.Point(0, 339)
        Me.pnMessaggiBottom.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnMessaggiBottom.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnMessaggiBottom.Name = "pnMessaggiBottom"
        Me.pnMessaggiBottom.NTSActiveTrasparency = True
        Me.pnMessaggiBottom.Size = New System.Drawing.Size(416, 32)
        Me.pnMessaggiBottom.TabIndex = 2
        Me.pnMessaggiBottom.Tag = "NO_CANCEL"
        Me.pnMessaggiBottom.Text = "NtsPanel1"
        '
        'lbMenuBorder3
        '
        Me.lbMenuBorder3.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.lbMenuBorder3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbMenuBorder3.Location = New System.Drawing.Point(0, 31)
        Me.lbMenuBorder3.Name = "lbMenuBorder3"
        Me.lbMenuBorder3.NTSDbField = ""
        Me.lbMenuBorder3.Size = New System.Drawing.Size(416, 1)
        Me.lbMenuBorder3.TabIndex = 9
        Me.lbMenuBorder3.Tooltip = ""
        Me.lbMenuBorder3.UseMnemonic = False
        '
        'cmdMessaggiNext
        '
        Me.cmdMessaggiNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMessaggiNext.Image = CType(resources.GetObject("cmdMessaggiNext.Image"), System.Drawing.Image)
        Me.cmdMessaggiNext.ImagePath = ""
        Me.cmdMessaggiNext.ImageText = ""
        Me.cmdMessaggiNext.Location = New System.Drawing.Point(374, 1)
        Me.cmdMessaggiNext.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
    End Sub


End Class

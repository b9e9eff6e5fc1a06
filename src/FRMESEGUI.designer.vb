<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMESEGUI
    Inherits FRM__CHIL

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

    Public WithEvents cbEsegui As SytaVan.NTSComboBox
    Public WithEvents cmdEsegui As SytaVan.NTSButton
    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents lbEsegui As SytaVan.NTSLabel
    Public WithEvents cmdMenu1 As SytaVan.NTSButton
    Public WithEvents cmdMenu2 As SytaVan.NTSButton
    Public WithEvents cmdProg2 As SytaVan.NTSButton
    Public WithEvents cmdProg1 As SytaVan.NTSButton
    Public WithEvents lbMenuDock As SytaVan.NTSLabel
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdEsegui = New SytaVan.NTSButton
        Me.cmdAnnulla = New SytaVan.NTSButton
        Me.cbEsegui = New SytaVan.NTSComboBox
        Me.lbEsegui = New SytaVan.NTSLabel
        Me.cmdMenu1 = New SytaVan.NTSButton
        Me.cmdMenu2 = New SytaVan.NTSButton
        Me.cmdProg2 = New SytaVan.NTSButton
        Me.cmdProg1 = New SytaVan.NTSButton
        Me.lbMenuDock = New SytaVan.NTSLabel
        CType(Me.cbEsegui.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'cmdEsegui
        '
        Me.cmdEsegui.ImageText = ""
        Me.cmdEsegui.Location = New System.Drawing.Point(14, 70)
        Me.cmdEsegui.Name = "cmdEsegui"
        Me.cmdEsegui.Size = New System.Drawing.Size(122, 24)
        Me.cmdEsegui.TabIndex = 2
        Me.cmdEsegui.Text = "Esegui"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(206, 70)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(122, 24)
        Me.cmdAnnulla.TabIndex = 3
        Me.cmdAnnulla.Text = "Annulla"
        '
        'cbEsegui
        '
        Me.cbEsegui.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbEsegui.DataSource = Nothing
        Me.cbEsegui.DisplayMember = ""
        Me.cbEsegui.Location = New System.Drawing.Point(14, 33)
        Me.cbEsegui.Name = "cbEsegui"
        Me.cbEsegui.NTSDbField = ""
        Me.cbEsegui.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbEsegui.Properties.Appearance.Options.UseBackColor = True
        Me.cbEsegui.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbEsegui.Properties.DropDownRows = 30
        Me.cbEsegui.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbEsegui.SelectedValue = ""
        Me.cbEsegui.Size = New System.Drawing.Size(314, 20)
        Me.cbEsegui.TabIndex = 1
        Me.cbEsegui.ValueMember = ""
        '
        'lbEsegui
        '
        Me.lbEsegui.AutoSize = True
        Me.lbEsegui.BackColor = System.Drawing.Color.Transparent
        Me.lbEsegui.Location = New System.Drawing.Point(15, 17)
        Me.lbEsegui.Name = "lbEsegui"
        Me.lbEsegui.NTSDbField = ""
        Me.lbEsegui.Size = New System.Drawing.Size(120, 13)
        Me.lbEsegui.TabIndex = 0
        Me.lbEsegui.Text = "Programma da eseguire"
        Me.lbEsegui.Tooltip = ""
        Me.lbEsegui.UseMnemonic = False
        '
        'cmdMenu1
        '
        Me.cmdMenu1.ImageText = ""
        Me.cmdMenu1.Location = New System.Drawing.Point(0, 119)
        Me.cmdMenu1.Name = "cmdMenu1"
        Me.cmdMenu1.Size = New System.Drawing.Size(85, 18)
        Me.cmdMenu1.TabIndex = 4
        Me.cmdMenu1.Text = "Menu 1"
        '
        'cmdMenu2
        '
        Me.cmdMenu2.ImageText = ""
        Me.cmdMenu2.Location = New System.Drawing.Point(85, 119)
        Me.cmdMenu2.Name = "cmdMenu2"
        Me.cmdMenu2.Size = New System.Drawing.Size(85, 18)
        Me.cmdMenu2.TabIndex = 5
        Me.cmdMenu2.Text = "Menu 2"
        '
        'cmdProg2
        '
        Me.cmdProg2.ImageText = ""
        Me.cmdProg2.Location = New System.Drawing.Point(255, 119)
        Me.cmdProg2.Name = "cmdProg2"
        Me.cmdProg2.Size = New System.Drawing.Size(85, 18)
        Me.cmdProg2.TabIndex = 6
        Me.cmdProg2.Text = "Avvio vel. 2"
        '
        'cmdProg1
        '
        Me.cmdProg1.ImageText = ""
        Me.cmdProg1.Location = New System.Drawing.Point(170, 119)
        Me.cmdProg1.Name = "cmdProg1"
        Me.cmdProg1.Size = New System.Drawing.Size(85, 18)
        Me.cmdProg1.TabIndex = 7
        Me.cmdProg1.Text = "Avvio vel. 1"
        '
        'lbMenuDock
        '
        Me.lbMenuDock.AutoSize = True
        Me.lbMenuDock.BackColor = System.Drawing.Color.Transparent
        Me.lbMenuDock.Location = New System.Drawing.Point(11, 103)
        Me.lbMenuDock.Name = "lbMenuDock"
        Me.lbMenuDock.NTSDbField = ""
        Me.lbMenuDock.Size = New System.Drawing.Size(179, 13)
        Me.lbMenuDock.TabIndex = 8
        Me.lbMenuDock.Text = "Carica il programma selezionato nel:"
        Me.lbMenuDock.Tooltip = ""
        Me.lbMenuDock.UseMnemonic = False
        '
        'FRMESEGUI
        '
        Me.AcceptButton = Me.cmdEsegui
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(340, 136)
        Me.Controls.Add(Me.lbMenuDock)
        Me.Controls.Add(Me.cmdProg1)
        Me.Controls.Add(Me.cmdProg2)
        Me.Controls.Add(Me.cmdMenu2)
        Me.Controls.Add(Me.cmdMenu1)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdEsegui)
        Me.Controls.Add(Me.cbEsegui)
        Me.Controls.Add(Me.lbEsegui)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(298, 133)
        Me.Name = "FRMESEGUI"
        Me.Text = "ESEGUI PROGRAMMA"
        CType(Me.cbEsegui.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

Partial Public Class FRM__CHGQ
    Inherits FRM__CHIL

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Public WithEvents cmdCambia As SytaVan.NTSButton
    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents NtsLabel1 As SytaVan.NTSLabel
    Public WithEvents NtsLabel2 As SytaVan.NTSLabel
    Public WithEvents edPwd As SytaVan.NTSTextBoxStr
    Public WithEvents edPwd2 As SytaVan.NTSTextBoxStr

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Private Sub InitializeComponent()
        Me.cmdCambia = New SytaVan.NTSButton
        Me.cmdAnnulla = New SytaVan.NTSButton
        Me.NtsLabel1 = New SytaVan.NTSLabel
        Me.NtsLabel2 = New SytaVan.NTSLabel
        Me.edPwd = New SytaVan.NTSTextBoxStr
        Me.edPwd2 = New SytaVan.NTSTextBoxStr
        CType(Me.edPwd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edPwd2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCambia
        '
        Me.cmdCambia.Location = New System.Drawing.Point(19, 84)
        Me.cmdCambia.Name = "cmdCambia"
        Me.cmdCambia.Size = New System.Drawing.Size(91, 21)
        Me.cmdCambia.TabIndex = 2
        Me.cmdCambia.Text = "Cambia"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(224, 84)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(91, 21)
        Me.cmdAnnulla.TabIndex = 3
        Me.cmdAnnulla.Text = "Annulla"
        '
        'NtsLabel1
        '
        Me.NtsLabel1.AutoSize = True
        Me.NtsLabel1.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel1.Location = New System.Drawing.Point(15, 17)
        Me.NtsLabel1.Name = "NtsLabel1"
        Me.NtsLabel1.Size = New System.Drawing.Size(88, 13)
        Me.NtsLabel1.TabIndex = 0
        Me.NtsLabel1.Text = "Nuova Password"
        '
        'NtsLabel2
        '
        Me.NtsLabel2.AutoSize = True
        Me.NtsLabel2.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel2.Location = New System.Drawing.Point(15, 44)
        Me.NtsLabel2.Name = "NtsLabel2"
        Me.NtsLabel2.Size = New System.Drawing.Size(134, 13)
        Me.NtsLabel2.TabIndex = 4
        Me.NtsLabel2.Text = "Conferma nuova Password"
        '
        'edPwd
        '
        Me.edPwd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.edPwd.Location = New System.Drawing.Point(163, 15)
        Me.edPwd.Name = "edPwd"
        Me.edPwd.NTSForzaVisZoom = False
        Me.edPwd.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edPwd.Properties.Appearance.Options.UseBackColor = True
        Me.edPwd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edPwd.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.edPwd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edPwd.Size = New System.Drawing.Size(152, 20)
        Me.edPwd.TabIndex = 0
        '
        'edPwd2
        '
        Me.edPwd2.Cursor = System.Windows.Forms.Cursors.Default
        Me.edPwd2.Location = New System.Drawing.Point(163, 41)
        Me.edPwd2.Name = "edPwd2"
        Me.edPwd2.NTSForzaVisZoom = False
        Me.edPwd2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edPwd2.Properties.Appearance.Options.UseBackColor = True
        Me.edPwd2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edPwd2.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.edPwd2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edPwd2.Size = New System.Drawing.Size(152, 20)
        Me.edPwd2.TabIndex = 1
        '
        'FRM__CHGQ
        '
        Me.AcceptButton = Me.cmdCambia
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(339, 119)
        Me.Controls.Add(Me.edPwd2)
        Me.Controls.Add(Me.edPwd)
        Me.Controls.Add(Me.NtsLabel2)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdCambia)
        Me.Controls.Add(Me.NtsLabel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(298, 151)
        Me.Name = "FRM__CHGQ"
        Me.Text = "Cambia/imposta/aggiorna Password operatore"
        CType(Me.edPwd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edPwd2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

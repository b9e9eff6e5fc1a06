<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM__SPLA
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents lbProgres As System.Windows.Forms.Label
    Friend WithEvents lbLicenza As System.Windows.Forms.Label
    Friend WithEvents lbLicenzaLabel As System.Windows.Forms.Label
    Friend WithEvents lbChiave As System.Windows.Forms.Label
    Friend WithEvents lbVersion As System.Windows.Forms.Label
    Friend WithEvents lbTitolo As System.Windows.Forms.Label
    'NOTA: la procedura che segue è richiesta dalla Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbProgres = New System.Windows.Forms.Label
        Me.lbVersion = New System.Windows.Forms.Label
        Me.lbLicenza = New System.Windows.Forms.Label
        Me.lbLicenzaLabel = New System.Windows.Forms.Label
        Me.lbChiave = New System.Windows.Forms.Label
        Me.lbTitolo = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbProgres
        '
        Me.lbProgres.AutoSize = True
        Me.lbProgres.BackColor = System.Drawing.Color.Transparent
        Me.lbProgres.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProgres.ForeColor = System.Drawing.Color.Black
        Me.lbProgres.Location = New System.Drawing.Point(269, 150)
        Me.lbProgres.Name = "lbProgres"
        Me.lbProgres.Size = New System.Drawing.Size(19, 13)
        Me.lbProgres.TabIndex = 4
        Me.lbProgres.Text = "..."
        '
        'lbVersion
        '
        Me.lbVersion.AutoSize = True
        Me.lbVersion.BackColor = System.Drawing.Color.Transparent
        Me.lbVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVersion.ForeColor = System.Drawing.Color.Black
        Me.lbVersion.Location = New System.Drawing.Point(269, 81)
        Me.lbVersion.Name = "lbVersion"
        Me.lbVersion.Size = New System.Drawing.Size(68, 13)
        Me.lbVersion.TabIndex = 5
        Me.lbVersion.Text = "Versione ..."
        '
        'lbLicenza
        '
        Me.lbLicenza.AutoSize = True
        Me.lbLicenza.BackColor = System.Drawing.Color.Transparent
        Me.lbLicenza.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLicenza.ForeColor = System.Drawing.Color.Black
        Me.lbLicenza.Location = New System.Drawing.Point(269, 113)
        Me.lbLicenza.Name = "lbLicenza"
        Me.lbLicenza.Size = New System.Drawing.Size(42, 13)
        Me.lbLicenza.TabIndex = 6
        Me.lbLicenza.Text = "Licenza"
        '
        'lbLicenzaLabel
        '
        Me.lbLicenzaLabel.AutoSize = True
        Me.lbLicenzaLabel.BackColor = System.Drawing.Color.Transparent
        Me.lbLicenzaLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLicenzaLabel.ForeColor = System.Drawing.Color.Black
        Me.lbLicenzaLabel.Location = New System.Drawing.Point(269, 100)
        Me.lbLicenzaLabel.Name = "lbLicenzaLabel"
        Me.lbLicenzaLabel.Size = New System.Drawing.Size(202, 13)
        Me.lbLicenzaLabel.TabIndex = 7
        Me.lbLicenzaLabel.Text = "Questo prodotto è concesso in licenza a:"
        '
        'lbChiave
        '
        Me.lbChiave.AutoSize = True
        Me.lbChiave.BackColor = System.Drawing.Color.Transparent
        Me.lbChiave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbChiave.ForeColor = System.Drawing.Color.Black
        Me.lbChiave.Location = New System.Drawing.Point(269, 126)
        Me.lbChiave.Name = "lbChiave"
        Me.lbChiave.Size = New System.Drawing.Size(40, 13)
        Me.lbChiave.TabIndex = 8
        Me.lbChiave.Text = "Chiave"
        '
        'lbTitolo
        '
        Me.lbTitolo.AutoSize = True
        Me.lbTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lbTitolo.Font = New System.Drawing.Font("Tahoma", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTitolo.ForeColor = System.Drawing.Color.Black
        Me.lbTitolo.Location = New System.Drawing.Point(12, 20)
        Me.lbTitolo.Name = "lbTitolo"
        Me.lbTitolo.Size = New System.Drawing.Size(464, 35)
        Me.lbTitolo.TabIndex = 9
        Me.lbTitolo.Text = "Business Net (terminal server)"
        Me.lbTitolo.Visible = False
        '
        'FRM__SPLA
        '
        Me.ClientSize = New System.Drawing.Size(506, 305)
        Me.Controls.Add(Me.lbTitolo)
        Me.Controls.Add(Me.lbChiave)
        Me.Controls.Add(Me.lbLicenzaLabel)
        Me.Controls.Add(Me.lbLicenza)
        Me.Controls.Add(Me.lbVersion)
        Me.Controls.Add(Me.lbProgres)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FRM__SPLA"
        Me.ShowInTaskbar = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TransparencyKey = System.Drawing.Color.Red
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

' Declares the controls of the FRMSTYLE form, which inherits FRM__CHIL, as public WithEvents
' fields, and holds nothing else. Any Handles clause on these fields elsewhere in the class
' attaches to whatever control the field holds at that moment. Assigning a new control to a field
' moves those handlers from the old control to the new one. Each field stays Nothing until
' something assigns it, so reading a member through it before then throws a
' NullReferenceException.
Partial Class FRMSTYLE
    Inherits FRM__CHIL

    ''' <summary>
    ''' Public gives code outside FRMSTYLE read and write access to this field, like every field
    ''' here. A write from outside rebinds the field's Handles handlers just as an assignment inside
    ''' the class does.
    ''' </summary>
    Public WithEvents edAggdir As SytaVan.NTSTextBoxStr
    Public WithEvents ckAggServer As SytaVan.NTSCheckBox
    Public WithEvents ckAggBusstart As SytaVan.NTSCheckBox
    Public WithEvents lbChiave As SytaVan.NTSLabel
    Public WithEvents lbModuliExt As SytaVan.NTSLabel
    Public WithEvents lbModuli As SytaVan.NTSLabel
    Public WithEvents lbMatricola As SytaVan.NTSLabel
    Public WithEvents lbPiva As SytaVan.NTSLabel
    Public WithEvents lbCitta As SytaVan.NTSLabel
    Public WithEvents lbTitlic As SytaVan.NTSLabel
    Public WithEvents lbModulirivext As SytaVan.NTSLabel
    Public WithEvents lbModuliriv As SytaVan.NTSLabel
    Public WithEvents lbModulisupext As SytaVan.NTSLabel
    Public WithEvents lbModulisup As SytaVan.NTSLabel
    Public WithEvents lbOpzioni As SytaVan.NTSLabel
    Public WithEvents lbCittaLabel As SytaVan.NTSLabel
    Public WithEvents lbTitlicLabel As SytaVan.NTSLabel
    Public WithEvents lbPivaLabel As SytaVan.NTSLabel
    Public WithEvents lbMatricolaLabel As SytaVan.NTSLabel
    Public WithEvents lbModuliLabel As SytaVan.NTSLabel
    Public WithEvents lbModuliExtLabel As SytaVan.NTSLabel
    Public WithEvents lbChiaveLabel As SytaVan.NTSLabel
    Public WithEvents lbOpzioniLabel As SytaVan.NTSLabel
    Public WithEvents lbModulisupLabel As SytaVan.NTSLabel
    Public WithEvents lbModulisupextLabel As SytaVan.NTSLabel
    Public WithEvents lbModulirivLabel As SytaVan.NTSLabel
    Public WithEvents lbModulirivextLabel As SytaVan.NTSLabel
    Public WithEvents lbVermodprcLabel As SytaVan.NTSLabel
    Public WithEvents lbVermodazLabel As SytaVan.NTSLabel
    Public WithEvents lbVermodprc As SytaVan.NTSLabel
    Public WithEvents lbVermodaz As SytaVan.NTSLabel
    Public WithEvents lbVerprcLabel As SytaVan.NTSLabel
    Public WithEvents lbVerazLabel As SytaVan.NTSLabel
    Public WithEvents lbDirofficeLabel As SytaVan.NTSLabel
    Public WithEvents lbDirrptLabel As SytaVan.NTSLabel
    Public WithEvents lbDirprcLabel As SytaVan.NTSLabel
    Public WithEvents lbDirazLabel As SytaVan.NTSLabel
    Public WithEvents lbVerprc As SytaVan.NTSLabel
    Public WithEvents lbVeraz As SytaVan.NTSLabel
    Public WithEvents lbDiroffice As SytaVan.NTSLabel
    Public WithEvents lbDirrpt As SytaVan.NTSLabel
    Public WithEvents lbDirprc As SytaVan.NTSLabel
    Public WithEvents lbDiraz As SytaVan.NTSLabel
    ''' <summary>
    ''' The check boxes (ckMinimizza, ckBigmenu) and the combo boxes declared later (cbTipoMenu,
    ''' cbZoom, cbMinimizza, cbAuto, cbRecent) are separate fields of distinct types. Adding a combo
    ''' box of the same name does not replace a check box, or the reverse.
    ''' </summary>
    Public WithEvents ckMinimizza As SytaVan.NTSCheckBox
    Public WithEvents ckBigmenu As SytaVan.NTSCheckBox
    Public WithEvents edBusaggPwd As SytaVan.NTSTextBoxStr
    Public WithEvents edBusaggUser As SytaVan.NTSTextBoxStr
    Public WithEvents lbUserPwd As SytaVan.NTSLabel
    Public WithEvents lbtipoMenu As SytaVan.NTSLabel
    Public WithEvents cbTipoMenu As SytaVan.NTSComboBox
    Public WithEvents ckCmbList As SytaVan.NTSCheckBox
    Public WithEvents NtsLabel6 As SytaVan.NTSLabel
    Public WithEvents cbZoom As SytaVan.NTSComboBox
    Public WithEvents lbUtentiLabel As SytaVan.NTSLabel
    Public WithEvents lbUtenti As SytaVan.NTSLabel
    ''' <summary>
    ''' A tab page and a panel are declared here next to the other controls. These typed fields
    ''' alone do not place pnCinque or the controls after it inside NtsTabPage5; that nesting comes
    ''' from whatever code builds the control tree.
    ''' </summary>
    Public WithEvents NtsTabPage5 As SytaVan.NTSTabPage
    Public WithEvents pnCinque As SytaVan.NTSPanel
    Public WithEvents edNome As SytaVan.NTSTextBoxStr
    Public WithEvents lbNome As SytaVan.NTSLabel
    Public WithEvents edPwd As SytaVan.NTSTextBoxStr
    Public WithEvents lbPwd As SytaVan.NTSLabel
    ''' <summary>
    ''' A handler for this button can be tied to it with a Handles clause in any part of FRMSTYLE.
    ''' It fires only while the field holds the button instance that raises the event.
    ''' </summary>
    Public WithEvents cmdCambiaUtente As SytaVan.NTSButton
    Public WithEvents lbUtenteCorrente As SytaVan.NTSLabel
    Public WithEvents cbMinimizza As SytaVan.NTSComboBox
    Public WithEvents NtsLabel7 As SytaVan.NTSLabel
    ''' <summary>
    ''' Unlike the other fields, colorRiga is typed directly as the DevExpress ColorEdit rather than
    ''' a SytaVan control. Through this field, only the members of ColorEdit and its base classes
    ''' are available.
    ''' </summary>
    Public WithEvents colorRiga As DevExpress.XtraEditors.ColorEdit
    Public WithEvents lbDircmbLabel As SytaVan.NTSLabel
    Public WithEvents lbDircmb As SytaVan.NTSLabel
    Public WithEvents cbAuto As SytaVan.NTSComboBox
    Public WithEvents NtsLabel8 As SytaVan.NTSLabel
    Public WithEvents lbDbBackupLog As SytaVan.NTSLabel
    Public WithEvents lbDbBackup As SytaVan.NTSLabel
    Public WithEvents lbArcprocBackupLog As SytaVan.NTSLabel
    Public WithEvents lbArcprocBackup As SytaVan.NTSLabel
    Public WithEvents lbArcprocBackupLabel As SytaVan.NTSLabel
    Public WithEvents lbDbBackupLogLabel As SytaVan.NTSLabel
    Public WithEvents lbDbBackupLabel As SytaVan.NTSLabel
    Public WithEvents NtsLabel9 As SytaVan.NTSLabel
    Public WithEvents lbTipochiave As SytaVan.NTSLabel
    Public WithEvents lbTipochiaveLabel As SytaVan.NTSLabel
    ''' <summary>
    ''' The list ends with this pair. A new control added to the form follows the same pattern:
    ''' Public WithEvents plus a SytaVan or DevExpress type, so that Handles clauses can bind to it.
    ''' </summary>
    Public WithEvents cbRecent As SytaVan.NTSComboBox
    Public WithEvents lbRecent As SytaVan.NTSLabel
End Class

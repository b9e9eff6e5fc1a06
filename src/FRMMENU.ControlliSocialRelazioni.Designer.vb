Partial Class FRMMENU
    Inherits SytaVan.FRM__CHIL

    Public WithEvents pnMenuAll As SytaVan.NTSPanel
    Public WithEvents pnMenuRecenti As SytaVan.NTSPanel
    Public WithEvents pnMenuAttivi As SytaVan.NTSPanel

    Public WithEvents NtsBarManager1 As SytaVan.NTSBarManager
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents NtsBar1 As SytaVan.NTSBar
    Public WithEvents tlbUtente As SytaVan.NTSBarSubItem
    Public WithEvents tlbUserCambiaImg As SytaVan.NTSBarButtonItem
    Public WithEvents ofdSelectImage As New SytaVan.NTSOpenFileDialog

    Public WithEvents cmdEventi As SytaVan.NTSButton
    Public WithEvents cmdMessaggi As SytaVan.NTSButton
    Public WithEvents cmdNotizie As SytaVan.NTSButton
    Public WithEvents cmdRelazioni As SytaVan.NTSButton

    Public WithEvents pnRelazioni As SytaVan.NTSPanel

    Public WithEvents edCercaUtenti As SytaVan.NTSTextBoxStr
    Public WithEvents pnRelazioniBottom As SytaVan.NTSPanel
    Public WithEvents pnRelazioniFill As SytaVan.NTSPanel
    Public WithEvents pnRelazioniTop As SytaVan.NTSPanel
    Public WithEvents pnRelazioniListe As SytaVan.NTSPanel
    Public WithEvents cmdTrash As SytaVan.NTSButton
    Public WithEvents cmdAddLista As SytaVan.NTSButton
    Public WithEvents cmdListeNext As SytaVan.NTSButton
    Public WithEvents cmdListePrec As SytaVan.NTSButton
    Public WithEvents pnRelazioniTipo As SytaVan.NTSPanel
    Public WithEvents cmdRelazioniTipo As SytaVan.NTSButton
    Public WithEvents lbRelazioniDesc As SytaVan.NTSLabel
    Public WithEvents pnRelazioniUser As SytaVan.NTSPanel
    Public WithEvents cmdTrashRelaz As SytaVan.NTSButton
    Public WithEvents cmdRelazPrec As SytaVan.NTSButton
    Public WithEvents cmdRelazNext As SytaVan.NTSButton

    Public WithEvents pnNotizie As SytaVan.NTSPanel

    Public WithEvents tlbCambioDitta As SytaVan.NTSBarSubItem
    Public WithEvents tlbDitta1 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta2 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta3 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta4 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta5 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta6 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta7 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta8 As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDitta9 As SytaVan.NTSBarMenuItem

End Class

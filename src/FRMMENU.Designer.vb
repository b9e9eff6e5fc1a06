Partial Public Class FRMMENU
    Inherits SytaVan.FRM__CHIL


    Public WithEvents cmdMenu As SytaVan.NTSButton


    Public WithEvents mnuPop As System.Windows.Forms.ContextMenuStrip
    Public WithEvents cmdMenuDock As System.Windows.Forms.LinkLabel
    Public WithEvents cmdMenuDock1 As System.Windows.Forms.LinkLabel
    Public WithEvents cmdMenuDock2 As System.Windows.Forms.LinkLabel
    Public WithEvents cmdPrgDock1 As System.Windows.Forms.LinkLabel
    Public WithEvents cmdPrgDock2 As System.Windows.Forms.LinkLabel
    Public WithEvents cmdDockPassaa As System.Windows.Forms.LinkLabel
    Public WithEvents cmdDockEsci As System.Windows.Forms.LinkLabel
    Public WithEvents pnDockLeft As System.Windows.Forms.Panel
    Public WithEvents pnDockRight As System.Windows.Forms.Panel
    Public WithEvents lbTitolo As SytaVan.NTSLabel
    Public WithEvents pnRight As SytaVan.NTSPanel
    Public WithEvents lbProp As SytaVan.NTSLabel

    Public WithEvents liPassaa As SytaVan.NTSListBox
    Public WithEvents liRecent As SytaVan.NTSListBox
    Public WithEvents lbCambioDitta As SytaVan.NTSLabel
    Public WithEvents lbCambioDB As SytaVan.NTSLabel
    Public WithEvents liMnucustom As SytaVan.NTSListBox
    Public WithEvents lbPassaa As SytaVan.NTSLabel
    Public WithEvents lbCustom As SytaVan.NTSLabel
    Public WithEvents lbRecent As SytaVan.NTSLabel
    Public WithEvents trMenu As SytaVan.NTSTreeView
    Public WithEvents edEsegui As SytaVan.NTSTextBoxStr
    Public WithEvents lbEsci As SytaVan.NTSLabel
    Public WithEvents lbHelp As SytaVan.NTSLabel
    Public WithEvents lbProdotto As SytaVan.NTSLabel
    Public WithEvents lbChiudiMenu As SytaVan.NTSLabel
    Public WithEvents lbMenu As SytaVan.NTSLabel
    Public WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Public WithEvents pnLeft As SytaVan.NTSPanel
    Public WithEvents pnTree As SytaVan.NTSPanel
    Public WithEvents pnEsegui As SytaVan.NTSPanel
    Public WithEvents pnBottom As SytaVan.NTSPanel
    Public WithEvents lbRam As SytaVan.NTSLabel
    Public WithEvents pnMenuBusiness As SytaVan.NTSPanel
    Public WithEvents pnMenuRight As SytaVan.NTSPanel
    Public WithEvents pnMenuLeft As SytaVan.NTSPanel
    Public WithEvents pnAll As SytaVan.NTSPanel
    Public WithEvents pnCenter As SytaVan.NTSPanel
    Public WithEvents pnMe As SytaVan.NTSPanel
    Public WithEvents lbNomeUtente As SytaVan.NTSLabel
    Public WithEvents imgUser As SytaVan.NTSPictureBox
    Public WithEvents pnMenuTop As SytaVan.NTSPanel
    Public WithEvents lbDitta As SytaVan.NTSLabel
End Class

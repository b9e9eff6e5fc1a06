' Declares public control fields for FRMMENU, which derives from FRM__CHIL; each is WithEvents, so
' methods of the class can handle their events through Handles clauses.
Imports SytaVan.CORE

Partial Public Class FRMMENU
    Inherits FRM__CHIL

    ''' <summary>
    ''' Each field is Nothing until assigned; assigning a new object to a WithEvents field moves its
    ''' Handles bindings to that object.
    ''' </summary>
    Public WithEvents tlbDitta10 As NTSBarMenuItem
    Public WithEvents pnMenuDesktopBottom As NTSPanel
    Public WithEvents pnLeftBottom As NTSPanel
    Public WithEvents pnLeftButton As NTSPanel
    Public WithEvents lbTitoloAdmin As NTSLabel
    Public WithEvents lbAmmiPwd As NTSLabel
    Public WithEvents lbEmail As NTSLabel
    Public WithEvents lbRelazioni As NTSLabel
    Public WithEvents pnAmmiTop As NTSPanel
    Public WithEvents pnAmmiBotton As NTSPanel
    Public WithEvents cmdCancellaUser As NTSButton
    Public WithEvents cmdNuovoUser As NTSButton
    Public WithEvents cmdAmmiCancRelaz As NTSButton
    Public WithEvents GridColumn10 As NTSGridColumn
    Public WithEvents GridColumn11 As NTSGridColumn
    Public WithEvents GridColumn12 As NTSGridColumn

End Class

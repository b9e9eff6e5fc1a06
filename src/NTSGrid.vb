''' <summary>
''' Derives a grid control from the DevExpress GridControl without adding members.
''' </summary>
Public Class NTSGrid
    Inherits DevExpress.XtraGrid.GridControl
End Class

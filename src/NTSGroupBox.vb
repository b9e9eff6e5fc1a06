''' <summary>
''' Derives a group control from the DevExpress GroupControl without adding members.
''' </summary>
Public Class NTSGroupBox
    Inherits DevExpress.XtraEditors.GroupControl
End Class

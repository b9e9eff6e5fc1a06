''' <summary>
''' A DevExpress tab control subclass that adds no members of its own.
''' </summary>
Public Class NTSTabControl
    Inherits DevExpress.XtraTab.XtraTabControl
End Class

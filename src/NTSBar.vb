''' <summary>
''' Derives a bar type from the DevExpress Bar and adds no members of its own.
''' </summary>
Public Class NTSBar
    Inherits DevExpress.XtraBars.Bar
End Class

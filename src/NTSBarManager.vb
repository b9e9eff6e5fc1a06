''' <summary>
''' Derives a bar manager from DevExpress BarManager; both constructors only pass through to the
''' base.
''' </summary>
Public Class NTSBarManager
    Inherits DevExpress.XtraBars.BarManager

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyBase.New(container)
    End Sub
End Class

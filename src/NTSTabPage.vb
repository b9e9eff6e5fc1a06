''' <summary>
''' A DevExpress tab page that exposes Enabled again under the name Enable.
''' </summary>
Public Class NTSTabPage
    Inherits DevExpress.XtraTab.XtraTabPage

    Public Property Enable As Boolean
        Get
            Return Enabled
        End Get
        Set(ByVal value As Boolean)
            Enabled = value
        End Set
    End Property
End Class

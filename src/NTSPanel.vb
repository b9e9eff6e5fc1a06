''' <summary>
''' Panel control whose NTSActiveTrasparency switch sets a transparent background when turned on;
''' turning it off leaves BackColor as it was.
''' </summary>
Public Class NTSPanel
    Inherits DevExpress.XtraEditors.PanelControl

    Private bActiveTrasparency As Boolean

    Public Property NTSActiveTrasparency As Boolean
        Get
            Return bActiveTrasparency
        End Get
        Set(ByVal value As Boolean)
            bActiveTrasparency = value
            If value Then BackColor = Color.Transparent
        End Set
    End Property
End Class

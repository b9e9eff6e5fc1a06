''' <summary>
''' Picture editor with a context menu property passed straight to ContextMenuStrip and tooltip text
''' shown through its own ToolTip.
''' </summary>
Public Class NTSPictureBox
    Inherits DevExpress.XtraEditors.PictureEdit

    Private oTip As ToolTip
    Private strToolTip As String = ""

    Public Property NTSContextMenu As ContextMenuStrip
        Get
            Return ContextMenuStrip
        End Get
        Set(ByVal value As ContextMenuStrip)
            ContextMenuStrip = value
        End Set
    End Property

    Public Property ToolTip As String
        Get
            Return strToolTip
        End Get
        Set(ByVal value As String)
            strToolTip = value
            ' The ToolTip is made only for the first non-empty text; later empty text clears the
            ' tip through SetToolTip.
            If oTip Is Nothing AndAlso value <> "" Then oTip = New ToolTip
            If oTip IsNot Nothing Then oTip.SetToolTip(Me, value)
        End Set
    End Property
End Class

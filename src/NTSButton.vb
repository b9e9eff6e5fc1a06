''' <summary>
''' Extends the DevExpress simple button with an image loaded from a path, a context menu property
''' passed straight to ContextMenuStrip, and tooltip text shown through a ToolTip the button creates
''' for itself.
''' </summary>
Public Class NTSButton
    Inherits DevExpress.XtraEditors.SimpleButton

    Private oTip As ToolTip
    Private strToolTip As String = ""
    Private strImagePath As String = ""

    Public Property ImageText As String = ""

    Public Property ImagePath As String
        Get
            Return strImagePath
        End Get
        Set(ByVal value As String)
            ' The path is kept even when the file is absent or fails to load; Image is then left
            ' unchanged, as it is for an empty path.
            strImagePath = value
            If value <> "" AndAlso IO.File.Exists(value) Then
                Try
                    Image = Image.FromFile(value)
                Catch
                End Try
            End If
        End Set
    End Property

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
            ' The ToolTip is created only on the first non-empty text; once it exists, setting an
            ' empty string still goes through SetToolTip and so clears the tip.
            If oTip Is Nothing AndAlso value <> "" Then oTip = New ToolTip
            If oTip IsNot Nothing Then oTip.SetToolTip(Me, value)
        End Set
    End Property
End Class

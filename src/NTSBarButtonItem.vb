''' <summary>
''' Extends the DevExpress bar button with a stored visibility flag and an image loaded from a file
''' path. The Visible setter pushes the flag onto every ToolStripItem in lLinks, and
''' CreateToolStripItem applies the stored flag to each item created later, so items made before and
''' after a change agree.
''' </summary>
Public Class NTSBarButtonItem
    Inherits DevExpress.XtraBars.BarButtonItem

    Private bVisible As Boolean = True
    Private strGlyphPath As String = ""

    Public Property Visible As Boolean
        Get
            Return bVisible
        End Get
        Set(ByVal value As Boolean)
            bVisible = value
            For Each t As ToolStripItem In lLinks
                t.Visible = value
            Next
        End Set
    End Property

    Public Property GlyphPath As String
        Get
            Return strGlyphPath
        End Get
        Set(ByVal value As String)
            ' The path is kept even when the file is missing or fails to load; in those cases, and
            ' for an empty path, Glyph keeps its previous image.
            strGlyphPath = value
            If value <> "" AndAlso IO.File.Exists(value) Then
                Try
                    Glyph = Image.FromFile(value)
                Catch
                End Try
            End If
        End Set
    End Property

    Protected Overrides Function CreateToolStripItem() As ToolStripItem
        Dim t As ToolStripItem = MyBase.CreateToolStripItem()
        t.Visible = bVisible
        Return t
    End Function
End Class

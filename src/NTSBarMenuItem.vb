Public Class NTSBarMenuItem
    Inherits DevExpress.XtraBars.BarButtonItem

    Private bVisible As Boolean = True
    Private bChecked As Boolean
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

    Public Property NTSIsCheckBox As Boolean

    Public Property Checked As Boolean
        Get
            Return bChecked
        End Get
        Set(ByVal value As Boolean)
            bChecked = value
            For Each t As ToolStripItem In lLinks
                If TypeOf t Is ToolStripMenuItem Then CType(t, ToolStripMenuItem).Checked = value
            Next
        End Set
    End Property

    Protected Overrides Sub OnItemClick(ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If NTSIsCheckBox Then Checked = Not Checked
        MyBase.OnItemClick(e)
    End Sub

    Public Property GlyphPath As String
        Get
            Return strGlyphPath
        End Get
        Set(ByVal value As String)
            strGlyphPath = value
            If value <> "" AndAlso IO.File.Exists(value) Then
                Try
                    Glyph = Image.FromFile(value)
                Catch
                End Try
            End If
        End Set
    End Property
End Class

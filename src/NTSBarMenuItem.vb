''' <summary>
''' Adds a check state to the project's bar button item. When NTSIsCheckBox is set, each click flips
''' Checked, which is copied onto every ToolStripMenuItem in lLinks and onto menu items created
''' later.
''' </summary>
Public Class NTSBarMenuItem
    Inherits NTSBarButtonItem

    Private bChecked As Boolean

    Public Property NTSIsCheckBox As Boolean

    Public Property Checked As Boolean
        Get
            Return bChecked
        End Get
        Set(ByVal value As Boolean)
            bChecked = value
            For Each t As ToolStripItem In lLinks
                ' Items that are not ToolStripMenuItem have no check mark and are skipped, but
                ' bChecked still records the state.
                If TypeOf t Is ToolStripMenuItem Then CType(t, ToolStripMenuItem).Checked = value
            Next
        End Set
    End Property

    Protected Overrides Function CreateToolStripItem() As ToolStripItem
        Dim t As ToolStripItem = MyBase.CreateToolStripItem()
        If TypeOf t Is ToolStripMenuItem Then CType(t, ToolStripMenuItem).Checked = bChecked
        Return t
    End Function

    Protected Overrides Sub OnItemClick(ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Toggling before the base call means click handlers already see the new Checked value.
        If NTSIsCheckBox Then Checked = Not Checked
        MyBase.OnItemClick(e)
    End Sub
End Class

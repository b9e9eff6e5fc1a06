''' <summary>
''' Grid view that adds a description, insert/update/delete permission flags, an Enabled switch
''' mapped onto the grid control's ReadOnly, and two events re-raised from the base focused-row and
''' before-update notifications. Each override calls the base first, then raises its own event with
''' the same arguments.
''' </summary>
Public Class NTSGridView
    Inherits DevExpress.XtraGrid.Views.Grid.GridView

    Private oMenu As CLE__MENU
    Private bEnabled As Boolean = True

    Public Event NTSFocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
    Public Event NTSBeforeRowUpdate(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs)

    Public Property NTSAllowDelete As Boolean = True
    Public Property NTSAllowInsert As Boolean = True
    Public Property NTSAllowUpdate As Boolean = True
    Public Property NTSMenuContext As ContextMenuStrip
    Public Property MinRowHeight As Integer
    Public ReadOnly Property NTSDescription As String = ""

    Public Property Enabled As Boolean
        Get
            Return bEnabled
        End Get
        Set(ByVal value As Boolean)
            bEnabled = value
            ' Editing needs both flags: Enabled True with OptionsBehavior.Editable False still
            ' makes the control read-only. With no GridControl yet, the flag is only stored and
            ' this class does not apply it later.
            If GridControl IsNot Nothing Then GridControl.ReadOnly = Not (value AndAlso OptionsBehavior.Editable)
        End Set
    End Property

    Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strDescr As String)
        oMenu = Menu
        _NTSDescription = strDescr
    End Sub

    Public Function NTSGetCurrentDataRow() As DataRow
        Return GetFocusedDataRow()
    End Function

    Protected Overrides Sub OnFocusedRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        MyBase.OnFocusedRowChanged(e)
        RaiseEvent NTSFocusedRowChanged(Me, e)
    End Sub

    Protected Overrides Sub OnBeforeRowUpdate(ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs)
        MyBase.OnBeforeRowUpdate(e)
        RaiseEvent NTSBeforeRowUpdate(Me, e)
    End Sub
End Class

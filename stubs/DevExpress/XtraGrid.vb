' Stand-in for the DevExpress WinForms suite: a grid control over a DataGridView that shows the data of its main view.
Namespace DevExpress.XtraGrid
    Public Enum ColumnFilterMode
        Value
        DisplayText
    End Enum

    Public Class EmbeddedNavigator
        Public Property Name As String = ""
    End Class

    Public Class ViewRepositoryCollection
        Inherits System.Collections.ObjectModel.Collection(Of DevExpress.XtraGrid.Views.Base.BaseView)

        Public Sub AddRange(ByVal views As DevExpress.XtraGrid.Views.Base.BaseView())
            For Each v As DevExpress.XtraGrid.Views.Base.BaseView In views
                Add(v)
            Next
        End Sub
    End Class

    Public Class GridControl
        Inherits DataGridView

        Private oMainView As DevExpress.XtraGrid.Views.Base.BaseView

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            RowHeadersVisible = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False
        End Sub

        Public ReadOnly Property EmbeddedNavigator As New EmbeddedNavigator
        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection

        Public Property MainView As DevExpress.XtraGrid.Views.Base.BaseView
            Get
                Return oMainView
            End Get
            Set(ByVal value As DevExpress.XtraGrid.Views.Base.BaseView)
                oMainView = value
                If value IsNot Nothing AndAlso value.GridControl IsNot Me Then value.GridControl = Me
                RefreshColumns()
            End Set
        End Property

        Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
            RefreshColumns()
            MyBase.OnDataSourceChanged(e)
        End Sub

        Friend Sub RefreshColumns()
            Dim oView As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(oMainView, DevExpress.XtraGrid.Views.Grid.GridView)
            If oView Is Nothing OrElse oView.Columns.Count = 0 Then
                AutoGenerateColumns = True
                Return
            End If
            AutoGenerateColumns = False
            Columns.Clear()
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In oView.Columns.OrderBy(Function(c) If(c.VisibleIndex < 0, Integer.MaxValue, c.VisibleIndex))
                Dim dgc As New DataGridViewTextBoxColumn
                dgc.Name = col.Name
                dgc.DataPropertyName = col.FieldName
                dgc.HeaderText = col.Caption
                dgc.Visible = col.Visible AndAlso col.VisibleIndex >= 0
                If col.Width > 0 Then dgc.Width = col.Width
                Columns.Add(dgc)
            Next
            ApplyOptions()
        End Sub

        Friend Sub ApplyOptions()
            Dim oView As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(oMainView, DevExpress.XtraGrid.Views.Grid.GridView)
            If oView Is Nothing Then Return
            [ReadOnly] = Not oView.OptionsBehavior.Editable
            AutoSizeColumnsMode = If(oView.OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            AllowUserToResizeRows = oView.OptionsCustomization.AllowRowSizing
            ' Mono's DataGridView draws no text in a row lower than its font plus the cell's border and margins.
            If oView.RowHeight > 0 Then RowTemplate.Height = Math.Max(oView.RowHeight, If(DefaultCellStyle.Font, Font).Height + 5)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class OptionsColumn
        Public Property AllowSort As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowFilter As Boolean = True
    End Class

    Public Class GridColumn
        Inherits System.ComponentModel.Component

        Public Property Name As String = ""
        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property Visible As Boolean = True
        ''' <summary>
        ''' Visible and VisibleIndex are stored apart in this stub, and a column shows only when
        ''' Visible is true and VisibleIndex is at least 0, unlike DevExpress, where setting either
        ''' one changes the other.
        ''' </summary>
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 75
        Public Property FilterMode As DevExpress.XtraGrid.ColumnFilterMode = DevExpress.XtraGrid.ColumnFilterMode.Value
        Public ReadOnly Property AppearanceCell As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter
        Public Property View As DevExpress.XtraGrid.Views.Base.BaseView
    End Class

    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)

        Private ReadOnly oView As DevExpress.XtraGrid.Views.Base.BaseView

        Public Sub New(ByVal view As DevExpress.XtraGrid.Views.Base.BaseView)
            oView = view
        End Sub

        Public Sub AddRange(ByVal cols As GridColumn())
            For Each c As GridColumn In cols
                Add(c)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal strFieldName As String) As GridColumn
            Get
                For Each c As GridColumn In Me
                    If String.Equals(c.FieldName, strFieldName, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                For Each c As GridColumn In Me
                    If String.Equals(c.Name, strFieldName, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Only insertion rebuilds the grid's columns in this stub; removing or clearing columns
        ''' leaves the DataGridView columns as they were, unlike DevExpress, where the view drops
        ''' the column at once.
        ''' </summary>
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridColumn)
            item.View = oView
            MyBase.InsertItem(index, item)
            If oView.GridControl IsNot Nothing Then oView.GridControl.RefreshColumns()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Enum ShowFilterPanelMode
        [Default]
        ShowAlways
        Never
    End Enum

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal prevFocusedRowHandle As Integer, ByVal focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub

        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class

    Public Class RowAllowEventArgs
        Inherits EventArgs

        Public Sub New(ByVal rowHandle As Integer, ByVal row As Object)
            Me.RowHandle = rowHandle
            Me.Row = row
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
        Public Property Allow As Boolean = True
    End Class

    Public Class BaseView
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Private oGridControl As DevExpress.XtraGrid.GridControl

        Public Property Name As String = ""

        Public Property GridControl As DevExpress.XtraGrid.GridControl
            Get
                Return oGridControl
            End Get
            Set(ByVal value As DevExpress.XtraGrid.GridControl)
                If oGridControl Is value Then Return
                If oGridControl IsNot Nothing Then DetachGrid(oGridControl)
                oGridControl = value
                If value IsNot Nothing Then AttachGrid(value)
            End Set
        End Property

        Protected Overridable Sub AttachGrid(ByVal grid As DevExpress.XtraGrid.GridControl)
        End Sub

        Protected Overridable Sub DetachGrid(ByVal grid As DevExpress.XtraGrid.GridControl)
        End Sub

        ''' <summary>
        ''' BeginInit holds nothing back in this stub, unlike DevExpress, which defers the view's
        ''' layout until EndInit; here each inserted column already rebuilds the grid, and EndInit
        ''' rebuilds it once more.
        ''' </summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            If oGridControl IsNot Nothing Then oGridControl.RefreshColumns()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum GroupFooterShowMode
        Hidden
        VisibleIfExpanded
        VisibleAlways
    End Enum

    Public Enum NewItemRowPosition
        None
        Top
        Bottom
    End Enum

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowRowSizing As Boolean
    End Class

    Public Class GridOptionsFilter
        Public Property AllowFilterEditor As Boolean = True
    End Class

    Public Class GridOptionsNavigation
        Public Property EnterMoveNextColumn As Boolean
        Public Property UseTabKey As Boolean = True
    End Class

    Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedRow As Boolean = True
    End Class

    ''' <summary>
    ''' Of these options only ColumnAutoWidth reaches the grid in this stub; the group panel, new
    ''' item row, even row appearance and filter panel settings are kept but shown nowhere, unlike
    ''' DevExpress, which applies them to the view.
    ''' </summary>
    Public Class GridOptionsView
        Public Property ColumnAutoWidth As Boolean = True
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property NewItemRowPosition As NewItemRowPosition = NewItemRowPosition.None
        Public Property ShowFilterPanelMode As DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Default
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property FocusedCell As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class GridView
        Inherits DevExpress.XtraGrid.Views.Base.BaseView

        Private nFocusedRowHandle As Integer = -1

        Public Event FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Public Event BeforeRowUpdate(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs)

        Public Sub New()
            Columns = New DevExpress.XtraGrid.Columns.GridColumnCollection(Me)
        End Sub

        Public ReadOnly Property Columns As DevExpress.XtraGrid.Columns.GridColumnCollection
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsFilter As New GridOptionsFilter
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public Property ActiveFilterEnabled As Boolean = True
        Public Property CustomizationFormBounds As Rectangle
        Public Property GroupFooterShowMode As GroupFooterShowMode = GroupFooterShowMode.VisibleIfExpanded
        Public Property GroupPanelText As String = ""
        Public Property RowHeight As Integer = -1

        Protected Overrides Sub AttachGrid(ByVal grid As DevExpress.XtraGrid.GridControl)
            AddHandler grid.CurrentCellChanged, AddressOf Grid_CurrentCellChanged
            AddHandler grid.RowValidating, AddressOf Grid_RowValidating
            If grid.MainView Is Nothing Then grid.MainView = Me
        End Sub

        Protected Overrides Sub DetachGrid(ByVal grid As DevExpress.XtraGrid.GridControl)
            RemoveHandler grid.CurrentCellChanged, AddressOf Grid_CurrentCellChanged
            RemoveHandler grid.RowValidating, AddressOf Grid_RowValidating
        End Sub

        Private Sub Grid_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim nNew As Integer = If(GridControl.CurrentCell Is Nothing, -1, GridControl.CurrentCell.RowIndex)
            If nNew = nFocusedRowHandle Then Return
            Dim nPrev As Integer = nFocusedRowHandle
            nFocusedRowHandle = nNew
            OnFocusedRowChanged(New DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs(nPrev, nNew))
        End Sub

        Private Sub Grid_RowValidating(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
            If Not GridControl.IsCurrentRowDirty Then Return
            Dim ea As New DevExpress.XtraGrid.Views.Base.RowAllowEventArgs(e.RowIndex, GetDataRow(e.RowIndex))
            OnBeforeRowUpdate(ea)
            If Not ea.Allow Then e.Cancel = True
        End Sub

        Protected Overridable Sub OnFocusedRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
            RaiseEvent FocusedRowChanged(Me, e)
        End Sub

        Protected Overridable Sub OnBeforeRowUpdate(ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs)
            RaiseEvent BeforeRowUpdate(Me, e)
        End Sub

        ''' <summary>
        ''' With no grid or no current cell this stub gives -1, unlike DevExpress, which gives its
        ''' invalid row handle, Int32.MinValue, and uses negative handles such as -1 for group rows.
        ''' </summary>
        Public Property FocusedRowHandle As Integer
            Get
                If GridControl Is Nothing OrElse GridControl.CurrentCell Is Nothing Then Return -1
                Return GridControl.CurrentCell.RowIndex
            End Get
            Set(ByVal value As Integer)
                If GridControl Is Nothing OrElse value < 0 OrElse value >= GridControl.Rows.Count Then Return
                For Each c As DataGridViewCell In GridControl.Rows(value).Cells
                    If c.Visible Then
                        GridControl.CurrentCell = c
                        Exit For
                    End If
                Next
            End Set
        End Property

        Public ReadOnly Property RowCount As Integer
            Get
                If GridControl Is Nothing Then Return 0
                Return GridControl.Rows.Count - If(GridControl.AllowUserToAddRows, 1, 0)
            End Get
        End Property

        Public ReadOnly Property Focused As Boolean
            Get
                Return GridControl IsNot Nothing AndAlso GridControl.Focused
            End Get
        End Property

        Public Function Focus() As Boolean
            If GridControl Is Nothing Then Return False
            Return GridControl.Focus()
        End Function

        Public Function GetDataRow(ByVal rowHandle As Integer) As DataRow
            If GridControl Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= GridControl.Rows.Count Then Return Nothing
            Dim drv As DataRowView = TryCast(GridControl.Rows(rowHandle).DataBoundItem, DataRowView)
            If drv Is Nothing Then Return Nothing
            Return drv.Row
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(FocusedRowHandle)
        End Function

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal strFieldName As String) As Object
            Dim dr As DataRow = GetDataRow(rowHandle)
            If dr IsNot Nothing Then Return dr(strFieldName)
            If GridControl Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= GridControl.Rows.Count Then Return Nothing
            For Each dgc As DataGridViewColumn In GridControl.Columns
                If String.Equals(dgc.DataPropertyName, strFieldName, StringComparison.OrdinalIgnoreCase) Then Return GridControl.Rows(rowHandle).Cells(dgc.Index).Value
            Next
            Return Nothing
        End Function

        Public Function GetFocusedRowCellValue(ByVal strFieldName As String) As Object
            Return GetRowCellValue(FocusedRowHandle, strFieldName)
        End Function

        Public Function GetFocusedRowCellValue(ByVal col As DevExpress.XtraGrid.Columns.GridColumn) As Object
            Return GetRowCellValue(FocusedRowHandle, col.FieldName)
        End Function
    End Class
End Namespace

' Stand-in for the DevExpress WinForms suite: bars, bar items and popup menus over ToolStrip and ContextMenuStrip.
Namespace DevExpress.XtraBars
    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs

        Public Sub New(ByVal item As BarItem, ByVal link As ToolStripItem)
            Me.Item = item
            Me.Link = link
        End Sub

        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As ToolStripItem
    End Class

    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    Public Class BarItem
        Inherits System.ComponentModel.Component

        Private strCaption As String = ""
        Private oGlyph As Image
        Protected ReadOnly lLinks As New List(Of ToolStripItem)

        Public Event ItemClick As ItemClickEventHandler

        Public Property Name As String = ""
        Public Property Id As Integer
        Public Property Manager As BarManager

        Public Property Caption As String
            Get
                Return strCaption
            End Get
            Set(ByVal value As String)
                strCaption = value
                For Each t As ToolStripItem In lLinks
                    t.Text = value
                Next
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return oGlyph
            End Get
            Set(ByVal value As Image)
                oGlyph = value
                For Each t As ToolStripItem In lLinks
                    t.Image = value
                Next
            End Set
        End Property

        Friend Function CreateLink() As ToolStripItem
            Dim t As ToolStripItem = CreateToolStripItem()
            t.Text = strCaption
            t.Image = oGlyph
            t.Tag = Me
            AddHandler t.Click, AddressOf Link_Click
            AddHandler t.Disposed, Sub(sender, e) lLinks.Remove(CType(sender, ToolStripItem))
            lLinks.Add(t)
            Return t
        End Function

        Protected Overridable Function CreateToolStripItem() As ToolStripItem
            Return New ToolStripMenuItem
        End Function

        Private Sub Link_Click(ByVal sender As Object, ByVal e As EventArgs)
            OnItemClick(New ItemClickEventArgs(Me, CType(sender, ToolStripItem)))
        End Sub

        Protected Overridable Sub OnItemClick(ByVal e As ItemClickEventArgs)
            RaiseEvent ItemClick(Me, e)
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class BarSubItem
        Inherits BarItem

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(AddressOf AddLink)
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo

        Protected Overrides Function CreateToolStripItem() As ToolStripItem
            Dim t As New ToolStripMenuItem
            For Each it As BarItem In ItemLinks
                t.DropDownItems.Add(it.CreateLink())
            Next
            Return t
        End Function

        Private Sub AddLink(ByVal item As BarItem)
            For Each t As ToolStripMenuItem In lLinks
                t.DropDownItems.Add(item.CreateLink())
            Next
        End Sub
    End Class

    Public Class BarItemLinkCollection
        Inherits System.Collections.ObjectModel.Collection(Of BarItem)

        Private ReadOnly oOnAdd As Action(Of BarItem)

        Public Sub New(ByVal onAdd As Action(Of BarItem))
            oOnAdd = onAdd
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BarItem)
            MyBase.InsertItem(index, item)
            oOnAdd(item)
        End Sub
    End Class

    Public Class LinkPersistInfo
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As BarItem
    End Class

    Public Class LinksInfo
        Inherits List(Of LinkPersistInfo)

        Private ReadOnly oLinks As BarItemLinkCollection

        Public Sub New(ByVal links As BarItemLinkCollection)
            oLinks = links
        End Sub

        Public Shadows Sub AddRange(ByVal infos As LinkPersistInfo())
            For Each i As LinkPersistInfo In infos
                Add(i)
                oLinks.Add(i.Item)
            Next
        End Sub
    End Class

    Public Class BarOptions
        ''' <summary>
        ''' These options are only stored and change nothing on the ToolStrip. In the suite,
        ''' UseWholeRow stretches the bar across its dock row.
        ''' </summary>
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DisableClose As Boolean
        Public Property DrawDragBorder As Boolean = True
        Public Property UseWholeRow As Boolean
    End Class

    Public Class Bar
        Private eDockStyle As BarDockStyle = BarDockStyle.Top

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(AddressOf AddLink)
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub

        Public ReadOnly Property ToolStrip As New ToolStrip
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public ReadOnly Property OptionsBar As New BarOptions
        Public Property BarName As String = ""
        ''' <summary>
        ''' DockRow and DockCol are only stored. Bars stack by WinForms docking in the order their
        ''' ToolStrips join the form, unlike the suite, which arranges bars by row and column.
        ''' </summary>
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property Manager As BarManager

        Public Property Text As String
            Get
                Return ToolStrip.Text
            End Get
            Set(ByVal value As String)
                ToolStrip.Text = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return ToolStrip.Visible
            End Get
            Set(ByVal value As Boolean)
                ToolStrip.Visible = value
            End Set
        End Property

        Public Property DockStyle As BarDockStyle
            Get
                Return eDockStyle
            End Get
            Set(ByVal value As BarDockStyle)
                eDockStyle = value
                Select Case value
                    Case BarDockStyle.Left
                        ToolStrip.Dock = System.Windows.Forms.DockStyle.Left
                    Case BarDockStyle.Right
                        ToolStrip.Dock = System.Windows.Forms.DockStyle.Right
                    Case BarDockStyle.Bottom
                        ToolStrip.Dock = System.Windows.Forms.DockStyle.Bottom
                    Case BarDockStyle.Top
                        ToolStrip.Dock = System.Windows.Forms.DockStyle.Top
                    ' Standalone and None both leave the ToolStrip undocked, where the suite would
                    ' place a Standalone bar in its own dock control.
                    Case Else
                        ToolStrip.Dock = System.Windows.Forms.DockStyle.None
                End Select
            End Set
        End Property

        Private Sub AddLink(ByVal item As BarItem)
            ToolStrip.Items.Add(item.CreateLink())
        End Sub
    End Class

    Public Class BarsCollection
        Inherits System.Collections.ObjectModel.Collection(Of Bar)

        Private ReadOnly oManager As BarManager

        Public Sub New(ByVal manager As BarManager)
            oManager = manager
        End Sub

        Public Sub AddRange(ByVal bars As Bar())
            For Each b As Bar In bars
                Add(b)
            Next
        End Sub

        ''' <summary>
        ''' Only inserts are handled here, so removing a bar from the collection leaves its
        ''' ToolStrip on the form, unlike the suite, which takes the bar away.
        ''' </summary>
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Bar)
            MyBase.InsertItem(index, item)
            item.Manager = oManager
            oManager.PlaceBars()
        End Sub
    End Class

    Public Class BarManagerItems
        Inherits System.Collections.ObjectModel.Collection(Of BarItem)

        Private ReadOnly oManager As BarManager

        Public Sub New(ByVal manager As BarManager)
            oManager = manager
        End Sub

        Public Sub AddRange(ByVal items As BarItem())
            For Each i As BarItem In items
                Add(i)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal strName As String) As BarItem
            Get
                For Each i As BarItem In Me
                    If String.Equals(i.Name, strName, StringComparison.OrdinalIgnoreCase) Then Return i
                Next
                Return Nothing
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BarItem)
            MyBase.InsertItem(index, item)
            item.Manager = oManager
        End Sub
    End Class

    Public Class BarDockControl
        Inherits Control

        ''' <summary>
        ''' This is an empty, zero-sized control that BarManager never creates or adds to
        ''' DockControls. In the suite, the manager's dock controls along the form's edges hold the
        ''' bars.
        ''' </summary>
        Public Sub New()
            Size = Size.Empty
        End Sub
    End Class

    Public Class BarManager
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Private oForm As Control

        Public Sub New()
            Bars = New BarsCollection(Me)
            Items = New BarManagerItems(Me)
        End Sub

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public ReadOnly Property Bars As BarsCollection
        Public ReadOnly Property Items As BarManagerItems
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        ''' <summary>
        ''' AllowCustomization and MaxItemId are only stored and change no behavior.
        ''' </summary>
        Public Property AllowCustomization As Boolean = True
        Public Property MaxItemId As Integer

        Public Property Form As Control
            Get
                Return oForm
            End Get
            Set(ByVal value As Control)
                oForm = value
                PlaceBars()
            End Set
        End Property

        Friend Sub PlaceBars()
            If oForm Is Nothing Then Return
            For Each b As Bar In Bars
                If b.ToolStrip.Parent IsNot oForm Then oForm.Controls.Add(b.ToolStrip)
            Next
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            PlaceBars()
        End Sub
    End Class

    Public Class PopupMenu
        Inherits System.ComponentModel.Component

        Private ReadOnly oMenu As New ContextMenuStrip

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(AddressOf AddLink)
        End Sub

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Property Name As String = ""
        Public Property Manager As BarManager
        Public ReadOnly Property ItemLinks As BarItemLinkCollection

        Protected Sub ClearLinks()
            ItemLinks.Clear()
            While oMenu.Items.Count > 0
                oMenu.Items(0).Dispose()
            End While
        End Sub

        Private Sub AddLink(ByVal item As BarItem)
            oMenu.Items.Add(item.CreateLink())
        End Sub

        Public Overridable Sub ShowPopup(ByVal pt As Point)
            oMenu.Show(pt)
        End Sub
    End Class
End Namespace

''' <summary>
''' A DevExpress ButtonEdit used as the base text field: SetParam stores the menu and a read-only
''' description, and NTSDbField names the field's database column. Its side buttons show only while
''' NTSForzaVisZoom is set. After each validation it compares Text with NTSOldValue and raises
''' ValidatedAndChanged only when they differ, storing the new text so the next validation compares
''' against it.
''' </summary>
Public Class NTSTextBox
    Inherits DevExpress.XtraEditors.ButtonEdit

    Protected oMenu As CLE__MENU
    Private oTip As ToolTip
    Private strToolTip As String = ""
    Private bForzaVisZoom As Boolean

    Public Event ValidatedAndChanged As EventHandler

    Public Property NTSDbField As String = ""
    Public Property NTSOldValue As String = ""
    Public ReadOnly Property NTSDescription As String = ""

    Public Property NTSForzaVisZoom As Boolean
        Get
            Return bForzaVisZoom
        End Get
        Set(ByVal value As Boolean)
            bForzaVisZoom = value
            RefreshButtons()
        End Set
    End Property

    Protected Overrides ReadOnly Property ShowButtons As Boolean
        Get
            Return bForzaVisZoom
        End Get
    End Property

    Public Property ToolTip As String
        Get
            Return strToolTip
        End Get
        Set(ByVal value As String)
            strToolTip = value
            ' The ToolTip is created only on the first non-empty text; once it exists, later blank
            ' values still reach it, so an old tip is cleared.
            If oTip Is Nothing AndAlso value <> "" Then oTip = New ToolTip
            If oTip IsNot Nothing Then oTip.SetToolTip(Me, value)
        End Set
    End Property

    Protected Sub SetParam(ByRef Menu As CLE__MENU, ByVal strDescr As String)
        oMenu = Menu
        _NTSDescription = strDescr
    End Sub

    Protected Overrides Sub OnValidated(ByVal e As EventArgs)
        MyBase.OnValidated(e)
        If Text <> NTSOldValue Then
            NTSOldValue = Text
            RaiseEvent ValidatedAndChanged(Me, EventArgs.Empty)
        End If
    End Sub
End Class

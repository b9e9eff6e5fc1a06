Public Class NTSTextBoxStr
    Inherits NTSTextBox

    Public ReadOnly Property NTSAllowEmpty As Boolean = True

    Public Property TextStr As String
        Get
            Return Text
        End Get
        Set(ByVal value As String)
            Text = value
        End Set
    End Property

    Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strDescr As String, ByVal nMaxLen As Integer, Optional ByVal bAllowEmpty As Boolean = True)
        SetParam(Menu, strDescr)
        _NTSAllowEmpty = bAllowEmpty
        If nMaxLen > 0 Then Properties.MaxLength = nMaxLen
    End Sub

    Public Sub AutocompleteCalcTopLeft(ByVal ctl As Control, ByRef nLeft As Integer, ByRef nTop As Integer, ByRef nWidth As Integer, ByRef nHeight As Integer)
        Dim frm As Form = ctl.FindForm()
        Dim pt As Point = ctl.PointToScreen(Point.Empty)
        If frm IsNot Nothing Then pt = frm.PointToClient(pt)
        nLeft = pt.X
        nTop = pt.Y
        nWidth = ctl.Width
        nHeight = ctl.Height
    End Sub
End Class

''' <summary>
''' A string field built on NTSTextBox with an optional maximum length, where 0 or less keeps the
''' current limit. When autocomplete is enabled, it hands the typed text and its own position to the
''' hosting FRM__CHIL form, which owns the autocomplete window.
''' </summary>
Public Class NTSTextBoxStr
    Inherits NTSTextBox

    Private bAutocompletamento As Boolean = False

    Public Property TextStr As String
        Get
            Return Text
        End Get
        Set(ByVal value As String)
            Text = value
        End Set
    End Property

    Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strDescr As String, ByVal nMaxLen As Integer, Optional ByVal bAutocomplete As Boolean = False)
        SetParam(Menu, strDescr)
        bAutocompletamento = bAutocomplete
        If nMaxLen > 0 Then Properties.MaxLength = nMaxLen
    End Sub

    ' With autocomplete on, typing asks the form for its data and shows the matching rows under the field.
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        Dim frm As FRM__CHIL = TryCast(FindForm(), FRM__CHIL)
        If Not bAutocompletamento OrElse frm Is Nothing OrElse frm.oApp Is Nothing OrElse frm.oApp.styleVisAutocomplete = 0 Then Return
        If Text.Trim = "" Then
            frm.frmAuto.Hide()
            Return
        End If
        ' Text set by code while another control has focus opens nothing, although blank text
        ' still hides the window above.
        If Not Focused Then Return
        Dim nLeft, nTop, nWidth, nHeight As Integer
        AutocompleteCalcTopLeft(Me, nLeft, nTop, nWidth, nHeight)
        frm.AutocompleteShow(Me, NTSDbField, Text, nLeft, nTop, nWidth, nHeight)
    End Sub

    Public Sub AutocompleteCalcTopLeft(ByVal ctl As Control, ByRef nLeft As Integer, ByRef nTop As Integer, ByRef nWidth As Integer, ByRef nHeight As Integer)
        Dim frm As Form = ctl.FindForm()
        ' The screen point is converted into the form's client coordinates; without a form, it
        ' stays in screen coordinates.
        Dim pt As Point = ctl.PointToScreen(Point.Empty)
        If frm IsNot Nothing Then pt = frm.PointToClient(pt)
        nLeft = pt.X
        nTop = pt.Y
        nWidth = ctl.Width
        nHeight = ctl.Height
    End Sub
End Class

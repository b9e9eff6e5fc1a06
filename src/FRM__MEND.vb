' A popup list in which hovering highlights the row under the pointer, a mouse press chooses that
' row, and leaving the list outside the form's bounds dismisses it. Each exit path closes the
' form, and the caller reads strProgOut afterwards. A plain row yields the text after a "|", a row
' with more than three fields is returned whole, and Shift-click yields a delete request.
Option Strict Off
Option Explicit On

Public Class FRM__MEND
    Inherits System.Windows.Forms.Form
    Public nTipoMenu As Integer = 0
    ''' <summary>
    ''' Stays "" when the form closes on an empty list, a "---" row or the pointer leaving.
    ''' </summary>
    Public strProgOut As String = ""
    Private Sub FRM__MEND_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strToolTipText As String = "SHIFT + Click delete selected item"
        Dim ToolTip As New ToolTip()
        ToolTip.SetToolTip(Me.liPrg, strToolTipText)
        ToolTip.Active = True
    End Sub
    Private Sub liPrg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles liPrg.MouseDown
        Dim nPos As Integer = 0
        Dim appo As String()
        If Me.liPrg.Items.Count = 0 Then
            Me.Close()
            Exit Sub
        End If
        ' PadRight keeps Substring from throwing on text shorter than three characters.
        If Me.liPrg.Text.PadRight(3).Substring(0, 3) = "---" Then
            Me.Close()
            Exit Sub
        End If
        appo = Me.liPrg.Text.Split("|")
        ' Text such as "a|b|c|d" splits into four parts and is returned unchanged.
        If appo.Length > 3 Then
            strProgOut = Me.liPrg.Text
            Me.Close()
            Exit Sub
        End If
        ' Only Shift, without Ctrl or Alt, gives "DELETE:index:text", e.g. "DELETE:2:abc".
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift And (Control.ModifierKeys And Keys.Control) <> Keys.Control And (Control.ModifierKeys And Keys.Alt) <> Keys.Alt Then
            Me.strProgOut = "DELETE:" + Me.liPrg.SelectedIndex.ToString + ":" + Me.liPrg.Text
            Me.Close()
            Exit Sub
        End If
        ' Search starts at index 100 (or the end of a shorter text); with no "|" from there,
        ' -1 + 1 returns the whole text.
        nPos = Me.liPrg.Text.IndexOf("|", Math.Min(100, Me.liPrg.Text.Length))
        Me.strProgOut = Me.liPrg.Text.Substring(nPos + 1)
        ' A trailing dot is dropped, so "run." becomes "run".
        If Me.strProgOut.EndsWith(".") Then
            Me.strProgOut = Me.strProgOut.Substring(0, Me.strProgOut.Length - 1)
        End If
        Me.Close()
    End Sub
    Private Sub liPrg_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles liPrg.MouseMove
        Dim Altezza As Integer = 0
        Dim Elemento As Integer = 0
        If Me.liPrg.Items.Count = 0 Then Exit Sub
        ' Row height 15: Y = 31 gives 2, rounded up to 3, so index 2.
        Altezza = Me.liPrg.ItemHeight
        Elemento = e.Y \ Altezza
        If (Elemento * Altezza) < e.Y Then
            Elemento = Elemento + 1
        End If
        ' Y = 0 gives index -1, which clears the selection.
        If (Elemento - 1) < Me.liPrg.Items.Count Then
            Me.liPrg.SelectedIndex = Elemento - 1
        End If
    End Sub
    Private Sub liPrg_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles liPrg.MouseLeave
        Dim bChiudi As Boolean = True

        ' Cursor.Position is in screen coordinates, as are Left and Top of this form, so the form
        ' stays open while the pointer is still within its rectangle.
        If Me.Left <= Cursor.Position.X And Me.Left + Me.Width >= Cursor.Position.X Then
            If Me.Top <= Cursor.Position.Y And Me.Top + Me.Height >= Cursor.Position.Y Then
                bChiudi = False
            End If
        End If
        If bChiudi = True Then Me.Close()
    End Sub

End Class

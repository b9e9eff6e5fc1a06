''' <summary>
''' A tile for one list. NTSSetParam reads the list number from dPar1 and labels the tile with the
''' title, with "Tutti" for -1, or with the name found among the menu's lists. A left mouse press
''' highlights the tile, raises ListaSelezionata and, for positive numbers, starts a Link drag that
''' carries the tile. Editable shows a text box over the label, and validating it renames a positive
''' list. Cancella deletes a positive list through the menu, then removes and disposes the tile.
''' </summary>
Public Class NTSXXLISR
    Inherits NTSUserControl

    Public ReadOnly lbLista As New Label
    Public ReadOnly edNomeLista As New TextBox

    Public Event AggiornaListe(ByVal sender As Object, ByRef e As NTSEventArgs)
    Public Event ListaSelezionata(ByVal sender As Object, ByRef e As NTSEventArgs)

    Public lLista As Integer

    Public Sub New()
        lbLista.Dock = DockStyle.Fill
        lbLista.TextAlign = ContentAlignment.MiddleCenter
        edNomeLista.Dock = DockStyle.Top
        edNomeLista.Visible = False
        Controls.Add(lbLista)
        Controls.Add(edNomeLista)
        Size = New Size(150, 40)
        BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        AddHandler lbLista.MouseDown, AddressOf Lista_MouseDown
        AddHandler MouseDown, AddressOf Lista_MouseDown
        AddHandler edNomeLista.Validated, AddressOf edNomeLista_Validated
    End Sub

    Public Overrides Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strTitle As String, ByVal strProgr As String, ByVal Par As CLE__CLDP)
        MyBase.NTSSetParam(Menu, strTitle, strProgr, Par)
        lLista = CLN__STD.NTSCInt(Par.dPar1)
        If strTitle <> "" Then
            lbLista.Text = strTitle
        ElseIf lLista = -1 Then
            lbLista.Text = "Tutti"
        Else
            Dim dtt As DataTable = Nothing
            oMenu.SocialCercaListe(dtt)
            ' The filter concatenates the number: list 12 gives "tb_codsuli = 12", and with no
            ' matching row the text falls back to "Lista 12".
            Dim dr As DataRow = dtt.Select("tb_codsuli = " & lLista).FirstOrDefault
            lbLista.Text = If(dr Is Nothing, "Lista " & lLista, CLN__STD.NTSCStr(dr!tb_dessuli))
        End If
    End Sub

    Public Sub SetSelected(ByVal bDeseleziona As Boolean)
        ' True restores the system colors and False highlights; the tile's own mouse handler only
        ' ever highlights.
        If bDeseleziona Then
            BackColor = SystemColors.Control
            lbLista.ForeColor = SystemColors.ControlText
        Else
            BackColor = SystemColors.Highlight
            lbLista.ForeColor = SystemColors.HighlightText
        End If
    End Sub

    Public Sub Editable()
        edNomeLista.Text = lbLista.Text
        edNomeLista.Visible = True
    End Sub

    Public Sub edNomeLista_Validated(ByVal sender As Object, ByVal e As EventArgs)
        ' And evaluates both sides; the box is hidden whether or not the rename happened, and -1
        ' or 0 are never renamed.
        If edNomeLista.Text.Trim <> "" And lLista > 0 Then
            oMenu.SocialRinominaLista(lLista, edNomeLista.Text.Trim)
            lbLista.Text = edNomeLista.Text.Trim
        End If
        edNomeLista.Visible = False
    End Sub

    Public Sub Cancella()
        If lLista > 0 Then oMenu.SocialCancellaLista(lLista)
        If Parent IsNot Nothing Then Parent.Controls.Remove(Me)
        Dispose()
    End Sub

    Private Sub Lista_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button <> MouseButtons.Left Then Return
        SetSelected(False)
        Dim ea As New NTSEventArgs("S", lLista.ToString)
        RaiseEvent ListaSelezionata(Me, ea)
        If lLista > 0 Then DoDragDrop(Me, DragDropEffects.Link)
    End Sub
End Class

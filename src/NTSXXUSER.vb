''' <summary>
''' A tile for one related user: NTSSetParam takes the name from strPar1 and shows it. A left mouse
''' press highlights the tile, raises UserSelezionato with "S" and the name, then starts a Link drag
''' that carries the tile. Cancella asks the menu to remove the relation between the logged-in user
''' and this one, then removes and disposes the tile.
''' </summary>
Public Class NTSXXUSER
    Inherits NTSUserControl

    Private ReadOnly lbUser As New Label

    Public Event AggiornaUser(ByVal sender As Object, ByRef e As NTSEventArgs)
    Public Event UserSelezionato(ByVal sender As Object, ByRef e As NTSEventArgs)
    Public Event AggiornaListe(ByVal sender As Object, ByRef e As NTSEventArgs)

    Public strUser As String = ""

    Public Sub New()
        lbUser.Dock = DockStyle.Fill
        lbUser.TextAlign = ContentAlignment.MiddleCenter
        Controls.Add(lbUser)
        Size = New Size(150, 60)
        BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        AddHandler lbUser.MouseDown, AddressOf User_MouseDown
        AddHandler MouseDown, AddressOf User_MouseDown
    End Sub

    Public Overrides Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strTitle As String, ByVal strProgr As String, ByVal Par As CLE__CLDP)
        MyBase.NTSSetParam(Menu, strTitle, strProgr, Par)
        strUser = Par.strPar1
        lbUser.Text = strUser
    End Sub

    Public Sub SetSelected(ByVal bDeseleziona As Boolean)
        If bDeseleziona Then
            BackColor = SystemColors.Control
            lbUser.ForeColor = SystemColors.ControlText
        Else
            BackColor = SystemColors.Highlight
            lbUser.ForeColor = SystemColors.HighlightText
        End If
    End Sub

    Public Sub Cancella()
        ' The call goes through an Object reference, so it is bound late at run time instead of
        ' being checked against CLE__MENU at compile time.
        Dim oEntity As Object = oMenu
        oEntity.SocialCancellaRelaz(oMenu.App.User.Nome, strUser)
        If Parent IsNot Nothing Then Parent.Controls.Remove(Me)
        Dispose()
    End Sub

    Private Sub User_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button <> MouseButtons.Left Then Return
        SetSelected(False)
        Dim ea As New NTSEventArgs("S", strUser)
        RaiseEvent UserSelezionato(Me, ea)
        DoDragDrop(Me, DragDropEffects.Link)
    End Sub
End Class

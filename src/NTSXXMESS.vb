Public Class NTSXXMESS
    Inherits NTSUserControl

    Private ReadOnly lbPost As New Label

    Public Event AggiornamentoInterfaccia(ByVal sender As Object, ByRef e As NTSEventArgs)
    Public Event ForzaAggiornamentoPost(ByVal sender As Object, ByRef e As NTSEventArgs)

    Public lPostId As Integer

    Public Sub New()
        lbPost.Dock = DockStyle.Fill
        Controls.Add(lbPost)
        Dock = DockStyle.Top
        Height = 60
    End Sub

    Public Overrides Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strTitle As String, ByVal strProgr As String, ByVal Par As CLE__CLDP)
        MyBase.NTSSetParam(Menu, strTitle, strProgr, Par)
        lPostId = CLN__STD.NTSCInt(Par.dPar1)
        AggiornaPost(True)
    End Sub

    Public Sub AggiornaPost(ByVal bPrimoCaricamento As Boolean)
        lbPost.Text = If(strTitolo <> "", strTitolo, "Post " & lPostId)
        Dim ea As New NTSEventArgs("AGGIORNA", lPostId.ToString)
        RaiseEvent AggiornamentoInterfaccia(Me, ea)
    End Sub
End Class

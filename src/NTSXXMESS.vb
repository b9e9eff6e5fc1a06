''' <summary>
''' A block showing one post: the author and time in bold, then the text, then its comments in gray.
''' NTSSetParam reads the post id from dPar1 and loads it. AggiornaPost fetches the post and its
''' comments from the menu, sizes each label to its wrapped text, sets the control's height to their
''' sum, and raises AggiornamentoInterfaccia with "AGGIORNA" and the id.
''' </summary>
Public Class NTSXXMESS
    Inherits NTSUserControl

    Private ReadOnly lbAutore As New Label
    Private ReadOnly lbPost As New Label
    Private ReadOnly lbCommenti As New Label

    Public Event AggiornamentoInterfaccia(ByVal sender As Object, ByRef e As NTSEventArgs)
    Public Event ForzaAggiornamentoPost(ByVal sender As Object, ByRef e As NTSEventArgs)

    Public lPostId As Integer

    Public Sub New()
        lbAutore.Dock = DockStyle.Top
        lbAutore.Height = 20
        lbAutore.Font = New Font(Font, FontStyle.Bold)
        lbPost.Dock = DockStyle.Top
        lbCommenti.Dock = DockStyle.Top
        lbCommenti.ForeColor = SystemColors.GrayText
        ' Top-docked controls stack starting from the last one added, so adding comments first
        ' puts author, post and comments in that order from the top.
        Controls.Add(lbCommenti)
        Controls.Add(lbPost)
        Controls.Add(lbAutore)
        Dock = DockStyle.Top
        Height = 60
    End Sub

    Public Overrides Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strTitle As String, ByVal strProgr As String, ByVal Par As CLE__CLDP)
        MyBase.NTSSetParam(Menu, strTitle, strProgr, Par)
        lPostId = CLN__STD.NTSCInt(Par.dPar1)
        AggiornaPost(True)
    End Sub

    Public Sub AggiornaPost(ByVal bPrimoCaricamento As Boolean)
        Dim dttPost As DataTable = Nothing
        Dim dttComm As DataTable = Nothing
        If oMenu.SocialGetPost(lPostId, dttPost, dttComm) Then
            Dim dr As DataRow = dttPost.Rows(0)
            lbAutore.Text = CLN__STD.NTSCStr(dr!spt_opnome) & " - " & CLN__STD.NTSCDate(dr!spt_dtorpost).ToString("g")
            lbPost.Text = CLN__STD.NTSCStr(dr!spt_testo)
            lbCommenti.Text = String.Join(vbCrLf, dttComm.Rows.Cast(Of DataRow).Select(Function(c) CLN__STD.NTSCStr(c!spc_opnome) & " (" & CLN__STD.NTSCDate(c!spc_dtorcomm).ToString("g") & "): " & CLN__STD.NTSCStr(c!spc_testo)))
        End If
        ' When the fetch fails, the old texts are still resized and the event is still raised. The
        ' wrap width is the control width minus 10, but at least 100, so a width of 60 measures at
        ' 100.
        Dim nLarghezza As Integer = Math.Max(Width - 10, 100)
        ' The trailing space keeps one line of height for an empty post, and each height adds 6
        ' pixels of padding; an empty comment list gets a height of 0.
        lbPost.Height = TextRenderer.MeasureText(lbPost.Text & " ", lbPost.Font, New Size(nLarghezza, 0), TextFormatFlags.WordBreak).Height + 6
        lbCommenti.Height = If(lbCommenti.Text = "", 0, TextRenderer.MeasureText(lbCommenti.Text, lbCommenti.Font, New Size(nLarghezza, 0), TextFormatFlags.WordBreak).Height + 6)
        Height = lbAutore.Height + lbPost.Height + lbCommenti.Height + 6
        Dim ea As New NTSEventArgs("AGGIORNA", lPostId.ToString)
        RaiseEvent AggiornamentoInterfaccia(Me, ea)
    End Sub
End Class

' Stand-in forms of the suite's BNXXSOCI program (see FRMPROGRAMMA), and its news filter.
Public Class FRMXXNEWP
    Inherits FRMPROGRAMMA
End Class
Public Class FRMXXNEWU
    Inherits FRMPROGRAMMA
End Class
Public Class FRMXXCANC
    Inherits FRMPROGRAMMA
End Class
Public Class FRMXXPERM
    Inherits FRMPROGRAMMA
End Class
' The news filter: the operator ticks, among himself and his relations, the authors whose posts the news
' show; ctlPar1 hands back their names (column spt_opnome), Nothing when none is ticked. Closed without
' "Applica", the filter stays as it was.
Public Class FRMXXFILT
    Inherits FRM__CHIL

    Public liAutori As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
    Public WithEvents cmdApplica As New Button With {.Text = "Applica", .Dock = DockStyle.Bottom}

    Private Sub FRMXXFILT_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim dttRelaz As DataTable = Nothing
        Text = "Filtri"
        Controls.Add(liAutori)
        Controls.Add(cmdApplica)
        oMenu.SocialCercaRelazioni("", False, 0, dttRelaz)
        liAutori.Items.Add(oApp.User.Nome)
        For Each dr As DataRow In dttRelaz.Rows
            liAutori.Items.Add(dr!opNome)
        Next
        If TypeOf oCallParams.ctlPar1 Is DataTable Then
            For Each dr As DataRow In CType(oCallParams.ctlPar1, DataTable).Rows
                If liAutori.Items.Contains(dr!spt_opnome) Then liAutori.SetItemChecked(liAutori.Items.IndexOf(dr!spt_opnome), True)
            Next
        End If
    End Sub

    Private Sub cmdApplica_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdApplica.Click
        Dim dttFiltri As New DataTable
        dttFiltri.Columns.Add("spt_opnome")
        For Each strAutore As String In liAutori.CheckedItems
            dttFiltri.Rows.Add(strAutore)
        Next
        oCallParams.ctlPar1 = If(dttFiltri.Rows.Count = 0, Nothing, dttFiltri)
        Close()
    End Sub
End Class
Public Class FRMXXCOMS
    Inherits FRMPROGRAMMA
End Class

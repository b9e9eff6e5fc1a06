' Stand-in for a program of the suite that is not in this project: it opens, shows its title and what it
' was handed, and closes. Each stand-in program (BNXXSOCI.dll ...) names its forms after this one.
Public Class FRMPROGRAMMA
    Inherits FRM__CHIL

    Public lbDati As New Label With {.Dock = DockStyle.Fill, .Padding = New Padding(8)}
    Public WithEvents cmdChiudi As New Button With {.Text = "Chiudi", .Dock = DockStyle.Bottom}

    ' The title is there before the menu announces the program in "Passa a".
    Public Sub New()
        Text = GetType(FRMPROGRAMMA).Assembly.GetName.Name & "." & Me.GetType.Name
    End Sub

    Private Sub FRMPROGRAMMA_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Size = New Size(420, 260)
        Controls.Add(lbDati)
        Controls.Add(cmdChiudi)
        lbDati.Text = Text & vbCrLf & "Programma: " & GetType(FRMPROGRAMMA).Assembly.GetName.Name & "." & Me.GetType.Name & vbCrLf & "Ditta: " & DittaCorrente
        If Not oCallParams Is Nothing Then
            lbDati.Text &= vbCrLf & "Parametri: " & String.Join(" | ", oCallParams.strPar1, oCallParams.strPar2, oCallParams.strPar3, oCallParams.strParam, oCallParams.dPar1.ToString)
        End If
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChiudi.Click
        Close()
    End Sub
End Class

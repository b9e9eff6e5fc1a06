' Stand-in for a program of the suite that is not in this project: it opens, shows its title and what it
' was handed, raises to the menu the events the suite's programs raise (print preview, show the menu, a
' message, a chat message), and closes. Each stand-in program (BNXXSOCI.dll ...) names its forms after this one.
Public Class FRMPROGRAMMA
    Inherits FRM__CHIL

    Public lbDati As New Label With {.Dock = DockStyle.Fill, .Padding = New Padding(8)}
    Public WithEvents cmdChiudi As New Button With {.Text = "Chiudi", .Dock = DockStyle.Bottom}
    Public WithEvents cmdStampa As New Button With {.Text = "Stampa", .Dock = DockStyle.Bottom}
    Public WithEvents cmdMenu As New Button With {.Text = "Mostra il menu", .Dock = DockStyle.Bottom}
    Public WithEvents cmdMessaggio As New Button With {.Text = "Messaggio", .Dock = DockStyle.Bottom}
    Public WithEvents cmdChat As New Button With {.Text = "Messaggio in chat", .Dock = DockStyle.Bottom}

    ' The title is there before the menu announces the program in "Passa a".
    Public Sub New()
        Text = GetType(FRMPROGRAMMA).Assembly.GetName.Name & "." & Me.GetType.Name
    End Sub

    Private Sub FRMPROGRAMMA_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Size = New Size(420, 360)
        Controls.Add(lbDati)
        Controls.AddRange(New Control() {cmdChiudi, cmdChat, cmdMessaggio, cmdMenu, cmdStampa})
        lbDati.Text = Text & vbCrLf & "Programma: " & GetType(FRMPROGRAMMA).Assembly.GetName.Name & "." & Me.GetType.Name & vbCrLf & "Ditta: " & DittaCorrente
        If Not oCallParams Is Nothing Then
            lbDati.Text &= vbCrLf & "Parametri: " & String.Join(" | ", oCallParams.strPar1, oCallParams.strPar2, oCallParams.strPar3, oCallParams.strParam, oCallParams.dPar1.ToString)
        End If
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChiudi.Click
        Close()
    End Sub

    ' Prints what the program shows: a print job of the report engine, whose preview the menu opens.
    Private Sub cmdStampa_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStampa.Click
        Dim oReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument With {.Titolo = Text}
        oReport.Righe.AddRange(lbDati.Text.Split(New String() {vbCrLf}, StringSplitOptions.None))
        oMenu.ThrowRemoteEvent(New NTSEventArgs("CRPEPREVIEW", DittaCorrente & "§0§" & CrystalDecisions.CrystalReports.Engine.PrintJobs.Open(oReport).ToString), Me)
    End Sub

    Private Sub cmdMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMenu.Click
        oMenu.ThrowRemoteEvent(New NTSEventArgs("SHOWMENU", ""), Me)
    End Sub

    Private Sub cmdMessaggio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMessaggio.Click
        oMenu.ThrowRemoteEvent(New NTSEventArgs("ThreadProcess", "Elaborazione di " & Text & " terminata"), Me)
    End Sub

    ' A chat message travels as a file, whose path follows "*MSG*: ".
    Private Sub cmdChat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChat.Click
        Dim strFile As String = IO.Path.GetTempFileName
        IO.File.WriteAllText(strFile, oApp.User.Nome & ": " & Text)
        oMenu.ThrowRemoteEvent(New NTSEventArgs("ThreadProcess", "*MSG*: " & strFile), Me)
    End Sub
End Class

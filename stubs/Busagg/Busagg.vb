' Stand-in for the suite's updater: it opens, shows what it was handed, and closes.
Module Busagg
    Public Sub Main(ByVal aArgs() As String)
        MessageBox.Show("Aggiornamenti" & vbCrLf & String.Join(" ", aArgs), "Busagg")
    End Sub
End Module

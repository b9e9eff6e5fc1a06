' Stand-in for the suite's chat (buschat.exe): it opens, shows the message it was handed, and closes.
Module Buschat
    Public Sub Main(ByVal aArgs() As String)
        MessageBox.Show(String.Join(" ", aArgs), "Chat")
    End Sub
End Module

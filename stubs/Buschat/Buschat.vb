' Stand-in for the suite's chat (buschat.exe): it opens, shows the message of the file it was handed, and closes.
Module Buschat
    Public Sub Main(ByVal aArgs() As String)
        Dim strMsg As String = String.Join(" ", aArgs)
        If IO.File.Exists(strMsg) Then strMsg = IO.File.ReadAllText(strMsg)
        MessageBox.Show(strMsg, "Chat")
    End Sub
End Module

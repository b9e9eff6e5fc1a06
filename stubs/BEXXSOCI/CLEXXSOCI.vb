' Stand-in for the social entity of the suite's BNXXSOCI program: it keeps what Init hands it.
Public Class CLEXXSOCI
    Public oApp As Object = Nothing
    Public strNomeSessione As String = ""

    Public Function Init(ByVal App As Object, ByVal oScript As Object, ByVal oCleComm As Object, ByVal strNome As String, _
                         ByVal bRemoting As Boolean, ByVal strRemoteServer As String, ByVal strRemotePort As String) As Boolean
        oApp = App
        strNomeSessione = strNome
        Return True
    End Function
End Class

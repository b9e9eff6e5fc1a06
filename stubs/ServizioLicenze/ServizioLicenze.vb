' Stand-in for the vendor's licence and purchase web service: it takes every request and always refuses it.
Public Class ServizioLicenze
    ''' <summary>strAzione is ACQUISTO, ATTIVAZIONE, VERIFICA or REVOCADISDETTA. Returns the refusal, never an activation key.</summary>
    Public Function Invia(ByVal strAzione As String, ByVal hDati As Dictionary(Of String, String), ByRef strRisposta As String) As Boolean
        strRisposta = "Il servizio licenze ha rifiutato la richiesta (" & strAzione & "): servizio non disponibile."
        Return False
    End Function
End Class

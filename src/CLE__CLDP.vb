''' <summary>
''' Loose set of values a caller hands to RunChild, which passes it unchanged to the child form's
''' Init.
''' </summary>
Public Class CLE__CLDP
    Public strPar1 As String = ""
    Public strPar2 As String = ""
    Public strPar3 As String = ""
    Public strParam As String = ""
    Public bPar1 As Boolean = False
    Public bPar2 As Boolean = False
    Public bPar5 As Boolean = False
    Public dPar1 As Decimal = 0
    Public dPar2 As Decimal = 0
    Public ctlPar1 As Object = Nothing
End Class

Public Class CLA__DBAS
    Public Nome As String = ""
    Public Tipo As String = "PostgreSQL"
End Class

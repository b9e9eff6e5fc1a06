''' <summary>
''' Event arguments carrying an event type string and a message, both empty unless passed to the
''' constructor.
''' </summary>
Public Class NTSEventArgs
    Inherits EventArgs
    Public TipoEvento As String = ""
    Public Message As String = ""

    Public Sub New()
    End Sub

    Public Sub New(ByVal strTipoEvento As String, ByVal strMessage As String)
        TipoEvento = strTipoEvento
        Message = strMessage
    End Sub
End Class

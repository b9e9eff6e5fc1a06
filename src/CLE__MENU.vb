Public Class CLE__MENU
    Public Event RemoteEvent(ByVal sender As Object, ByRef e As NTSEventArgs)

    Private oApp As CLE__APP = Nothing

    Public ReadOnly Property App() As CLE__APP
        Get
            Return oApp
        End Get
    End Property
End Class

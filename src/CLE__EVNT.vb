''' <summary>
''' Shows progress text on one label supplied by the caller; Refresh repaints it during long work.
''' </summary>
Public Class CLE__EVNT
    Private lbShared As Label = Nothing

    Public Sub SetSharedLabel(ByVal lbLabel As Label)
        lbShared = lbLabel
    End Sub

    Public Sub ShowSharedMessage(ByVal strMsg As String)
        If lbShared Is Nothing OrElse lbShared.IsDisposed Then Return
        lbShared.Text = strMsg
        lbShared.Refresh()
    End Sub
End Class

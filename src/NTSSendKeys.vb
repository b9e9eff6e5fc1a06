''' <summary>
''' Sends keystrokes through SendKeys: option 0 returns at once, and any other value waits until
''' they are processed.
''' </summary>
Public Class NTSSendKeys
    Public Shared Sub Send(ByVal nOption As Integer, ByVal strKeys As String)
        If nOption = 0 Then
            SendKeys.Send(strKeys)
        Else
            SendKeys.SendWait(strKeys)
        End If
    End Sub
End Class

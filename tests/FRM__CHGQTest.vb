''' <summary>
''' Tests the password change form for operator bianchi. A confirmation that differs from the new
''' password only in the case of one letter is refused with one message and leaves the form open. A
''' matching pair closes the form, after which CheckOperatore returns 0 for the new password and -1
''' for the old one. The Finally block always sets the stored password back to the encrypted
''' "bianchi" with a date 87 days back, even when an assertion fails.
''' </summary>
Public Class FRM__CHGQTest
    ''' <summary>
    ''' The user name and the current password reach the form through strPar1 and strPar2 of the
    ''' CLE__CLDP passed as Init's second argument.
    ''' </summary>
    Private Function Apri(ByVal oMenu As CLE__MENU, ByVal strUser As String, ByVal strPwd As String) As FRM__CHGQ
        Dim fmChgq As New FRM__CHGQ
        Dim objPar As New CLE__CLDP With {.strPar1 = strUser, .strPar2 = strPwd}
        fmChgq.Init(oMenu, objPar, "", Nothing)
        fmChgq.Show()
        Return fmChgq
    End Function

    <Fact>
    Public Sub CambioPasswordValeAlProssimoAccesso()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = ApriMenu("", oApp)
                   Dim fmChgq As FRM__CHGQ = Apri(oMenu, "bianchi", "bianchi")
                   fmChgq.edPwd.Text = "nuova"
                   ' "nuova" and "Nuova" differ only in case, so the match between the two boxes
                   ' must be case-sensitive.
                   fmChgq.edPwd2.Text = "Nuova"
                   fmChgq.cmdCambia.PerformClick()
                   Assert.Contains("NON coincide", Assert.Single(oApp.lMessaggi))
                   Assert.True(fmChgq.Visible)
                   Try
                       fmChgq.edPwd2.Text = "nuova"
                       fmChgq.cmdCambia.PerformClick()
                       Assert.False(fmChgq.Visible)
                       Assert.Equal(0, oMenu.CheckOperatore("bianchi", "nuova"))
                       Assert.Equal(-1, oMenu.CheckOperatore("bianchi", "bianchi"))
                   Finally
                       Dim strCript As String = ""
                       ' PwdCript returns the encrypted text through its second argument, and that
                       ' text is then bound to @p0.
                       PwdCript("bianchi", strCript)
                       ' Besides the password, opdtpwd is set to CURRENT_DATE - 87, so the row's
                       ' password date is fixed at a known age for the tests that follow.
                       oApp.DbAp.Execute("UPDATE operat SET oppasswd = @p0, opdtpwd = CURRENT_DATE - 87 WHERE opnome = 'bianchi'", strCript)
                   End Try
               End Sub)
    End Sub
End Class

Public Class FRMMENUSocialTest
    Private Shared Sub Attendi(Optional ByVal nMs As Integer = 300)
        Dim dtFine As Date = Now.AddMilliseconds(nMs)
        Do While Now < dtFine
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    <Fact>
    Public Sub OspiteSenzaModuloEsceConIlSoloMessaggio()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:ospite /P:ospite", oApp, fmBusExe)
                       Attendi()
                       Assert.Equal({"Non si dispone dei moduli necessari per far accedere un utente Guest."}, oApp.lMessaggi)
                       Assert.True(fmBusExe.IsDisposed)
                   End Using
               End Sub)
    End Sub
End Class

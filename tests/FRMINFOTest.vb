Public Class FRMINFOTest
    Private Function Apri(ByVal oMenu As CLE__MENU) As FRMINFO
        Dim frmInfo As New FRMINFO With {.strVersion = "SytaVan 1.0 (64bit) "}
        frmInfo.Init(oMenu.App, Nothing, "", Nothing)
        frmInfo.oMenu = oMenu
        frmInfo.DittaCorrente = "*"
        frmInfo.Show()
        Return frmInfo
    End Function

    <Fact>
    Public Sub DatiProdottoSenzaLicenzaEAvvisoNascostoDaRmtxlc()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   Dim frmInfo As FRMINFO = Apri(oMenu)
                   Assert.Equal("SytaVan 1.0 (64bit) ", frmInfo.lbBusnet.Text)
                   Assert.Equal("", frmInfo.lbNomlic.Text)
                   Assert.Equal("Numero di serie: ", frmInfo.lbSerie.Text)
                   Assert.Contains("2025", frmInfo.lbCopy.Text)
                   Assert.True(frmInfo.lbAlert.Visible)
                   frmInfo.Dispose()
                   ' The option is saved before the form is built again, because the second form
                   ' is expected to read rmtxlc when it opens.
                   oMenu.SaveSettingBus("OPZIONI", ".", ".", "rmtxlc", "-1", " ", "NNN", "...", "...")
                   Try
                       frmInfo = Apri(oMenu)
                       Assert.False(frmInfo.lbAlert.Visible)
                       Assert.False(frmInfo.lbCopyright.Visible)
                   Finally
                       ' The registry row is deleted in Finally, so the alert shows again for
                       ' other tests.
                       oApp.DbAp.Execute("DELETE FROM registro WHERE rgchiave = 'rmtxlc'")
                   End Try
                   Assert.Empty(oApp.lMessaggi)
               End Sub)
    End Sub
End Class

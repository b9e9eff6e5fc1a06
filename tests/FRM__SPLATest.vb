''' <summary>
''' Shows the splash form with a version string and an app object whose image folder lies under the
''' program directory. It routes a shared progress message into the form's progress label, then
''' checks the version, licence, serial and progress texts and that the background image is as wide
''' as the form.
''' </summary>
Public Class FRM__SPLATest
    <Fact>
    Public Sub MostraVersioneLicenzaImmagineEProgresso()
        Ui.Run(Sub()
                   Dim oApp As New CLE__APP With {.ChildImageDir = IO.Path.Combine(Ui.ProgramDir, "Images")}
                   Dim fmSplash As New FRM__SPLA With {.oApp = oApp, .strVersion = "SytaVan 1.0"}
                   fmSplash.Show()
                   Dim oEvnt As New CLE__EVNT
                   oEvnt.SetSharedLabel(fmSplash.lbProgres)
                   oEvnt.ShowSharedMessage("Apertura database")
                   Assert.Equal("SytaVan 1.0", fmSplash.lbVersion.Text)
                   Assert.Equal("NON LICENZIATO", fmSplash.lbLicenza.Text)
                   Assert.Equal("Numero di serie: 0", fmSplash.lbChiave.Text)
                   Assert.Equal("Apertura database", fmSplash.lbProgres.Text)
                   Assert.NotNull(fmSplash.BackgroundImage)
                   Assert.Equal(fmSplash.BackgroundImage.Width, fmSplash.Width)
                   fmSplash.Close()
                   fmSplash.Dispose()
                   ' Sent after the form is disposed; any exception here would be rethrown by
                   ' Ui.Run and fail the test.
                   oEvnt.ShowSharedMessage("dopo la chiusura")
               End Sub)
    End Sub
End Class

''' <summary>
''' Drives the print preview form that the menu opens when a report asks for it. A shared helper
''' opens a print job and raises the CRPEPREVIEW entity event on a menu form. One test checks the
''' preview's company and job number, its registration in the menu's report-form list, and that
''' closing it releases the job. The other test presses Publish and follows the exported PDF into
''' the new-post form.
''' </summary>
Public Class FRMCRPETest
    ' The report engine opens a print job and asks the menu for its preview, as a child program's print does.
    Private Function Anteprima(ByVal oMenu As CLE__MENU, ByRef nJob As Integer) As FRMCRPE
        Dim oReport As New ReportDocument With {.Titolo = "Vendite"}
        oReport.Righe.Add("Totale 100")
        nJob = PrintJobs.Open(oReport)
        Dim frmMenu As New FRMMENU With {.oMenu = oMenu, .oApp = oMenu.App}
        ' The event text is the company, a zero and the job number, joined by the section sign;
        ' the first test reads DittaCorrente and nPjob back from it.
        frmMenu.GestisciEventiEntity(Nothing, New NTSEventArgs("CRPEPREVIEW", "DITTA2§0§" & nJob.ToString))
        ' The newest FRMCRPE is taken as the preview that this event just opened.
        Return Application.OpenForms.OfType(Of FRMCRPE).Last
    End Function

    <Fact>
    Public Sub AnteprimaSiApreESiChiudeChiudendoIlJob()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   Dim nJob As Integer
                   Dim frmCrpe As FRMCRPE = Anteprima(oMenu, nJob)
                   Assert.Equal("DITTA2", frmCrpe.DittaCorrente)
                   Assert.Equal(nJob, frmCrpe.nPjob)
                   Assert.Contains(frmCrpe.Handle.ToInt32, oMenu.lReportsForm)
                   frmCrpe.Close()
                   Assert.Null(PrintJobs.Item(nJob))
               End Sub)
    End Sub

    <Fact>
    Public Sub PubblicaEsportaIlPdfEApreIlNuovoPost()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   Dim nJob As Integer
                   Dim frmCrpe As FRMCRPE = Anteprima(oMenu, nJob)
                   ' The title comes from the engine's native preview window, which needs user32: here it is set as the form's Load sets it.
                   frmCrpe.Text = "CR " & oMenu.CrpeVersion & " - Vendite [1]"
                   Dim strPdf As String = ""
                   AddHandler oMenu.RemoteEvent, Sub(sender As Object, ByRef e As NTSEventArgs)
                                                     ' The PDF is read while ADDPASSAA is raised, because
                                                     ' by the time PerformClick returns the file has been
                                                     ' removed, as the final File.Exists check shows.
                                                     If e.TipoEvento = "ADDPASSAA" Then strPdf = IO.File.ReadAllText(oApp.AscDir & "/Vendite.pdf")
                                                 End Sub
                   frmCrpe.cmdPubblica.PerformClick()
                   Dim frmPost As Form = Application.OpenForms.Cast(Of Form).Last
                   Assert.Equal("FRMXXNEWP", frmPost.GetType.Name)
                   Assert.Equal(oApp.AscDir & "\Vendite.pdf", CType(frmPost, FRM__CHIL).oCallParams.strPar1)
                   Assert.StartsWith("%PDF-1.4", strPdf)
                   Assert.Contains("(Totale 100) Tj", strPdf)
                   Assert.False(IO.File.Exists(oApp.AscDir & "/Vendite.pdf"))
                   frmPost.Close()
                   frmCrpe.Close()
               End Sub)
    End Sub
End Class

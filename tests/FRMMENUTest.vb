Public Class FRMMENUTest
    <Fact>
    Public Sub AvvioConOperatoreDaRigaDiComando()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:admin", oApp, fmBusExe)
                       Assert.Equal("SytaVan - sytavanaz1/DITTA1 [admin]", frmMenu.Text)
                       Assert.Equal(0, frmMenu.nMenuOld)
                       Assert.Empty(Application.OpenForms.OfType(Of FRM__SPLA))
                       Assert.Equal({"1|Sistema", "2|Social", "3|CRM", "4|Utilita'"}, frmMenu.trMenu.Nodes.Cast(Of TreeNode).Take(4).Select(Function(n) n.Text))
                       Assert.Equal("BNXXSOCI.FRMXXNEWU", frmMenu.trMenu.Nodes(1).Nodes(0).Name)
                       Assert.Contains(frmMenu.liRecent.Items.Cast(Of Object), Function(o) o.ToString.StartsWith("Menu compatto"))
                       Assert.Contains("Gestione attivita'", frmMenu.liMnucustom.Items(1).ToString)
                       Assert.True(frmMenu.dttMenupop.Rows.Count > 10)
                       Assert.Same(fmBusExe, frmMenu.Owner)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub PasswordSbagliataPoiAccessoDalDialogo()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       oDialoghi.Su(Of FRM__SCOP)(Sub(fmScop)
                                                      fmScop.edNome.Text = "mario"
                                                      fmScop.edPwd.Text = "mario"
                                                      fmScop.cmdProcedi.PerformClick()
                                                      fmScop.grvAziende.FocusedRowHandle = 1
                                                      fmScop.cmdProcedi.PerformClick()
                                                  End Sub)
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:sbagliata", oApp, fmBusExe)
                       Assert.Equal("Operatore inesistente o Password non corretta", oApp.lMessaggi(0))
                       Assert.Equal("SytaVan - sytavanaz2/DITTA1 [mario]", frmMenu.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AccessoAnnullatoChiudeTutto()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       oDialoghi.Su(Of FRM__SCOP)(Sub(fmScop) fmScop.cmdAnnulla.PerformClick())
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       AvviaMenu("", oApp, fmBusExe, False)
                       Assert.True(fmBusExe.IsDisposed Or Not fmBusExe.Visible)
                   End Using
               End Sub)
    End Sub
End Class

''' <summary>
''' Tests the login and company-selection form FRM__SCOP. A first press of Procedi checks the name
''' and password and fills the company grid. A second press, with a company focused, puts the choice
''' in gstrUtente and gstrAzienda and hides the form. Each rejected login leaves the form visible
''' with a single message. FRM__SCOPAziendaTest covers the language remembered per PC and the
''' company change with the operator already fixed.
''' </summary>
Public Class FRM__SCOPTest
    Private Function Apri(ByRef oApp As AppProva) As FRM__SCOP
        Dim oMenu As CLE__MENU = ApriMenu("", oApp)
        Dim fmScop As New FRM__SCOP
        fmScop.Init(oMenu, Nothing, Nothing, Nothing)
        fmScop.Show()
        ' Pending messages are pumped so the form has finished loading before its fields are set.
        Application.DoEvents()
        Return fmScop
    End Function

    <Fact>
    Public Sub AccessoConNomeEPasswordGiusti()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim fmScop As FRM__SCOP = Apri(oApp)
                   ' Typed with a capital A, yet gstrUtente later comes back as "admin".
                   fmScop.edNome.Text = "Admin"
                   fmScop.edPwd.Text = "admin"
                   fmScop.cmdProcedi.PerformClick()
                   ' The first press lists two companies and focuses sytavanaz1; the second press
                   ' confirms it.
                   Assert.Equal(2, fmScop.grvAziende.RowCount)
                   Assert.Equal("sytavanaz1", fmScop.grvAziende.GetFocusedRowCellValue(fmScop.AzCodaz))
                   fmScop.cmdProcedi.PerformClick()
                   Assert.Equal("admin", fmScop.gstrUtente)
                   Assert.Equal("sytavanaz1", fmScop.gstrAzienda)
                   Assert.False(fmScop.Visible)
                   Assert.Empty(oApp.lMessaggi)
               End Sub)
    End Sub

    <Fact>
    Public Sub GrigliaAziendeMostraIlTestoDelleRighe()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim fmScop As FRM__SCOP = Apri(oApp)
                   fmScop.edNome.Text = "admin"
                   fmScop.edPwd.Text = "admin"
                   fmScop.cmdProcedi.PerformClick()
                   ' The formatted value alone does not prove that the text is drawn, hence the
                   ' pixel check below.
                   Assert.Equal("sytavanaz1", fmScop.grAziende.Rows(0).Cells(0).FormattedValue)
                   Dim oCella As Rectangle = fmScop.grAziende.GetCellDisplayRectangle(0, 0, False)
                   Using bmp As New Bitmap(fmScop.grAziende.Width, fmScop.grAziende.Height)
                       ' The pixel at (Left+1, Top+2) is taken as the cell background. A pixel
                       ' counts as text when its brightness differs from it by more than 0.3, and
                       ' more than 50 such pixels are required.
                       fmScop.grAziende.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
                       Dim nTesto As Integer = 0
                       For x As Integer = oCella.Left To oCella.Right - 1
                           For y As Integer = oCella.Top To oCella.Bottom - 1
                               If Math.Abs(bmp.GetPixel(x, y).GetBrightness - bmp.GetPixel(oCella.Left + 1, oCella.Top + 2).GetBrightness) > 0.3 Then nTesto += 1
                           Next
                       Next
                       Assert.True(nTesto > 50, "sytavanaz1 non si vede: " & nTesto.ToString)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub OperatoriRifiutatiConIlMessaggioDelCodice()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim fmScop As FRM__SCOP = Apri(oApp)
                   ' A wrong password and an unknown operator give the same message. A disabled
                   ' operator and an expired password each have their own.
                   For Each aProva As String() In {New String() {"", "", "Indicare il nome operatore"},
                                                   New String() {"admin", "sbagliata", "inesistente oppure la password non è corretta"},
                                                   New String() {"nessuno", "x", "inesistente oppure la password non è corretta"},
                                                   New String() {"rossi", "rossi", "non è abilitato"},
                                                   New String() {"verdi", "verdi", "password scaduta"}}
                       ' The list is cleared on each pass so Assert.Single counts only this
                       ' attempt's messages.
                       oApp.lMessaggi.Clear()
                       fmScop.edNome.Text = aProva(0)
                       fmScop.edPwd.Text = aProva(1)
                       fmScop.cmdProcedi.PerformClick()
                       Assert.Contains(aProva(2), Assert.Single(oApp.lMessaggi))
                       Assert.True(fmScop.Visible)
                   Next
               End Sub)
    End Sub
End Class

''' <summary>
''' Tests FRM__SCOP where the language setting and the company change outlive a single login.
''' </summary>
Public Class FRM__SCOPAziendaTest
    <Fact>
    Public Sub LinguaRicordataPerPc()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = ApriMenu("", oApp)
                   ' The two passes pick "1" and then "0", so each pass must change the value left
                   ' by the previous one; the first pass requires that "1" is not already
                   ' selected.
                   For Each strLingua As String In {"1", "0"}
                       Dim fmScop As New FRM__SCOP
                       fmScop.Init(oMenu, Nothing, Nothing, Nothing)
                       fmScop.Show()
                       Application.DoEvents()
                       Assert.True(fmScop.cbLingua.Visible)
                       Assert.NotEqual(strLingua, fmScop.cbLingua.SelectedValue)
                       fmScop.cbLingua.SelectedValue = strLingua
                       ' Choosing a language updates oApp.User.Lingua straight away.
                       Assert.Equal(CInt(strLingua), oApp.User.Lingua)
                       fmScop.edNome.Text = "admin"
                       fmScop.edPwd.Text = "admin"
                       ' Login, then confirming the focused company, which is expected to save the
                       ' language.
                       fmScop.cmdProcedi.PerformClick()
                       fmScop.cmdProcedi.PerformClick()
                       fmScop.Dispose()
                       ' The value is read from OPZIONI under "ScopLanguage_" plus the PC name,
                       ' with "0" as the default.
                       Assert.Equal(strLingua, oMenu.GetSettingBus("OPZIONI", ".", ".", "ScopLanguage_" & oMenu.CpuGetPcName, "0", " ", "0"))
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub CambioAziendaConNomeBloccato()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   Dim fmScop As New FRM__SCOP
                   fmScop.Init(oMenu, Nothing, Nothing, Nothing)
                   ' The name and password come from the session opened by Entra.
                   fmScop.edNome.Text = oApp.User.Nome
                   fmScop.edPwd.Text = oApp.User.Pwd
                   ' With the user box disabled and the charset and browse controls hidden, the
                   ' form is used as a company changer.
                   fmScop.fmUser.Enabled = False
                   fmScop.cbCaratteri.Visible = False
                   fmScop.cmdBrowse.Visible = False
                   fmScop.Show()
                   fmScop.Activate()
                   Application.DoEvents()
                   ' The grid is already filled after Show and Activate, with no press of Procedi,
                   ' and focuses the current company.
                   Assert.Equal(oApp.Db.Nome, fmScop.grvAziende.GetFocusedRowCellValue(fmScop.AzCodaz))
                   fmScop.grvAziende.FocusedRowHandle = 1
                   ' A single press confirms row 1, sytavanaz2, and keeps admin as the user.
                   fmScop.cmdProcedi.PerformClick()
                   Assert.Equal("sytavanaz2", fmScop.gstrAzienda)
                   Assert.Equal("admin", fmScop.gstrUtente)
               End Sub)
    End Sub
End Class

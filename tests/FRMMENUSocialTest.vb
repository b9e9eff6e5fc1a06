' Jobs of the social desktop, worked from the seeded social operator mario ('I'); the guest's gate from ospite ('G').
Public Class FRMMENUSocialTest
    Private Shared Sub Attendi(Optional ByVal nMs As Integer = 300)
        Dim dtFine As Date = Now.AddMilliseconds(nMs)
        Do While Now < dtFine
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Shared Function Mario(ByRef oApp As AppProva, Optional ByVal oDialoghi As Dialoghi = Nothing) As FRMMENU
        Dim fmBusExe As Form = Nothing
        Dim frmMenu As FRMMENU = AvviaMenu("/U:mario /P:mario", oApp, fmBusExe)
        Assert.Equal(-3, frmMenu.nMenuOld)
        Attendi(100)
        Return frmMenu
    End Function

    Private Shared Function Dati(ByVal strSql As String, ByVal ParamArray aPar() As Object) As DataTable
        Dim oApp As AppProva = Nothing
        Return Avvio.ApriMenu("", oApp).App.DbAp.OpenRecordset(strSql, aPar)
    End Function

    <Fact>
    Public Sub OspiteSenzaModuloEsceConIlSoloMessaggio()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       AvviaMenu("/U:ospite /P:ospite", oApp, fmBusExe)
                       Attendi()
                       Assert.Equal({"Non si dispone dei moduli necessari per far accedere un utente Guest."}, oApp.lMessaggi)
                       Assert.True(fmBusExe.IsDisposed)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub NotizieAllaPrimaAperturaConCommentiENuovoPostPubblicato()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmMenu As FRMMENU = Mario(oApp, oDialoghi)
                       Clicca(frmMenu.cmdNotizie)
                       Dim lPost As List(Of NTSXXMESS) = frmMenu.pnNotizieScroll.Controls.OfType(Of NTSXXMESS).ToList
                       Dim oRiunione As NTSXXMESS = lPost.Single(Function(p) p.Controls.Cast(Of Control).Any(Function(c) c.Text = "Riunione di reparto venerdi' alle 10"))
                       Assert.Contains(oRiunione.Controls.Cast(Of Control), Function(c) c.Text.StartsWith("giulia - "))
                       Assert.Contains(oRiunione.Controls.Cast(Of Control), Function(c) c.Text.StartsWith("mario (") And c.Text.EndsWith("): Ci saro'"))
                       Dim strTesto As String = "Nuovo post " & Now.Ticks
                       Clicca(frmMenu.cmdNuovoMessaggio)
                       Dim oTopic As NTSXXNEWT = frmMenu.pnNuovoMessaggio.Controls.OfType(Of NTSXXNEWT).Single
                       oTopic.edTesto.Text = strTesto
                       oTopic.cmdPubblica.PerformClick()
                       Assert.Equal(1, Dati("SELECT 1 FROM supost WHERE spt_opnome = 'mario' AND spt_testo = @p0", strTesto).Rows.Count)
                       Assert.False(frmMenu.pnNuovoMessaggio.Visible)
                       Assert.Contains(frmMenu.pnNotizieScroll.Controls.OfType(Of NTSXXMESS), Function(p) p.Controls.Cast(Of Control).Any(Function(c) c.Text = strTesto))
                       Assert.Empty(oApp.lMessaggi)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub MessaggiConTestoEMittenteRestanoLUltimaSezione()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       oDialoghi.Su(Of FRMSUMESS)(Sub(f) f.Close())
                       Dim oApp As AppProva = Nothing
                       Dim frmMenu As FRMMENU = Mario(oApp, oDialoghi)
                       Clicca(frmMenu.cmdMessaggi)
                       Dim lTesti As List(Of String) = frmMenu.pnMessaggiFill.Controls.OfType(Of NTSXXMSGI).Select(Function(m) m.Controls(0).Text).ToList
                       Assert.Contains(lTesti, Function(s) s.StartsWith("giulia - ") And s.EndsWith("Ciao Mario, mi mandi il listino?"))
                       Assert.Contains(lTesti, Function(s) s.StartsWith("mario - ") And s.EndsWith("Ciao Giulia, te lo mando oggi"))
                       Assert.Equal("Messaggi", frmMenu.oMenu.GetSettingBus("RECENT", ".", ".", "UltimaSelezioneSocial", "", ".", ""))
                       Clicca(frmMenu.cmdMsgMore)
                       Assert.Equal(20, frmMenu.nMessaggiVisibili)
                       Clicca(frmMenu.cmdMsgNuovo)
                       Assert.IsType(Of FRMSUMESS)(oDialoghi.lAperti.Last)
                       Assert.Empty(oApp.lMessaggi)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ElencoDitteSoloQuelleEsistentiConLaCorrenteSpuntata()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim frmMenu As FRMMENU = Mario(oApp)
                   frmMenu.NTSShowContextMenuFile(frmMenu.tlbUtente)
                   Dim oPopup As ContextMenuStrip = CType(GetType(DevExpress.XtraBars.PopupMenu).GetField("oMenu", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frmMenu.mnuOption), ContextMenuStrip)
                   oPopup.Close()
                   Dim oDitte As ToolStripMenuItem = oPopup.Items.OfType(Of ToolStripMenuItem).First(Function(t) t.Text = "Cambio ditta")
                   Dim lDitte = oDitte.DropDownItems.OfType(Of ToolStripMenuItem).Where(Function(t) t.Available).ToList
                   Assert.Equal({"DITTA1", "DITTA2"}, lDitte.Select(Function(t) t.Text))
                   Assert.Equal({True, False}, lDitte.Select(Function(t) t.Checked))
               End Sub)
    End Sub

    <Fact>
    Public Sub PreferitoDiUnComandoSalvatoComeScritto()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim frmMenu As FRMMENU = Mario(oApp)
                   frmMenu.AddIconaDesktopSocial("Guida", "Guida", 0, 0)
                   Dim strIcone As String = frmMenu.oMenu.GetSettingBus("WinStyle", ".", ".", "MenuIcons", "", " ", "")
                   Assert.Contains("Guida|0|0|Guida§", strIcone)
                   frmMenu.CaricaIconePreferitiMenu()
                   Dim pnGuida As Control = frmMenu.trMenu.Controls.Cast(Of Control).Single(Function(c) c.Name = "CHILD_GUIDA")
                   Assert.Equal("Guida", pnGuida.Tag)
                   pnGuida.Dispose()
                   frmMenu.DesktopSalvaIconeSocial()
               End Sub)
    End Sub

    <Fact>
    Public Sub RicercaInterrottaNonMostraErrori()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim frmMenu As FRMMENU = Mario(oApp)
                   Dim oThread As New Threading.Thread(Sub()
                                                           Try
                                                               Threading.Thread.CurrentThread.Abort()
                                                           Catch ex As Exception
                                                               GestError(ex, frmMenu, , oApp.InfoError, oApp.ErrorLogFile)
                                                           End Try
                                                       End Sub)
                   oThread.Start()
                   oThread.Join()
                   Assert.Empty(oApp.lMessaggi)
                   GestError(New InvalidOperationException("Errore vero"), frmMenu, , oApp.InfoError, oApp.ErrorLogFile)
                   Assert.Equal({"Errore vero"}, oApp.lMessaggi)
               End Sub)
    End Sub

    <Fact>
    Public Sub ImmagineUtenteScelta()
        Ui.Run(Sub()
                   Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath, "immagine prova.png")
                   Using bmp As New Bitmap(8, 8)
                       bmp.Save(strFile, Drawing.Imaging.ImageFormat.Png)
                   End Using
                   Dim oApp As AppProva = Nothing
                   Dim frmMenu As FRMMENU = Mario(oApp)
                   Dim strCopia As String = IO.Path.Combine(Ui.ProgramDir, "Images", "immagine_prova.png")
                   IO.File.Delete(strCopia)
                   Using tmFile As New Timer With {.Interval = 100}
                       AddHandler tmFile.Tick, Sub()
                                                   Dim frm As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text = "Selezione immagine" And f.Visible)
                                                   If frm Is Nothing Then Return
                                                   tmFile.Stop()
                                                   Dim lCombo As New List(Of ComboBox)
                                                   Dim oCerca As Action(Of Control) = Nothing
                                                   oCerca = Sub(c)
                                                                If TypeOf c Is ComboBox Then lCombo.Add(CType(c, ComboBox))
                                                                For Each f As Control In c.Controls
                                                                    oCerca(f)
                                                                Next
                                                            End Sub
                                                   oCerca(frm)
                                                   lCombo.First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strFile
                                                   CType(frm.AcceptButton, Button).PerformClick()
                                               End Sub
                       tmFile.Start()
                       frmMenu.tlbUserCambiaImg_ItemClick(Nothing, Nothing)
                   End Using
                   Assert.True(IO.File.Exists(strCopia))
                   Assert.Equal("immagine_prova.png", Dati("SELECT opsuimage FROM operat WHERE opnome = 'mario'").Rows(0)(0))
                   Assert.Equal(8, frmMenu.imgUser.Image.Width)
                   Assert.Empty(oApp.lMessaggi)
               End Sub)
    End Sub
End Class

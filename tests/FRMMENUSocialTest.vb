' Jobs of the social desktop, worked from the seeded social operator mario ('I'); the guest's gate from ospite ('G').
Public Class FRMMENUSocialTest
    ''' <summary>
    ''' Waits about nMs milliseconds, 300 by default, on the UI thread while still pumping its
    ''' message loop, so timers, deferred layout and posted messages run during the wait. The 10 ms
    ''' sleep between DoEvents calls keeps the loop from spinning the processor. The end time is
    ''' fixed once from Now, so a slow DoEvents pass can stretch the wait by at most that one pass.
    ''' </summary>
    Private Shared Sub Attendi(Optional ByVal nMs As Integer = 300)
        Dim dtFine As Date = Now.AddMilliseconds(nMs)
        Do While Now < dtFine
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Starts the menu as mario, with his password on the command line, and returns the form; oApp
    ''' comes back to the caller through ByRef from AvviaMenu. Every social test here starts from
    ''' this helper, so the nMenuOld check runs first. In FRMMENUTest admin starts at 0 and paolo at
    ''' -1, so any value other than -3 stops the test before it works on a start-up other than
    ''' mario's. The short wait lets what the start-up queued on the message loop run before the
    ''' test touches controls.
    ''' </summary>
    Private Shared Function Mario(ByRef oApp As AppProva) As FRMMENU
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

    ''' <summary>
    ''' A guest without the needed modules gets one refusal message, and the host form goes away
    ''' with it.
    ''' </summary>
    <Fact>
    Public Sub OspiteSenzaModuloEsceConIlSoloMessaggio()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       ' Guest login on the command line; the returned menu isn't kept, since the
                       ' checks are on the messages and the host form.
                       AvviaMenu("/U:ospite /P:ospite", oApp, fmBusExe)
                       ' The default 300 ms wait gives the closing that follows the refusal time
                       ' to run before anything is checked.
                       Attendi()
                       ' The array is compared whole, so the refusal must be the only message
                       ' collected.
                       Assert.Equal({"Non si dispone dei moduli necessari per far accedere un utente Guest."}, oApp.lMessaggi)
                       ' The host form is disposed too, not only the menu.
                       Assert.True(fmBusExe.IsDisposed)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' News section: seeded post with its comments, a new post published and shown, then the author
    ''' filter set and cleared.
    ''' </summary>
    <Fact>
    Public Sub NotizieAllaPrimaAperturaConCommentiENuovoPostPubblicato()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmMenu As FRMMENU = Mario(oApp)
                       Clicca(frmMenu.cmdNotizie)
                       Dim lPost As List(Of NTSXXMESS) = frmMenu.pnNotizieScroll.Controls.OfType(Of NTSXXMESS).ToList
                       ' Single fails if the seeded meeting post is missing or shown twice; a post
                       ' is matched by any child control whose text is exactly the meeting line.
                       Dim oRiunione As NTSXXMESS = lPost.Single(Function(p) p.Controls.Cast(Of Control).Any(Function(c) c.Text = "Riunione di reparto venerdi' alle 10"))
                       ' Comments show as child controls of the post; giulia's begins with her
                       ' name and " - ".
                       Assert.Contains(oRiunione.Controls.Cast(Of Control), Function(c) c.Text.StartsWith("giulia - "))
                       ' mario's reply has the form "mario (...): Ci saro'"; what stands between
                       ' the parentheses isn't checked. And evaluates both sides, which makes no
                       ' difference here since both are plain string tests.
                       Assert.Contains(oRiunione.Controls.Cast(Of Control), Function(c) c.Text.StartsWith("mario (") And c.Text.EndsWith("): Ci saro'"))
                       ' Now.Ticks makes the text unique for each run, so the row count of exactly
                       ' 1 and the DELETE at the end match only this post, even if an earlier run
                       ' left one behind.
                       Dim strTesto As String = "Nuovo post " & Now.Ticks
                       Clicca(frmMenu.cmdNuovoMessaggio)
                       ' The editor is the only NTSXXNEWT inside the new-message panel; Single
                       ' fails if the click created none or two.
                       Dim oTopic As NTSXXNEWT = frmMenu.pnNuovoMessaggio.Controls.OfType(Of NTSXXNEWT).Single
                       oTopic.edTesto.Text = strTesto
                       ' PerformClick runs the publish handler before returning, so the database
                       ' row can be read straight after.
                       oTopic.cmdPubblica.PerformClick()
                       ' The post is stored under the operator logged in, with exactly the typed
                       ' text.
                       Assert.Equal(1, Dati("SELECT 1 FROM supost WHERE spt_opnome = 'mario' AND spt_testo = @p0", strTesto).Rows.Count)
                       ' Publishing hides the editor panel again.
                       Assert.False(frmMenu.pnNuovoMessaggio.Visible)
                       ' The new post is already among those shown, without the news section being
                       ' opened again.
                       Assert.Contains(frmMenu.pnNotizieScroll.Controls.OfType(Of NTSXXMESS), Function(p) p.Controls.Cast(Of Control).Any(Function(c) c.Text = strTesto))
                       ' Two rounds on the author filter: in the first only giulia is checked and
                       ' only her posts show; in the second she is unchecked, the filter goes
                       ' away, and posts by both authors show, mario's first.
                       For Each aAutori As String() In {New String() {"giulia"}, New String() {"mario", "giulia"}}
                           oDialoghi.Su(Of FRMXXFILT)(Sub(f)
                                                          ' aAutori.Length = 1 is True only in the first
                                                          ' round, so this checks giulia then and unchecks her
                                                          ' in the second; her item is found by its text
                                                          ' before cmdApplica is pressed.
                                                          f.liAutori.SetItemChecked(f.liAutori.Items.IndexOf("giulia"), aAutori.Length = 1)
                                                          f.cmdApplica.PerformClick()
                                                      End Sub)
                           ' The filter dialog opens from this click, and the lambda above sets
                           ' and applies the choice.
                           Clicca(frmMenu.cmdFiltri)
                           ' A filter table exists only while the first round's filter is on;
                           ' clearing every author sets it back to Nothing.
                           Assert.Equal(aAutori.Length = 1, frmMenu.dttFiltri IsNot Nothing)
                           ' Each post's author is taken as the first space-separated word of its
                           ' third child control. Distinct keeps the order of first appearance and
                           ' Assert.Equal compares in order, so in the second round mario's new
                           ' post must come before any of giulia's.
                           Assert.Equal(aAutori, frmMenu.pnNotizieScroll.Controls.OfType(Of NTSXXMESS).Select(Function(p) p.Controls(2).Text.Split(" "c)(0)).Distinct)
                       Next
                       ' None of the steps above raised a message.
                       Assert.Empty(oApp.lMessaggi)
                       ' Removes the post added above, matched by its unique text.
                       frmMenu.oApp.DbAp.Execute("DELETE FROM supost WHERE spt_testo = @p0", strTesto)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Private messages: both sides of the seeded talk, the section remembered, paging over 30
    ''' rows, more messages and a new message.
    ''' </summary>
    <Fact>
    Public Sub MessaggiConTestoEMittenteRestanoLUltimaSezione()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       ' The lambda for FRMSUMESS closes it at once, so the form opened by
                       ' cmdMsgNuovo near the end is only recorded, not left open.
                       oDialoghi.Su(Of FRMSUMESS)(Sub(f) f.Close())
                       Dim oApp As AppProva = Nothing
                       Dim frmMenu As FRMMENU = Mario(oApp)
                       Clicca(frmMenu.cmdMessaggi)
                       ' The text of each message line is the first child control of its
                       ' NTSXXMSGI, in the form "sender - ... text".
                       Dim lTesti As List(Of String) = frmMenu.pnMessaggiFill.Controls.OfType(Of NTSXXMSGI).Select(Function(m) m.Controls(0).Text).ToList
                       ' giulia's message and mario's answer both show, each beginning with its
                       ' sender's name.
                       Assert.Contains(lTesti, Function(s) s.StartsWith("giulia - ") And s.EndsWith("Ciao Mario, mi mandi il listino?"))
                       Assert.Contains(lTesti, Function(s) s.StartsWith("mario - ") And s.EndsWith("Ciao Giulia, te lo mando oggi"))
                       ' Opening Messaggi stores that name as UltimaSelezioneSocial under RECENT,
                       ' and it's read back here.
                       Assert.Equal("Messaggi", frmMenu.oMenu.GetSettingBus("RECENT", ".", ".", "UltimaSelezioneSocial", "", ".", ""))
                       ' Paged, every row shows on one page only, and the pages reached are the label's total.
                       Dim dttMolti As New DataTable
                       ' A table of 30 rows with only an ID column; n Mod 2 makes the IDs
                       ' alternate 2, 1, 2, 1 and so on, starting with 2 for n = 1.
                       dttMolti.Columns.Add("ID", GetType(Integer))
                       For n As Integer = 1 To 30
                           dttMolti.Rows.Add(1 + n Mod 2)
                       Next
                       Dim nRighe As Integer = 0
                       Do
                           ' Each pass draws the page numbered by nPagMess and adds the message
                           ' items now shown; the loop stops after the first page that hides the
                           ' Next button.
                           frmMenu.GetMessaggi(dttMolti)
                           nRighe += frmMenu.pnMessaggiFill.Controls.OfType(Of NTSXXMSGI).Count
                           ' The page moves on before the Next button is tested, so the last pass
                           ' still counts its own items.
                           frmMenu.nPagMess += 1
                       Loop While frmMenu.cmdMessaggiNext.Visible
                       Assert.Equal(30, nRighe)
                       ' The page label ends with "di" and the total: with two pages the loop runs
                       ' for 0 and 1 and leaves nPagMess at 2, and the label must end in "di 2".
                       Assert.EndsWith("di " & frmMenu.nPagMess, frmMenu.lbMessaggiPagina.Text)
                       ' Back to the first page before the next steps.
                       frmMenu.nPagMess = 0
                       Clicca(frmMenu.cmdMsgMore)
                       ' "More" raises the number of visible messages to 20.
                       Assert.Equal(20, frmMenu.nMessaggiVisibili)
                       Clicca(frmMenu.cmdMsgNuovo)
                       ' The new-message button opens FRMSUMESS, found as the last entry of
                       ' oDialoghi.lAperti.
                       Assert.IsType(Of FRMSUMESS)(oDialoghi.lAperti.Last)
                       Assert.Empty(oApp.lMessaggi)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' The company submenu lists only the companies that exist, with the current one checked.
    ''' </summary>
    <Fact>
    Public Sub ElencoDitteSoloQuelleEsistentiConLaCorrenteSpuntata()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmMenu As FRMMENU = Mario(oApp)
                       ' Opens the operator's context menu as the toolbar would, with tlbUtente as
                       ' the source.
                       frmMenu.NTSShowContextMenuFile(frmMenu.tlbUtente)
                       ' The menu's items are reached through the non-public instance field oMenu
                       ' of PopupMenu, read by reflection and cast to ContextMenuStrip; the cast
                       ' fails if the field holds another type.
                       Dim oPopup As ContextMenuStrip = CType(GetType(DevExpress.XtraBars.PopupMenu).GetField("oMenu", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frmMenu.mnuOption), ContextMenuStrip)
                       ' Closed straight away; its items stay in place and can still be read.
                       oPopup.Close()
                       ' First throws if no item is captioned "Cambio ditta".
                       Dim oDitte As ToolStripMenuItem = oPopup.Items.OfType(Of ToolStripMenuItem).First(Function(t) t.Text = "Cambio ditta")
                       ' Items with Available false are left out, so only the companies shown are
                       ' compared.
                       Dim lDitte = oDitte.DropDownItems.OfType(Of ToolStripMenuItem).Where(Function(t) t.Available).ToList
                       ' Both lists are compared in order: DITTA1, the company in use, is the only
                       ' one checked.
                       Assert.Equal({"DITTA1", "DITTA2"}, lDitte.Select(Function(t) t.Text))
                       Assert.Equal({True, False}, lDitte.Select(Function(t) t.Checked))
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' A command added as a desktop favourite is saved as written, reloaded as an icon, and removed
    ''' by a confirmed right click.
    ''' </summary>
    <Fact>
    Public Sub PreferitoDiUnComandoSalvatoComeScritto()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmMenu As FRMMENU = Mario(oApp)
                       ' Puts the MenuIcons setting in the state the test starts from; the same
                       ' call at the end writes it again for the tests after this one.
                       frmMenu.oMenu.SaveSettingBus("WinStyle", ".", ".", "MenuIcons", "", " ", "SSS", "NNN", "NNN")
                       frmMenu.CaricaIconePreferitiMenu()
                       ' Adding "Guida" stores one entry in MenuIcons, its fields joined by "|"
                       ' and the entry ended by "§", so several favourites would follow one
                       ' another in the same string.
                       frmMenu.AddIconaDesktopSocial("Guida", "Guida", 0, 0)
                       Assert.Equal("Guida|0|0|Guida§", frmMenu.oMenu.GetSettingBus("WinStyle", ".", ".", "MenuIcons", "", " ", ""))
                       ' Reloading builds the desktop icons again from that string.
                       frmMenu.CaricaIconePreferitiMenu()
                       ' The icon control's name is CHILD_ plus the command in capitals, "Guida"
                       ' giving CHILD_GUIDA, while its Tag keeps the command as typed.
                       Assert.Equal("Guida", frmMenu.trMenu.Controls.Cast(Of Control).Single(Function(c) c.Name = "CHILD_GUIDA").Tag)
                       ' The icon's second child control is the label the mouse handlers take as
                       ' sender.
                       Dim lbGuida As Control = frmMenu.trMenu.Controls("CHILD_GUIDA").Controls(1)
                       ' Counts the open help forms, so the count afterwards shows whether the
                       ' click started the program.
                       Dim Aiuti As Func(Of Integer) = Function() Application.OpenForms.OfType(Of FRM__CHIL).Count(Function(f) f.GetType.Name = "FRM__HELP")
                       Dim nAiuti As Integer = Aiuti()
                       ' A right click, confirmed, removes the icon without starting its program.
                       frmMenu.lbChildDesktopSocial_MouseDown(lbGuida, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                       ' Down and then up are both sent, as a real right click delivers them,
                       ' since the removal follows the pair.
                       frmMenu.lbChildDesktopSocial_MouseUp(lbGuida, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                       ' The setting reads "" again: the icon's entry is gone from the saved
                       ' string.
                       Assert.Equal("", frmMenu.oMenu.GetSettingBus("WinStyle", ".", ".", "MenuIcons", "", " ", ""))
                       ' No help form opened because of the right click.
                       Assert.Equal(nAiuti, Aiuti())
                       ' Writes the starting value again, so later tests begin from the same
                       ' setting.
                       frmMenu.oMenu.SaveSettingBus("WinStyle", ".", ".", "MenuIcons", "", " ", "SSS", "NNN", "NNN")
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' An error coming from an aborted thread shows nothing, while an ordinary error is shown.
    ''' </summary>
    <Fact>
    Public Sub RicercaInterrottaNonMostraErrori()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmMenu As FRMMENU = Mario(oApp)
                       ' A thread that aborts itself, so the exception GestError receives is the
                       ' one raised in an aborted thread, with the same form, error info and log
                       ' file as the real error below.
                       Dim oThread As New Threading.Thread(Sub()
                                                               Try
                                                                   Threading.Thread.CurrentThread.Abort()
                                                               Catch ex As Exception
                                                                   GestError(ex, frmMenu, , oApp.InfoError, oApp.ErrorLogFile)
                                                               End Try
                                                           End Sub)
                       oThread.Start()
                       ' Join waits until the thread has ended, so the message list is complete
                       ' before it's checked.
                       oThread.Join()
                       ' The abort left no message.
                       Assert.Empty(oApp.lMessaggi)
                       ' An ordinary exception goes through the same call and its text becomes the
                       ' only message.
                       GestError(New InvalidOperationException("Errore vero"), frmMenu, , oApp.InfoError, oApp.ErrorLogFile)
                       Assert.Equal({"Errore vero"}, oApp.lMessaggi)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Choosing a user picture copies it into Images, stores its name for mario and shows it.
    ''' </summary>
    <Fact>
    Public Sub ImmagineUtenteScelta()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       ' Source picture in the temporary folder, with a space in its name.
                       Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath, "immagine prova.png")
                       ' 8 by 8 pixels, so the width check at the end tells this picture apart
                       ' from the one shown before.
                       Using bmp As New Bitmap(8, 8)
                           bmp.Save(strFile, Drawing.Imaging.ImageFormat.Png)
                       End Using
                       Dim oApp As AppProva = Nothing
                       Dim frmMenu As FRMMENU = Mario(oApp)
                       ' Where the copy is expected: the space in the name becomes an underscore,
                       ' "immagine prova.png" giving "immagine_prova.png".
                       Dim strCopia As String = IO.Path.Combine(Ui.ProgramDir, "Images", "immagine_prova.png")
                       ' Removed first, so finding it later proves this run made the copy;
                       ' File.Delete doesn't throw when the file is absent.
                       IO.File.Delete(strCopia)
                       ' A picture already in the images folder is used under its own name.
                       Dim strPresente As String = IO.Path.Combine(Ui.ProgramDir, "Images", "gia presente.png")
                       ' The second choice, a file already inside Images, overwritten if it's
                       ' there.
                       IO.File.Copy(strFile, strPresente, True)
                       For Each strScelto As String In {strFile, strPresente}
                           ' A 100 ms timer works the picker: its ticks run on the UI thread while
                           ' tlbUserCambiaImg_ItemClick is still running, so they can fill in and
                           ' confirm the dialog it shows.
                           Using tmFile As New Timer With {.Interval = 100}
                               AddHandler tmFile.Tick, Sub()
                                                           ' Ticks before a visible form captioned "Selezione
                                                           ' immagine" exists do nothing and wait for the next
                                                           ' one.
                                                           Dim frm As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text = "Selezione immagine" And f.Visible)
                                                           If frm Is Nothing Then Return
                                                           ' Stopped before the dialog is touched, so a later
                                                           ' tick can't fill or confirm it a second time.
                                                           tmFile.Stop()
                                                           Dim lCombo As New List(Of ComboBox)
                                                           ' Declared as Nothing first so the lambda can call
                                                           ' itself through the variable and walk every control
                                                           ' below the dialog.
                                                           Dim oCerca As Action(Of Control) = Nothing
                                                           oCerca = Sub(c)
                                                                        If TypeOf c Is ComboBox Then lCombo.Add(CType(c, ComboBox))
                                                                        For Each f As Control In c.Controls
                                                                            oCerca(f)
                                                                        Next
                                                                    End Sub
                                                           oCerca(frm)
                                                           ' The first editable combo box, in the order the
                                                           ' walk found them, gets the full path of the chosen
                                                           ' file.
                                                           lCombo.First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strScelto
                                                           ' Confirms with the dialog's AcceptButton; the cast
                                                           ' fails if that isn't a Button.
                                                           CType(frm.AcceptButton, Button).PerformClick()
                                                       End Sub
                               tmFile.Start()
                               ' Called directly with both arguments Nothing, rather than through
                               ' the toolbar.
                               frmMenu.tlbUserCambiaImg_ItemClick(Nothing, Nothing)
                           End Using
                           ' In the second round strCopia is still the file from the first, since
                           ' nothing deletes it in between.
                           Assert.True(IO.File.Exists(strCopia))
                           ' A picture from outside is saved under its copy's name, one already in
                           ' Images under its own name with the space kept; IIf picks the expected
                           ' name for each round.
                           Assert.Equal(IIf(strScelto = strFile, "immagine_prova.png", "gia presente.png"), Dati("SELECT opsuimage FROM operat WHERE opnome = 'mario'").Rows(0)(0))
                           ' The picture shown is the 8-pixel-wide test picture.
                           Assert.Equal(8, frmMenu.imgUser.Image.Width)
                           ' No round raised a message.
                           Assert.Empty(oApp.lMessaggi)
                       Next
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' The administration page shows users and relations, and the menu then closes with only the
    ''' exit question.
    ''' </summary>
    <Fact>
    Public Sub AmministrazioneMostraLeRelazioniEChiudeSenzaErrori()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmMenu As FRMMENU = Mario(oApp)
                       Clicca(frmMenu.cmdAmministra)
                       ' The user selected first in the grid is giulia.
                       Assert.Equal("giulia", frmMenu.grvUser.NTSGetCurrentDataRow()("opNome"))
                       ' The relations loaded hold exactly one row, whose op2Nome is mario.
                       Assert.Equal({"mario"}, frmMenu.dttRelaz.Rows.Cast(Of DataRow).Select(Function(r) r("op2Nome")))
                       ' The selected user's picture is loaded.
                       Assert.NotNull(frmMenu.imgOpSuImage.Image)
                       Assert.Empty(oApp.lMessaggi)
                       ' OK is set as the answer before Close, so the exit confirmation lets the
                       ' menu close.
                       oApp.nRisposta = DialogResult.OK
                       frmMenu.Close()
                       ' The wait lets the closing finish before the messages are read.
                       Attendi()
                       ' After closing, the exit question is the only message, so leaving the
                       ' administration page raised no error.
                       Assert.Equal({"Confermi l'uscita da SytaVan"}, oApp.lMessaggi)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Relations: user search with paging, then a list added, renamed and deleted.
    ''' </summary>
    <Fact>
    Public Sub RelazioniCercateEListeRinominateECancellate()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmMenu As FRMMENU = Mario(oApp)
                       Clicca(frmMenu.cmdRelazioni)
                       ' Sorted before comparing, since the order of the user cards isn't part of
                       ' the check.
                       Assert.Equal({"giulia", "ospite"}, frmMenu.pnRelazioniFill.Controls.OfType(Of NTSXXUSER).Select(Function(u) u.strUser).OrderBy(Function(u) u))
                       ' The search text differs in case from the stored "giulia", and
                       ' RicercaUtenti is called directly.
                       frmMenu.edCercaUtenti.Text = "Giulia"
                       frmMenu.RicercaUtenti()
                       Assert.Equal({"giulia"}, frmMenu.pnRelazioniFill.Controls.OfType(Of NTSXXUSER).Select(Function(u) u.strUser))
                       ' With a single match, the next page holds no users.
                       Clicca(frmMenu.cmdRelazNext)
                       ' The page index counts from 0, so the second page is 1.
                       Assert.Equal(1, frmMenu.nCurrentPageUser)
                       Assert.Empty(frmMenu.pnRelazioniFill.Controls.OfType(Of NTSXXUSER))
                       ' Setting the text alone, without RicercaUtenti, lists giulia again: the
                       ' text change itself starts the search, and a partial name matches.
                       frmMenu.edCercaUtenti.Text = "Giuli"
                       Assert.Equal({"giulia"}, frmMenu.pnRelazioniFill.Controls.OfType(Of NTSXXUSER).Select(Function(u) u.strUser))
                       ' The seeded list Colleghi shows at the bottom.
                       Assert.Contains("Colleghi", frmMenu.pnRelazioniBottom.Controls.OfType(Of NTSXXLISR).Select(Function(l) l.lbLista.Text))
                       Clicca(frmMenu.cmdAddLista)
                       ' The list just added is the one with the highest lLista.
                       Dim oLista As NTSXXLISR = frmMenu.pnRelazioniBottom.Controls.OfType(Of NTSXXLISR).OrderBy(Function(l) l.lLista).Last
                       ' A new list starts with the name "Nuova lista".
                       Assert.Equal("Nuova lista", oLista.edNomeLista.Text)
                       oLista.edNomeLista.Text = "Fornitori"
                       ' The Validated handler is called directly, as leaving the box would, and
                       ' saves the name.
                       oLista.edNomeLista_Validated(Nothing, Nothing)
                       ' The new name is stored in tabsuli under this list's code.
                       Assert.Equal("Fornitori", Dati("SELECT tb_dessuli FROM tabsuli WHERE tb_codsuli = @p0", oLista.lLista).Rows(0)(0))
                       ' Selects the list the trash button acts on.
                       frmMenu.lLista = oLista.lLista
                       Clicca(frmMenu.cmdTrash)
                       ' The list's row is gone from tabsuli...
                       Assert.Empty(Dati("SELECT 1 FROM tabsuli WHERE tb_codsuli = @p0", oLista.lLista).Rows)
                       ' ...and its card from the panel.
                       Assert.DoesNotContain("Fornitori", frmMenu.pnRelazioniBottom.Controls.OfType(Of NTSXXLISR).Select(Function(l) l.lbLista.Text))
                       Assert.Empty(oApp.lMessaggi)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Moving an appointment in the planner grid saves it at once, moves it in the agenda, and
    ''' keeps the times readable.
    ''' </summary>
    <Fact>
    Public Sub AppuntamentoSpostatoInAgendaESalvato()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmMenu As FRMMENU = Mario(oApp)
                       Clicca(frmMenu.cmdEventi)
                       Dim grPlan As DataGridView = frmMenu.cePlan.grPlan
                       ' Checks readability: DoEvents first lets the grid lay out; then, for the
                       ' start and stop columns, each cell's formatted text must fit its column's
                       ' width, and the column must end inside the grid's client width, counting
                       ' every visible column whose DisplayIndex doesn't come after it.
                       Dim Leggibili As Action = Sub()
                                                     Application.DoEvents()
                                                     For Each oColonna As DataGridViewColumn In {grPlan.Columns("DATAORASTART"), grPlan.Columns("DATAORASTOP")}
                                                         For Each oRigaPlan As DataGridViewRow In grPlan.Rows
                                                             Assert.True(TextRenderer.MeasureText(CStr(oRigaPlan.Cells(oColonna.Index).FormattedValue), grPlan.Font).Width <= oColonna.Width, oColonna.Name & " tagliata")
                                                         Next
                                                         Dim nIndice As Integer = oColonna.DisplayIndex
                                                         Assert.True(grPlan.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible And c.DisplayIndex <= nIndice).Sum(Function(c) c.Width) <= grPlan.ClientSize.Width, oColonna.Name & " fuori vista")
                                                     Next
                                                 End Sub
                       ' The appointment with key DITTA1;1;0 may fall outside what the planner
                       ' shows; if so, the non-public Sposta of NTSXXPLA2 is called on the planner
                       ' with 7 before the row is looked up.
                       If Not grPlan.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("KEY").Value) = "DITTA1;1;0") Then
                           GetType(NTSXXPLA2).GetMethod("Sposta", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmMenu.cePlan, New Object() {7})
                       End If
                       ' Single fails if the row is still missing or shows twice.
                       Dim oRiga As DataGridViewRow = grPlan.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("KEY").Value) = "DITTA1;1;0")
                       ' Original start and end, the base for every change below.
                       Dim dtInizio As Date = CDate(oRiga.Cells("DATAORASTART").Value), dtFine As Date = CDate(oRiga.Cells("DATAORASTOP").Value)
                       Leggibili()
                       Dim oDb As CLA__DBAS = frmMenu.oApp.Db
                       ' Stored date, hour and ca_temppr before the move.
                       Dim drPrima As DataRow = oDb.OpenRecordset("SELECT ca_dataprev, ca_oraprev, ca_temppr FROM cracti WHERE codditt = 'DITTA1' AND ca_codcrac = 1").Rows(0)
                       ' Editing the cell saves at once: one day and one hour later moves
                       ' ca_dataprev by a day and raises ca_oraprev by 1, while ca_temppr stays; a
                       ' ca_oraprev of 9 becomes 10.
                       oRiga.Cells("DATAORASTART").Value = dtInizio.AddDays(1).AddHours(1)
                       Dim drDopo As DataRow = oDb.OpenRecordset("SELECT ca_dataprev, ca_oraprev, ca_temppr FROM cracti WHERE codditt = 'DITTA1' AND ca_codcrac = 1").Rows(0)
                       Assert.Equal(CDate(drPrima(0)).AddDays(1), CDate(drDopo(0)))
                       Assert.Equal(CDec(drPrima(1)) + 1D, CDec(drDopo(1)))
                       Assert.Equal(CDec(drPrima(2)), CDec(drDopo(2)))
                       ' The end moves by the same day and hour in the planner's table, so the
                       ' length is kept.
                       Assert.Equal(dtFine.AddDays(1).AddHours(1), CDate(frmMenu.cePlan.PlaningTable.Select("KEY = 'DITTA1;1;0'")(0)("DATAORASTOP")))
                       ' Widths checked again with the new values.
                       Leggibili()
                       ' The agenda shows the new start as dd/MM/yyyy HH:mm in a visible
                       ' NTSXXAGEN.
                       Dim strOra As String = dtInizio.AddDays(1).AddHours(1).ToString("dd/MM/yyyy HH:mm")
                       Assert.Contains(frmMenu.pnLeftFill.Controls.OfType(Of NTSXXAGEN), Function(a) a.Visible And a.Controls.Cast(Of Control).Any(Function(c) c.Text = strOra))
                       ' Looked up again, since the edit may have rebuilt the grid's rows.
                       oRiga = grPlan.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("KEY").Value) = "DITTA1;1;0")
                       ' End set two hours before the new start: with a 09:00 start the start is
                       ' now 10:00 next day and the end 08:00; ca_temppr doesn't change, so an end
                       ' before the start isn't saved as a length.
                       oRiga.Cells("DATAORASTOP").Value = dtInizio.AddDays(1).AddHours(-1)
                       Assert.Equal(CDec(drPrima(2)), CDec(oDb.OpenRecordset("SELECT ca_temppr FROM cracti WHERE codditt = 'DITTA1' AND ca_codcrac = 1").Rows(0)(0)))
                       ' Start back to the original time puts ca_oraprev back to its first value.
                       oRiga.Cells("DATAORASTART").Value = dtInizio
                       Assert.Equal(CDec(drPrima(1)), CDec(oDb.OpenRecordset("SELECT ca_oraprev FROM cracti WHERE codditt = 'DITTA1' AND ca_codcrac = 1").Rows(0)(0)))
                       Assert.Empty(oApp.lMessaggi)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' The strip of open programs gains a second page when full, and its width follows the icons on
    ''' the page shown.
    ''' </summary>
    <Fact>
    Public Sub ProgrammiApertiNellaStrisciaAPagine()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmMenu As FRMMENU = Mario(oApp)
                       Dim nInst As Integer = 0
                       ' Adds programs one at a time until the strip shows Next, with 50 as a
                       ' bound so the loop ends even if it never does.
                       Do Until frmMenu.cmdPassaANext.Visible Or nInst = 50
                           nInst += 1
                           ' Each entry gets its own caption and the counter as last argument.
                           frmMenu.AddMenuPassaASocial("Programma " & nInst, "BNCSGCHI", "FRMCSGCHI", "", nInst)
                       Loop
                       Clicca(frmMenu.cmdPassaANext)
                       ' Width is 15 plus 80 for each CHILD icon on the page shown; three icons
                       ' give 15 + 240 = 255 pixels.
                       Assert.Equal(15 + 80 * frmMenu.pnMenuAttivi.Controls.Cast(Of Control).Count(Function(c) c.Name.StartsWith("CHILD")), frmMenu.pnMenuAttivi.Width)
                       ' None of them is open, so the second page lies past the end and the strip closes.
                       frmMenu.RemoveMenuPassaASocial()
                       ' Width 0 is the closed strip.
                       Assert.Equal(0, frmMenu.pnMenuAttivi.Width)
                       Assert.Empty(oApp.lMessaggi)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' The mouse wheel scrolls the news panel and stops at the top and at the bottom.
    ''' </summary>
    <Fact>
    Public Sub NotizieScorseConLaRotellaFinoAiLimiti()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmMenu As FRMMENU = Mario(oApp)
                       ' Adds 40 posts by giulia in one statement, "Rotella 1" to "Rotella 40",
                       ' with generate_series and the || operator; the shared prefix lets the
                       ' Finally remove them all.
                       frmMenu.oApp.DbAp.Execute("INSERT INTO supost (spt_opnome, spt_testo) SELECT 'giulia', 'Rotella ' || n FROM generate_series(1, 40) n")
                       Try
                           Clicca(frmMenu.cmdNotizie)
                           ' Loads more posts until the scroll bar appears, stopping once more
                           ' than 50 are loaded in case it never does.
                           Do Until frmMenu.vScrollNotizie.Visible Or frmMenu.lNotizie > 50
                               Clicca(frmMenu.cmdMostraAltreNotizie)
                           Loop
                           ' A positive delta of 120 is one notch up; at the top the panel stays
                           ' at 0 instead of going above it.
                           frmMenu.FRM__SOCI_MouseWheel(frmMenu, New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
                           Assert.Equal(0, frmMenu.pnNotizieScroll.Top)
                           ' Forty notches down push the panel to its lower limit.
                           For n As Integer = 1 To 40
                               frmMenu.FRM__SOCI_MouseWheel(frmMenu, New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
                           Next
                           ' One unit is 5 pixels, so the last post ends up to 4 pixels above the bottom.
                           Assert.InRange(frmMenu.pnNotizieScroll.Bottom, frmMenu.pnNotizieFill.Height - 4, frmMenu.pnNotizieFill.Height)
                           Assert.Empty(oApp.lMessaggi)
                       Finally
                           ' Runs even when an assertion fails, and removes the inserted posts by
                           ' their prefix.
                           frmMenu.oApp.DbAp.Execute("DELETE FROM supost WHERE spt_testo LIKE 'Rotella %'")
                       End Try
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' The search box finds both articles and customers and shows them as cards.
    ''' </summary>
    <Fact>
    Public Sub RicercaMostraLeSchedeDiArticoliEClienti()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmMenu As FRMMENU = Mario(oApp)
                       ' "Bull" matches one article and one customer of DITTA1.
                       frmMenu.edCerca.Text = "Bull"
                       Clicca(frmMenu.cmdCerca)
                       Clicca(frmMenu.cmdCerca)
                       ' Results arrive after the click returns; 1.5 s of message pumping lets
                       ' them come in.
                       Attendi(1500)
                       ' Each card's first child control reads "code - description (company)", and
                       ' exactly one article and one customer match.
                       Assert.Equal({"BULL10 - Bullone 10 mm (DITTA1)"}, frmMenu.fmRicercaArticoli.Controls.OfType(Of NTSXXGEST).Select(Function(g) g.Controls(0).Text))
                       Assert.Equal({"11010002 - Bulloneria Bianchi (DITTA1)"}, frmMenu.fmRicercaClienti.Controls.OfType(Of NTSXXGEST).Select(Function(g) g.Controls(0).Text))
                       Assert.Empty(oApp.lMessaggi)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Text that reads as a calculation turns the search label into its result, and the result is
    ''' painted.
    ''' </summary>
    <Fact>
    Public Sub CalcolatriceMostraIlRisultatoDisegnato()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmMenu As FRMMENU = Mario(oApp)
                       ' 12*3 gives 36, and the trailing "+" with nothing after it leaves the
                       ' result as it is.
                       frmMenu.edCerca.Text = "12*3+"
                       Assert.Equal("Risultato: 36", frmMenu.lbCerca.Text)
                       ' The label is drawn into a bitmap of its own size to see whether the
                       ' result is painted, not only set as text.
                       Using bmp As New Bitmap(frmMenu.lbCerca.Width, frmMenu.lbCerca.Height)
                           frmMenu.lbCerca.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
                           Dim nTesto As Integer = 0
                           For x As Integer = 0 To bmp.Width - 1
                               For y As Integer = 0 To bmp.Height - 1
                                   ' Pixels with brightness below 0.7 count as text; more than 30
                                   ' of them show the result stands out from the background.
                                   If bmp.GetPixel(x, y).GetBrightness < 0.7 Then nTesto += 1
                               Next
                           Next
                           Assert.True(nTesto > 30, "il risultato non si vede: " & nTesto.ToString)
                       End Using
                   End Using
               End Sub)
    End Sub
End Class

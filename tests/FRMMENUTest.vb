''' <summary>
''' Drives the main menu form FRMMENU from start to exit: each test starts it through AvviaMenu with
''' a command line carrying operator, password and sometimes a program, then acts on it by Clicca,
''' RunProgr or by calling non-public Control event methods through reflection, as Evento and Invio
''' do. Lambdas for the login, style, run and company dialogs fill in and confirm those dialogs, and
''' are written before the step that opens them. Results are read from the title, tree, lists, open
''' FRM__CHIL forms and the messages gathered in oApp.lMessaggi. Several tests save something, start
''' the menu again and check it came back.
''' </summary>
Public Class FRMMENUTest
    ''' <summary>
    ''' Raises an event as the control itself would: the non-public instance method named strMetodo,
    ''' such as OnMouseDown or OnDragDrop, is looked up on Control and run on ctrl with e. Only
    ''' methods found on Control are reached this way, so the tree's OnNodeMouseClick is fetched
    ''' from TreeView further down; an unknown name makes GetMethod return Nothing and the Invoke
    ''' fail.
    ''' </summary>
    Private Sub Evento(ByVal ctrl As Control, ByVal strMetodo As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(strMetodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctrl, New Object() {e})
    End Sub

    ' Enter in the quick-run box.
    Private Sub Invio(ByVal frmMenu As FRMMENU, ByVal strTesto As String)
        ' The text goes in first because the Enter handler reads it from the box; OnKeyDown is
        ' then called directly with Enter, as a key press would run it.
        frmMenu.edEsegui.Text = strTesto
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmMenu.edEsegui, New Object() {New KeyEventArgs(Keys.Enter)})
    End Sub

    ''' <summary>
    ''' Login from the command line: title, tree, recent and custom lists, popup rows and owner.
    ''' </summary>
    <Fact>
    Public Sub AvvioConOperatoreDaRigaDiComando()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:admin", oApp, fmBusExe)
                       ' The title shows database/company and the operator in brackets.
                       Assert.Equal("SytaVan - sytavanaz1/DITTA1 [admin]", frmMenu.Text)
                       ' nMenuOld is 0 for admin, against -1 for paolo further down.
                       Assert.Equal(0, frmMenu.nMenuOld)
                       ' No splash form is left open once the menu is up.
                       Assert.Empty(Application.OpenForms.OfType(Of FRM__SPLA))
                       ' Top nodes show number and caption joined by "|"; Take(4) limits the check
                       ' to the first four.
                       Assert.Equal({"1|Sistema", "2|Social", "3|CRM", "4|Utilita'"}, frmMenu.trMenu.Nodes.Cast(Of TreeNode).Take(4).Select(Function(n) n.Text))
                       ' Leaves are named module.form; the first under Social is FRMXXNEWU of
                       ' BNXXSOCI.
                       Assert.Equal("BNXXSOCI.FRMXXNEWU", frmMenu.trMenu.Nodes(1).Nodes(0).Name)
                       ' The recent list already holds an entry starting with "Menu compatto".
                       Assert.Contains(frmMenu.liRecent.Items.Cast(Of Object), Function(o) o.ToString.StartsWith("Menu compatto"))
                       ' The second item of the custom list mentions the activity program.
                       Assert.Contains("Gestione attivita'", frmMenu.liMnucustom.Items(1).ToString)
                       ' More than 10 rows are loaded for the popup menu.
                       Assert.True(frmMenu.dttMenupop.Rows.Count > 10)
                       ' The host form owns the menu.
                       Assert.Same(fmBusExe, frmMenu.Owner)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' A wrong password on the command line is reported, and the login dialog then lets mario in.
    ''' </summary>
    <Fact>
    Public Sub PasswordSbagliataPoiAccessoDalDialogo()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       ' The login dialog is answered in two steps: credentials and Procedi, then
                       ' the second company row, handle 1, and Procedi again.
                       oDialoghi.Su(Of FRM__SCOP)(Sub(fmScop)
                                                      fmScop.edNome.Text = "mario"
                                                      fmScop.edPwd.Text = "mario"
                                                      fmScop.cmdProcedi.PerformClick()
                                                      fmScop.grvAziende.FocusedRowHandle = 1
                                                      fmScop.cmdProcedi.PerformClick()
                                                  End Sub)
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:sbagliata", oApp, fmBusExe)
                       ' The refused command-line password is the first message.
                       Assert.Equal("Operatore inesistente o Password non corretta", oApp.lMessaggi(0))
                       ' The login from the dialog is the one in force: mario on the second
                       ' database.
                       Assert.Equal("SytaVan - sytavanaz2/DITTA1 [mario]", frmMenu.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AccessoAnnullatoChiudeTutto()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       ' The host on screen, as the message loop shows it, so that its closing is seen.
                       oDialoghi.Su(Of FRM__SCOP)(Sub(fmScop)
                                                      fmBusExe.Show()
                                                      fmScop.cmdAnnulla.PerformClick()
                                                  End Sub)
                       ' With no operator on the command line the login dialog opens, and its
                       ' lambda presses Annulla.
                       AvviaMenu("", oApp, fmBusExe, False)
                       ' Cancelling the login disposes the host as well.
                       Assert.True(fmBusExe.IsDisposed)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Exit asks for confirmation: refused, everything stays; accepted, the open program and the
    ''' host close too.
    ''' </summary>
    <Fact>
    Public Sub EsciChiedeConfermaChiudeIProgrammiEPoiTutto()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:admin", oApp, fmBusExe)
                       ' Starts a program from the menu.
                       frmMenu.RunProgr("BNXXSOCI.FRMXXNEWU")
                       ' The last open FRM__CHIL is the program just started.
                       Dim frmFiglio As Form = Application.OpenForms.OfType(Of FRM__CHIL).Last
                       Assert.Equal("FRMXXNEWU", frmFiglio.GetType.Name)
                       ' A Passa a entry is the program key, 100 spaces, then "|" module, "|" form
                       ' and "|" 1.
                       Assert.Contains("BNXXSOCI.FRMXXNEWU" & Space(100) & "|BNXXSOCI|FRMXXNEWU|1", frmMenu.liPassaa.Items.Cast(Of String))
                       ' Cancel answers the exit question, so clicking lbEsci leaves both the menu
                       ' and the program open.
                       oApp.nRisposta = DialogResult.Cancel
                       Clicca(frmMenu.lbEsci)
                       Assert.True(frmFiglio.Visible And frmMenu.Visible)
                       ' With OK, closing the menu also disposes the open program and the host.
                       oApp.nRisposta = DialogResult.OK
                       frmMenu.Close()
                       ' The exit question is the last message shown.
                       Assert.Equal("Confermi l'uscita da SytaVan", oApp.lMessaggi.Last)
                       Assert.True(frmFiglio.IsDisposed)
                       Assert.True(fmBusExe.IsDisposed)
                       ' Apart from the exit questions, no message was shown.
                       Assert.Empty(oApp.lMessaggi.Where(Function(m) Not m.StartsWith("Confermi")))
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Side labels swap their picture on hover and open style, product information and help.
    ''' </summary>
    <Fact>
    Public Sub PulsantiLateraliAprStileProdottoEGuida()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       ' The lambda closes each FRMSTYLE at once, so the clicks below only record
                       ' its opening.
                       oDialoghi.Su(Of FRMSTYLE)(Sub(f) f.Close())
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:admin", oApp, fmBusExe)
                       ' Dialogs recorded so far, to check that at least three more open.
                       Dim nPrima As Integer = oDialoghi.lAperti.Count
                       ' Pictures told apart by their width: 2 for cmdbase, 3 for cmdbase_sel.
                       oApp.ChildImageDir = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)
                       IO.Directory.CreateDirectory(oApp.ChildImageDir)
                       For Each strImg As String In {"cmdbase", "cmdbase_sel"}
                           ' 2 by 1 or 3 by 1 pixels, saved as GIF under the names looked for.
                           Using bmp As New Bitmap(If(strImg = "cmdbase", 2, 3), 1)
                               bmp.Save(oApp.ChildImageDir & "/" & strImg & ".gif", Imaging.ImageFormat.Gif)
                           End Using
                       Next
                       GetType(Control).GetMethod("OnMouseEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmMenu.lbProp, New Object() {EventArgs.Empty})
                       ' Pointer over the label: cmdbase_sel, 3 pixels wide.
                       Assert.Equal(3, frmMenu.lbProp.BackgroundImage.Width)
                       GetType(Control).GetMethod("OnMouseLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmMenu.lbProp, New Object() {EventArgs.Empty})
                       ' Pointer gone: cmdbase, 2 pixels wide.
                       Assert.Equal(2, frmMenu.lbProp.BackgroundImage.Width)
                       Clicca(frmMenu.lbProp)
                       Clicca(frmMenu.lbProdotto)
                       frmMenu.RunProgr("proprietà")
                       ' lbProp, lbProdotto and RunProgr("proprietà") opened, in this order,
                       ' FRMSTYLE, FRMINFO and FRMSTYLE, the last three dialogs recorded.
                       Assert.Equal({"FRMSTYLE", "FRMINFO", "FRMSTYLE"}, oDialoghi.lAperti.Skip(oDialoghi.lAperti.Count - 3).Select(Function(f) f.GetType.Name))
                       Assert.True(oDialoghi.lAperti.Count >= nPrima + 3)
                       ' The help label opens the help program as a child form captioned "Help".
                       Clicca(frmMenu.lbHelp)
                       Assert.Equal("FRM__HELP", Application.OpenForms.OfType(Of FRM__CHIL).Last.GetType.Name)
                       Assert.Equal("Help", Application.OpenForms.OfType(Of FRM__CHIL).Last.Text)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Changing operator from the style dialog reloads the menu for the new one.
    ''' </summary>
    <Fact>
    Public Sub CambioOperatoreDaStileRicaricaIlMenu()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       ' The lambda goes to page index 4, enters bianchi's credentials and presses
                       ' the change-user button.
                       oDialoghi.Su(Of FRMSTYLE)(Sub(f)
                                                     f.tsProp.SelectedTabPageIndex = 4
                                                     f.edNome.Text = "bianchi"
                                                     f.edPwd.Text = "bianchi"
                                                     f.cmdCambiaUtente.PerformClick()
                                                 End Sub)
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:admin", oApp, fmBusExe)
                       ' lbProp opens the style dialog, where the change happens.
                       Clicca(frmMenu.lbProp)
                       ' The title now shows bianchi.
                       Assert.Equal("SytaVan - sytavanaz1/DITTA1 [bianchi]", frmMenu.Text)
                       ' His custom list holds only the two hint lines.
                       Assert.Equal({"Per aggiungere voci", "vedi tooltip ..."}, frmMenu.liMnucustom.Items.Cast(Of String))
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Changing database, first cancelled then done, then company, and a menu table that can't be
    ''' read.
    ''' </summary>
    <Fact>
    Public Sub CambioAziendaEDitta()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       ' The lambda reads bAnnulla each time the login dialog opens, so the first
                       ' change is cancelled and the second confirmed.
                       Dim bAnnulla As Boolean = True
                       oDialoghi.Su(Of FRM__SCOP)(Sub(fmScop)
                                                      If bAnnulla Then
                                                          fmScop.cmdAnnulla.PerformClick()
                                                      Else
                                                          fmScop.grvAziende.FocusedRowHandle = 1
                                                          fmScop.cmdProcedi.PerformClick()
                                                      End If
                                                  End Sub)
                       ' This lambda sees forms of any type and acts only on the one captioned
                       ' "Cambio ditta": its first control is the list, its second the button.
                       oDialoghi.Su(Of Form)(Sub(frm)
                                                 If frm.Text <> "Cambio ditta" Then Return
                                                 CType(frm.Controls(0), ListBox).SelectedValue = "DITTA2"
                                                 CType(frm.Controls(1), Button).PerformClick()
                                             End Sub)
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:admin", oApp, fmBusExe)
                       Clicca(frmMenu.lbCambioDB)
                       ' Cancelled, so the title is unchanged.
                       Assert.Equal("SytaVan - sytavanaz1/DITTA1 [admin]", frmMenu.Text)
                       bAnnulla = False
                       Clicca(frmMenu.lbCambioDB)
                       ' The second database, row handle 1, is now in use...
                       Assert.Equal("sytavanaz2", oApp.Db.Nome)
                       ' ...and the title shows it.
                       Assert.Equal("SytaVan - sytavanaz2/DITTA1 [admin]", frmMenu.Text)
                       ' The company dialog chooses DITTA2; the title and oApp.Ditta follow.
                       Clicca(frmMenu.lbCambioDitta)
                       Assert.Equal("SytaVan - sytavanaz2/DITTA2 [admin]", frmMenu.Text)
                       Assert.Equal("DITTA2", oApp.Ditta)
                       ' A menu that can't be read is reported, and the menu shows again.
                       oApp.DbAp.Execute("ALTER TABLE menu RENAME TO menu_assente")
                       Try
                           frmMenu.CreaMenuNew()
                       Finally
                           oApp.DbAp.Execute("ALTER TABLE menu_assente RENAME TO menu")
                       End Try
                       ' The menu is visible again after the failure.
                       Assert.True(frmMenu.Visible)
                       ' The last message names the table in double quotes.
                       Assert.Contains("""menu""", oApp.lMessaggi.Last)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Run dialog, quick-run box with autocompletion, and a partial program name.
    ''' </summary>
    <Fact>
    Public Sub DialogoEseguiEAutocompletamento()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       oDialoghi.Su(Of FRMSTYLE)(Sub(f) f.Close())
                       ' The run dialog's lambda types BNSUMESS and runs it.
                       oDialoghi.Su(Of FRMESEGUI)(Sub(frmEsegui)
                                                      frmEsegui.cbEsegui.Text = "BNSUMESS"
                                                      frmEsegui.cmdEsegui.PerformClick()
                                                  End Sub)
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:admin", oApp, fmBusExe)
                       ' "Esegui_" opens the run dialog, and the program typed there starts.
                       frmMenu.RunProgr("Esegui_")
                       Assert.Equal("FRMSUMESS", Application.OpenForms.OfType(Of FRM__CHIL).Last.GetType.Name)
                       ' Focus is put on the quick-run box before typing into it.
                       frmMenu.edEsegui.Focus()
                       ' "Propr" brings up the autocompletion list with "Stile" selected.
                       frmMenu.edEsegui.Text = "Propr"
                       Assert.True(frmMenu.frmAuto.Visible)
                       Dim liAuto As ListBox = frmMenu.frmAuto.Controls.OfType(Of ListBox).Single
                       Assert.Equal("Stile", liAuto.SelectedValue)
                       ' Clicking the list takes its choice into the box and hides the list.
                       Clicca(liAuto)
                       Assert.False(frmMenu.frmAuto.Visible)
                       ' Enter on that text opens FRMSTYLE.
                       Invio(frmMenu, frmMenu.edEsegui.Text)
                       Assert.Equal("FRMSTYLE", oDialoghi.lAperti.Last.GetType.Name)
                       Assert.Empty(oApp.lMessaggi)
                       ' The partial name "SUMESS" starts the program too: a second FRMSUMESS is
                       ' now open next to the first.
                       Invio(frmMenu, "SUMESS")
                       Assert.Equal(2, Application.OpenForms.OfType(Of FRM__CHIL).Count(Function(f) f.GetType.Name = "FRMSUMESS"))
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' A program named on the command line opens with the menu.
    ''' </summary>
    <Fact>
    Public Sub ProgrammaDaRigaDiComandoAllaPrimaAttivazione()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       ' /R names the program to start.
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:admin /R:BNCSGCHI", oApp, fmBusExe)
                       ' The form of BNCSGCHI is the last child form open.
                       Assert.Equal("FRMCSGCHI", Application.OpenForms.OfType(Of FRM__CHIL).Last.GetType.Name)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Big characters chosen at login set the resize factor and font, and dragging the title moves
    ''' the form sideways.
    ''' </summary>
    <Fact>
    Public Sub TitoloTrascinatoInOrizzontaleEFattoreCaratteriGrandi()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       ' Big characters BIGCHAR2 chosen in the login dialog; Procedi is pressed
                       ' twice, for credentials and then company.
                       oDialoghi.Su(Of FRM__SCOP)(Sub(fmScop)
                                                      fmScop.edNome.Text = "admin"
                                                      fmScop.edPwd.Text = "admin"
                                                      fmScop.cbCaratteri.SelectedValue = "BIGCHAR2"
                                                      fmScop.cmdProcedi.PerformClick()
                                                      fmScop.cmdProcedi.PerformClick()
                                                  End Sub)
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("", oApp, fmBusExe)
                       ' Stores STD as InputMode for this PC's name.
                       frmMenu.oMenu.SaveSettingBus("OPZIONI", ".", ".", "InputMode_" & frmMenu.oMenu.CpuGetPcName, "STD", " ", "NNN", "...", "...")
                       Dim nAltezza As Integer = Screen.PrimaryScreen.WorkingArea.Height
                       ' The factor is the working area's height over 768, rounded to 2 decimals
                       ' and at least 1: 1080 gives 1.41, 600 gives 1.
                       Assert.Equal(Math.Max(1D, Math.Round(CDec(nAltezza / 768), 2)), oApp.BigCharResizeFactor)
                       Assert.True(oApp.bBigChar)
                       ' Lists use a 12-point font with big characters.
                       Assert.Equal(12.0!, frmMenu.liRecent.Font.Size)
                       frmMenu.Left = 100
                       Dim oMetodo As Reflection.MethodInfo = GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                       ' Press on the title 10 pixels from its left edge.
                       oMetodo.Invoke(frmMenu.lbTitolo, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 10, 5, 0)})
                       ' Cursor moved to screen X 250.
                       Cursor.Position = New Point(250, 300)
                       GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmMenu.lbTitolo, New Object() {New MouseEventArgs(MouseButtons.Left, 0, 60, 40, 0)})
                       ' Left follows the cursor less the grab offset, 250 - 10 = 240, not the
                       ' coordinates passed with the move; Top isn't checked.
                       Assert.Equal(240, frmMenu.Left)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' The popup menu is built from the operator's items: menus first, then fixed commands.
    ''' </summary>
    <Fact>
    Public Sub MenuAComparsaDalleVociDellOperatore()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:paolo /P:paolo", oApp, fmBusExe)
                       ' -1 for paolo, against 0 for admin.
                       Assert.Equal(-1, frmMenu.nMenuOld)
                       Dim lVoci As List(Of ToolStripItem) = frmMenu.mnuPop.Items.Cast(Of ToolStripItem).ToList
                       ' First popup item "&1 - Sistema", the & marking its access key.
                       Assert.Equal("&1 - Sistema", lVoci(0).Text)
                       ' The second item is the Social submenu, whose first program matches the
                       ' tree's.
                       Dim oSocial As ToolStripMenuItem = CType(lVoci(1), ToolStripMenuItem)
                       Assert.Equal("BNXXSOCI.FRMXXNEWU", oSocial.DropDownItems(0).Name)
                       ' Named items that aren't separators, after the first four, must be exactly
                       ' these ten, in this order.
                       Assert.Equal({"Esegui_", "Recenti", "Passa_A", "Cambio_Azienda", "Cambio_Ditta", "Stile", "Busagg", "Guida", "Prodotto", "Esci"}, lVoci.Where(Function(v) v.Name <> "" AndAlso Not TypeOf v Is ToolStripSeparator).Skip(4).Select(Function(v) v.Name))
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' The compact menu opens as a child program with its own tree.
    ''' </summary>
    <Fact>
    Public Sub MenuCompattoApertoComeProgrammaFiglio()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:admin", oApp, fmBusExe)
                       ' Started by name, like any program.
                       frmMenu.RunProgr("BN__MENU_X")
                       ' Single: exactly one compact menu is open.
                       Dim frmX As FRM__MENU_X = Application.OpenForms.OfType(Of FRM__MENU_X).Single
                       ' Its tree has been filled.
                       Assert.True(frmX.trMenu.Nodes.Count > 0)
                       Assert.Empty(oApp.lMessaggi)
                       ' Closes the compact menu at the end of the test.
                       frmX.Close()
                   End Using
               End Sub)
    End Sub
    ' Guida in linea (BN__HELP with caption Indice) through the tree's click and the menu's timer.
    <Fact>
    Public Sub FogliaDellAlberoAvviataDalClicEDalTimer()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:admin", oApp, fmBusExe)
                       ' Leaf reached by position: fourth top node, its third child, that child's
                       ' first node.
                       Dim oFoglia As TreeNode = frmMenu.trMenu.Nodes(3).Nodes(2).Nodes(0)
                       ' Menu activated and tree focused before the click.
                       frmMenu.Activate()
                       frmMenu.trMenu.Focus()
                       ' The node click is raised through TreeView's non-public OnNodeMouseClick,
                       ' since Evento looks only on Control.
                       GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmMenu.trMenu, New Object() {New TreeNodeMouseClickEventArgs(oFoglia, MouseButtons.Left, 1, 30, 5)})
                       ' The help form comes after the click returns, so it's polled with DoEvents
                       ' for up to 5 seconds, and the assertions below report a miss.
                       Dim dtFine As Date = Now.AddSeconds(5)
                       While Not Application.OpenForms.OfType(Of FRM__CHIL).Any(Function(f) f.GetType.Name = "FRM__HELP") AndAlso Now < dtFine
                           Application.DoEvents()
                       End While
                       Assert.Empty(oApp.lMessaggi)
                       Assert.Equal("FRM__HELP", Application.OpenForms.OfType(Of FRM__CHIL).Last.GetType.Name)
                   End Using
               End Sub)
    End Sub
    ''' <summary>
    ''' A program started before a restart heads the recent list and starts again with a click.
    ''' </summary>
    <Fact>
    Public Sub RecentiDiNuovoDopoIlRiavvioEAvviatiColClic()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:admin", oApp, fmBusExe)
                       ' Starting a program records it among the recent ones.
                       frmMenu.RunProgr("BNCSGCHI")
                       ' OK answers the exit question, so the menu closes.
                       oApp.nRisposta = DialogResult.OK
                       frmMenu.Close()
                       ' New start, reading the recent list back.
                       frmMenu = AvviaMenu("/U:admin /P:admin", oApp, fmBusExe)
                       ' The entry is the caption, 100 spaces, a space, then "|" and the module.
                       Assert.Equal("Gestione chiamate" & Space(100) & " |BNCSGCHI", frmMenu.liRecent.Items(0))
                       frmMenu.liRecent.SelectedIndex = 0
                       ' A left press on the selected entry starts it.
                       Evento(frmMenu.liRecent, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                       Assert.Equal("FRMCSGCHI", Application.OpenForms.OfType(Of FRM__CHIL).Last.GetType.Name)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Custom list: a dropped entry is saved, starts its program, and is removed by a click with
    ''' Shift held.
    ''' </summary>
    <Fact>
    Public Sub ListaPersonalizzataTrascinaSalvaAvviaETogliConMaiuscolo()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:admin", oApp, fmBusExe)
                       ' Items before the drop.
                       Dim nVoci As Integer = frmMenu.liMnucustom.Items.Count
                       ' Text in the form "caption + 100 spaces + |module" dropped onto the list.
                       Evento(frmMenu.liMnucustom, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.Text, "Console" & Space(100) & "|BNDKKONS"), 0, 0, 0, DragDropEffects.All, DragDropEffects.All))
                       ' A restart shows the drop was saved.
                       frmMenu = AvviaMenu("/U:admin /P:admin", oApp, fmBusExe)
                       ' Appended at the end, saved with a space before "|".
                       Assert.Equal("Console" & Space(100) & " |BNDKKONS", frmMenu.liMnucustom.Items(nVoci))
                       frmMenu.liMnucustom.SelectedIndex = nVoci
                       ' A left release on the selected entry starts its program.
                       Evento(frmMenu.liMnucustom, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                       Assert.Equal("FRMDKKONS", Application.OpenForms.OfType(Of FRM__CHIL).Last.GetType.Name)
                       ' With Shift held, the same release removes the entry; Shift is let go
                       ' straight after.
                       FRM__MENDTest.Shift(True)
                       Evento(frmMenu.liMnucustom, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                       FRM__MENDTest.Shift(False)
                       ' After one more restart the count is back to what it was.
                       Assert.Equal(nVoci, AvviaMenu("/U:admin /P:admin", oApp, fmBusExe).liMnucustom.Items.Count)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' While a program is open, database and company changes are refused; closing it clears Passa
    ''' a.
    ''' </summary>
    <Fact>
    Public Sub PassaAToglieIlProgrammaChiusoECambiNegatiConProgrammiAperti()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:admin", oApp, fmBusExe)
                       frmMenu.RunProgr("BNCSGCHI")
                       ' One Passa a entry for the open program.
                       Assert.Equal(1, frmMenu.liPassaa.Items.Count)
                       Clicca(frmMenu.lbCambioDB)
                       Clicca(frmMenu.lbCambioDitta)
                       ' Both changes refused, each with its own message, in this order.
                       Assert.Equal({"Prima di fare il cambio azienda occorre uscire da tutti i programmi", "Prima di fare il cambio ditta occorre uscire da tutti i programmi"}, oApp.lMessaggi)
                       ' Title unchanged.
                       Assert.Equal("SytaVan - sytavanaz1/DITTA1 [admin]", frmMenu.Text)
                       Application.OpenForms.OfType(Of FRM__CHIL).Last.Close()
                       ' Closing the program removes its entry.
                       Assert.Empty(frmMenu.liPassaa.Items)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub CasellaEseguiSceltaInesistenteFormatoErratoProgrammaNonTrovato()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:admin", oApp, fmBusExe)
                       Invio(frmMenu, "SZ")
                       Invio(frmMenu, "BNCSGCH")
                       Invio(frmMenu, "QWERTY")
                       Invio(frmMenu, "Guida rapida|")
                       ' Only three messages: "Guida rapida|" shows none.
                       Assert.Equal(3, oApp.lMessaggi.Count)
                       ' Unknown menu choice.
                       Assert.StartsWith("Scelta di menu 'SZ' inesistente", oApp.lMessaggi(0))
                       ' "BNCSGCH" rejected as a program name.
                       Assert.StartsWith("Nome di programma non valido", oApp.lMessaggi(1))
                       ' "QWERTY" is in no program's file name.
                       Assert.StartsWith("Non è stato trovato nessun programma che nel nome del file da eseguire contiene il testo 'QWERTY'", oApp.lMessaggi(2))
                       ' None of the four inputs left a program of this menu open.
                       Assert.Empty(Application.OpenForms.OfType(Of FRM__CHIL).Where(Function(f) f.oMenu Is frmMenu.oMenu AndAlso Not TypeOf f Is FRMMENU))
                       ' A BS menu entry's caption after ":" stays off the module's name.
                       frmMenu.RunProgr("BSABCDEF:Prova")
                       ' The class is CLS plus what follows "BS" in the module: BSABCDEF gives
                       ' BSABCDEF.CLSABCDEF.
                       Assert.Equal("Programma non trovato: BSABCDEF.CLSABCDEF", oApp.lMessaggi.Last)
                   End Using
               End Sub)
    End Sub
    ' What the suite's programs ask of the menu: show it, a message, a print preview.
    <Fact>
    Public Sub ProgrammaAvviatoMostraIlMenuMandaUnMessaggioEStampa()
        Ui.Run(Sub()
                   ' A window manager of its own, so that minimising is real.
                   Using oDialoghi As New Dialoghi, oGestore As Process = Process.Start("openbox")
                       ' One second for the window manager to start.
                       Threading.Thread.Sleep(1000)
                       Try
                           Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                           Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:admin", oApp, fmBusExe)
                           frmMenu.RunProgr("BNCSGCHI")
                           ' Typed as Object, so cmdMenu, cmdMessaggio and cmdStampa of the
                           ' program's form are reached by late binding.
                           Dim frmFiglio As Object = Application.OpenForms.OfType(Of FRM__CHIL).Last
                           ' The window manager answers in its own time.
                           Dim Stato As Func(Of FormWindowState, FormWindowState) = Function(nAtteso)
                                                                                       Dim dtFine As Date = Now.AddSeconds(5)
                                                                                       Do While frmMenu.WindowState <> nAtteso And Now < dtFine
                                                                                           Application.DoEvents()
                                                                                       Loop
                                                                                       Return frmMenu.WindowState
                                                                                   End Function
                           frmMenu.WindowState = FormWindowState.Minimized
                           Assert.Equal(FormWindowState.Minimized, Stato(FormWindowState.Minimized))
                           ' The program's menu button brings the minimized menu back to Normal.
                           frmFiglio.cmdMenu.PerformClick()
                           Assert.Equal(FormWindowState.Normal, Stato(FormWindowState.Normal))
                           frmFiglio.cmdMessaggio.PerformClick()
                           ' The program's message button sends "Elaborazione di module.form
                           ' terminata".
                           Assert.Equal("Elaborazione di BNCSGCHI.FRMCSGCHI terminata", oApp.lMessaggi.Last)
                           ' Print opens a FRMCRPE preview.
                           frmFiglio.cmdStampa.PerformClick()
                           Dim frmCrpe As FRMCRPE = Application.OpenForms.OfType(Of FRMCRPE).Last
                           ' The preview is for the company in use...
                           Assert.Equal("DITTA1", frmCrpe.DittaCorrente)
                           ' ...and its print job's lines hold the program's name.
                           Assert.Contains("Programma: BNCSGCHI.FRMCSGCHI", PrintJobs.Item(frmCrpe.nPjob).Righe)
                           frmCrpe.Close()
                       Finally
                           ' Ends the window manager even when an assertion fails.
                           oGestore.Kill()
                       End Try
                   End Using
               End Sub)
    End Sub
End Class

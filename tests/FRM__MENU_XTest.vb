''' <summary>
''' Tests the compact program menu FRM__MENU_X against the fixture operators. Apri starts the main
''' menu with user and password switches. For admin it launches the compact menu from the first
''' custom-list entry; other users get /R:BN__MENU_X. It then returns the newest FRM__MENU_X. Each
''' test runs inside a Dialoghi scope: Su(Of T) handlers act on forms of type T as they open, and
''' lAperti is checked for the forms that were opened. The tests cover tree navigation, the run box
''' and recent programs, company and firm changes, remote events and chat, and the social panels
''' shown to internal and external operators.
''' </summary>
Public Class FRM__MENU_XTest
    ''' <summary>admin opens the compact menu from the classic menu's custom list, the social operators start it with /R:BN__MENU_X.</summary>
    Private Function Apri(ByVal strUser As String, ByRef oApp As AppProva, Optional ByRef frmMenu As FRMMENU = Nothing) As FRM__MENU_X
        Dim fmBusExe As Form = Nothing
        ' IIf returns Object, hence the ToString. For "mario" the command line is "/U:mario
        ' /P:mario /R:BN__MENU_X", with the password equal to the user name.
        frmMenu = AvviaMenu("/U:" & strUser & " /P:" & strUser & IIf(strUser = "admin", "", " /R:BN__MENU_X").ToString, oApp, fmBusExe)
        If strUser = "admin" Then
            ' Selecting the first custom entry and raising the protected OnMouseUp on the list is
            ' what opens the compact menu for admin.
            frmMenu.liMnucustom.SelectedIndex = 0
            GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmMenu.liMnucustom, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        End If
        ' Pending messages are pumped so the new form exists in OpenForms before it is looked up.
        Application.DoEvents()
        ' Last picks the most recently opened instance in case an earlier one is still listed.
        Dim frmX As FRM__MENU_X = Application.OpenForms.OfType(Of FRM__MENU_X).Last
        Assert.True(frmX.Visible)
        Return frmX
    End Function

    Private Function Righe(ByVal grGriglia As NTSGrid) As DataTable
        ' The grids are bound through a BindingSource over a DataTable; if either layer differs, a
        ' cast throws.
        Return CType(CType(grGriglia.DataSource, BindingSource).DataSource, DataTable)
    End Function

    <Fact>
    Public Sub AdminLoApreDalMenuPersonalizzato()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmX As FRM__MENU_X = Apri("admin", oApp)
                       Assert.Equal("MENU PROGRAMMI", frmX.Text)
                       Assert.False(frmX.pnMenuLeft.Visible)
                       ' Top-level nodes read "number|caption". admin has four of them, two
                       ' personal buttons and no third button.
                       Assert.Equal({"1|SISTEMA", "2|SOCIAL", "3|CRM", "4|UTILITA'"}, frmX.trMenu.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                       Assert.Equal({"Menu compatto", "Gestione attivita'"}, {frmX.cmdPrg1.Text, frmX.cmdPrg2.Text})
                       Assert.False(frmX.cmdPrg3.Visible)
                       Assert.Equal(0, frmX.ModuliSup)
                       Assert.Empty(oApp.lMessaggi)
                       frmX.Close()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AlberoApertoColMouseFinoAlTerzoLivello()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmX As FRM__MENU_X = Apri("admin", oApp)
                       Dim nUtilita As TreeNode = frmX.trMenu.Nodes(3)
                       ' The handler is called directly with a left click at x 60. Each level is
                       ' clicked before its children are read, walking UTILITA' → "Altri
                       ' programmi" → its two entries.
                       frmX.trMenu_NodeMouseClick(frmX.trMenu, New TreeNodeMouseClickEventArgs(nUtilita, MouseButtons.Left, 1, 60, 5))
                       Dim nAltri As TreeNode = nUtilita.Nodes(2)
                       Assert.Equal("3|Altri programmi", nAltri.Text)
                       frmX.trMenu_NodeMouseClick(frmX.trMenu, New TreeNodeMouseClickEventArgs(nAltri, MouseButtons.Left, 1, 60, 5))
                       Assert.Equal({"1|Guida in linea", "2|Configurazione social"}, nAltri.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                       ' IsVisible shows that the clicked node was expanded far enough for its
                       ' first child to be on screen.
                       Assert.True(nAltri.Nodes(0).IsVisible)
                       frmX.trMenu_NodeMouseClick(frmX.trMenu, New TreeNodeMouseClickEventArgs(nAltri.Nodes(1), MouseButtons.Left, 1, 60, 5))
                       ' Clicking a leaf leaves it without children.
                       Assert.Empty(nAltri.Nodes(1).Nodes)
                       frmX.Close()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AvviaDalRiquadroChiudeIlSuggerimentoEAggiornaIRecenti()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmX As FRM__MENU_X = Apri("admin", oApp)
                       frmX.edEseguiProg.Focus()
                       frmX.edEseguiProg.Text = "BNSUMESS"
                       ' Typing a code into the focused run box shows the suggestion list frmAuto.
                       Assert.True(frmX.frmAuto.Visible)
                       ' Focus moves to cmdRun before the click, as it would for a user leaving
                       ' the text box.
                       frmX.cmdRun.Focus()
                       frmX.cmdRun.PerformClick()
                       ' The started program is the newest open FRM__CHIL; its concrete type shows
                       ' that BNSUMESS maps to FRMSUMESS.
                       Dim frmMess As Form = Application.OpenForms.OfType(Of FRM__CHIL).Last
                       Assert.Equal("FRMSUMESS", frmMess.GetType.Name)
                       ' A successful run clears the box, hides the suggestions and adds the code
                       ' to the recent table.
                       Assert.Equal("", frmX.edEseguiProg.Text)
                       Assert.False(frmX.frmAuto.Visible)
                       Assert.Contains("BNSUMESS", frmX.dttRecentPrg.Rows.Cast(Of DataRow).Select(Function(r) r!cod.ToString))
                       ' For an unknown code the message shows the derived class name: BSABCDEF
                       ' becomes BSABCDEF.CLSABCDEF. The text after the colon does not appear.
                       frmX.RunProgr("BSABCDEF:Prova")
                       Assert.Equal("Programma non trovato: BSABCDEF.CLSABCDEF", oApp.lMessaggi.Last)
                       ' Picking a recent entry copies its value into the run box.
                       frmX.cbRecentPrg.SelectedValue = "BNCRCRAC.FRMCRCRA2"
                       Assert.Equal("BNCRCRAC.FRMCRCRA2", frmX.edEseguiProg.Text)
                       ' The started program is closed first, then the menu.
                       frmMess.Close()
                       frmX.Close()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub PulsantePersonaleProdottoEStile()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       ' The style dialog is closed as soon as it opens, so RunProgr("Stile") does
                       ' not wait on it.
                       oDialoghi.Su(Of FRMSTYLE)(Sub(f) f.Close())
                       Dim oApp As AppProva = Nothing
                       Dim frmX As FRM__MENU_X = Apri("admin", oApp)
                       ' cmdPrg2, captioned "Gestione attivita'", starts FRMCRCRA2.
                       Clicca(frmX.cmdPrg2)
                       Dim frmAtt As Form = Application.OpenForms.OfType(Of FRM__CHIL).Last
                       Assert.Equal("FRMCRCRA2", frmAtt.GetType.Name)
                       frmAtt.Close()
                       frmX.RunProgr("Prodotto")
                       frmX.RunProgr("Stile")
                       ' The names "Prodotto" and "Stile" open the info and style dialogs, which
                       ' are the last two forms recorded.
                       Assert.Equal({"FRMINFO", "FRMSTYLE"}, oDialoghi.lAperti.Skip(oDialoghi.lAperti.Count - 2).Select(Function(f) f.GetType.Name))
                       frmX.Close()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub CambioAziendaLasciaLaFinestraAperta()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim bAnnulla As Boolean = True
                       ' The handler reads bAnnulla when the company dialog opens. The first call
                       ' cancels; the second focuses row 1 and proceeds.
                       oDialoghi.Su(Of FRM__SCOP)(Sub(fmScop)
                                                      If bAnnulla Then
                                                          fmScop.cmdAnnulla.PerformClick()
                                                      Else
                                                          fmScop.grvAziende.FocusedRowHandle = 1
                                                          fmScop.cmdProcedi.PerformClick()
                                                      End If
                                                  End Sub)
                       Dim oApp As AppProva = Nothing
                       Dim frmX As FRM__MENU_X = Apri("admin", oApp)
                       frmX.RunProgr("Cambio_Azienda")
                       Assert.True(frmX.Visible)
                       ' Cancelling keeps the first company and leaves the menu open.
                       Assert.Equal("sytavanaz1", oApp.Db.Nome)
                       bAnnulla = False
                       frmX.RunProgr("Cambio_Azienda")
                       ' The caption follows "SytaVan - company/firm [user]", so it shows the
                       ' newly chosen company.
                       Assert.Equal("SytaVan - sytavanaz2/DITTA1 [admin]", frmX.Text)
                       Assert.True(frmX.Visible)
                       ' After the change the tree is rebuilt with the same four top nodes.
                       Assert.Equal(4, frmX.trMenu.Nodes.Count)
                       frmX.Close()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub CambioDittaRifiutatoConAltriProgrammiAperti()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       ' This handler sees every form and acts only on the one captioned "Cambio
                       ' ditta". It expects a ListBox as the first control and the confirming
                       ' Button as the second.
                       oDialoghi.Su(Of Form)(Sub(frm)
                                                 If frm.Text <> "Cambio ditta" Then Return
                                                 CType(frm.Controls(0), ListBox).SelectedValue = "DITTA2"
                                                 CType(frm.Controls(1), Button).PerformClick()
                                             End Sub)
                       Dim oApp As AppProva = Nothing
                       Dim frmX As FRM__MENU_X = Apri("admin", oApp)
                       Clicca(frmX.cmdPrg2)
                       Dim frmAtt As Form = Application.OpenForms.OfType(Of FRM__CHIL).Last
                       frmX.RunProgr("Cambio_Ditta")
                       ' While another program is open the firm change is refused with a message,
                       ' and the firm stays DITTA1.
                       Assert.Equal("Prima di fare il cambio ditta occorre uscire da tutti i programmi", oApp.lMessaggi.Last)
                       Assert.Equal("DITTA1", oApp.Ditta)
                       ' Once the open program is closed, the same request switches to DITTA2 and
                       ' updates the caption.
                       frmAtt.Close()
                       frmX.RunProgr("Cambio_Ditta")
                       Assert.Equal("DITTA2", oApp.Ditta)
                       Assert.Equal("SytaVan - sytavanaz1/DITTA2 [admin]", frmX.Text)
                       frmX.Close()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub EventiDelMenuEDegliAltriProgrammi()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, frmMenu As FRMMENU = Nothing
                       Dim frmX As FRM__MENU_X = Apri("admin", oApp, frmMenu)
                       ' A program started from the classic menu also shows up in the compact
                       ' menu's recent list.
                       frmMenu.RunProgr("BNCSGCHI")
                       Assert.Contains("BNCSGCHI", frmX.dttRecentPrg.Rows.Cast(Of DataRow).Select(Function(r) r!cod.ToString))
                       Dim lMio As New List(Of Boolean)
                       ' For each raised event, the handler records whether frmX reports itself as
                       ' the form that threw it.
                       AddHandler frmMenu.oMenu.RemoteEvent, Sub(sender As Object, ByRef e As NTSEventArgs) lMio.Add(frmX.IsMyThrowRemoteEvent())
                       frmMenu.oMenu.ThrowRemoteEvent(New NTSEventArgs("PROVA", ""), frmX)
                       frmMenu.oMenu.ThrowRemoteEvent(New NTSEventArgs("PROVA", ""))
                       ' Passing frmX as the sender gives True; raising without a sender gives
                       ' False.
                       Assert.Equal({True, False}, lMio)
                       Dim strFile As String = IO.Path.Combine(oApp.AscDir, "chat.txt")
                       IO.File.WriteAllText(strFile, "ciao dalla chat")
                       ' A ThreadProcess event carrying "*MSG*: " and a file path appends the
                       ' file's text to strIS_MsgChat after a line break and deletes the file.
                       frmX.GestisciEventiEntity(Nothing, New NTSEventArgs("ThreadProcess", "*MSG*: " & strFile))
                       Assert.EndsWith(vbCrLf & "ciao dalla chat", frmMenu.oMenu.strIS_MsgChat)
                       Assert.False(IO.File.Exists(strFile))
                       frmX.Close()
                       ' RemoteEventEvent is the hidden delegate field behind the VB event. After
                       ' Close, frmX must no longer be a target in it, or the menu would keep
                       ' calling a closed form.
                       Dim oEvento As [Delegate] = CType(GetType(CLE__MENU).GetField("RemoteEventEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frmMenu.oMenu), [Delegate])
                       Assert.DoesNotContain(frmX, oEvento.GetInvocationList.Select(Function(d) d.Target))
                       Assert.Empty(oApp.lMessaggi)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub SocialeInternoHaProgrammiBarraSocialEAgenda()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim strParam As String = ""
                       oDialoghi.Su(Of FRMCRCRA2)(Sub(f)
                                                      ' Records the parameter string passed to the
                                                      ' activity form and closes the form so the test can
                                                      ' go on.
                                                      strParam = f.oCallParams.strParam
                                                      f.Close()
                                                  End Sub)
                       Dim oApp As AppProva = Nothing
                       Dim frmX As FRM__MENU_X = Apri("mario", oApp)
                       ' An internal social operator gets the left panel and the program bar but
                       ' not the news panel, plus the name and firm labels.
                       Assert.True(frmX.pnMenuLeft.Visible And frmX.pnBusMenuBase.Visible And frmX.cmdBusMenu.Visible)
                       Assert.False(frmX.pnNotizie.Visible)
                       Assert.Equal("Rossi Mario", frmX.lbNomeUtente.Text)
                       Assert.Equal("Ditta Uno S.r.l.", frmX.lbDitta.Text)
                       Assert.Equal(4, frmX.trMenu.Nodes.Count)
                       Clicca(frmX.cmdEventi)
                       Assert.True(frmX.pnAgenda.Visible)
                       ' GetData reloads the planning table, which must hold exactly one row with
                       ' key 'DITTA1;1;0'.
                       frmX.cePlanIS.GetData()
                       Dim drVisita As DataRow = frmX.cePlanIS.PlaningTable.Select("KEY = 'DITTA1;1;0'").Single
                       Assert.StartsWith("Visita cliente (", drVisita!OGGETTO.ToString)
                       ' Editing that appointment opens the activity form. The parameter string it
                       ' receives must start with the prefix checked below, which includes
                       ' BN__MENU.
                       frmX.cePlan_NTSEditAppointmentFormShow(frmX.cePlanIS, New NTSEventArgs("EDIT", "DITTA1;1;0"))
                       Assert.StartsWith("000000001;000000000;000000000;01011900;0000;BN__MENU;", strParam)
                       ' cmdBusMenu shows the program bar again and hides the agenda, so the two
                       ' panels do not show at once.
                       Clicca(frmX.cmdBusMenu)
                       Assert.True(frmX.pnBusMenuBase.Visible)
                       Assert.False(frmX.pnAgenda.Visible)
                       frmX.Close()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub RelazioniListeEUtenti()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmX As FRM__MENU_X = Apri("mario", oApp)
                       Clicca(frmX.cmdRelazioni)
                       Assert.True(frmX.pnRelazioni.Visible)
                       ' Relations show two visible list controls and the visible user tiles. The
                       ' names are sorted before comparison, so the order of the controls does not
                       ' matter.
                       Assert.Equal(2, frmX.pnRelazioniBottom.Controls.OfType(Of NTSXXLISR).Count(Function(c) c.Visible))
                       Assert.Equal({"giulia", "ospite"}, frmX.pnRelazioniFill.Controls.OfType(Of NTSXXUSER).Where(Function(c) c.Visible).Select(Function(c) c.strUser).OrderBy(Function(s) s))
                       ' Switching the relation type leaves no user tile visible.
                       Clicca(frmX.cmdRelazioniTipo)
                       Assert.Empty(frmX.pnRelazioniFill.Controls.OfType(Of NTSXXUSER).Where(Function(c) c.Visible))
                       frmX.Close()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub NotizieConLUltimoCommentoApriENuovoPost()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim dPost As Decimal = 0
                       oDialoghi.Su(Of FRMXXCOMS)(Sub(f)
                                                      dPost = f.oCallParams.dPar1
                                                      f.Close()
                                                  End Sub)
                       oDialoghi.Su(Of FRMXXNEWP)(Sub(f) f.Close())
                       Dim oApp As AppProva = Nothing
                       Dim frmX As FRM__MENU_X = Apri("mario", oApp)
                       ' Adds a newer comment by giulia to post 2; the Finally block deletes it.
                       ' Otherwise EsternoPartiteDalleNotizie would no longer find "Ci saro'" as
                       ' the shown comment.
                       oApp.DbAp.Execute("INSERT INTO sucomm (spc_postid, spc_opnome, spc_dtorcomm, spc_testo) VALUES (2, 'giulia', now(), @p0)", "Porto le slide")
                       Try
                           Clicca(frmX.cmdNotizie)
                           Assert.True(frmX.pnNotizie.Visible)
                           Dim dttNotizie As DataTable = Righe(frmX.grNotizie)
                           ' Each post row carries its latest comment; post 1 has none, so its
                           ' name and text are empty. Post 2 comes first.
                           Assert.Equal({"2|giulia|Porto le slide", "1||"}, dttNotizie.Rows.Cast(Of DataRow).Select(Function(r) r!spt_postid.ToString & "|" & r!spc_opnome.ToString & "|" & r!spc_testo.ToString))
                           frmX.cmdApriNotizia.PerformClick()
                           ' Opening the news hands the first row's post id, 2, to the comments
                           ' form.
                           Assert.Equal(2D, dPost)
                           frmX.cmdNuovoMessaggio.PerformClick()
                           Assert.Equal("FRMXXNEWP", oDialoghi.lAperti.Last.GetType.Name)
                           Assert.Empty(oApp.lMessaggi)
                       Finally
                           oApp.DbAp.Execute("DELETE FROM sucomm WHERE spc_testo = @p0", "Porto le slide")
                       End Try
                       frmX.Close()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub EsternoPartiteDalleNotizie()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim frmX As FRM__MENU_X = Apri("giulia", oApp)
                       ' An external operator starts on the news panel, with no program bar and an
                       ' empty tree.
                       Assert.True(frmX.pnNotizie.Visible)
                       Assert.False(frmX.pnBusMenuBase.Visible Or frmX.cmdBusMenu.Visible)
                       Assert.Empty(frmX.trMenu.Nodes)
                       Assert.Equal("Ci saro'", Righe(frmX.grNotizie).Select("spt_postid = 2").Single!spc_testo)
                       Assert.Empty(oApp.lMessaggi)
                       frmX.Close()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub MessaggiENuovoMessaggio()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       ' The message form closes as soon as it opens, so the new-message button
                       ' does not wait on it.
                       oDialoghi.Su(Of FRMSUMESS)(Sub(f) f.Close())
                       Dim oApp As AppProva = Nothing
                       Dim frmX As FRM__MENU_X = Apri("mario", oApp)
                       Clicca(frmX.cmdMessaggi)
                       Assert.True(frmX.pnMessaggio.Visible)
                       Assert.Equal({"Ciao Giulia, te lo mando oggi", "Ciao Mario, mi mandi il listino?"}, Righe(frmX.grMessaggi).Rows.Cast(Of DataRow).Select(Function(r) r!em_testomsg.ToString))
                       ' The recipient column is found by its DataPropertyName, not by position,
                       ' and its FormattedValue is compared row by row.
                       Dim oDestinatari As DataGridViewColumn = frmX.grMessaggi.Columns.Cast(Of DataGridViewColumn).Single(Function(c) c.DataPropertyName = "xx_msgdestin")
                       Assert.Equal({"giulia", "mario"}, frmX.grMessaggi.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(oDestinatari.Index).FormattedValue)))
                       Clicca(frmX.cmdMsgNuovo)
                       Assert.Equal("FRMSUMESS", oDialoghi.lAperti.Last.GetType.Name)
                       frmX.Close()
                   End Using
               End Sub)
    End Sub
End Class

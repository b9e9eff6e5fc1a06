' RunProgr turns a menu command string into its action on the main menu form. It handles a memory
' report with a cache purge, exit, the style and info dialogs, company and firm changes,
' activation and update web calls, help, and a "PassaA:" jump. Any other name launches a child
' program, with the module, class, path and parameter parsed from the name. The named checks run
' in order and each ends with Exit Sub, so the first match wins. Names beginning "SUBM" or "§SUBM"
' do nothing. Every call starts by collecting garbage and logging memory into liRam. Errors go to
' GestError, and the Finally block resets edEsegui and the cursor.
Imports SytaVan.CLN__STD
Imports SytaVan.CLA__ARGS
Imports SytaVan.CLE__APP
Imports SytaVan.CLE__CLDP
Imports SytaVan.CLE__LOGIN
Imports SytaVan.CLE__STAMPA
Imports SytaVan.CLE__MENU
Imports SytaVan.CLE__EDITOR

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars

Imports System.Drawing.Drawing2D

Partial Public Class FRMMENU
    Inherits FRM__CHIL

    ''' <summary>
    ''' strName is either a fixed command word or a program name. A leading "§" on a program name
    ''' has the same effect as holding Ctrl.
    ''' </summary>
    Public Overridable Sub RunProgr(ByVal strName As String)
        'NOME DEL PROGRAMMA DA LANCIARE 
        Dim strPrg As String = ""
        ' strClasse holds the class name that is passed to RunChild for launches in the "SytaVan"
        ' module.
        Dim strClasse As String = ""
        '
        Dim strType As String = ""
        ' strMod holds the module argument given to RunChild. In "BS" launches it can carry a
        ' leading "§".
        Dim strMod As String = ""
        ' intMod is only a loop counter here, despite its name.
        Dim intMod As Integer = 0
        ' nProcess is passed to every RunChild call and is not read again here.
        Dim nProcess As Integer = 0
        '
        Dim aLis As New ArrayList
        '
        Dim strModulo As String = ""
        ' strMessaggio first receives the startup error from oMenu.Start. It is then reused for
        ' the free-space and backup notices.
        Dim strMessaggio As String = ""
        ' TastoControl becomes True when Ctrl is held or the name starts with "§". In "BS"
        ' launches that puts a "§" before the module name.
        Dim TastoControl As Boolean
        ' strPathChild is always empty when it reaches RunChild in the "BS" branches.
        Dim strPathChild As String = ""
        ' strParamChild receives the text after ":" in a program name and stays "" when there is
        ' no colon.
        Dim strParamChild As String = ""
        '
        Try

            'PULIZIA MEMORIA RAM
            GC.Collect()
            ' The collect, wait-for-finalizers, collect sequence lets objects released by
            ' finalizers be reclaimed in the second pass. Without it, the figure taken next would
            ' still include that memory.
            System.GC.WaitForPendingFinalizers()
            GC.Collect()

            ' Private bytes are divided by 1024 and formatted with group separators. For example,
            ' 104857600 bytes gives 102400, shown as "102,400" under an English culture.
            Dim CMA As String = (Process.GetCurrentProcess().PrivateMemorySize64 / 1024).ToString("#,##0")

            ' The removal happens only when the count is already over 50, and one entry is added
            ' after it. The history therefore settles at 51 entries: at 51, one is removed and one
            ' is added.
            If liRam.Count > 50 Then
                liRam.RemoveAt(0)
            End If
            ' Each entry is a day/month/year timestamp, a spaced dash, and the KB figure computed
            ' above.
            liRam.Add(Now.ToString("dd/MM/yy HH:mm:ss") & "    -    " & CMA)

            Me.Refresh()

            ' "testram" shows the memory history, the peak working set and the types of preloaded
            ' child forms, both modal and non-modal. It then purges the caches and returns without
            ' launching anything.
            If strName = "testram" Then

                Dim strTestRam As String
                strTestRam = "Cronologia Ram utilizzata da Business NET (Kb)" & vbCrLf
                For intMod = 0 To liRam.Count - 1
                    strTestRam += liRam(intMod).ToString & vbCrLf
                Next
                strTestRam += "Ram picco Kb: " & (Process.GetCurrentProcess().PeakWorkingSet64 / 1024).ToString("#,##0")

                For intMod = 0 To oMenu.oChildPreload.Count - 1
                    strTestRam += vbCrLf & "Preload " & oMenu.oChildPreload(intMod).GetType().ToString & " no modal"
                Next
                For intMod = 0 To oMenu.oChildPreloadModal.Count - 1
                    strTestRam += vbCrLf & "Preload " & oMenu.oChildPreloadModal(intMod).GetType().ToString & " modal"
                Next

                strTestRam += vbCrLf & "LA CACHE DELLE FORM E DELLE TABELLE DI BASE VERRA' SVUOTATA"
                oApp.MsgBoxInfo(strTestRam)
                strTestRam = ""

                Me.Cursor = Cursors.WaitCursor
                ' The shared date is set back to 01/01/1900 before the cache timer handler is
                ' called directly with no sender or arguments. This matches the message just
                ' shown, which says the form and base-table caches will be emptied.
                oApp.dtDSSharedDate = CLN__STD.NTSCDate(CLN__STD.IntSetDate("01/01/1900"))
                oMenu.timerDSCache_Elapsed(Nothing, Nothing)
                oMenu.ChildCacheDeleteUnused()
                Me.Cursor = Cursors.Default

                Exit Sub

            End If
            '
            'ESCI DAL PROGRAMMA
            '
            If strName = "Esci" Or strName = "Esci." Then

                ' "Esci" passes True to ChiudiChildAperti and "Esci." passes False. The dotted
                ' form is the one the Busagg command uses after the updater starts. A False result
                ' cancels the whole exit.
                If strName = "Esci" Then
                    If ChiudiChildAperti(True) = False Then Exit Sub
                Else
                    If ChiudiChildAperti(False) = False Then Exit Sub
                End If

                ' The desktop console is closed, disposed and set to Nothing, so nothing later in
                ' the shutdown touches the disposed instance.
                If oDesktopConsole Is Nothing = False Then
                    oDesktopConsole.Close()

                    oDesktopConsole.Dispose()
                    oDesktopConsole = Nothing
                End If

                ' In menu mode -3 the form is made fully transparent before the teardown begins.
                If nMenuOld = -3 Then
                    'Je farebbe cagare essere visto l'invisibile
                    Me.Opacity = 0
                End If

                ' The logout sound is looked up per user as logout_<user name>.wav in
                ' ChildImageDir. Any exception from the check or the playback is swallowed, so a
                ' sound problem cannot stop the exit.
                Try
                    If IO.File.Exists(oApp.ChildImageDir & "\logout_" & oApp.User.Nome & ".wav") Then
                        My.Computer.Audio.Play(oApp.ChildImageDir & "\logout_" & oApp.User.Nome & ".wav")
                    End If
                Catch ex As Exception

                End Try

                ' The closing flag is raised before the GUI and controls are destroyed.
                bInChiusura = True
                ' The GUI teardown and oMenu.Fine run only when a user name is set. fmBusExe is
                ' closed in both cases.
                If oApp.User.Nome <> "" Then

                    DistruggiGui()
                    DistruggiControlli(Me)
                    oMenu.Fine(False)
                Else
                    'Qualcosa è andato male
                End If
                fmBusExe.Close()
                Exit Sub
            End If
            '
            'STILE DI VISUALIZZAZIONE
            '
            If strName = "Stile" Then
                ' If the style dialog reports a user change, the console is destroyed and the menu
                ' is reloaded for the new user. The branch then returns at once.
                Dim frmNew As New FRMSTYLE
                frmNew.Init(oApp, Nothing, "", Nothing)
                frmNew.oMenu = oMenu
                frmNew.DittaCorrente = "*"
                '
                frmNew.ShowDialog()
                If frmNew.bCambioUtente = True Then
                    DistruggiConsolle()
                    RicaricaMenuCambioUtente()
                    Exit Sub
                End If
                '
                frmNew.Dispose()
                frmNew = Nothing
                Exit Sub
            End If

            If strName = "Prodotto" Then
                Dim frmNew As New FRMINFO

                ' The version string is handed to the info form before Init is called.
                frmNew.strVersion = strVersion
                frmNew.Init(oApp, Nothing, "", Nothing)
                frmNew.oMenu = oMenu
                frmNew.DittaCorrente = "*"
                '
                frmNew.ShowDialog()
                '
                frmNew.Dispose()
                frmNew = Nothing
                Exit Sub
            End If
            '
            'CAMBIO AZIENDA
            '
            If strName = "Cambio_Azienda" Then
                ' When Ctrl and Shift are both held and the user is NetOnly, a hidden prompt
                ' sequence first creates or removes an entry in the company table. After that the
                ' normal company change continues.
                If ((Control.ModifierKeys And Keys.Control) <> 0) And _
                    ((Control.ModifierKeys And Keys.Shift) <> 0) And oApp.User.NetOnly = True Then
                    Dim strNomeServer As String = oApp.InputBoxNew("Nome del server", "")
                    Dim strUtente As String = oApp.InputBoxNew("Nome utente sql", "sa")
                    Dim strPwd As String = oApp.InputBoxNew("Pwd utente sql", "PASSWORD_PLACEHOLDER")

                    Dim strNomeDB As String = oApp.InputBoxNew("Nome database", "")
                    Dim strNomeDitta As String = oApp.InputBoxNew("Nome ditta", "")

                    ' Answering No replaces the firm name with "DELETE", and that value reaches
                    ' AddNewDitt as the firm argument.
                    If oApp.MsgBoxInfoYesNo_DefYes("Creare (SI) o cancellare (NO) il nuovo archivio nella tabella AZIENDE?") = Windows.Forms.DialogResult.No Then
                        strNomeDitta = "DELETE"
                    End If

                    ' If server, user, database or firm is empty, the whole command ends,
                    ' including the company change. An empty password does not end it.
                    If strNomeServer = "" Or strUtente = "" Or strNomeDB = "" Or strNomeDitta = "" Then Exit Sub
                    oMenu.AddNewDitt(strNomeServer, strUtente, strPwd, strNomeDB, strNomeDitta)
                    oApp.MsgBoxInfo("OK")
                End If

                ' The company change is refused while any child program is open.
                If oMenu.oCld.GetNChildOpen > 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 127791222147656250, "Prima di fare il cambio azienda occorre uscire da tutti i programmi"))
                    Exit Sub
                End If

                ' NetOnly users get this form's own selection dialog, and other users get oCld's.
                ' Afterwards strName holds the chosen company, or "" when nothing was chosen.
                If oApp.User.NetOnly Then
                    strName = Me.CambioAziendaNet()
                Else
                    '
                    strName = oMenu.oCld.CambioAzienda()
                End If
                '
                If strName = oApp.Db.Nome Then
                    ' Choosing the database that is already open leaves everything as it is.
                    Exit Sub
                End If

                ' From here on, the console and every cached child form are dropped even when
                ' strName is empty. The menu is then rebuilt below unless AvvioRestrict is set.
                DistruggiConsolle()
                oMenu.ChildCacheDeleteAll()

                If Not (strName = "") Then
                    '
                    'Azienda selezionata con successo
                    '
                    'Imposto la ditta specificata nell'oggetto oDm e oMenu
                    'Passando la ditta in entrambe i caso riterrà valido il controllo e lascerà passare
                    'In caso la ditta non sia valida (nel caso dell'oMenu) verrà impostata la prima valida
                    Me.Cursor = Cursors.WaitCursor
                    '
                    oMenu.SetAziendaDitta(strName, "", strModulo)
                    ' strModulo is filled by SetAziendaDitta because it is passed by reference.
                    If strModulo <> "" Then
                        'ci sono moduli non abilitati in questa azienda
                        oApp.MsgBoxErr(strModulo)
                    End If
                    '
                    'Imposto l'azienda nel titolo della procedura
                    Me.Text = oApp.NomeProcedura & " - " & oApp.Db.Nome & "/" & oApp.Ditta & " [" & oApp.User.Nome & "]"

                    ' Mode -2 shows the title on a desktop label inside lbMenu, and mode 0 shows
                    ' it on lbTitolo.
                    If nMenuOld = -2 Then
                        Me.lbMenu.Controls("lbTitleDesktop").Text = Me.Text
                    End If

                    If nMenuOld = 0 Then
                        ' The title is indented with 70 spaces scaled by
                        ' dMoltiplicatoreInterfaccia. For example, a multiplier of 1.5 gives 105
                        ' spaces.
                        lbTitolo.Text = "".PadLeft(NTSCInt(70 * dMoltiplicatoreInterfaccia)) & oApp.Db.Nome & "/" & oApp.Ditta & " [" & oApp.User.Nome & "]"
                    End If

                    ' The tray icon tooltip mirrors the window title.
                    NotifyIcon1.Text = Me.Text

                    ' If the menu fails to start for the new company, its message is shown and the
                    ' whole application closes.
                    If Not oMenu.Start(strMessaggio) Then
                        '
                        'Errore di avvio del Menu
                        '
                        oApp.MsgBoxErr(strMessaggio)
                        '
                        'Uscita forzata nel caso di errore
                        '
                        fmBusExe.Close()
                        Exit Sub
                        '
                    Else

                        ' The free-space, backup and version checks run only for SQL Server. The
                        ' free-space text is shown at once, while the backup text is kept for the
                        ' balloon below.
                        If oApp.Db.Tipo = "SQLServer" Then
                            strMessaggio = oMenu.CheckDbFreeSpace(False, 0D)
                            If Not strMessaggio.Trim = "" Then
                                oApp.MsgBoxInfo(strMessaggio)
                            End If
                            strMessaggio = ""

                            strMessaggio = oMenu.CheckBackup(False)

                            ' A database that fails the version check closes the application right
                            ' after the error is shown.
                            If oMenu.CheckVersDbNet2012(False) = False Then
                                oApp.MsgBoxErr(oApp.Tr(Me, 129705763952243865, "ATTENZIONE: il database |" + oApp.Db.Nome + "| è di versione NET 2013 BETA. Eseguire la conversione archivi per allinearlo a NET 2013 standard!!!"))
                                fmBusExe.Close()
                                Exit Sub
                            End If
                        End If

                        ' The balloon appears for 5000 ms unless the text is empty or just "§".
                        ' Its text is cleared straight after the call.
                        If Not strMessaggio.Trim = "" And Not strMessaggio.Trim = "§" Then
                            NotifyIcon1.BalloonTipText = strMessaggio
                            NotifyIcon1.ShowBalloonTip(5000)
                            NotifyIcon1.BalloonTipText = ""
                        End If

                        ' Bit 128 is tested in both module masks of the current firm. When both
                        ' have it set, the user is warned, but nothing is blocked.
                        If (oMenu.ModuliDittaDitt(oApp.Ditta) And 128) <> 0 And (oMenu.ModuliSupDittaDitt(oApp.Ditta) And 128) <> 0 Then
                            oApp.MsgBoxErr(oApp.Tr(Me, 129236521924824219, "ATTENZIONE: non possono essere attivi contemporaneamente i moduli 'Contabilità analitica' e 'Contabilità analitica duplice contabile'; entrare in anagrafica ditta -> servizi abilitati e disabilitare uno dei due moduli il prima possibile, quindi uscire e rientrare dal programma"))
                        End If

                    End If
                    '
                End If
                ' With AvvioRestrict set, no menu is built. Modes 0 and -3 use CreaMenuNew and
                ' every other mode uses CreaMenu, followed by the recent-items refresh.
                If Not (oApp.AvvioRestrict) Then
                    If nMenuOld <> 0 And Not nMenuOld = -3 Then
                        'sto cambiando azienda in desktop
                        CreaMenu()
                    Else
                        'creo o ricarico il menu solo se necessario
                        CreaMenuNew()
                    End If

                    AggRecent()
                End If

                ' In mode -3 the cached firm table is cleared before the social view switches firm
                ' and the agenda is initialised again.
                If nMenuOld = -3 Then
                    oMenu.dttSocialDitte = Nothing

                    SocialCambioDitta(oApp.Ditta)

                    'facciamolo qui nel caso dovessimo farlo in futuro .. ma dubito
                    InizializzaAgenda()
                End If

                ' This branch sets the wait cursor only when a company was chosen, and resets it
                ' unconditionally here.
                Me.Cursor = Cursors.Default
                '

                Exit Sub
            End If
            '
            'CAMBIO DITTA
            '
            If strName = "Cambio_Ditta" Then
                ' The same open-children guard applies to the firm change.
                If oMenu.oCld.GetNChildOpen > 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 127791222148125000, "Prima di fare il cambio ditta occorre uscire da tutti i programmi"))
                    Exit Sub
                End If

                If oApp.User.NetOnly Then
                    ' NetOnly users pick the firm through oMenu.CambioDitta with the current firm
                    ' and the "BN__MENU" context. The other users go through oCld.
                    strName = oMenu.CambioDitta(Nothing, DittaCorrente, "BN__MENU", "", 0, 0, 0, 0, 0, 0, False, False)
                Else
                    strName = oMenu.oCld.CambioDitta()
                End If

                ' Choosing the current firm returns before any cache is cleared.
                If strName = oApp.Ditta Then
                    Exit Sub
                End If

                ' As with the company change, the console and child cache are dropped even when
                ' the selection was cancelled.
                DistruggiConsolle()
                oMenu.ChildCacheDeleteAll()

                If Not (strName = "") Then

                    ' Mode -3 hands the whole switch to SocialCambioDitta. The other modes set the
                    ' firm, titles and tooltip here, then read the global registry options again.
                    If nMenuOld = -3 Then
                        Me.SocialCambioDitta(strName)
                    Else

                        Me.Cursor = Cursors.WaitCursor
                        oApp.SetDittaCorrente(strName)
                        Me.Text = oApp.NomeProcedura & " - " & oApp.Db.Nome & "/" & oApp.Ditta & " [" & oApp.User.Nome & "]"

                        If nMenuOld = -2 Then
                            Me.lbMenu.Controls("lbTitleDesktop").Text = Me.Text
                        End If

                        If nMenuOld = 0 Then
                            lbTitolo.Text = "".PadLeft(NTSCInt(70 * dMoltiplicatoreInterfaccia)) & oApp.Db.Nome & "/" & oApp.Ditta & " [" & oApp.User.Nome & "]"
                        End If


                        NotifyIcon1.Text = Me.Text
                        ' This uses strName rather than oApp.Ditta, but both now hold the new firm
                        ' after SetDittaCorrente.
                        If (oMenu.ModuliDittaDitt(strName) And 128) <> 0 And (oMenu.ModuliSupDittaDitt(strName) And 128) <> 0 Then
                            oApp.MsgBoxErr(oApp.Tr(Me, 129236520485498047, "ATTENZIONE: non possono essere attivi contemporaneamente i moduli 'Contabilità analitica' e 'Contabilità analitica duplice contabile'; entrare in anagrafica ditta -> servizi abilitati e disabilitare uno dei due moduli il prima possibile, quindi uscire e rientrare dal programma"))
                        End If

                        Call oMenu.LeggiOpzioniRegistroGlobali()

                        Me.Cursor = Cursors.Default
                    End If

                End If

                '
                Exit Sub
            End If
            '
            'VISUALIZZA PROPRIETA'
            '
            If strName = "proprietà" Then
                ' The properties command is handed straight to oCld.
                oMenu.oCld.Visualizzaproprietà()
                Exit Sub
            End If
            '
            'AVVIO BUSAGG
            '
            If strName = "Busagg" Then
                ' If the updater fails to start, nothing else happens. Otherwise the program exits
                ' through "Esci.", which calls ChiudiChildAperti with False.
                If AvviaBusAgg(False) = False Then Exit Sub
                RunProgr("Esci.")
                Exit Sub
            End If
            '
            'AGGIORNAMENTO, ATTIVAZIONE, VERIFICA E LIVE
            '
            If strName = "Acquista" Then

                Dim myForm As FRM__ACQU = New FRM__ACQU()

                ' The purchase form is initialised with oMenu as its first argument, unlike the
                ' other dialogs, which receive oApp.
                myForm.Init(oMenu, Nothing, Nothing, Nothing)
                myForm.oMenu = oMenu

                myForm.ShowDialog()

                myForm.Dispose()
                myForm = Nothing

                Exit Sub
            End If

            If strName = "Attiva" Then
                Dim NumeroMatricola As String = ""
                Dim PartitaIVA As String = ""

                ' Activation asks for the serial number and then the VAT number. A blank answer to
                ' either cancels with a message, and the trimmed values are sent to the web
                ' service call.
                NumeroMatricola = oApp.InputBoxNew(oApp.Tr(Me, 130240698933022577, "Inserire il numero di matricola"), "")
                If NumeroMatricola.Trim = "" Then
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130287233145670323, "Operazione annullata"))
                    Exit Sub
                End If
                PartitaIVA = ""
                PartitaIVA = oApp.InputBoxNew(oApp.Tr(Me, 130287231508436811, "Inserire la propria Partita IVA"), "")
                If PartitaIVA.Trim = "" Then
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130397209882725724, "Operazione annullata"))
                    Exit Sub
                End If

                ' The boolean flags select the request type. Activation passes True, False, True,
                ' False, Verifica passes True, False, False, False, and RevocaDisd passes True,
                ' False, False, True.
                oMenu.InitFriend_CallWebService(True, False, True, False, NumeroMatricola.Trim, PartitaIVA.Trim, "", "", "", "", "", "", "", 0, "", "", "", "")

                Exit Sub
            End If
            'Verifica 
            If strName = "Verifica" Then
                oMenu.InitFriend_CallWebService(True, False, False, False, "", "", "", "", "", "", "", "", "", 0, "", "", "", "")
                Exit Sub
            End If
            If strName = "RevocaDisd" Then
                ' The revocation request is sent only after a Yes answer.
                If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 130240681521146965, "Verrà inviata una richiesta per essere contattati per annullare la disdetta del servizio: proseguire?")) = Windows.Forms.DialogResult.Yes Then
                    oMenu.InitFriend_CallWebService(True, False, False, True, "", "", "", "", "", "", "", "", "", 0, "", "", "", "")
                Else
                    Exit Sub
                End If
                Exit Sub
            End If

            If strName = "Live" Then
                Me.Cursor = Cursors.WaitCursor
                ' The wait cursor is shown for the length of the live update call.
                oMenu.AvviaLiveUpdate(True)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            '
            'GUIDA
            '
            If strName = "Guida" Then
                ' Help always opens FRM__HELP in the "SytaVan" module with path "BN__HELP" and the
                ' current firm.
                oMenu.RunChild("SytaVan", "FRM__HELP", "Help", oApp.Ditta, "", "BN__HELP", Nothing, strParamChild, False, True, nProcess)
                Exit Sub
            End If

            '****************
            'PER EVENTUALI PASSAGGI
            ' Modulo|Qualcosa| 1
            If strName.PadRight(7).Substring(0, 7).ToUpper = "PASSAA:" Then
                ' The name is split on "|" and needs at least four parts, with part 0 being the
                ' "PassaA:" prefix. For example, "PassaA:|A|B|3" calls PassaA("A", "B", 3). Fewer
                ' parts do nothing. The prefix match ignores case, and PadRight keeps short names
                ' from failing in Substring.
                Dim myArray() As String = strName.Split("|"c)
                If myArray.Length > 3 Then
                    oMenu.PassaA(myArray(1), myArray(2), NTSCInt(myArray(3)))
                End If
                Exit Sub
            End If

            ' Names starting with "SUBM" or "§SUBM", in any case, skip everything below and so do
            ' nothing.
            If Not strName.PadRight(4).Substring(0, 4).ToUpper = "SUBM" And Not strName.PadRight(5).Substring(0, 5).ToUpper = "§SUBM" Then

                ' "ESEGUI_" opens the run dialog, pre-filled with the recent programs. The program
                ' picked there then replaces strName and is launched by the code below.
                If strName.ToUpper = "ESEGUI_" Then

                    Dim myForm As FRMESEGUI = New FRMESEGUI()
                    myForm.Init(oApp, Nothing, "", Nothing)
                    myForm.InitEx(oMenu)
                    ' The dialog is docked when nMenuOld is positive.
                    myForm.bDock = CBool(IIf(nMenuOld > 0, True, False))
                    myForm.oMenu = oMenu
                    myForm.DittaCorrente = "*"
                    myForm.cbEsegui.Properties.Items.Clear()

                    If oMenu.GetRecent(aLis, False) = True Then
                        For intMod = 0 To aLis.Count - 1
                            myForm.cbEsegui.Properties.Items.Add(aLis(intMod))
                        Next
                    End If


                    myForm.ShowDialog()

                    ' The dock menu is reloaded whenever the dialog asks for it, even when no
                    ' program is then picked.
                    If myForm.bRicaricaMenuDock = True Then
                        '
                        CaricaVociMenuDock()
                    End If


                    ' An empty choice disposes the dialog and returns.
                    If myForm.Programma = "" Then
                        myForm.Dispose()
                        myForm = Nothing
                        Exit Sub
                    End If
                    ' Only the text after the first "|" is kept. For example, "Description|BSXYZ"
                    ' becomes "BSXYZ".
                    If myForm.Programma.IndexOf("|") > -1 Then
                        strName = myForm.Programma.Substring(myForm.Programma.IndexOf("|") + 1)
                    Else
                        strName = myForm.Programma

                    End If

                    myForm.Dispose()
                    myForm = Nothing

                Else
                    ' For direct launches, the mouse position is saved in curPoint.
                    curPoint.X = System.Windows.Forms.Cursor.Position.X
                    curPoint.Y = System.Windows.Forms.Cursor.Position.Y
                End If
                '
                strPrg = strName
                Dim TastoAlt As Boolean = False
                TastoControl = False
                ' A leading "§" is stripped and sets both flags. For example, "§BSXYZ" continues
                ' as "BSXYZ" with Ctrl behaviour.
                If strPrg.PadRight(1).Substring(0, 1) = "§" Then
                    '
                    '*** CTRL
                    '
                    TastoAlt = True
                    strPrg = strPrg.Substring(1)
                    TastoControl = True
                End If

                ' Holding Ctrl sets the same flags without changing the name.
                If (Control.ModifierKeys And Keys.Control) <> 0 Then
                    '
                    '*** CTRL
                    '
                    TastoControl = True
                    TastoAlt = True
                End If
                '
                'BusinessSystem
                '
                If strPrg.PadRight(2).Substring(0, 2).ToUpper = "BS" Then
                    ' A "BS" name with a dot is module.class[:path]. Without a dot, the name before
                    ' any ":" is the module and the class is "CLS" plus the name from its third
                    ' character. For example, "BSXYZ" gives class "CLSXYZ". The module gets a
                    ' leading "§" when Ctrl applies.
                    Me.Cursor = Cursors.WaitCursor
                    ' For example, "BSABC.CLSDEF:P1" gives module "BSABC", class "CLSDEF" and
                    ' parameter "P1". The parameter keeps its original case.
                    If strPrg.IndexOf(".") > -1 Then
                        strMod = CStr(IIf(TastoControl, "§", "")) & strPrg.Substring(0, strPrg.IndexOf("."))
                        strPrg = strPrg.Substring(strPrg.IndexOf(".") + 1)
                        strPathChild = ""
                        If strPrg.IndexOf(":") > -1 Then
                            strParamChild = strPrg.Substring(strPrg.IndexOf(":") + 1)
                            strPrg = strPrg.Substring(0, strPrg.IndexOf(":"))
                        End If
                        oMenu.RunChild(strMod, strPrg, strType, oApp.Ditta, "", strPathChild, Nothing, strParamChild, False, False, nProcess)
                        AggRecent()
                    Else
                        ' For example, "BSXYZ:P" gives module "BSXYZ" and first "CLSXYZ:P", which
                        ' is then split into class "CLSXYZ" and parameter "P".
                        strMod = CStr(IIf(TastoControl, "§", "")) & strPrg.Split(":"c)(0)
                        strPrg = "CLS" & strPrg.Substring(2)
                        strPathChild = ""
                        If strPrg.IndexOf(":") > -1 Then
                            strParamChild = strPrg.Substring(strPrg.IndexOf(":") + 1)
                            strPrg = strPrg.Substring(0, strPrg.IndexOf(":"))
                        End If
                        oMenu.RunChild(strMod, strPrg, strType, oApp.Ditta, "", strPathChild, Nothing, strParamChild, False, False, nProcess)
                        AggRecent()
                    End If
                Else
                    Me.Cursor = Cursors.WaitCursor
                    ' A name containing ".EXE" in any case, or one not starting with "B", counts
                    ' as an external program. Names starting with "BS" were already handled above.
                    ' The name goes in as the module and, upper-cased, as the path, and a blank
                    ' name launches nothing.
                    If strPrg.ToUpper.IndexOf(".EXE") > -1 Or Not strPrg.PadRight(1).Substring(0, 1).ToUpper = "B" Then
                        '
                        'Programma Esterno
                        '
                        If Not strPrg.Trim = "" Then
                            oMenu.RunChild(strPrg, "", strType, oApp.Ditta, "", strPrg.ToUpper, Nothing, "", False, False, nProcess)
                        End If

                    ElseIf strPrg.IndexOf(".") > -1 Then
                        '
                        'Programma con modulo specificato
                        '
                        strMod = "SytaVan"
                        ' Here the module is always "SytaVan". The upper-cased text after the dot
                        ' is the class, with an optional ":" suffix split off into
                        ' strParamChild. The upper-cased text before the dot is the path
                        ' argument.
                        strClasse = strPrg.Substring(strPrg.IndexOf(".") + 1).ToUpper
                        ' For example, "bnabc.frmdef:k" gives class "FRMDEF", parameter "K" and
                        ' path "BNABC". Because the split happens after ToUpper, the parameter is
                        ' upper-cased here, unlike in the "BS" branch.
                        If strClasse.IndexOf(":") > -1 Then
                            strParamChild = strClasse.Substring(strClasse.IndexOf(":") + 1)
                            strClasse = strClasse.Substring(0, strClasse.IndexOf(":"))
                        End If

                        oMenu.RunChild(strMod, strClasse, strType, oApp.Ditta, "", strPrg.Substring(0, strPrg.IndexOf(".")).ToUpper, Nothing, strParamChild, False, False, nProcess)
                    Else
                        strMod = "SytaVan"
                        ' The first two characters are replaced by "FRM". For example, "BNXYZ:p"
                        ' gives class "FRMXYZ" and parameter "P". The path argument is the whole
                        ' upper-cased name, "BNXYZ:P", colon part included.
                        strClasse = "FRM" & strPrg.Substring(2).ToUpper
                        If strClasse.IndexOf(":") > -1 Then
                            strParamChild = strClasse.Substring(strClasse.IndexOf(":") + 1)
                            strClasse = strClasse.Substring(0, strClasse.IndexOf(":"))
                        End If
                        '
                        oMenu.RunChild(strMod, strClasse, strType, oApp.Ditta, "", strPrg.ToUpper, Nothing, strParamChild, False, False, nProcess)
                    End If
                    ' The recent-programs list is refreshed after any launch in this non-"BS"
                    ' branch, even when a blank external name launched nothing.
                    AggRecent()
                End If

            End If


        Catch ex As Exception
            '
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            '
        Finally
            '
            If Not (edEsegui Is Nothing) Then
                ' Because this runs in Finally, the run box is cleared after every command,
                ' including early returns and errors.
                edEsegui.Text = ""
            End If
            ' The cursor is reset here as well, so a wait cursor set by any branch never stays on
            ' after a return or an exception.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class

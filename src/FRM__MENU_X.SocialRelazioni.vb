Imports SytaVan.CLN__STD

Partial Public Class FRM__MENU_X
   Inherits FRM__CHIL

#Region " Dichiarazioni Controlli "

#End Region

#Region " Variabili "

#End Region

   ' Carica i dati dell'operatore corrente, gestiti dalla classe oMenu.
   Public Overridable Sub SocialCaricaOperatoreCorrente()
      ' OPERAT must hold a row. If it is empty, indexing throws and GestError reports it, and the
      ' labels keep their previous text.
      Try

         ' Recupera tutte le informazioni dell'operatore corrente
         oMenu.SocialGetData()

         ' Imposta il nome dell'utente
         If (NTSCStr(oMenu.dsSocial.Tables("OPERAT").Rows(0).Item("opDescont")) & " " & NTSCStr(oMenu.dsSocial.Tables("OPERAT").Rows(0).Item("opDescont2"))).Trim <> "" Then
            ' The two description parts are joined with a space. Only when both are blank does
            ' opNome take their place.
            lbNomeUtente.Text = NTSCStr(oMenu.dsSocial.Tables("OPERAT").Rows(0).Item("opDescont")) & " " & NTSCStr(oMenu.dsSocial.Tables("OPERAT").Rows(0).Item("opDescont2"))
         Else
            lbNomeUtente.Text = NTSCStr(oMenu.dsSocial.Tables("OPERAT").Rows(0).Item("opNome"))
         End If
         If oMenu.dsSocial.Tables("TABANAZ").Rows.Count = 0 Then
            ' An empty TABANAZ shows placeholder text instead of failing on Rows(0).
            lbDitta.Text = oApp.Tr(Me, 130077502863078211, "Ditta non inizializzata")
         Else
            lbDitta.Text = NTSCStr(oMenu.dsSocial.Tables("TABANAZ").Rows(0).Item("tb_azrags1"))
         End If

         ' Carica l'immagine profilo dell'utente
         If NTSCStr(oMenu.dsSocial.Tables("OPERAT").Rows(0).Item("opSuImage")).Trim <> "" Then
            ' A missing or unreadable image is ignored, so the previous picture stays and no error
            ' is reported.
            Try
               ' The file name is appended as-is to getImagesDir(). A Bitmap built from a file
               ' keeps that file locked while the image is in use.
               Dim oOldImage As Image = imgUser.Image
               imgUser.Image = New Bitmap(oMenu.getImagesDir() & NTSCStr(oMenu.dsSocial.Tables("OPERAT").Rows(0).Item("opSuImage")))
               If oOldImage IsNot Nothing Then oOldImage.Dispose()
            Catch ex As Exception

            End Try
         End If

      Catch ex As Exception
         Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

#Region " Menù per social network "

   ''' <summary>
   ''' Each panel button shows one of five panels and hides the other four. A new panel must also be
   ''' hidden in every one of these handlers.
   ''' </summary>
   Public Overridable Sub cmdRelazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRelazioni.Click
      Try
         ' Inizializza le liste e l'utente attivo
         InizializzaMenuSocial()

         ' Apre il menu relazioni
         pnRelazioni.Visible = True

         ' Chiude tutti gli altri menu
         pnNotizie.Visible = False
         pnMessaggio.Visible = False
         pnAgenda.Visible = False
         pnBusMenuBase.Visible = False

      Catch ex As Exception
         Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

   Public Overridable Sub cmdNotizie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNotizie.Click
      Try
         ' Carica tutte le ultime notizie postate
         GetNotizie(False)

         pnNotizie.Visible = True
         pnRelazioni.Visible = False
         pnMessaggio.Visible = False
         pnAgenda.Visible = False
         pnBusMenuBase.Visible = False
      Catch ex As Exception
         Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

   Public Overridable Sub cmdMessaggi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMessaggi.Click
      Try
         ' Verifica se ci sono nuovi messaggi
         VerificaNuoviMessaggi(False)

         pnMessaggio.Visible = True
         pnNotizie.Visible = False
         pnRelazioni.Visible = False
         pnAgenda.Visible = False
         pnBusMenuBase.Visible = False
      Catch ex As Exception
         Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

   Public Overridable Sub cmdEventi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEventi.Click
      Try
         pnAgenda.Visible = True
         pnNotizie.Visible = False
         pnMessaggio.Visible = False
         pnRelazioni.Visible = False
         pnBusMenuBase.Visible = False
      Catch ex As Exception
         Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

   Public Overridable Sub cmdBusMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusMenu.Click
      Try
         pnBusMenuBase.Visible = True
         pnNotizie.Visible = False
         pnMessaggio.Visible = False
         pnAgenda.Visible = False
         pnRelazioni.Visible = False
      Catch ex As Exception
         Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

   Public Overridable Sub cmdPrgX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrg1.Click, cmdPrg2.Click, cmdPrg3.Click, cmdPrg4.Click, cmdPrg5.Click, cmdPrg6.Click, cmdPrg7.Click, cmdPrg8.Click, cmdPrg9.Click, cmdPrg10.Click
      Try
         ' The ten program buttons share this handler. Each button's Tag holds the program name
         ' passed to RunProgr.
         RunProgr(NTSCStr(CType(sender, NTSButton).Tag))
      Catch ex As Exception
         Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

#End Region

#Region " Gestione Relazioni - Liste "

   ''' <summary>
   ''' On error the function falls off the end and returns False.
   ''' </summary>
   Public Overridable Function InizializzaRelazioni() As Boolean
      Try
         ' Crea tutte le liste e gli utenti per la ricerca attuale
         GeneraListeUtenti(0, False)

         ' Ripulisce la ricerca rapida se c'era una stringa precedentemente
         edCercaUtenti.Text = ""

         ' Inizializza la prima ricerca degli utenti
         RicercaUtenti()

         Return True
      Catch ex As Exception
         Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Function

#Region " Liste "

   Public Overridable Function GeneraListeUtenti(ByVal lMovePage As Integer, ByVal bLastEditable As Boolean) As Boolean
      Dim mydttSocial As New DataTable
      ' Massimo numero liste visibili contemporaneamente
      Dim nPageSite As Integer = 5
      Try
         Dim n As Integer
         Dim nCount As Integer
         Dim oLista As NTSXXLISR
         Dim oListaProp As CLE__CLDP

         ' Nasconde i pulsanti di navigazione
         Me.cmdListePrec.Visible = False
         Me.cmdListeNext.Visible = False

         ' Crea un nuovo set di widget lista se non esistono.
         If pnRelazioniBottom.Controls("NTSXXLISR_0") Is Nothing Then
            ' The presence of NTSXXLISR_0 marks the set as built. Handlers are attached only here,
            ' so changing page never attaches them twice. Slots are found by name, so names must
            ' stay "NTSXXLISR_" plus an index from 0 to 4.
            For nCount = 0 To nPageSite - 1
               Dim oNewLista As New NTSXXLISR
               oNewLista.Name = "NTSXXLISR_" & nCount.ToString
               Me.pnRelazioniBottom.Controls.Add(oNewLista)
               AddHandler oNewLista.AggiornaListe, AddressOf AggiornaListe
               AddHandler oNewLista.ListaSelezionata, AddressOf ListaSelezionata
            Next
         End If

         ' Nasconde tutte le Liste esistenti. Anche quelle in eccesso che non ci entreranno
         For nCount = 0 To nPageSite - 1
            CType(Me.pnRelazioniBottom.Controls("NTSXXLISR_" & nCount.ToString), NTSXXLISR).Visible = False
         Next

         ' Carica tutte le liste
         oMenu.SocialCercaListe(mydttSocial)

         oListaProp = New CLE__CLDP

         ' Reinizializza il controllo usato come template per la Listaizzazione
         oLista = CType(pnRelazioniBottom.Controls("NTSXXLISR_" & "0"), NTSXXLISR)
         ' On pages after the first, the loop's first pass reuses this slot with n = 0.

         Dim nMarginLeft As Integer = 5
         Dim nWidth As Integer = 150
         Dim nShowFrom As Integer
         Dim nPerPageNumUser As Integer = nPageSite

         ' Counting the fixed list as position 0, the last table row sits at position Count, so
         ' its page is Floor(Count / 5). With 7 lists, position 7 falls on page 1, which shows
         ' rows 4-8.
         If bLastEditable Then
            ' Visualizza l'ultima pagina
            nCurrentPage = NTSCInt(Math.Floor(mydttSocial.Rows.Count / nPerPageNumUser))
         Else
            ' Aggiunge uno spostamento manuale
            nCurrentPage += lMovePage
         End If

         ' Abilita il pulsante di Navigazione
         If nCurrentPage > 0 Then
            ' nCurrentPage is not clamped here. Only the visibility of the Prev and Next buttons
            ' keeps it inside the available pages.
            Me.cmdListePrec.Visible = True
         End If

         ' Primo elemento da visualizzare per la pagina corrente
         nShowFrom = nPerPageNumUser * nCurrentPage

         ' Sulla prima pagina visualizza la lista fissa iniziale
         If nShowFrom = 0 Then
            ' Page 0 gives slot 0 to the fixed list (id -1) and fills slots 1-4 from row 0, so it
            ' shows rows 0-3. Later pages start at row 5 × page - 1 with n at its default 0. Page
            ' 1 shows rows 4-8 and page 2 shows rows 9-13.
            oLista.Visible = True
            oLista.Left = nMarginLeft
            oLista.Top = 3
            oListaProp.dPar1 = -1
            oLista.NTSSetParam(oMenu, "", "BN__MENU", oListaProp)
            n = 1
         Else
            ' Toglie quei dati già renderizzati da quelli che si possono rirenderizzare.
            nShowFrom -= 1
         End If

         ' Renderizza tutte le liste rimaste
         For nCount = nShowFrom To mydttSocial.Rows.Count - 1
            ' Se è arrivato al numero massimo per pagina
            If n = nPerPageNumUser Then
               ' Ci sono altre liste nella pagina successiva
               Me.cmdListeNext.Visible = True
               ' This branch runs only when a further row exists, so Next appears only if the next
               ' page has content.
               Exit For
            Else
               ' Partendo dall'ultimo creato
               oLista = CType(Me.pnRelazioniBottom.Controls("NTSXXLISR_" & n.ToString), NTSXXLISR)
               oLista.Visible = True
               oLista.Left = nMarginLeft + (n * nWidth)
               oLista.Top = 3
               oListaProp = New CLE__CLDP
               oListaProp.dPar1 = NTSCInt(mydttSocial.Rows(nCount).Item("tb_codsuli"))
               oLista.NTSSetParam(oMenu, "", "BN__MENU", oListaProp)
               ' For list widgets, SetSelected(False) is the highlighting call. ListaSelezionata
               ' calls SetSelected(True) on the previous list to remove its colour.
               If NTSCInt(mydttSocial.Rows(nCount).Item("tb_codsuli")) = lLista Then
                  oLista.SetSelected(False)
               End If
               ' After cmdAddLista the new list is the last row. Edit mode and focus on its name
               ' box let the user type the name at once.
               If bLastEditable AndAlso nCount = mydttSocial.Rows.Count - 1 Then
                  oLista.Editable()
                  oLista.Focus()
                  oLista.edNomeLista.Focus()
               End If
               n += 1
            End If
         Next

         ' Toglie lo sfondo dalle liste
         lbBackRelaz3.SendToBack()

         Return True
      Catch ex As Exception
         ' Execution falls off the end here, so the Boolean result is False.
         Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Function

#End Region

#Region " Utenti "

   ' Costruisce la sequenza degli User
   Public Overridable Function GeneraUser(ByVal lMovePage As Integer) As Boolean
      ' Massimo numero utenti visibili contemporaneamente
      Dim nMaxUser As Integer = 20
      ' dttUser must already be loaded. If it is empty, all slots stay hidden, both arrows stay
      ' off and nCurrentPageUser is not moved.
      Try
         ' Reinizializza tutti gli utenti come invisibili, in questo modo aumentando 
         ' la casella di testo utenti, gli user in eccesso spariranno dopo che si è 
         ' ritornati indietro
         Dim i As Integer
         cmdRelazPrec.Visible = False
         cmdRelazNext.Visible = False

         ' Crea un nuovo set di widget utente se non esistono.
         If pnRelazioniFill.Controls("NTSXXUSER_0") Is Nothing Then
            For i = 0 To nMaxUser - 1
               Dim oUser As New NTSXXUSER
               oUser.Name = "NTSXXUSER_" & i.ToString
               Me.pnRelazioniFill.Controls.Add(oUser)
               AddHandler oUser.AggiornaUser, AddressOf AggiornaUser
               AddHandler oUser.UserSelezionato, AddressOf UserSelezionato
               AddHandler oUser.AggiornaListe, AddressOf AggiornaListe
            Next
         End If

         ' Nasconde tutti gli utenti, questo perchè in base ai filtri magari
         ' possiamo avere molti meno utenti da renderizzare
         For i = 0 To nMaxUser - 1
            CType(Me.pnRelazioniFill.Controls("NTSXXUSER_" & i.ToString), NTSXXUSER).Visible = False
         Next

         ' Esegue il giro degli utenti solo se ce ne è almeno uno
         If dttUser.Rows.Count > 0 Then
            ' Istanzia l'user
            Dim obj As NTSXXUSER = Nothing

            ' Prende in cosiderazione un utente solo per questioni di tecniche di rendering
            obj = CType(Me.pnRelazioniFill.Controls("NTSXXUSER_" & "0"), NTSXXUSER)

            Dim lMargineLeft As Integer = 5
            Dim lMargineTop As Integer = 10
            Dim nColumns As Integer = 4
            Dim nRows As Integer = 5
            ' Usable width is split into 4 columns. A panel 810 wide gives (810 - 10) / 4 = 200
            ' per column.
            Dim nWidth As Integer = NTSCInt(Math.Floor(pnRelazioniFill.Width - (2 * lMargineLeft)) / nColumns)
            ' This is the vertical gap left after the widget height in each of 5 rows. A height of
            ' 520 with 80-high widgets gives (520 - 20) / 5 - 80 = 20, so rows start at Top 10,
            ' 110, 210.
            Dim lMargineHeight As Integer = NTSCInt(Math.Floor(pnRelazioniFill.Height - (2 * lMargineTop)) / nRows) - obj.Height

            nCurrentPageUser += lMovePage

            ' Abilita il pulsante di Navigazione
            If nCurrentPageUser > 0 Then
               cmdRelazPrec.Visible = True
            End If

            ' Each page holds 4 × 5 = 20 users, so page 2 starts at row 40.
            Dim lFrom As Integer = (nColumns * nRows) * nCurrentPageUser

            ' One CLEXXSOCI is created per call and shared by every user widget on the page.
            Dim conn As CLEXXSOCI = IstanziaBEXXSOCI()
            ' Starting at -1 lets the increment at the top of the loop give slot 0 first.
            Dim nCountUser As Integer = -1
            Dim nRow As Integer
            Dim nCol As Integer

            For j As Integer = lFrom To dttUser.Rows.Count - 1
               ' Se è arrivato al numero massimo per pagina
               nCountUser += 1
               ' Both conditions become true on the 21st row, when nRow reaches 5 and nCountUser
               ' reaches 20. The loop only gets there if that row exists, so Next means more users
               ' remain.
               If nRows = nRow Or nCountUser >= nMaxUser Then
                  ' Ci sono altri utenti nella pagina successiva
                  cmdRelazNext.Visible = True
                  Exit For
               Else
                  ' Partendo dall'ultimo creato
                  obj = CType(Me.pnRelazioniFill.Controls("NTSXXUSER_" & nCountUser.ToString), NTSXXUSER)
                  obj.Visible = True
                  obj.Left = lMargineLeft + (nCol * nWidth)
                  obj.Top = lMargineTop + (nRow * (obj.Height + lMargineHeight))

                  ' Questo if serve perchè se l'operatore che stiamo osservando ha un alias
                  ' troppo lungo esso verrebbe tagliato e non è una bella figura.
                  If nCeUserStdWidth = -1 Then
                     nCeUserStdWidth = obj.Width
                  End If

                  ' Riadatta il tutto con la nuova inizializzazione dei parametri
                  obj.Width = NTSCInt(nCeUserStdWidth * 0.8)

                  ' Costruisce l'utente
                  Dim oUtent As New CLE__CLDP
                  oUtent.strPar1 = NTSCStr(dttUser.Rows(j).Item("opNome"))
                  oUtent.bPar5 = True
                  oUtent.ctlPar1 = conn

                  obj.NTSSetParam(oMenu, "", "BN__MENU", oUtent)
                  ' The highlight is matched on opNome against strUser.
                  If NTSCStr(dttUser.Rows(j).Item("opNome")) = strUser Then
                     obj.SetSelected(False)
                  End If

                  nCol += 1
                  If nCol = nColumns Then
                     nCol = 0
                     nRow += 1
                  End If
               End If
            Next
         End If

         ' Toglie lo sfondo dagli utenti
         lbBackRelaz1.SendToBack()

         Return True
      Catch ex As Exception
         Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
         ' Any failure reports the error and returns False.
         Return False
      End Try
   End Function

#End Region

#Region " Eventi Gestione Lista "

   ' E' l'AZIONE che scattando determina il riordinamento di ogni oggetto >= quello
   ' selezionato.
   Public Overridable Sub AggiornaListe(ByVal sender As Object, ByRef e As NTSEventArgs)
      ' Both list and user widgets raise this. It rebuilds the lists on the current page and
      ' reruns the user search.
      Try
         ' Informa gli utenti di un cambiamento di posizione delle liste
         AggiornaUser(sender, e)

      Catch ex As Exception
         Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub


   ' Evento che deve scattare quando si seleziona una nuova lista
   '    Toglie la selezione dalla lista cliccata in precedenza
   '    Modifica la variabile Lista che contiene l'Id dell'ultima lista cliccata
   '    Esegue la ricerca dei nuovi utenti
   Public Overridable Sub ListaSelezionata(ByVal sender As Object, ByRef e As NTSEventArgs)
      Try
         ' Only "S" events act here. Any other event type is ignored.
         Select Case e.TipoEvento
            Case "S"
               ' Se la lista che è appena stata cliccata non è già cliccata
               If lLista <> 0 And (CType(sender, NTSXXLISR).lLista <> lLista) Then
                  ' Toglie il colore alla lista che era stata precedentemente cliccata
                  ' per metterlo a quella corrente che è appena stata cliccata
                  For Each oCtl As Control In Me.pnRelazioniBottom.Controls
                     ' The full type name carries a namespace prefix, so a match is found at an
                     ' index above 0. Other controls on the panel are skipped.
                     If oCtl.GetType().ToString.IndexOf("NTSXXLISR") > 0 Then
                        Dim oLista As NTSXXLISR = CType(oCtl, NTSXXLISR)
                        If oLista.lLista = lLista Then
                           oLista.SetSelected(True)
                           nCurrentPageUser = 0

                           Exit For
                        End If
                     End If
                  Next
               End If

               ' This is set even when the same list is clicked again, so RicercaUtenti always
               ' runs.
               lLista = CType(sender, NTSXXLISR).lLista

               ' Ricerca gli utenti della lista selezionata
               RicercaUtenti()


         End Select

      Catch ex As Exception
         Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

   ''' <summary>
   ''' A move of 0 keeps the current list page.
   ''' </summary>
   Public Overridable Sub AggiornaUser(ByVal sender As Object, ByRef e As NTSEventArgs)
      Try
         ' Informa gli utenti di un cambiamento di posizione delle liste
         GeneraListeUtenti(0, False)
         RicercaUtenti()
      Catch ex As Exception
         Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

   Public Overridable Sub UserSelezionato(ByVal sender As Object, ByRef e As NTSEventArgs)
      Try
         Select Case e.TipoEvento
            Case "S"
               ' Se lo user che è appena stato cliccato non è già cliccato
               If strUser.Length > 0 And CType(sender, NTSXXUSER).strUser <> strUser Then
                  ' Toglie il colore Azzurro da quello che era stato precedentemente cliccato
                  ' per metterlo a quello che è stato appena cliccato
                  For Each oCtl As Control In Me.pnRelazioniFill.Controls
                     If oCtl.GetType().ToString.IndexOf("NTSXXUSER") > 0 Then
                        Dim oUser As NTSXXUSER = CType(oCtl, NTSXXUSER)
                        If oUser.strUser = strUser Then
                           oUser.SetSelected(True)
                           Exit For
                        End If
                     End If
                  Next
               End If

               strUser = CType(sender, NTSXXUSER).strUser

         End Select
      Catch ex As Exception
         Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

#End Region

#Region " Eventi Gestione Relazioni UI "

   Public Overridable Sub cmdRelazRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRelazRefresh.Click
      Try
         ' Riesegue la ricerca degli utenti
         RicercaUtenti()
      Catch ex As Exception
         Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub


   ' Inizializza la creazione di un lista
   '    Crea la lista
   '    Crea le liste sulla pagina
   Public Overridable Sub cmdAddLista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddLista.Click
      ' Passing True moves to the last list page, so the new list opens in edit mode.
      Try
         ' Crea nel database la nuova lista
         oMenu.SocialCreaNuovaLista()

         ' Rigenera tutte le liste posizionandosi sull'ultima.
         GeneraListeUtenti(0, True)

      Catch ex As Exception
         Dim strError As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

   ' Rinomina la lista selezionata
   Public Overridable Sub cmdRenameLista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRenameLista.Click
      Try
         ' -1 matches the dPar1 given to the fixed first list, so that list is never renamed here.
         If lLista = -1 Then Exit Sub

         ' Cerca l'oggetto lista che si deve modificare
         Dim oLista As NTSXXLISR = Nothing
         Dim strNewName As String = ""
         ' Only the widgets on the current list page are searched. A selected list on another page
         ' leads to the message below.
         For Each ctl As Control In Me.pnRelazioniBottom.Controls
            If ctl.GetType().ToString.IndexOf("NTSXXLISR") > 0 Then
               If (CType(ctl, NTSXXLISR).lLista = lLista) Then
                  oLista = CType(ctl, NTSXXLISR)
                  Exit For
               End If
            End If
         Next

         ' Non esiste la lista
         If oLista Is Nothing Then
            ' Nessuna lista selezionata
            oApp.MsgBoxErr(oApp.Tr(Me, 130384214902240552, "Posizionarsi sulla lista da rinominare"))
            Exit Sub
         Else
            ' Inizializza la renomina della lista
            strNewName = oApp.InputBoxNew(oApp.Tr(Me, 130384215144447661, "Nome lista"), oLista.lbLista.Text)

            ' Cancel or a blank entry leaves the name unchanged. The saved name is trimmed.
            If strNewName.Trim = "" Then
               Exit Sub
            Else
               oLista.edNomeLista.Text = strNewName.Trim

               ' Calling the Validated handler directly runs the widget's own save path. It
               ' receives Nothing for both sender and arguments.
               oLista.edNomeLista_Validated(Nothing, Nothing)
            End If
         End If

      Catch ex As Exception
         Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub


   Public Overridable Sub cmdListePrec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdListePrec.Click
      Try
         ' Funzione che crea dinamicamente le liste in base alla pagina
         GeneraListeUtenti(-1, False)

      Catch ex As Exception
         Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

   Public Overridable Sub cmdListeNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdListeNext.Click
      Try
         ' Funzione che crea dinamicamente le liste in base alla pagina
         GeneraListeUtenti(1, False)

      Catch ex As Exception
         Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

   Public Overridable Sub cmdRelazPrec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRelazPrec.Click
      Try
         ' Funzione che crea dinamicamente gli utenti in base alle pagine
         ' precedenti o successive col passo
         GeneraUser(-1)
      Catch ex As Exception
         Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

   Public Overridable Sub cmdRelazNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRelazNext.Click
      Try
         ' Funzione che crea dinamicamente gli utenti in base alle pagine
         ' precedenti o successive col passo
         GeneraUser(1)

      Catch ex As Exception
         Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

   Public Overridable Sub cmdTrash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrash.Click
      Try
         ' Values of 0 (none chosen) and -1 (the fixed list) are skipped. Only a list shown on the
         ' current page can be found and deleted.
         If lLista > 0 Then
            For Each ctl As Control In Me.pnRelazioniBottom.Controls
               If ctl.GetType().ToString.IndexOf("NTSXXLISR") > 0 Then
                  If (CType(ctl, NTSXXLISR).lLista = lLista) Then
                     CType(ctl, NTSXXLISR).Cancella()
                     Exit For
                  End If
               End If
            Next
            ' Ristampa gli utenti escludendo quello cancellato
            RicercaUtenti()
            ' Ristampa le liste per evitare che se vado su di un lista senza utenti mi resti cliccata quella cancellata
            GeneraListeUtenti(0, False)
         End If
      Catch ex As Exception
         Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      End Try
   End Sub

#End Region

#End Region

End Class

' Runs the article search and the customer/supplier search on worker threads, then lays out one
' result tile per row in a grid inside each results panel. Controls are read directly but changed
' only by calling Invoke with delegates to the small helper methods further down. Each search
' shows its total on its button and then calls FineRicerca. FineRicerca counts finished searches
' and, when the count reaches 3, moves to another enabled search button if the selected one found
' nothing, then puts focus back in the search box. The relations page builds a strip of saved user
' lists that can be paged through with previous and next buttons.
Imports SytaVan.CLN__STD
Imports DevExpress.XtraEditors

Partial Public Class FRMMENU
    Inherits SytaVan.FRM__CHIL

    ''' <summary>
    ''' Worker-thread body of the article search. It reads edCerca.Text and the panel sizes
    ''' directly, and changes controls only through Invoke with the delegates built below.
    ''' </summary>
    Public Sub ThreadRicercaArticoli()
        Dim oTmpTable As DataTable = Nothing
        Dim i As Integer
        Dim nIndex As Integer
        Dim nIndexControl As Integer
        Dim nNumControls As Integer
        Dim nLeftInterval As Integer
        Dim nRisultati As Integer
        Dim nTop As Integer

        Dim DelegateAddItemToControl As New DelegateAddItemToControl(AddressOf AddItemToControl)
        Dim DelegateControlResumeLayout As DelegateControlResumeLayout
        Dim DelegateControlSetHeight As New DelegateControlSetHeight(AddressOf ControlSetHeight)
        Dim DelegateCreateGest As DelegateCreateGest
        Dim DelegateSetControlText As DelegateSetControlText
        Dim DelegateSetControlVisible As New DelegateSetControlVisible(AddressOf SetControlVisible)

        DelegateSetControlText = New DelegateSetControlText(AddressOf SetControlText)
        Dim DelegateSetFoundNumber As New DelegateSetFoundNumber(AddressOf SetFoundNumber)

        DelegateCreateGest = New DelegateCreateGest(AddressOf CreateGest)
        DelegateControlResumeLayout = New DelegateControlResumeLayout(AddressOf ControlResumeLayout)

        Try
            ' oTmpTable starts as Nothing, so the Rows access below depends on this call assigning
            ' the table; if it is still Nothing, the exception goes to the Catch and FineRicerca
            ' is not called.
            oMenu.SocialRicercaArticoli(edCerca.Text, oTmpTable)
            If oTmpTable.Rows.Count > 0 Then
                ' Each column slot is 160 pixels wide for a 150-pixel tile, and the spare width is
                ' split into equal gaps on both sides. For example, a width of 810 gives 5 columns
                ' and gaps of (810-750)/6 = 10, so tiles start at left 10, 170, 330, 490 and 650.
                nNumControls = NTSCInt(Int(pnRicerca.Width / 160))
                nLeftInterval = NTSCInt((pnRicerca.Width - (nNumControls * 150)) / (nNumControls + 1))
                nIndexControl = 0
                ' Number of 40-pixel rows that fit below the 24-pixel top offset once the
                ' no-results panel is taken off. For example, a height of 424 with an 80-pixel
                ' panel gives (424-80-24)/40 = 8 rows, so at most 8*5 = 40 tiles.
                nRisultati = NTSCInt(Int((pnRicerca.Height - pnRicercaNoRes.Height - 24) / 40))
                nIndex = 0
                nTop = 24
                For i = 0 To oTmpTable.Rows.Count - 1
                    ' When a row is full, the column goes back to 0 and the next row starts. If
                    ' that row would be past the last one that fits, the caption reports the cap
                    ' and the loop ends, leaving i on the first row that is not shown.
                    If nIndexControl = nNumControls Then
                        nIndexControl = 0
                        nIndex = nIndex + 1
                        If nIndex >= nRisultati Then
                            ' The number shown is rows times columns, so it counts the tiles that
                            ' fit, not the rows found.
                            Invoke(DelegateSetControlText, fmRicercaArticoli, oApp.Tr(Me, 130397207597606358, "Articoli (sono mostrati i primi |" & nRisultati * nNumControls & "| risultati)"))
                            Exit For
                        End If
                        nTop = 24 + (nIndex * 40)
                    End If
                    ' Each tile gets its own parameter object: the literal "A" plus the company
                    ' code and the article code taken from the row.
                    Dim oPar As New CLE__CLDP
                    oPar.bPar1 = True
                    oPar.bPar2 = True
                    oPar.strPar1 = "A"
                    oPar.strPar2 = NTSCStr(oTmpTable.Rows(i).Item("codditt"))
                    oPar.strPar3 = NTSCStr(oTmpTable.Rows(i).Item("ar_codart"))
                    ' Passing i makes tile i reuse the panel's child i if it already exists, so
                    ' tiles from an earlier search are moved and refilled rather than created
                    ' again.
                    Invoke(DelegateCreateGest, fmRicercaArticoli, oPar, nTop, nLeftInterval + nIndexControl * (150 + nLeftInterval), i)
                    nIndexControl = nIndexControl + 1
                Next
                ' The panel is shown only if its button has the selected back colour; otherwise
                ' the tiles are placed but stay hidden.
                If cmdRicercaArticoli.Appearance.BackColor = oMenu.oSocialColorButtonSelected Then
                    Invoke(DelegateSetControlVisible, fmRicercaArticoli, True)
                End If
                ' i carries on from the loop above. After a full pass it equals Rows.Count, and
                ' after Exit For it equals the number of tiles made, so only leftover children are
                ' hidden. For example, 12 old tiles and 7 new rows hides children 7 to 11.
                For i = i To fmRicercaArticoli.Controls.Count - 1
                    Invoke(DelegateSetControlVisible, fmRicercaArticoli.Controls.Item(i), False)
                Next
            Else
                ' With no rows the whole panel is hidden, and any old tiles stay inside it.
                Invoke(DelegateSetControlVisible, fmRicercaArticoli, False)
            End If
            ' The button gets the full row count, even when fewer tiles were shown because of the
            ' cap.
            Invoke(DelegateSetFoundNumber, cmdRicercaArticoli, oTmpTable.Rows.Count)
            Invoke(DelegateControlResumeLayout, fmRicercaArticoli)
            FineRicerca()
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Same grid layout and tile reuse as the article search, but it runs the account search and
    ''' fills the customers and suppliers panel.
    ''' </summary>
    Public Sub ThreadRicercaClienti()
        Dim oTmpTable As DataTable = Nothing
        Dim i As Integer
        Dim nIndex As Integer
        Dim nIndexControl As Integer
        Dim nNumControls As Integer
        Dim nLeftInterval As Integer
        Dim nRisultati As Integer
        Dim nTop As Integer

        Dim DelegateAddItemToControl As New DelegateAddItemToControl(AddressOf AddItemToControl)
        Dim DelegateControlResumeLayout As DelegateControlResumeLayout
        Dim DelegateControlSetHeight As New DelegateControlSetHeight(AddressOf ControlSetHeight)
        Dim DelegateCreateGest As DelegateCreateGest
        Dim DelegateSetControlText As DelegateSetControlText
        Dim DelegateSetControlVisible As New DelegateSetControlVisible(AddressOf SetControlVisible)

        DelegateSetControlText = New DelegateSetControlText(AddressOf SetControlText)
        Dim DelegateSetFoundNumber As New DelegateSetFoundNumber(AddressOf SetFoundNumber)

        DelegateCreateGest = New DelegateCreateGest(AddressOf CreateGest)
        DelegateControlResumeLayout = New DelegateControlResumeLayout(AddressOf ControlResumeLayout)

        Try
            oMenu.SocialRicercaConti(edCerca.Text, oTmpTable)
            If oTmpTable.Rows.Count > 0 Then
                nNumControls = NTSCInt(Int(pnRicerca.Width / 160))
                nLeftInterval = NTSCInt((pnRicerca.Width - (nNumControls * 150)) / (nNumControls + 1))
                nRisultati = NTSCInt(Int((pnRicerca.Height - pnRicercaNoRes.Height - 24) / 40))
                nIndexControl = 0
                nIndex = 0
                nTop = 24
                For i = 0 To oTmpTable.Rows.Count - 1
                    If nIndexControl = nNumControls Then
                        nIndexControl = 0
                        nIndex = nIndex + 1
                        If nIndex >= nRisultati Then
                            Invoke(DelegateSetControlText, fmRicercaClienti, oApp.Tr(Me, 129908934499951283, "Clienti e fornitori (sono mostrati i primi |" & nRisultati * nNumControls & "| risultati)"))
                            Exit For
                        End If
                        nTop = 24 + (nIndex * 40)
                    End If
                    Dim oPar As New CLE__CLDP
                    oPar.bPar1 = True
                    oPar.bPar2 = True
                    ' Account tiles use the literal "C" and carry the account number as an integer
                    ' in dPar1 instead of a code string in strPar3.
                    oPar.strPar1 = "C"
                    oPar.strPar2 = NTSCStr(oTmpTable.Rows(i).Item("codditt"))
                    oPar.dPar1 = NTSCInt(oTmpTable.Rows(i).Item("an_conto"))
                    Invoke(DelegateCreateGest, fmRicercaClienti, oPar, nTop, nLeftInterval + nIndexControl * (150 + nLeftInterval), i)
                    nIndexControl = nIndexControl + 1
                Next
                If cmdRicercaClienti.Appearance.BackColor = oMenu.oSocialColorButtonSelected Then
                    Invoke(DelegateSetControlVisible, fmRicercaClienti, True)
                End If
                ' Hides reused tiles left over from a larger earlier result, in the same way as
                ' the article search.
                For i = i To fmRicercaClienti.Controls.Count - 1
                    Invoke(DelegateSetControlVisible, fmRicercaClienti.Controls.Item(i), False)
                Next
            Else
                Invoke(DelegateSetControlVisible, fmRicercaClienti, False)
            End If
            Invoke(DelegateSetFoundNumber, cmdRicercaClienti, oTmpTable.Rows.Count)
            Invoke(DelegateControlResumeLayout, fmRicercaClienti)
            FineRicerca()
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Called at the end of each search thread. The increment of nFineRicerca is shared state
    ''' across those calls, so only the call that brings it to exactly 3 runs the button check.
    ''' </summary>
    Sub FineRicerca()
        Dim DelegateAttivaPulsanteCorrettoRicerca As New DelegateAttivaPulsanteCorrettoRicerca(AddressOf AttivaPulsanteCorrettoRicerca)
        Dim DelegateFocusRicerca As New DelegateFocusRicerca(AddressOf FocusRicerca)
        Dim oControl As NTSButton
        Try
            nFineRicerca = nFineRicerca + 1
            If nFineRicerca = 3 Then
                oControl = Nothing
                ' SetFoundNumber disables a button whose search found 0 rows. A disabled button
                ' with the selected colour therefore means the selected search came back empty.
                ' Buttons are checked in this order: articles, then customers, then programs.
                If cmdRicercaArticoli.Enabled = False And cmdRicercaArticoli.Appearance.BackColor = oMenu.oSocialColorButtonSelected Then
                    oControl = cmdRicercaArticoli
                ElseIf cmdRicercaClienti.Enabled = False And cmdRicercaClienti.Appearance.BackColor = oMenu.oSocialColorButtonSelected Then
                    oControl = cmdRicercaClienti
                ElseIf cmdRicercaProgrammi.Enabled = False And cmdRicercaProgrammi.Appearance.BackColor = oMenu.oSocialColorButtonSelected Then
                    oControl = cmdRicercaProgrammi
                End If
                ' When the count is 3 and no button matches, the method returns here and skips the
                ' focus step below.
                If oControl Is Nothing Then Exit Sub
                Invoke(DelegateAttivaPulsanteCorrettoRicerca, oControl)
            End If
            ' Waits 50 ms on the calling thread before asking the UI thread to focus the search
            ' box; this happens on every call, not only the third.
            Threading.Thread.Sleep(50)
            Invoke(DelegateFocusRicerca)
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' This helper and the ones after it are the targets of the Invoke calls, so they run on the UI
    ''' thread. Exceptions are logged through GestError and are not passed on to the caller.
    ''' </summary>
    Public Sub AddItemToControl(ByVal oPadre As Control, ByVal oFiglio As Control)
        Try
            oPadre.Controls.Add(oFiglio)
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub ControlSetHeight(ByVal oControl As Control, ByVal lHeight As Integer)
        Try
            oControl.Height = lHeight
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub SetControlVisible(ByVal oControl As Control, ByVal bVisible As Boolean)
        Try
            oControl.Visible = bVisible
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub SetControlText(ByVal oControl As Control, ByVal strText As String)
        Try
            oControl.Text = strText
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' A count of 0 disables the button, and any other count enables it. The caption is then reset
    ''' and the count is added in parentheses, so 7 rows adds " (7)".
    ''' </summary>
    Public Sub SetFoundNumber(ByVal oControl As Control, ByVal nRecord As Integer)
        Dim i As Integer = 0
        Try
            If nRecord = 0 Then
                oControl.Enabled = False
            Else
                oControl.Enabled = True
            End If
            RisettaTestoPulsanteRicerca(oControl)
            oControl.Text &= " (" & nRecord & ")"
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reuses the child at index i when there is one and makes it visible again; otherwise it adds
    ''' a new tile at the end. The cast expects that child to be an NTSXXGEST, and any other control
    ''' type raises an exception that ends up in the Catch.
    ''' </summary>
    Public Sub CreateGest(ByVal oControl As Control, ByVal oPar As CLE__CLDP, ByVal nTop As Integer, ByVal nLeft As Integer, ByVal i As Integer)
        Try
            Dim oGest As NTSXXGEST
            If oControl.Controls.Count > i Then
                oGest = CType(oControl.Controls.Item(i), NTSXXGEST)
                oGest.Visible = True
            Else
                oGest = New NTSXXGEST
                oControl.Controls.Add(oGest)
            End If
            oGest.Top = nTop
            oGest.Left = nLeft
            ' The tile is loaded from the parameters after it has been positioned, so the same
            ' call serves both new and reused tiles.
            oGest.NTSSetParam(oMenu, "", "BN__MENU", oPar)
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub ControlResumeLayout(ByVal oControl As Control)
        Try
            oControl.ResumeLayout()
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ''' <summary>
    ''' Moves selection away from a search that found nothing by calling another button's click
    ''' handler with Nothing as the event arguments. Articles falls back to customers, then
    ''' programs; customers to articles, then programs; programs to customers, then articles.
    ''' Nothing happens if neither fallback is enabled.
    ''' </summary>
    Public Sub AttivaPulsanteCorrettoRicerca(ByVal cmdControl As NTSButton)
        Try
            Select Case cmdControl.Name
                Case cmdRicercaArticoli.Name
                    If cmdRicercaClienti.Enabled Then
                        cmdRicercaClienti_Click(Me, Nothing)
                    ElseIf cmdRicercaProgrammi.Enabled Then
                        cmdRicercaProgrammi_Click(Me, Nothing)
                    End If
                Case cmdRicercaClienti.Name
                    If cmdRicercaArticoli.Enabled Then
                        cmdRicercaArticoli_Click(Me, Nothing)
                    ElseIf cmdRicercaProgrammi.Enabled Then
                        cmdRicercaProgrammi_Click(Me, Nothing)
                    End If
                Case cmdRicercaProgrammi.Name
                    If cmdRicercaClienti.Enabled Then
                        cmdRicercaClienti_Click(Me, Nothing)
                    ElseIf cmdRicercaArticoli.Enabled Then
                        cmdRicercaArticoli_Click(Me, Nothing)
                    End If
            End Select
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    Public Sub FocusRicerca()
        Try
            edCerca.Focus()
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ''' <summary>
    ''' When bFull is True, the lists, user and type panels are shown and pnRelazioni is made the
    ''' visible panel; otherwise pnRelazioni is only brought to the front. Both page counters go
    ''' back to 0, the first page of lists is rebuilt, and the user search is cleared and run again.
    ''' If an exception is caught, the function returns the default False.
    ''' </summary>
    Public Function InizializzaRelazioni(ByVal bFull As Boolean) As Boolean
        Try
            pnRelazioniListe.Visible = bFull
            pnRelazioniUser.Visible = bFull
            pnRelazioniTipo.Visible = bFull
            If bFull Then
                SettaPannelloVisibile(pnRelazioni)
            Else
                pnRelazioni.BringToFront()
            End If
            nCurrentPage = 0
            nCurrentPageUser = 0
            GeneraListeUtenti(0, False)
            edCercaUtenti.Text = ""
            RicercaUtenti()
            Return True
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds one page of list controls in pnRelazioniBottom. With bLastEditable set, it jumps to
    ''' the page that holds the last list and opens that list for editing.
    ''' </summary>
    Public Function GeneraListeUtenti(ByVal lMovePage As Integer, ByVal bLastEditable As Boolean) As Boolean
        Dim oTable As New DataTable
        Try
            Dim i As Integer
            Dim oListeControl As NTSXXLISR
            Dim nLeftSpace As Integer
            Dim nTopSpace As Integer
            Dim nNumControls As Integer
            Dim nLeftInterval As Integer
            Dim nIndexControl As Integer
            Dim nIndex As Integer
            Dim nTop As Integer

            cmdListePrec.Visible = False
            cmdListeNext.Visible = False
            ' The loop runs backwards because disposing a control removes it from the collection.
            ' Controls tagged "NO_CANCEL" are kept.
            For i = pnRelazioniBottom.Controls.Count - 1 To 0 Step -1
                If NTSCStr(pnRelazioniBottom.Controls.Item(i).Tag) <> "NO_CANCEL" Then
                    pnRelazioniBottom.Controls.Item(i).Dispose()
                End If
            Next

            oMenu.SocialCercaListe(oTable)

            Dim oPar As New CLE__CLDP
            oListeControl = New NTSXXLISR
            nLeftSpace = 5
            nLeftInterval = 0

            ' The first control is created here to measure how many slots fit. For example, a fill
            ' width of 810 and a control width of 195 gives (810-10)/200 = 4 slots, each 200
            ' apart, starting at left 5, 205, 405 and 605.
            nNumControls = NTSCInt(Int((pnRelazioniFill.Width - (2 * nLeftSpace)) / (oListeControl.Width + nLeftSpace)))
            nLeftInterval = NTSCInt(Int(CDec(pnRelazioniFill.Width - (2 * nLeftSpace))) / nNumControls)

            If bLastEditable Then
                ' Jumps to the page that holds the last row. For example, 7 rows and 4 slots gives
                ' page 1.
                nCurrentPage = NTSCInt(Int(oTable.Rows.Count / nNumControls))
            Else
                nCurrentPage = nCurrentPage + lMovePage
            End If

            If nCurrentPage > 0 Then
                cmdListePrec.Visible = True
            End If

            ' Page 0 uses its first slot for the extra control with dPar1 = -1, so later pages
            ' start one row earlier. With 4 slots, page 0 shows rows 0 to 2, page 1 starts at row
            ' 3, and page 2 starts at row 7.
            nIndexControl = nNumControls * nCurrentPage

            If nIndexControl = 0 Then
                oListeControl.Left = nLeftSpace
                oListeControl.Top = 3
                pnRelazioniBottom.Controls.Add(oListeControl)
                AddHandler oListeControl.AggiornaListe, AddressOf Me.AggiornaListe
                AddHandler oListeControl.ListaSelezionata, AddressOf Me.ListaSelezionata
                oPar.dPar1 = -1
                oListeControl.NTSSetParam(oMenu, "", "BN__MENU", oPar)
                nIndex = 1
            Else
                nIndexControl = nIndexControl - 1
            End If

            ' nIndex counts the slots already used on this page: 1 on page 0 because of the extra
            ' control, and 0 on other pages. When the slots run out while rows remain, the next
            ' button is shown.
            For i = nIndexControl To oTable.Rows.Count - 1
                If nIndex = nNumControls Then
                    cmdListeNext.Visible = True
                    Exit For
                Else
                    oListeControl = New NTSXXLISR
                    oListeControl.Left = nLeftSpace + nIndex * nLeftInterval
                    oListeControl.Top = 3
                    pnRelazioniBottom.Controls.Add(oListeControl)
                    AddHandler oListeControl.AggiornaListe, AddressOf Me.AggiornaListe
                    AddHandler oListeControl.ListaSelezionata, AddressOf Me.ListaSelezionata
                    oPar = New CLE__CLDP
                    oPar.dPar1 = NTSCInt(oTable.Rows.Item(i).Item("tb_codsuli"))
                    oListeControl.NTSSetParam(oMenu, "", "BN__MENU", oPar)
                    ' Calls SetSelected(False) on the tile whose list code equals lLista.
                    If NTSCInt(oTable.Rows.Item(i).Item("tb_codsuli")) = lLista Then
                        oListeControl.SetSelected(False)
                    End If
                    ' Only the last row of the table is made editable and focused, and only when
                    ' bLastEditable is set; the jump to its page above makes sure it is on screen.
                    If bLastEditable AndAlso i = oTable.Rows.Count - 1 Then
                        oListeControl.Editable()
                        oListeControl.Focus()
                        oListeControl.edNomeLista.Focus()
                    End If
                End If
                nIndex = nIndex + 1
            Next

            ' Sends lbBackRelaz3 behind the newly added list controls so it does not cover them.
            lbBackRelaz3.SendToBack()
            Return True
        Catch ex As Exception
            Dim strMessage As String
            strMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally

        End Try
    End Function

End Class

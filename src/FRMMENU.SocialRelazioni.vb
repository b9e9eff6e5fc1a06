' Runs the relations pane of the menu form. A search or a chosen list fills dttUser through
' oMenu.SocialCercaRelazioni, and GeneraUser lays those rows out as a paged grid of NTSXXUSER
' tiles in pnRelazioniFill. Tiles and list controls raise events back into AggiornaUser,
' UserSelezionato, AggiornaListe and ListaSelezionata, which keep the shared fields strUser and
' lLista as the current selection and redraw through RicercaUtenti and GeneraListeUtenti.
' nCurrentPageUser carries the user page between calls, and bNuoveRelazioni switches between
' searching new users and showing existing relations. Other handlers delete by click or drag-drop,
' open a new-message editor, load more news and apply news filters.
Partial Public Class FRMMENU
    Inherits FRM__CHIL

    ''' <summary>
    ''' Hidden by cmdNuovoMessaggio_Click so that the new-message panel can take over the news area.
    ''' </summary>
    Public WithEvents pnTopNotizie As NTSPanel
    Public WithEvents pnNotizieFill As NTSPanel

    ''' <summary>
    ''' Rebuilds the visible page of user tiles from dttUser. lMovePage is added to
    ''' nCurrentPageUser, so -1 goes back a page, 1 goes forward and 0 redraws the current page.
    ''' Returns True on success. If an exception is raised, GestError handles it and the result
    ''' stays False.
    ''' </summary>
    Public Overridable Function GeneraUser(ByVal lMovePage As Integer) As Boolean

        Dim bResult As Boolean
        Dim nCol As Integer
        Dim nRow As Integer
        Dim nPos As Integer
        Dim nLogicPos As Integer
        Dim lMaxUserBis As Integer
        Dim strRis As String

        ' This tile cap is applied only when CLN__STD.IsBis, by checking it against nLogicPos
        ' inside the loop.
        lMaxUserBis = 20

        nLogicPos = 0

        Try

            ' Both paging buttons start hidden and are shown again only by the conditions below.
            ' With no rows, or after an exception, both stay hidden.
            cmdRelazPrec.Visible = False
            cmdRelazNext.Visible = False

            ' Walks backwards because disposing a control removes it from Controls, which shifts
            ' every later index. Controls tagged "NO_CANCEL" are kept across redraws.
            For lCnt As Integer = pnRelazioniFill.Controls.Count - 1 To 0 Step -1
                If Not CLN__STD.NTSCStr(pnRelazioniFill.Controls(lCnt).Tag) = "NO_CANCEL" Then
                    pnRelazioniFill.Controls(lCnt).Dispose()
                End If
            Next

            ' With an empty table no tiles are drawn, and nCurrentPageUser is not moved by
            ' lMovePage.
            If dttUser.Rows.Count > 0 Then
                ' This first instance is never added to the panel. It only supplies the default
                ' tile Width and Height for the grid calculations.
                Dim oUser As New SytaVan.NTSXXUSER
                Dim nLeft As Integer
                Dim nTop As Integer
                Dim nMinUsXRow As Integer
                Dim nMinUsXCol As Integer
                Dim nWidth As Integer
                Dim nHeight As Integer

                nLeft = 5
                nTop = 10

                'determiniamo il numero minimo di "user" per riga, che sara' quello che visualizzeremo effettivamente nellla pagina standard

                nMinUsXRow = CLN__STD.NTSCInt(Math.Floor((pnRelazioniFill.Width - (2 * nLeft)) / (oUser.Width + nLeft)))
                ' Both counts are the number of whole tiles that fit once the margins are removed.
                ' Example: a 600x400 panel with 100x80 tiles gives Floor(590/105)=5 per row and
                ' Floor(380/90)=4 per column, so one page holds 20 tiles.
                nMinUsXCol = CLN__STD.NTSCInt(Math.Floor((pnRelazioniFill.Height - (2 * nTop)) / (oUser.Height + nTop)))

                ' Each column gets an equal share of the usable width. In the example 590/5=118,
                ' so columns start 118 pixels apart.
                nWidth = CLN__STD.NTSCInt(Math.Floor(pnRelazioniFill.Width - (2 * nLeft)) / nMinUsXRow)
                ' nHeight is the vertical gap left above each tile's own height. In the example
                ' 380/4-80=15.
                nHeight = CLN__STD.NTSCInt(Math.Floor(pnRelazioniFill.Height - (2 * nTop)) / nMinUsXCol) - oUser.Height

                ' The page index persists in the field. cmdRelazPrec is shown only when the page
                ' is above 0, so clicking it never takes the page below 0.
                nCurrentPageUser += lMovePage

                If nCurrentPageUser > 0 Then
                    cmdRelazPrec.Visible = True
                End If

                ' Index of the first row on this page. In the example, page 2 starts at row
                ' 5*4*2=40.
                nPos = nMinUsXRow * nMinUsXCol * nCurrentPageUser

                'in start e BIS abbiamo dei limiti di visualizzazione utenti

                Dim oCleSoci As CLEXXSOCI
                ' One entity instance is shared by every tile on this page through Par.ctlPar1. It
                ' is Nothing if IstanziaBEXXSOCI fails.
                oCleSoci = IstanziaBEXXSOCI()
                ' Starting at -1 makes the first increment give 0. With the cap of 20, tiles 0 to
                ' 19 are drawn and the loop exits when nLogicPos reaches 20.
                nLogicPos = -1
                For I As Integer = nPos To dttUser.Rows.Count - 1
                    nLogicPos += 1
                    ' Stops when every row of the page is filled, or, when CLN__STD.IsBis, after
                    ' lMaxUserBis tiles. Next is shown only on this exit, so it appears only when at
                    ' least one more row is still undisplayed.
                    If nMinUsXCol = nRow OrElse (CLN__STD.IsBis AndAlso nLogicPos >= lMaxUserBis) Then
                        cmdRelazNext.Visible = True
                        Exit For
                    End If

                    oUser = New SytaVan.NTSXXUSER
                    ' The tile joins the panel before it is positioned. The three handlers route
                    ' its events back into this form's refresh and selection logic.
                    pnRelazioniFill.Controls.Add(oUser)
                    AddHandler oUser.AggiornaUser, AddressOf Me.AggiornaUser
                    AddHandler oUser.UserSelezionato, AddressOf Me.UserSelezionato
                    AddHandler oUser.AggiornaListe, AddressOf Me.AggiornaListe

                    ' Example: column 2, row 1 is placed at Left 5+2*118=241 and Top
                    ' 10+1*(80+15)=105.
                    oUser.Left = nLeft + (nCol * nWidth)
                    oUser.Top = nTop + (nRow * (oUser.Height + nHeight))

                    Dim Par As New CLE__CLDP
                    ' opNome is the user key handed to the tile. The next line compares the same
                    ' value with strUser.
                    Par.strPar1 = CLN__STD.NTSCStr(dttUser.Rows(I).Item("opNome"))
                    Par.bPar5 = True
                    Par.ctlPar1 = oCleSoci
                    oUser.NTSSetParam(oMenu, "", "BN__MENU", Par)

                    ' Restores the selected mark on the tile that matches strUser, so the
                    ' selection survives paging and refreshes.
                    If CLN__STD.NTSCStr(dttUser.Rows(I).Item("opNome")) = strUser Then oUser.SetSelected(False)

                    'leviamo 5 punti laterali da una parte e dall' altra
                    ' e 10 ad un lato e dall' altro lato toppo e meta' ai due lati 

                    nCol += 1
                    ' Wraps to the next row. When nRow reaches nMinUsXCol, the next iteration
                    ' leaves the loop and shows Next.
                    If nCol = nMinUsXRow Then
                        nCol = 0
                        nRow += 1
                    End If
                Next
            End If

            ' Keeps the background label behind the newly added tiles.
            lbBackRelaz1.SendToBack()
            bResult = True

        Catch ex As Exception
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally

        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' Loads BEXXSOCI from BNXXSOCI through NTSIstanziaDll, reads the remoting settings for that
    ''' component, and initialises the entity in the "Social" context. Returns Nothing in three
    ''' cases: a load failure, which shows an error message; an Init failure, which shows no
    ''' message; and an exception, which goes through GestError.
    ''' </summary>
    Public Overridable Function IstanziaBEXXSOCI() As CLEXXSOCI
        Dim oBE As Object
        Dim strMessErr As String
        Dim strRis As String
        Dim oCleSoci As CLEXXSOCI
        IstanziaBEXXSOCI = Nothing
        Try

            strMessErr = ""
            oBE = Nothing
            If Not CLN__STD.NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", oBE, strMessErr, False, "", "") Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128271029889882656, "ERRORE in fase di creazione Entity:" & vbCrLf & strMessErr))
                Return Nothing
            End If

            oCleSoci = oBE
            ' bRemoting, strRemoteServer and strRemotePort are form fields filled by
            ' oMenu.Remoting and passed straight into Init.
            bRemoting = oMenu.Remoting("BNXXSOCI", strRemoteServer, strRemotePort)

            If Not oCleSoci.Init(oApp, NTSScript, oMenu.oCleComm, "Social", bRemoting, strRemoteServer, strRemotePort) Then
                Return Nothing
            End If

            Return oCleSoci

        Catch ex As Exception
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Refreshes dttUser and redraws the current page of tiles. When SocialUser is "G" it returns
    ''' True without searching or redrawing. It returns False only after an exception.
    ''' </summary>
    Public Overridable Function RicercaUtenti() As Boolean

        Try
            If oApp.User.SocialUser = "G" Then
                RicercaUtenti = True
                Exit Function
            End If

            ' In existing-relations mode the search always runs. In new-relations mode it runs
            ' only for more than two characters: "ab" yields an empty table, so GeneraUser clears
            ' the tiles, while "abc" searches.
            If edCercaUtenti.Text.Length > 2 Or Not bNuoveRelazioni Then
                oMenu.SocialCercaRelazioni(edCercaUtenti.Text, bNuoveRelazioni, lLista, dttUser)
            Else
                dttUser = New DataTable
            End If

            ' Redraws the current page without resetting it. ListaSelezionata and a change of
            ' the search text set nCurrentPageUser back to 0.
            GeneraUser(0)

            RicercaUtenti = True
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Sub cmdTrash_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles cmdTrash.DragEnter, cmdTrashRelaz.DragEnter
        Try
            ' Accepts only dragged user tiles or list controls, and signals a Link effect so the
            ' drop handler is reached.
            If e.Data.GetDataPresent(GetType(SytaVan.NTSXXUSER)) Or e.Data.GetDataPresent(GetType(SytaVan.NTSXXLISR)) Then
                e.Effect = DragDropEffects.Link
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdTrash_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles cmdTrash.DragDrop, cmdTrashRelaz.DragDrop
        Try
            ' A dropped user is deleted and then both users and lists are rebuilt. A dropped list
            ' only needs the list strip rebuilt.
            If e.Data.GetDataPresent(GetType(SytaVan.NTSXXUSER)) Then
                CType(e.Data.GetData(GetType(SytaVan.NTSXXUSER)), SytaVan.NTSXXUSER).Cancella()
                RicercaUtenti()
                GeneraListeUtenti(0, False)
            ElseIf e.Data.GetDataPresent(GetType(SytaVan.NTSXXLISR)) Then
                CType(e.Data.GetData(GetType(SytaVan.NTSXXLISR)), SytaVan.NTSXXLISR).Cancella()
                GeneraListeUtenti(0, False)
            End If
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub edCercaUtenti_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles edCercaUtenti.TextChanged
        Try
            ' Ignores text changes made while the form is still initialising, so loading does not
            ' trigger searches.
            If Not bInitCompleted Then Exit Sub

            nCurrentPageUser = 0
            RicercaUtenti()
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdRelazRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRelazRefresh.Click
        Try
            RicercaUtenti()
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    Public Overridable Sub cmdAddLista_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddLista.Click
        Try
            oMenu.SocialCreaNuovaLista()
            ' Redraws the list strip with True as the second argument, unlike the other callers in
            ' this file.
            GeneraListeUtenti(0, True)
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdRenameLista_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRenameLista.Click
        Dim CurrentLista As NTSXXLISR = Nothing
        Dim strNome As String = ""
        Try
            ' -1 in lLista means no list is chosen, so there is nothing to rename.
            If lLista = -1 Then Exit Sub

            For Each ctl As Control In pnRelazioniBottom.Controls
                ' Matches on the full type name, which includes the namespace prefix, so the index
                ' of "NTSXXLISR" is above 0 for list controls.
                If ctl.GetType.ToString.IndexOf("NTSXXLISR") > 0 Then
                    If CType(ctl, NTSXXLISR).lLista = lLista Then
                        CurrentLista = ctl
                        Exit For
                    End If
                End If
            Next

            If CurrentLista Is Nothing Then
                oApp.MsgBoxErr(oApp.Tr(Me, 130384214902240552, "Posizionarsi sulla lista da rinominare"))
                Exit Sub
            End If

            strNome = oApp.InputBoxNew(oApp.Tr(Me, 130384215144447661, "Nome lista"), CurrentLista.lbLista.Text)
            ' Blank or whitespace-only input cancels the rename.
            If strNome.Trim = "" Then Exit Sub
            CurrentLista.edNomeLista.Text = strNome.Trim
            ' Calling the control's Validated handler directly applies the new name exactly as if
            ' the user had edited the field.
            CurrentLista.edNomeLista_Validated(Nothing, Nothing)

        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdListePrec_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdListePrec.Click
        Try
            ' Pages the list strip back by one. cmdListeNext pages it forward in the same way.
            GeneraListeUtenti(-1, False)
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdListeNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdListeNext.Click
        Try
            GeneraListeUtenti(1, False)
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdRelazPrec_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRelazPrec.Click
        Try
            ' Pages the user grid back by one. cmdRelazNext pages it forward in the same way.
            GeneraUser(-1)
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdRelazNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRelazNext.Click
        Try
            GeneraUser(1)
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdTrash_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTrash.Click
        Try
            ' Only lists with an id above 0 can be deleted here. The list is searched among the
            ' controls currently on the strip, and both views are refreshed afterwards.
            If lLista > 0 Then
                For Each ctl As Control In pnRelazioniBottom.Controls
                    If ctl.GetType.ToString.IndexOf("NTSXXLISR") > 0 Then
                        Dim CurrentLista As NTSXXLISR = ctl
                        If CurrentLista.lLista = lLista Then
                            CurrentLista.Cancella()
                            Exit For
                        End If
                    End If
                Next

                RicercaUtenti()
                GeneraListeUtenti(0, False)
            End If

        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdTrashRelaz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTrashRelaz.Click
        Try
            ' Only tiles on the current page are searched. If the selected user is not shown,
            ' nothing is deleted, but both views are still refreshed.
            If strUser.Length > 0 Then
                For Each ctl As Control In pnRelazioniFill.Controls
                    If ctl.GetType.ToString.IndexOf("NTSXXUSER") > 0 Then
                        Dim CurrentUsr As NTSXXUSER = ctl
                        If CurrentUsr.strUser = strUser Then
                            CurrentUsr.Cancella()
                            Exit For
                        End If
                    End If
                Next
                RicercaUtenti()
                GeneraListeUtenti(0, False)
            End If
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdRelazioniTipo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRelazioniTipo.Click
        Try
            ' Flips the mode, relabels the button and description, and clears the search box. If
            ' the box held text, its TextChanged handler also resets the page and searches before
            ' this explicit RicercaUtenti call.
            bNuoveRelazioni = Not bNuoveRelazioni
            If bNuoveRelazioni Then
                cmdRelazioniTipo.Text = oApp.Tr(Me, 129812178669010905, "Vai a Relazioni Esistenti")
                lbRelazioniDesc.Text = oApp.Tr(Me, 129812184137993025, "Per creare nuove relazioni cerca gli utenti.")
                edCercaUtenti.Text = ""
                RicercaUtenti()
            Else
                cmdRelazioniTipo.Text = oApp.Tr(Me, 129812179012833517, "Vai a Nuove Relazioni")
                lbRelazioniDesc.Text = oApp.Tr(Me, 130397208336327776, "Gestisci le relazioni con gli altri utenti")
                edCercaUtenti.Text = ""
                RicercaUtenti()
            End If
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' A list change from a tile triggers the same full refresh as a user change.
    ''' </summary>
    Public Overridable Sub AggiornaListe(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try
            AggiornaUser(sender, e)
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' On a selection event ("S"), finds the previously chosen list on the strip, calls
    ''' SetSelected(True) on it, and resets the user page. It then records the sender's id in lLista
    ''' and searches again. The page is reset only when the old list differs from the new one and is
    ''' found on the strip.
    ''' </summary>
    Public Overridable Sub ListaSelezionata(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try
            Select Case e.TipoEvento
                Case "S"

                    If lLista <> 0 And CType(sender, NTSXXLISR).lLista <> lLista Then
                        For Each ctl As Control In pnRelazioniBottom.Controls
                            If ctl.GetType.ToString.IndexOf("NTSXXLISR") > 0 Then
                                Dim CurrentLista As NTSXXLISR = ctl
                                If CurrentLista.lLista = lLista Then
                                    CurrentLista.SetSelected(True)
                                    nCurrentPageUser = 0
                                    Exit For
                                End If
                            End If
                        Next
                    End If

                    lLista = CType(sender, NTSXXLISR).lLista
                    RicercaUtenti()
            End Select
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Lists are rebuilt before users, so the list strip reflects any change before the user search
    ''' runs.
    ''' </summary>
    Public Overridable Sub AggiornaUser(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try
            GeneraListeUtenti(0, False)
            RicercaUtenti()
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Tracks the selected user in strUser without redrawing. The previously selected tile, if it
    ''' is visible, gets SetSelected(True) before the new user is recorded.
    ''' </summary>
    Public Overridable Sub UserSelezionato(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try
            Select Case e.TipoEvento
                Case "S"

                    If strUser.Length > 0 And CType(sender, NTSXXUSER).strUser <> strUser Then
                        For Each ctl As Control In pnRelazioniFill.Controls
                            If ctl.GetType.ToString.IndexOf("NTSXXUSER") > 0 Then
                                Dim CurrentUsr As NTSXXUSER = ctl
                                If CurrentUsr.strUser = strUser Then
                                    CurrentUsr.SetSelected(True)
                                    Exit For
                                End If
                            End If
                        Next
                    End If

                    strUser = CType(sender, NTSXXUSER).strUser
            End Select
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdNuovoMessaggio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNuovoMessaggio.Click
        Dim oTopic As SytaVan.NTSXXNEWT
        Try
            ' Adding pnRelazioni here moves it out of its previous parent, because a control has
            ' only one parent.
            pnNuovoMessaggio.Controls.Add(pnRelazioni)

            ' Disposing the old editor removes it from Controls, so the loop stops at once rather
            ' than continue over shifted indices.
            For Ci As Integer = 0 To pnNuovoMessaggio.Controls.Count - 1
                If pnNuovoMessaggio.Controls(Ci).GetType.ToString = "SytaVan.NTSXXNEWT" Then
                    pnNuovoMessaggio.Controls(Ci).Dispose()
                    Exit For
                End If
            Next

            oTopic = New SytaVan.NTSXXNEWT
            pnNuovoMessaggio.Controls.Add(oTopic)
            oTopic.NTSSetParam(oMenu, "", "BN__MENU", New CLE__CLDP)

            oTopic.Dock = DockStyle.Top
            AddHandler oTopic.AnnullaTopic, AddressOf AnnullaNuovoTopic

            pnNuovoMessaggio.Dock = DockStyle.Fill
            pnNuovoMessaggio.Visible = True
            pnTopNotizie.Visible = False
            pnNotizieFill.Visible = False

            ' The control at the back of the z-order is docked first, so the editor takes the top
            ' edge ahead of its siblings.
            oTopic.SendToBack()

            pnNotizie.Visible = True
            pnRelazioni.Visible = True

            InizializzaRelazioni(False)
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdMostraAltreNotizie_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMostraAltreNotizie.Click
        Try

            ' Each click asks GetNotizie for five more news items. A fixed LastCheckNotizie value
            ' is also stored under "RECENT" before reloading.
            lNotizie = lNotizie + 5
            oMenu.SaveSettingBus("RECENT", ".", ".", "LastCheckNotizie", "01/01/1900", ".", "S..", "...", "...")

            GetNotizie(False)
        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub cmdFiltri_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFiltri.Click
        Dim Par As New CLE__CLDP
        Try

            ' Current filters go in through Par.ctlPar1. The child form writes its result back
            ' into the same Par, which is read once RunChild returns.
            Par.ctlPar1 = dttFiltri
            oMenu.RunChild("SytaVan", "FRMXXFILT", "", DittaCorrente, "", "BNXXSOCI", Par, "", True, True)


            ' A Nothing result clears the filters. Otherwise the returned table replaces dttFiltri
            ' before the news is reloaded with GetNotizie(True).
            If Par.ctlPar1 Is Nothing Then
                dttFiltri = Nothing
            Else
                dttFiltri = CType(Par.ctlPar1, DataTable)
            End If

            GetNotizie(True)

        Catch ex As Exception
            Dim strRis As String
            strRis = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class

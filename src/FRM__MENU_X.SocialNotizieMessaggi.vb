' Partial form code that drives a social panel: managing user relations, loading and filtering
' news posts, listing and replying to messages, and filling the agenda control. Buttons open child
' forms through oMenu.RunChild and pass values in a CLE__CLDP; after the child returns, most
' handlers reload the list they affect. Relations are refreshed through RicercaUtenti, which
' depends on the bNuoveRelazioni mode and the search box text. News are loaded by GetNotizie using
' the shared dttFiltri, and messages go from VerificaNuoviMessaggi into GetMessaggi, which rebinds
' grMessaggi. Every routine catches its own exceptions and hands them to CLN__STD.GestError, so
' Boolean functions then return False and IstanziaBEXXSOCI returns Nothing.
Partial Public Class FRM__MENU_X
    Inherits FRM__CHIL

    Public Sub cmdTrashRelaz_Click(sender As Object, e As EventArgs) Handles cmdTrashRelaz.Click
        Try
            Dim ctlControllo As Control
            Dim userControl As NTSXXUSER

            ' With no selected user in strUser, the click does nothing. Otherwise it looks for the
            ' first NTSXXUSER in pnRelazioniFill whose strUser matches, calls Cancella on that
            ' control only, and then rebuilds the lists from a fresh search.
            If strUser.Length > 0 Then

                For Each ctlControllo In pnRelazioniFill.Controls
                    If ctlControllo.GetType.ToString.IndexOf("NTSXXUSER") > 0 Then
                        userControl = ctlControllo
                        If userControl.strUser = strUser Then
                            userControl.Cancella()
                            Exit For
                        End If
                    End If
                Next

                RicercaUtenti()
                GeneraListeUtenti(0, False)
            End If
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, String.Empty, oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub cmdRelazioniTipo_Click(sender As Object, e As EventArgs) Handles cmdRelazioniTipo.Click
        Try
            ' Each click flips between new-relations mode and existing-relations mode, and the
            ' texts are updated to offer the opposite mode.
            bNuoveRelazioni = Not bNuoveRelazioni

            If bNuoveRelazioni Then
                cmdRelazioniTipo.Text = oApp.Tr(Me, 129812178669010905, "Vai a Relazioni Esistenti")
                lbRelazioniDesc.Text = oApp.Tr(Me, 129812184137993025, "Per creare nuove relazioni cerca gli utenti.")
                ' Clearing the search text before searching matters: in new-relations mode an
                ' empty box gives an empty table, so the list stays blank until three characters
                ' are typed, while existing-relations mode reloads every relation with an empty
                ' filter.
                edCercaUtenti.Text = ""
                RicercaUtenti()
            Else
                cmdRelazioniTipo.Text = oApp.Tr(Me, 129812179012833517, "Vai a Nuove Relazioni")
                lbRelazioniDesc.Text = oApp.Tr(Me, 130397208336327776, "Gestisci le relazioni con gli altri utenti")
                edCercaUtenti.Text = ""
                RicercaUtenti()
            End If
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, String.Empty, oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
#Region " Notizie "

    Public Function RicercaUtenti() As Boolean
        Try
            ' A SocialUser of "G" skips the search entirely, so dttUser and the user list are left
            ' as they were.
            If oApp.User.SocialUser = "G" Then
                Return True
            End If

            ' The server search runs in existing-relations mode or when the text is longer than
            ' two characters. For example, "ab" in new-relations mode yields an empty dttUser,
            ' while "abc" queries.
            If (edCercaUtenti.Text.Length > 2) Or (Not bNuoveRelazioni) Then
                oMenu.SocialCercaRelazioni(edCercaUtenti.Text, bNuoveRelazioni, lLista, dttUser)
            Else
                dttUser = New DataTable
            End If

            GeneraUser(0)
            Return True
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, String.Empty, oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function


    Public Function IstanziaBEXXSOCI() As CLEXXSOCI
        Try
            Dim startupMsg As String = String.Empty
            Dim oItem As Object = Nothing
            ' NTSIstanziaDll fills oItem with the created instance; on failure the message
            ' includes the startupMsg it returned.
            If Not CLN__STD.NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNXXSOCI", "BEXXSOCI", oItem, startupMsg, False, "", "") Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128271029889882656, "ERRORE in fase di creazione Entity:" & vbCrLf & startupMsg))
                Return Nothing                                          'USCITA in caso di errore istanza Entity.
            End If
            Dim BEXXSOCI As CLEXXSOCI = CType(oItem, CLEXXSOCI)

            ' The remoting flag is stored in the form field bRemoting and passed to Init together
            ' with the server and port.
            bRemoting = oMenu.Remoting("BNXXSOCI", strRemoteServer, strRemotePort)

            If Not BEXXSOCI.Init(oApp, NTSScript, oMenu.oCleComm, "Social", bRemoting, strRemoteServer, strRemotePort) Then
                Return Nothing                                                            'USCITA in caso di errore apertura Dati.
            End If

            Return BEXXSOCI

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, String.Empty, oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function


    Public Function GetNotizie(bDaFiltri As Boolean) As Boolean
        Try
            Dim dttNotizie As DataTable = Nothing

            ' The current dttFiltri is passed as is, so a Nothing filter table set by cmdFiltri
            ' reaches the query unchanged.
            If Not oMenu.SocialGetNotizie(999, dttFiltri, dttNotizie) Then
                Return False
            End If

            Dim cTestoDaRTFNotizia As String = ""
            Dim dRow As DataRow

            ' Any post or comment text that contains an RTF header is replaced by its plain text
            ' for display. If a conversion fails, that cell keeps its original RTF.
            For Each dRow In dttNotizie.Rows
                If CLN__STD.NTSCStr(dRow("spt_testo")).Contains("{\rtf") Then
                    If TestoDaRTFaSemplice(CLN__STD.NTSCStr(dRow("spt_testo")), cTestoDaRTFNotizia) Then dRow("spt_testo") = cTestoDaRTFNotizia
                End If

                If CLN__STD.NTSCStr(dRow("spc_testo")).Contains("{\rtf") Then
                    If TestoDaRTFaSemplice(CLN__STD.NTSCStr(dRow("spc_testo")), cTestoDaRTFNotizia) Then dRow("spc_testo") = cTestoDaRTFNotizia
                End If


            Next

            ' Accepting changes marks the converted rows as unchanged, so the display-only text
            ' rewrites are not tracked as edits.
            dttNotizie.AcceptChanges()

            grNotizie.DataSource = Nothing                      'SCOLLEGO IL BINDING PER EVITARE ECCEZIONE IN INSERIMENTO
            dcNotizie.DataSource = dttNotizie
            grNotizie.DataSource = dcNotizie
            Return True

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, String.Empty, oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function


    Public Function TestoDaRTFaSemplice(strTestoRTF As String, ByRef strTestoSemplice As String) As Boolean
        Dim strErrore As String
        Try
            Using RTB As RichTextBox = New RichTextBox()
                ' Assigning SelectedRtf to an empty RichTextBox loads the formatted content, and
                ' its Text property then gives the text without formatting codes.
                RTB.SelectedRtf = CLN__STD.NTSCStr(strTestoRTF)
                strTestoSemplice = RTB.Text
            End Using

            Return True

        Catch ex As Exception
            strErrore = CLN__STD.GestError(ex, Me, String.Empty, oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Sub cmdNuovoMessaggio_Click(sender As Object, e As EventArgs) Handles cmdNuovoMessaggio.Click
        Try
            Dim oCldp As New CLE__CLDP
            ' The selected relation user is handed to the new-post form in strPar2, and the news
            ' list is reloaded after the form returns.
            oCldp.strPar2 = strUser

            oMenu.RunChild("SytaVan", "FRMXXNEWP", "", DittaCorrente, "", "BNXXSOCI",
                              oCldp, "", True, True)

            GetNotizie(False)
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, String.Empty, oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    Public Sub cmdApriNotizia_Click(sender As Object, e As EventArgs) Handles cmdApriNotizia.Click
        Try
            ' Without a current grid row nothing is opened. The post id goes to the comments form
            ' in dPar1, and the news list is not reloaded afterwards.
            If grvNotizie.NTSGetCurrentDataRow Is Nothing Then Exit Sub

            Dim oCldp As New CLE__CLDP
            oCldp.dPar1 = CLN__STD.NTSCInt(grvNotizie.NTSGetCurrentDataRow.Item("spt_postid"))

            oMenu.RunChild("SytaVan", "FRMXXCOMS", "", DittaCorrente, "", "BNXXSOCI",
                          oCldp, "", True, True)

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, String.Empty, oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    Public Sub cmdFiltri_Click(sender As Object, e As EventArgs) Handles cmdFiltri.Click
        Dim ocldp As New CLE__CLDP
        Try
            ' The current filter table is given to the filter form, and whatever the form leaves
            ' in ctlPar1, including Nothing, becomes the new dttFiltri before the news are
            ' reloaded.
            ocldp.ctlPar1 = dttFiltri

            oMenu.RunChild("SytaVan", "FRMXXFILT", "", DittaCorrente, "", "BNXXSOCI",
                   ocldp, "", True, True)
            If ocldp.ctlPar1 Is Nothing Then
                dttFiltri = Nothing
            Else
                dttFiltri = ocldp.ctlPar1
            End If

            GetNotizie(True)

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, String.Empty, oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region


#Region " Messaggi "

    Public Function VerificaNuoviMessaggi(bPagePrecSuc As Boolean) As Boolean
        Dim dttCheck As DataTable = Nothing
        Dim dttMsg As DataTable = Nothing
        Dim bTutti As Boolean = False
        Try
            ' The table currently bound to the message grid, or Nothing before the first load, is
            ' passed to SocialGetMessaggi, which returns the result in dttCheck for rebinding.
            If Not (dcMessaggi Is Nothing OrElse dcMessaggi.DataSource Is Nothing) Then
                dttMsg = dcMessaggi.DataSource
            End If

            If Not oMenu.SocialGetMessaggi(dttCheck, 9999, dttMsg, bTutti) Then
                Return False
            End If

            GetMessaggi(dttCheck)

            Return True
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, String.Empty, oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Function GetMessaggi(ByRef dttMsg As DataTable) As Boolean
        Try
            grMessaggi.DataSource = Nothing                      'SCOLLEGO IL BINDING PER EVITARE ECCEZIONE IN INSERIMENTO
            ' Binding a copy keeps the grid's table separate from the one returned by the query.
            ' On the next check, that copy is what gets passed back to SocialGetMessaggi.
            dcMessaggi.DataSource = dttMsg.Copy
            grMessaggi.DataSource = dcMessaggi
            Return True

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, String.Empty, oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Sub cmdMsgNuovo_Click(sender As Object, e As EventArgs) Handles cmdMsgNuovo.Click
        Try
            ' No parameters are passed, so the message form opens empty under the title "Nuovo
            ' messaggio". The message list is checked again after it returns.
            oMenu.RunChild("SytaVan", "FRMSUMESS", oApp.Tr(Me, 129907094179419272, "Nuovo messaggio"), DittaCorrente, "", "BNSUMESS",
                              Nothing, "", True, True)

            VerificaNuoviMessaggi(True)
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, String.Empty, oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub cmdMsgResp_Click(sender As Object, e As EventArgs) Handles cmdMsgResp.Click
        Dim ocldp As New CLE__CLDP
        Dim cOrigine As String = ""
        Try
            If grvMessaggi.NTSGetCurrentDataRow() Is Nothing Then
                oApp.MsgBoxErr(oApp.Tr(Me, 130395490756460509, "Posizionarsi prima sul messaggio a cui rispondere"))
                Exit Sub
            End If

            ' The id of the selected message goes to the message form in dPar1, with an empty
            ' title string, and the list is checked again afterwards.
            ocldp.dPar1 = CLN__STD.NTSCInt(grvMessaggi.NTSGetCurrentDataRow.Item("id"))

            oMenu.RunChild("SytaVan", "FRMSUMESS", cOrigine, DittaCorrente, "", "BNSUMESS",
                              ocldp, "", True, True)

            VerificaNuoviMessaggi(True)
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, String.Empty, oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
#End Region

    Public Function InizializzaAgenda() As Boolean
        Dim dtteventiAgenda As DataTable = Nothing
        Try
            ' The agenda events are loaded into a table and passed to the planner control through
            ' ctlPar1, with a caption built around the current user's name.
            oMenu.SocialGetUserAgenda(oApp.Ditta, dtteventiAgenda)
            Dim ocldp As New CLE__CLDP
            ocldp.ctlPar1 = dtteventiAgenda

            cePlanIS.NTSSetParam(oMenu, oApp.Tr(Me, 128929171623746985, "Agenda di | " & oApp.User.Nome & "|"), oApp.User.Nome, "BN__SOCI", True, ocldp)

            Return True

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, String.Empty, oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function


End Class

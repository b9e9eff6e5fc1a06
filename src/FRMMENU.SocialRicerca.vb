' Drives the search box of the social menu. Enter on a program code launches that program
' directly. While the menu-search button is highlighted, typing shows an autocomplete popup.
' Otherwise cmdCerca_Click starts three worker threads (programs, articles, clients), each filling
' its own group box inside pnRicerca. AvviaRicerca aborts the previous thread for a group before
' starting a new one and resets the shared nFineRicerca. The worker threads lay result tiles out
' on a grid sized from pnRicerca, make every UI change through Me.Invoke delegates and call
' FineRicerca when done.
Imports SytaVan.CLN__STD

Partial Public Class FRMMENU

    Inherits SytaVan.FRM__CHIL

#Region " Codice generato dalla Connect"

    ''' <summary>
    ''' Runs on every key release in edCerca. Enter is first offered to AvviaProgrammaDaPercorso,
    ''' and a True result ends the handler. What happens next depends on whether cmdBusMenu shows
    ''' the selected colour: menu autocomplete, or the full threaded search.
    ''' </summary>
    Public Overridable Sub edCerca_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edCerca.KeyUp
        Try
            Dim nTop, nLeft, nWidth, nHeight As Integer
            Dim strChiave As String
            If e.KeyCode = Keys.Return Then
                'Avviamento di programmi in ricerca diretta via codice 
                If AvviaProgrammaDaPercorso(edCerca.Text) Then
                    Exit Sub
                End If
            End If

            ' The button's back colour serves as the mode flag: the selected colour means menu
            ' autocomplete, any other colour means the full search through cmdCerca_Click.
            If cmdBusMenu.Appearance.BackColor = oMenu.oSocialColorButtonSelected Then
                ' Autocomplete needs at least 3 characters; shorter text hides the popup instead.
                If edCerca.Text.Length > 2 Then
                    ' Navigation keys return early, so the popup is not rebuilt while the user
                    ' moves through its list.
                    If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or _
                        e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then

                        Exit Sub
                    ElseIf e.KeyCode = Keys.Return Then
                        ' Builds a program key from the typed text; "§" is then trimmed from both
                        ' ends. E.g. "BS000001.xy" splits to "BS000001".
                        strChiave = edCerca.Text
                        ' A BN code with a dot at position 8 keeps its first 18 characters. E.g.
                        ' "BN123456.123456789Z" becomes "BN123456.123456789" (length 18), which
                        ' passes the next check.
                        If strChiave.ToUpper.StartsWith("BN") AndAlso strChiave.Length > 8 AndAlso strChiave.Substring(8, 1) = "." Then
                            strChiave = strChiave.PadRight(18).Substring(0, 18).Trim
                        Else
                            strChiave = strChiave.Split("."c)(0)
                        End If
                        strChiave = strChiave.Trim("§"c)

                        ' Only 8-character BN/BS keys or 18-character BN keys launch a program.
                        ' Either prefix is replaced by "BN" and dashes become underscores, so
                        ' "BS00-001" runs "BN00_001". Any other key just ends the handler.
                        If (strChiave.Length = 8 AndAlso (strChiave.Substring(0, 2).ToUpper = "BN" Or strChiave.Substring(0, 2).ToUpper = "BS")) Or (strChiave.Length = 18 AndAlso strChiave.Substring(0, 2).ToUpper = "BN") Then
                            Dim strProgramma As String = strChiave.Substring(2).Replace("-", "_")
                            RunProgr("BN" & strProgramma)
                            edCerca.Text = ""
                        End If
                        Exit Sub
                    End If

                    ' The four position values are cleared before AutocompleteCalcTopLeft works
                    ' out the popup rectangle from edCerca. The same variables are then handed to
                    ' the parent FRM__CHIL's AutocompleteShow with the "MENUPOP" source.
                    nWidth = 0
                    nHeight = 0
                    nLeft = 0
                    nTop = 0
                    edCerca.AutocompleteCalcTopLeft(edCerca, nLeft, nTop, nWidth, nHeight)
                    CType(Me.FindForm(), FRM__CHIL).AutocompleteShow(Me, "MENUPOP", edCerca.Text, nLeft, nTop, nWidth, nHeight) 'Anziché nTop mettere un - vicino ad nHeight per visualizzare la tendina verso l'alto
                    ' Gives focus back to this form after the popup opens, so keystrokes keep
                    ' arriving here.
                    If Not Me.Focused Then
                        Me.Focus()
                        Try
                        Catch ex As Exception
                        End Try
                    End If
                Else
                    CType(Me.FindForm(), FRM__CHIL).frmAuto.Hide()
                End If

            Else
                ' Outside autocomplete mode, Enter does the same as pressing the search button.
                If e.KeyCode = Keys.Return Then cmdCerca_Click(Me, Nothing)
            End If
        Catch ex As Exception
            Dim strErrore As String
            ' Errors are reported through GestError with the application's error info and log
            ' file; the handler then returns normally.
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    ''' <summary>
    ''' Either launches an 8-character BN/BS code as a child form or, for text of 3 or more
    ''' characters, shows pnRicerca and starts the three search threads.
    ''' </summary>
    Public Overridable Sub cmdCerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCerca.Click
        Dim nNumUni As Integer = 0
        Try
            'Avviamento di programmi in ricerca diretta via codice BN000002
            If (edCerca.Text.Length = 8 AndAlso (edCerca.Text.Substring(0, 2).ToUpper = "BN" Or edCerca.Text.Substring(0, 2).ToUpper = "BS")) Then
                Dim strProgramma As String = edCerca.Text.Substring(2).Replace("-", "_")
                oMenu.RunChild("TalriVel", "FRM" & strProgramma, , DittaCorrente, , "BN" & strProgramma)
                edCerca.Text = ""
                Exit Sub
            End If

            ' Clears any earlier "too short" message before the threads start; the groups are
            ' launched in the order programs, articles, clients.
            If edCerca.Text.Length > 2 Then
                lbCerca.Text = "" 'tolgo il messaggio di errore
                SettaPannelloVisibile(pnRicerca)
                'Avvio thread  
                AvviaRicerca(fmRicercaProgrammi, oSocialThreadRicercaProgrammi, "P")
                AvviaRicerca(fmRicercaArticoli, oSocialThreadRicercaArticoli, "A")
                AvviaRicerca(fmRicercaClienti, oSocialThreadRicercaClienti, "C")
            Else
                ' For text that is too short, a message replaces the results. All three groups are
                ' hidden, the counts in brackets are stripped from the button captions and the
                ' buttons are disabled until a valid search runs.
                lbCerca.Text = oApp.Tr(Me, 129881062231381534, "Indicare almeno 3 caratteri")
                fmRicercaProgrammi.Visible = False
                fmRicercaClienti.Visible = False
                fmRicercaArticoli.Visible = False
                RisettaTestoPulsanteRicerca(cmdRicercaArticoli)
                RisettaTestoPulsanteRicerca(cmdRicercaClienti)
                RisettaTestoPulsanteRicerca(cmdRicercaProgrammi)
                cmdRicercaArticoli.Enabled = False
                cmdRicercaClienti.Enabled = False
                cmdRicercaProgrammi.Enabled = False
            End If
            ' Focus returns to the box so the user can keep typing after a click.
            edCerca.Focus()
        Catch ex As Exception
            Dim strErrore As String
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    ''' <summary>
    ''' oThread is ByRef, so the caller's thread field is replaced by the new thread. Any strTipo
    ''' other than "P", "C" or "A" leaves oThread Nothing. Start then raises, the error goes to
    ''' GestError and the function returns False.
    ''' </summary>
    Public Overridable Function AvviaRicerca(ByVal fmGroup As NTSGroupBox, ByRef oThread As Threading.Thread, ByVal strTipo As String) As Boolean
        Try
            Dim nCont, nFor As Integer
            If Not oThread Is Nothing Then
                oThread.Abort() 'lo metto prima del setting del controllo visibile per mantenere la sequenza di inserimento deternimata dall'ordine alfabetico
                oThread = Nothing
            End If
            ' nFineRicerca is reset on each launch; every worker thread calls FineRicerca when it
            ' finishes.
            nFineRicerca = 0
            Select Case strTipo
                Case "P"
                    oThread = New System.Threading.Thread(AddressOf ThreadRicercaProgrammi)
                    ' Layout of the group is suspended here; the worker thread resumes it at its
                    ' end through ControlResumeLayout.
                    fmRicercaProgrammi.SuspendLayout()
                    fmRicercaProgrammi.Text = oApp.Tr(Me, 129908939143361393, "Programmi")
                    ' The upper bound is fixed when the loop starts and disposing a control
                    ' removes it from its parent. Index 0 therefore always points at the next
                    ' remaining icon, and every old program icon goes.
                    For nFor = 0 To fmGroup.Controls.Count - 1
                        fmGroup.Controls(0).Dispose()
                    Next
                Case "C"
                    oThread = New System.Threading.Thread(AddressOf ThreadRicercaClienti)
                    ' Article and client groups keep their NTSXXGEST children; only each child's
                    ' oIstanza is aborted before the new search runs.
                    For nFor = 0 To fmGroup.Controls.Count - 1
                        CType(fmGroup.Controls(nFor), NTSXXGEST).oIstanza.Abort()
                    Next
                    fmRicercaClienti.SuspendLayout()
                    fmRicercaClienti.Text = oApp.Tr(Me, 129908939370425303, "Clienti e fornitori")
                Case "A"
                    oThread = New System.Threading.Thread(AddressOf ThreadRicercaArticoli)
                    For nFor = 0 To fmGroup.Controls.Count - 1
                        CType(fmGroup.Controls(nFor), NTSXXGEST).oIstanza.Abort()
                    Next
                    fmRicercaArticoli.SuspendLayout()
                    fmRicercaArticoli.Text = oApp.Tr(Me, 129908939363866373, "Articoli")
            End Select
            ' The thread starts only after the group has been cleared and relabelled, so new
            ' results never mix with old ones.
            oThread.Start()
            AvviaRicerca = True
        Catch ex As Exception
            Dim strErrore As String
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Cuts a caption at its first "(" and trims it. E.g. "Articoli (12)" becomes "Articoli", while
    ''' a caption without "(" stays unchanged. No return value is set, so the function returns
    ''' False.
    ''' </summary>
    Public Overridable Function RisettaTestoPulsanteRicerca(ByVal oControl As System.Windows.Forms.Control) As Boolean
        Dim nCIdx As Integer = 0
        Try
            nCIdx = oControl.Text.IndexOf("(")
            If nCIdx > -1 Then
                oControl.Text = oControl.Text.Remove(nCIdx).Trim
            End If
        Catch ex As Exception
            Dim strErrore As String
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try

    End Function

    ''' <summary>
    ''' Shows only the programs group, filling the panel, highlights its button and saves "P" as
    ''' RecentRicerca in the "BS--MENU" settings. The articles and clients handlers below follow the
    ''' same pattern with "C" and "A".
    ''' </summary>
    Public Overridable Sub cmdRicercaProgrammi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRicercaProgrammi.Click
        Try
            fmRicercaArticoli.Visible = False
            fmRicercaClienti.Visible = False
            fmRicercaProgrammi.Visible = True
            fmRicercaProgrammi.Dock = DockStyle.Fill
            cmdRicercaProgrammi.Appearance.BackColor = oMenu.oSocialColorButtonSelected
            cmdRicercaArticoli.Appearance.BackColor = oMenu.oSocialColorButton
            cmdRicercaClienti.Appearance.BackColor = oMenu.oSocialColorButton
            ' Saving the choice lets the last chosen result group be recalled from the settings.
            oMenu.SaveSettingBus("BS--MENU", "RECENT", ".", "RecentRicerca", "P", ".", "NS.", "NN.", "...")
        Catch ex As Exception
            Dim strErrore As String
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub cmdRicercaClienti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRicercaClienti.Click
        Try
            fmRicercaArticoli.Visible = False
            fmRicercaProgrammi.Visible = False
            fmRicercaClienti.Visible = True
            fmRicercaClienti.Dock = DockStyle.Fill
            cmdRicercaProgrammi.Appearance.BackColor = oMenu.oSocialColorButton
            cmdRicercaArticoli.Appearance.BackColor = oMenu.oSocialColorButton
            cmdRicercaClienti.Appearance.BackColor = oMenu.oSocialColorButtonSelected
            oMenu.SaveSettingBus("BS--MENU", "RECENT", ".", "RecentRicerca", "C", ".", "NS.", "NN.", "...")
        Catch ex As Exception
            Dim strErrore As String
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub cmdRicercaArticoli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRicercaArticoli.Click
        Try
            fmRicercaClienti.Visible = False
            fmRicercaProgrammi.Visible = False
            fmRicercaArticoli.Visible = True
            fmRicercaArticoli.Dock = DockStyle.Fill
            cmdRicercaProgrammi.Appearance.BackColor = oMenu.oSocialColorButton
            cmdRicercaArticoli.Appearance.BackColor = oMenu.oSocialColorButtonSelected
            cmdRicercaClienti.Appearance.BackColor = oMenu.oSocialColorButton
            oMenu.SaveSettingBus("BS--MENU", "RECENT", ".", "RecentRicerca", "A", ".", "NS.", "NN.", "...")
        Catch ex As Exception
            Dim strErrore As String
            strErrore = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub


    ''' <summary>
    ''' Runs on a worker thread, so every control change goes through Me.Invoke with a delegate; the
    ''' code reads controls but does not change them directly. Each result becomes a gestione built
    ''' by CreateGest from a CLE__CLDP holding the company and article codes.
    ''' </summary>
    Public Overridable Sub ThreadRicercaDocumenti()
        'NB: Poiché si tratta di un thread, siccome disturba politicamente, non si può accedere alle proprietà delle colonne dll'oggetto per la visibilità e il caption, oltre naturalmente alle label dei numeri 
        Dim oDttRes As DataTable = Nothing
        Dim nIRow, nColumn, nRow, nWidth, nNumColonne, nRisultati, nTop As Integer
        Dim oAddItemToControlDoc As New FRMMENU.DelegateAddItemToControl(AddressOf AddItemToControl)
        Dim oControlSetHeightDoc As New FRMMENU.DelegateControlSetHeight(AddressOf ControlSetHeight)
        Dim oSetControlVisible As New FRMMENU.DelegateSetControlVisible(AddressOf SetControlVisible)
        Dim oSetControlText As New FRMMENU.DelegateSetControlText(AddressOf SetControlText)
        Dim oFoundNumber As New FRMMENU.DelegateSetFoundNumber(AddressOf SetFoundNumber)
        Dim oCreateGest As New FRMMENU.DelegateCreateGest(AddressOf CreateGest)
        Dim oControlResumeLayout As New FRMMENU.DelegateControlResumeLayout(AddressOf ControlResumeLayout)
        Dim oPar As CLE__CLDP
        Dim strErr As String

        Try
            ' SocialRicercaDocumenti fills oDttRes with the rows matching the search text.
            oMenu.SocialRicercaDocumenti(edCerca.Text, oDttRes)
            If oDttRes.Rows.Count > 0 Then
                ' Cells are 150 wide. Columns = floor(width/160), and the leftover width is split
                ' into nNumColonne+1 gaps. E.g. width 800 gives 5 columns and gaps of about 8, so
                ' column c starts near 8 + c*158.
                nNumColonne = NTSCInt(Math.Floor(pnRicerca.Width / 160))
                nWidth = NTSCInt((pnRicerca.Width - (nNumColonne * 150)) / (nNumColonne + 1))
                nColumn = 0

                ' Visible rows are 40 high below a 24-pixel caption, with pnRicercaNoRes's height
                ' kept free. E.g. height 424 with no-results panel 0 allows 10 rows.
                nRisultati = NTSCInt(Math.Floor((pnRicerca.Height - pnRicercaNoRes.Height - 24) / 40))
                nRow = 0
                'aggiungere n colonne per sfruttare la larghezza del controllo
                nTop = 24
                For nIRow = 0 To oDttRes.Rows.Count - 1
                    If nColumn = nNumColonne Then
                        nColumn = 0
                        nRow += 1
                        ' Once the row index reaches the limit, the caption reports how many
                        ' results are shown (rows times columns) and no more cells are created.
                        If nRisultati <= nRow Then
                            Me.Invoke(oSetControlText, New Object() {fmRicercaArticoli, oApp.Tr(Me, 129954751621180799, "Documenti (sono mostrati i primi |" & (nRisultati * nNumColonne) & "| risultati)")})
                            Exit For
                        Else
                            nTop = 24 + (nRow * 40)
                        End If
                    End If
                    oPar = New CLE__CLDP
                    oPar.bPar1 = True
                    oPar.bPar2 = True
                    oPar.strPar1 = "A"
                    oPar.strPar2 = NTSCStr(oDttRes.Rows(nIRow).Item("codditt"))
                    oPar.strPar3 = NTSCStr(oDttRes.Rows(nIRow).Item("ar_codart"))
                    Me.Invoke(oCreateGest, New Object() {fmRicercaArticoli, oPar, nTop, nWidth + (nColumn * (150 + nWidth)), nIRow})
                    nColumn += 1
                Next

                If cmdRicercaArticoli.Appearance.BackColor = oMenu.oSocialColorButtonSelected Then
                    Me.Invoke(oSetControlVisible, New Object() {fmRicercaArticoli, True})
                End If
                ' nIRow holds the first index not placed, so controls left over from a larger
                ' earlier search are hidden rather than disposed.
                For nIRow = nIRow To fmRicercaArticoli.Controls.Count - 1
                    Me.Invoke(oSetControlVisible, New Object() {fmRicercaArticoli.Controls(nIRow), False})
                Next

            Else
                Me.Invoke(oSetControlVisible, New Object() {fmRicercaArticoli, False})
            End If

            ' The button shows the total number of rows found, which can exceed the number of
            ' cells displayed.
            Me.Invoke(oFoundNumber, New Object() {cmdRicercaArticoli, oDttRes.Rows.Count})
            Me.Invoke(oControlResumeLayout, New Object() {Me.fmRicercaArticoli})
            FineRicerca()
        Catch ex As Exception
            strErr = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    ''' <summary>
    ''' Worker-thread search over the menu table. Matches become icon panels in a grid of 80-pixel
    ''' columns and 90-pixel rows, added to fmRicercaProgrammi on the UI thread.
    ''' </summary>
    Public Overridable Sub ThreadRicercaProgrammi()
        Dim oRows() As DataRow
        Dim nIRow, nColumn, nRow, nNumColonne, nRisultati, nTop As Integer
        Dim oAddItemToControlM As New DelegateAddItemToControl(AddressOf AddItemToControl)
        Dim oControlSetHeightM As New DelegateControlSetHeight(AddressOf ControlSetHeight)
        Dim oSetControlVisible As New FRMMENU.DelegateSetControlVisible(AddressOf SetControlVisible)
        Dim oFoundNumber As New FRMMENU.DelegateSetFoundNumber(AddressOf SetFoundNumber)
        Dim oSetControlText As New FRMMENU.DelegateSetControlText(AddressOf SetControlText)
        Dim oControlResumeLayout As New FRMMENU.DelegateControlResumeLayout(AddressOf ControlResumeLayout)
        Dim oDt As DataSet = Nothing
        Dim oPar As New CLE__CLDP
        Dim strCerca, strFiltrodttistinc As String
        Dim oPanel As NTSPanel
        Dim strErr As String
        Try
            strCerca = edCerca.Text
            ' With fewer than 3 non-blank characters, the thread only resumes layout and signals
            ' completion, so FineRicerca is still reached.
            If strCerca.Trim.Length < 3 Then
                Me.Invoke(oControlResumeLayout, New Object() {Me.fmRicercaProgrammi})
                FineRicerca()
                Exit Sub
            End If

            ' The distinct text/name list is built once and cached in dttDistinct. Menu entries
            ' whose tb_cod contains ")" are left out, and duplicate text/name pairs collapse into
            ' one row.
            If dttDistinct Is Nothing Then dttDistinct = New DataView(dttMenupop, "tb_cod NOT LIKE '%)%'", "", DataViewRowState.CurrentRows).ToTable(True, New String() {"tb_testo", "tb_name"})

            ' For BN or BS input, both prefixes are searched with the rest of the code, so
            ' "BS0001" also finds "BN0001". "*" is stripped because LIKE here uses "%" as its
            ' wildcard.
            If strCerca.Substring(0, 2).ToUpper = "BS" Or strCerca.Substring(0, 2).ToUpper = "BN" Then
                'Avviamento di programmi in ricerca subordinata da codice BNxxxxxx
                strFiltrodttistinc = "tb_name LIKE " & CStrSQL("%BN" & strCerca.Substring(2).Replace("*", "") & "%") & " OR " & "tb_name LIKE " & CStrSQL("%BS" & strCerca.Substring(2).Replace("*", "") & "%")
            Else
                strFiltrodttistinc = "tb_name LIKE " & CStrSQL("%" & strCerca.Replace("*", "") & "%")
            End If

            ' A row matches when either its description or its name contains the text; CStrSQL
            ' quotes each pattern for the filter expression.
            oRows = dttDistinct.Select("tb_testo LIKE " & CStrSQL("%" & strCerca.Replace("*", "") & "%") & " OR " & strFiltrodttistinc)
            If oRows.Length > 0 Then
                ' E.g. width 400 gives 5 columns at left offsets 0, 80, 160, 240, 320; height 294
                ' with no-results panel 0 gives 3 rows starting at tops 24, 114, 204.
                nNumColonne = NTSCInt(Math.Floor(pnRicerca.Width / 80))
                nRisultati = NTSCInt(Math.Floor((pnRicerca.Height - pnRicercaNoRes.Height - 24) / 90))
                nColumn = 0
                nRow = 0
                'aggiungere n colonne per sfruttare la larghezza del controllo
                nTop = 24
                For nIRow = 0 To oRows.Length - 1
                    If nColumn = nNumColonne Then
                        nColumn = 0
                        nRow += 1
                        If nRisultati <= nRow Then
                            Me.Invoke(oSetControlText, New Object() {fmRicercaProgrammi, oApp.Tr(Me, 129908936171853773, "Programmi (sono mostrati i primi |" & (nRisultati * nNumColonne) & "| risultati)")})
                            Exit For
                        Else
                            nTop = 24 + (nRow * 90)
                        End If
                    End If
                    oPanel = Nothing
                    ' CreaIcone builds the icon panel for this entry at the computed position and
                    ' returns it in oPanel.
                    CreaIcone(NTSCStr(oRows(nIRow).Item("tb_name")), NTSCStr(oRows(nIRow).Item("tb_testo")), nTop, nColumn * 80, oMenu.oSocialColorBack, oPanel)
                    ' The second and third child controls of each icon open the program through
                    ' lbChildDesktopSocial_Click.
                    AddHandler oPanel.Controls(1).Click, AddressOf lbChildDesktopSocial_Click
                    AddHandler oPanel.Controls(2).Click, AddressOf lbChildDesktopSocial_Click
                    Me.Invoke(oAddItemToControlM, New Object() {fmRicercaProgrammi, oPanel})
                    nColumn += 1
                Next
                ' The group becomes visible only if its button is the selected one, so a
                ' background search does not replace the group the user is viewing.
                If cmdRicercaProgrammi.Appearance.BackColor = oMenu.oSocialColorButtonSelected Then
                    Me.Invoke(oSetControlVisible, New Object() {fmRicercaProgrammi, True})
                End If
            Else
                Me.Invoke(oSetControlVisible, New Object() {fmRicercaProgrammi, False})
            End If

            ' The count passed to the button is every match found, even when the grid shows fewer.
            Me.Invoke(oFoundNumber, New Object() {cmdRicercaProgrammi, oRows.Length})
            Me.Invoke(oControlResumeLayout, New Object() {Me.fmRicercaProgrammi})
            FineRicerca()
        Catch ex As Exception
            strErr = GestError(ex, Me, , oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

#End Region
    'Da mettere su una classe dedicata alla ricerca del desktop
    Public WithEvents pnRicercaNoRes As NTSPanel
End Class

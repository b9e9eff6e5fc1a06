' Drives the social menu's left-hand button strip and its search box. Each section button shows
' one panel inside pnCenter through SettaPannelloVisibile, which also recolours the buttons, and
' then stores the section name under "UltimaSelezioneSocial" with oMenu.SaveSettingBus. The
' console button works differently: it launches a child program once, keeps it in oDesktopConsole
' and re-parents it into pnCenter, and DistruggiConsolle releases it. The search box first
' evaluates its text as an arithmetic expression with DataTable.Compute. When the text is not a
' usable expression, it falls back to RicercaVeloceProgrammi, which switches to pnRicerca and
' starts a program search.
Imports SytaVan.CLN__STD
Imports SytaVan.CLN__APP
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting
Imports DevExpress.Data
Imports DevExpress.Utils

Partial Public Class FRMMENU
    Inherits SytaVan.FRM__CHIL

#Region "Declares"


    ''' <summary>
    ''' Panels that SettaPannelloVisibile brings into view: pnRicerca from RicercaVeloceProgrammi,
    ''' pnMessaggio from cmdMessaggi_Click and pnAmministra from cmdAmministra_Click.
    ''' </summary>
    Public WithEvents pnRicerca As SytaVan.NTSPanel
    Public WithEvents pnMessaggio As SytaVan.NTSPanel
    Public WithEvents pnAmministra As SytaVan.NTSPanel
#End Region

#Region "Menu a sinistra"

    ''' <summary>
    ''' Adds pnRelazioni to pnCenter before InizializzaRelazioni runs. Unlike the other section
    ''' buttons, it does not call SettaPannelloVisibile itself.
    ''' </summary>
    Public Overridable Sub cmdRelazioni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRelazioni.Click
        Try
            pnCenter.Controls.Add(pnRelazioni)
            InizializzaRelazioni(True)

            ' Every section button except Amministra writes its name to the same
            ' RECENT/UltimaSelezioneSocial entry, so the most recent click overwrites the stored
            ' value.
            oMenu.SaveSettingBus("RECENT", ".", ".", "UltimaSelezioneSocial", "Relazioni", ".", "S..", "...", "...")


        Catch ex As Exception
            Dim sNomeFunzione As String

            ' The exception is handed to GestError together with the application's error info and
            ' log file, and is not rethrown, so a failing click leaves the form running.
            sNomeFunzione = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdNotizie_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNotizie.Click
        Try
            SettaPannelloVisibile(pnNotizie)
            ' The content width leaves room for the vertical scrollbar only while that scrollbar
            ' is visible. For example, a 600 px panel with a visible 17 px bar gives 583 px, and
            ' 600 px when the bar is hidden. It is computed after the panel has been shown and
            ' layout has resumed.
            Me.pnNotizieScroll.Width = pnNotizie.Width - NTSCInt(IIf(vScrollNotizie.Visible, vScrollNotizie.Width, 0))


            ' Called like an event handler, with the form as sender and no event arguments.
            AnnullaNuovoTopic(Me, Nothing)


            oMenu.SaveSettingBus("RECENT", ".", ".", "UltimaSelezioneSocial", "Notizie", ".", "S..", "...", "...")


        Catch ex As Exception
            Dim sNomeFunzione As String

            sNomeFunzione = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdMessaggi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMessaggi.Click
        Try
            SettaPannelloVisibile(pnMessaggio)
            ' Runs after pnMessaggio is already visible, with False as its argument.
            VerificaNuoviMessaggi(False)
            oMenu.SaveSettingBus("RECENT", ".", ".", "UltimaSelezioneSocial", "Messaggi", ".", "S..", "...", "...")


        Catch ex As Exception
            Dim sNomeFunzione As String

            sNomeFunzione = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try


    End Sub

    Public Overridable Sub cmdEventi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEventi.Click
        Dim dtAgenda As New DataTable
        Try
            SettaPannelloVisibile(pnAgenda)
            oMenu.SaveSettingBus("RECENT", ".", ".", "UltimaSelezioneSocial", "Eventi", ".", "S..", "...", "...")
        Catch ex As Exception
            Dim sNomeFunzione As String

            sNomeFunzione = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' The pnBusMenuBase branch of SettaPannelloVisibile has no FRIENDLY or bSocialNoInternet
    ''' condition, so this button is highlighted in every mode.
    ''' </summary>
    Public Overridable Sub cmdBusMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBusMenu.Click
        Try
            SettaPannelloVisibile(pnBusMenuBase)

            oMenu.SaveSettingBus("RECENT", ".", ".", "UltimaSelezioneSocial", "Programmi", ".", "S..", "...", "...")

        Catch ex As Exception
            Dim sNomeFunzione As String

            sNomeFunzione = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdConsole_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConsole.Click
        Dim oChild As Object = Nothing
        Dim sDDName1, sDDName2 As String
        Dim nNumProgrExt As Integer
        Try


            ' On the first click, RunProgr starts BNDKKONS. The child numbered GetNChildOpen is
            ' then taken from oMenu.oCld as the console and hidden from the child manager. The
            ' code relies on the program just launched being that last-counted child. Later clicks
            ' reuse the stored instance.
            If oDesktopConsole Is Nothing Then
                RunProgr("BNDKKONS")
                sDDName1 = ""
                sDDName2 = ""
                nNumProgrExt = 0
                ' GetChild fills sDDName1, sDDName2, nNumProgrExt and oChild by reference.
                ' HideChild then uses the same three identifiers.
                oMenu.oCld.GetChild(oMenu.oCld.GetNChildOpen, sDDName1, sDDName2, nNumProgrExt, oChild)
                oMenu.oCld.HideChild(sDDName1, sDDName2, nNumProgrExt)
                RemoveMenuPassaASocial()

                oDesktopConsole = oChild
                With oDesktopConsole
                    ' A form must stop being top-level before it can be added to another control's
                    ' Controls collection; WinForms throws otherwise. No border plus Dock Fill
                    ' makes it fill pnCenter.
                    .TopLevel = False
                    .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                    .Dock = DockStyle.Fill
                End With

                pnCenter.Controls.Add(oDesktopConsole)
                oDesktopConsole.BringToFront()
                ' Hides the first bar of the console's bar manager, when it has one, so the
                ' embedded console shows no toolbar of its own.
                If Not oDesktopConsole.Manager Is Nothing Then oDesktopConsole.Manager.Bars.Item(0).Visible = False

            Else
                oDesktopConsole.BringToFront()
                ' Visible is reset because SettaPannelloVisibile hides every sibling in the shown
                ' panel's parent, and that can include this embedded console.
                oDesktopConsole.Visible = True
            End If

            ' Mettere gli eventuali altri pulsanti sbiancati
            cmdNotizie.Appearance.BackColor = oMenu.oSocialColorButton
            cmdRelazioni.Appearance.BackColor = oMenu.oSocialColorButton
            cmdEventi.Appearance.BackColor = oMenu.oSocialColorButton
            cmdMessaggi.Appearance.BackColor = oMenu.oSocialColorButton
            cmdBusMenu.Appearance.BackColor = oMenu.oSocialColorButton
            cmdAmministra.Appearance.BackColor = oMenu.oSocialColorButton
            ' The console never goes through SettaPannelloVisibile, so this manual recolouring is
            ' the only thing that highlights its button.
            cmdConsole.Appearance.BackColor = oMenu.oSocialColorButtonSelected

            oMenu.SaveSettingBus("RECENT", ".", ".", "UltimaSelezioneSocial", "Console", ".", "S..", "...", "...")
        Catch ex As Exception
            Dim sNomeFunzione As String

            sNomeFunzione = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the administration data before the panel is shown. Unlike the other sections, it does
    ''' not record a recent selection.
    ''' </summary>
    Public Overridable Sub cmdAmministra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAmministra.Click
        Try
            CaricaDatiAmministrazione()
            SettaPannelloVisibile(pnAmministra)
        Catch ex As Exception
            Dim sNomeFunzione As String

            sNomeFunzione = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

    Public Overridable Sub cmdSocialChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSocialChiudi.Click
        Try
            RunProgr("Esci")
        Catch ex As Exception
            Dim sNomeFunzione As String

            sNomeFunzione = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdSocialRiduci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSocialRiduci.Click
        Try
            Me.WindowState = FormWindowState.Minimized
        Catch ex As Exception
            Dim sNomeFunzione As String

            sNomeFunzione = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdSocialMassimizza_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSocialMassimizza.Click
        Try

            ' A borderless window is treated as the maximized state. Toggling back gives a sizable
            ' normal window that is 200 px narrower and shorter than its restored size, e.g.
            ' 1200x800 becomes 1000x600. Toggling again removes the border and maximizes.
            If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                Me.WindowState = FormWindowState.Normal
                Me.Width = Me.Width - 200
                Me.Height = Me.Height - 200
            Else
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                Me.WindowState = FormWindowState.Maximized
            End If
            ' The resize-end handler is called directly because changing the size from code does
            ' not raise ResizeEnd, and the layout still has to adapt.
            Me.FRMMENU_ResizeEnd(Me, Nothing)
        Catch ex As Exception
            Dim sNomeFunzione As String

            sNomeFunzione = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#Region "Funzioni generali"
    ''' <summary>
    ''' Shows one panel and hides its siblings, highlighting the matching button. It returns True on
    ''' success; on an exception it returns the default False.
    ''' </summary>
    Public Overridable Function SettaPannelloVisibile(ByVal pnVisible As SytaVan.NTSPanel) As Boolean
        Try

            ' Layout is suspended so that the recolouring and the visibility switch are applied in
            ' a single layout pass at ResumeLayout.
            pnCenter.SuspendLayout()
            ' When pnCenter was hidden, showing any panel also restores pnMenuBusiness to
            ' lMenuBusinessHeight, stores StatoMenuSocial as "0" and resets the expand button
            ' caption.
            If pnCenter.Visible = False Then
                pnCenter.Visible = True


                pnMenuBusiness.Height = lMenuBusinessHeight

                oMenu.SaveSettingBus("RECENT", ".", ".", "StatoMenuSocial", "0", ".", "S..", "...", "...")

                cmdMenuEspandi.Text = oApp.Tr(Me, 129954610416807748, "Preferiti")
            End If

            ' The Notizie, Relazioni, Agenda, Messaggi and Amministra branches apply only when
            ' FRIENDLY and bSocialNoInternet are both false. In those modes the panel is still
            ' shown, but the button colours stay as they were.
            If pnVisible Is pnNotizie And Not FRIENDLY And Not Me.bSocialNoInternet Then
                ' Notizie selected

                cmdNotizie.Appearance.BackColor = oMenu.oSocialColorButtonSelected
                cmdRelazioni.Appearance.BackColor = oMenu.oSocialColorButton
                cmdEventi.Appearance.BackColor = oMenu.oSocialColorButton
                cmdMessaggi.Appearance.BackColor = oMenu.oSocialColorButton
                cmdBusMenu.Appearance.BackColor = oMenu.oSocialColorButton
                cmdAmministra.Appearance.BackColor = oMenu.oSocialColorButton
                cmdConsole.Appearance.BackColor = oMenu.oSocialColorButton

                cmdNotizie.ImageAlignment = HorzAlignment.Near
                cmdNotizie.Image = Nothing
            ElseIf pnVisible Is pnRicerca Then
                ' Ricerca selected

                cmdNotizie.Appearance.BackColor = oMenu.oSocialColorButton
                cmdRelazioni.Appearance.BackColor = oMenu.oSocialColorButton
                cmdEventi.Appearance.BackColor = oMenu.oSocialColorButton
                cmdMessaggi.Appearance.BackColor = oMenu.oSocialColorButton
                cmdBusMenu.Appearance.BackColor = oMenu.oSocialColorButton
                cmdAmministra.Appearance.BackColor = oMenu.oSocialColorButton
                cmdConsole.Appearance.BackColor = oMenu.oSocialColorButton


            ElseIf pnVisible Is pnRelazioni And Not FRIENDLY And Not Me.bSocialNoInternet Then
                ' Relazioni selected

                cmdNotizie.Appearance.BackColor = oMenu.oSocialColorButton
                cmdRelazioni.Appearance.BackColor = oMenu.oSocialColorButtonSelected
                cmdEventi.Appearance.BackColor = oMenu.oSocialColorButton
                cmdMessaggi.Appearance.BackColor = oMenu.oSocialColorButton
                cmdBusMenu.Appearance.BackColor = oMenu.oSocialColorButton
                cmdAmministra.Appearance.BackColor = oMenu.oSocialColorButton
                cmdConsole.Appearance.BackColor = oMenu.oSocialColorButton
            ElseIf pnVisible Is pnAgenda And Not FRIENDLY And Not Me.bSocialNoInternet Then
                cmdNotizie.Appearance.BackColor = oMenu.oSocialColorButton
                cmdRelazioni.Appearance.BackColor = oMenu.oSocialColorButton
                cmdEventi.Appearance.BackColor = oMenu.oSocialColorButtonSelected
                cmdMessaggi.Appearance.BackColor = oMenu.oSocialColorButton
                cmdBusMenu.Appearance.BackColor = oMenu.oSocialColorButton
                cmdAmministra.Appearance.BackColor = oMenu.oSocialColorButton
                cmdConsole.Appearance.BackColor = oMenu.oSocialColorButton

            ElseIf pnVisible Is pnMessaggio And Not FRIENDLY And Not Me.bSocialNoInternet Then
                ' Messaggi selected

                cmdNotizie.Appearance.BackColor = oMenu.oSocialColorButton
                cmdRelazioni.Appearance.BackColor = oMenu.oSocialColorButton
                cmdEventi.Appearance.BackColor = oMenu.oSocialColorButton
                cmdMessaggi.Appearance.BackColor = oMenu.oSocialColorButtonSelected
                cmdBusMenu.Appearance.BackColor = oMenu.oSocialColorButton
                cmdAmministra.Appearance.BackColor = oMenu.oSocialColorButton
                cmdConsole.Appearance.BackColor = oMenu.oSocialColorButton

                cmdMessaggi.ImageAlignment = HorzAlignment.Near
                cmdMessaggi.Image = Nothing

            ElseIf pnVisible Is pnBusMenuBase Then
                ' Business Suite selected

                cmdNotizie.Appearance.BackColor = oMenu.oSocialColorButton
                cmdRelazioni.Appearance.BackColor = oMenu.oSocialColorButton
                cmdEventi.Appearance.BackColor = oMenu.oSocialColorButton
                cmdMessaggi.Appearance.BackColor = oMenu.oSocialColorButton
                cmdBusMenu.Appearance.BackColor = oMenu.oSocialColorButtonSelected
                cmdAmministra.Appearance.BackColor = oMenu.oSocialColorButton
                cmdConsole.Appearance.BackColor = oMenu.oSocialColorButton

            ElseIf pnVisible Is pnAmministra And Not FRIENDLY And Not Me.bSocialNoInternet Then
                cmdNotizie.Appearance.BackColor = oMenu.oSocialColorButton
                cmdRelazioni.Appearance.BackColor = oMenu.oSocialColorButton
                cmdEventi.Appearance.BackColor = oMenu.oSocialColorButton
                cmdMessaggi.Appearance.BackColor = oMenu.oSocialColorButton
                cmdBusMenu.Appearance.BackColor = oMenu.oSocialColorButton
                cmdAmministra.Appearance.BackColor = oMenu.oSocialColorButtonSelected
                cmdConsole.Appearance.BackColor = oMenu.oSocialColorButton
            End If

            ' Every visible control in the target's parent is hidden, the target included, and
            ' then only the target is shown again. A panel with no parent makes this throw, and
            ' the function then returns False.
            For Each oControl As Control In pnVisible.Parent.Controls
                If oControl.Visible Then oControl.Visible = False
            Next

            pnVisible.Visible = True
            pnVisible.BringToFront()

            pnCenter.ResumeLayout()
            ' Reached only when every step succeeded.
            SettaPannelloVisibile = True


        Catch ex As Exception
            Dim sNomeFunzione As String

            sNomeFunzione = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function


    ''' <summary>
    ''' Closes the embedded console and clears the reference, so the next cmdConsole_Click launches
    ''' a new one. It returns True even when no console was open.
    ''' </summary>
    Public Overridable Function DistruggiConsolle() As Boolean
        Try
            If Not Me.oDesktopConsole Is Nothing Then
                Me.oDesktopConsole.Close()
                Me.oDesktopConsole = Nothing
            End If
            DistruggiConsolle = True
        Catch ex As Exception
            Dim sNomeFunzione As String

            sNomeFunzione = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' This has no Handles clause and works only when attached to a Timer with AddHandler; a sender
    ''' of any other type makes DirectCast throw. Disposing the timer makes it fire once.
    ''' </summary>
    Public Overridable Sub tmRemoveLoadingScreen_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            DirectCast(sender, System.Windows.Forms.Timer).Dispose()

            lbSplash.Visible = False
            lbSplash.Dispose()

            Me.Refresh()

            ' bInitCompleted becomes True only after the splash label is gone and the form has
            ' repainted.
            bInitCompleted = True
        Catch ex As Exception
            Dim sNomeFunzione As String

            sNomeFunzione = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
#End Region

#Region "edCerca"
    Public Overridable Sub edCerca_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles edCerca.Leave
        Try
            ' The caret position is saved both when focus leaves and on every text change, so
            ' nOldSelectionStart always reflects the last edit or exit.
            nOldSelectionStart = edCerca.SelectionStart

        Catch ex As Exception
            Dim sNomeFunzione As String

            sNomeFunzione = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub edCerca_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edCerca.TextChanged
        Dim sRisultato As String
        Try
            nOldSelectionStart = edCerca.SelectionStart
            ' Fewer than three characters clears the search: the result frames are hidden, the
            ' three search buttons get their captions reset and are disabled, and the result label
            ' is emptied. For example, "ab" ends here.
            If edCerca.Text.Length < 3 Then
                fmRicercaArticoli.Visible = False
                fmRicercaClienti.Visible = False
                fmRicercaProgrammi.Visible = False

                RisettaTestoPulsanteRicerca(cmdRicercaArticoli)
                RisettaTestoPulsanteRicerca(cmdRicercaClienti)
                RisettaTestoPulsanteRicerca(cmdRicercaProgrammi)

                cmdRicercaArticoli.Enabled = False
                cmdRicercaClienti.Enabled = False
                cmdRicercaProgrammi.Enabled = False
                lbCerca.Text = ""
            Else
                Try

                    ' DataTable.Compute evaluates the text as an expression with no row filter.
                    ' "2*3" yields 6 and shows "Risultato: 6". A plain number such as "123"
                    ' evaluates to itself and is handled as a search.
                    sRisultato = NTSCStr(New DataTable().Compute(edCerca.Text, ""))
                    ' The comma replacement lets a decimal like "1.5" still count as evaluating to
                    ' itself when the converted result uses a comma separator.
                    If sRisultato = edCerca.Text Or sRisultato.Replace(",", ".") = edCerca.Text Then
                        lbCerca.Text = ""
                        RicercaVeloceProgrammi()


                    ElseIf IsNumeric(sRisultato) Then
                        ' Numeric results are rounded to four decimals, so "10/3" shows 3.3333.
                        lbCerca.Text = oApp.Tr(Me, 129908966014672943, "Risultato:") & " " & NTSCStr(ArrDbl(NTSCDec(sRisultato), 4))

                    Else
                        ' Non-numeric results, such as the outcome of a comparison, are shown as
                        ' converted text.
                        lbCerca.Text = oApp.Tr(Me, 129908966022481193, "Risultato:") & " " & sRisultato
                    End If
                Catch Ex As Exception
                    Dim sRisultato2 As String
                    Try
                        ' When the full text cannot be evaluated, the last character is dropped
                        ' and the evaluation is retried, which covers a half-typed operator. For
                        ' "12+", "12" evaluates to 12. That differs from the full text, so the
                        ' label shows "Risultato: 12".
                        sRisultato2 = edCerca.Text.Remove(edCerca.Text.Length - 1)

                        sRisultato = NTSCStr(New DataTable().Compute(sRisultato2, ""))
                        If sRisultato = edCerca.Text Or sRisultato.Replace(",", ".") = edCerca.Text Then
                            lbCerca.Text = ""
                            RicercaVeloceProgrammi()

                        ElseIf IsNumeric(sRisultato) Then
                            lbCerca.Text = oApp.Tr(Me, 129908966595606743, "Risultato:") & " " & NTSCStr(ArrDbl(NTSCDec(sRisultato), 4))

                        Else
                            lbCerca.Text = oApp.Tr(Me, 129908966586549173, "Risultato:") & " " & sRisultato
                        End If
                    Catch ex1 As Exception
                        ' When the shortened text fails too, the input is treated as search words.
                        ' For example, "mario" ends here and starts the program search.
                        lbCerca.Text = ""
                        RicercaVeloceProgrammi()
                    End Try

                End Try
            End If
        Catch ex As Exception
            Dim sNomeFunzione As String

            sNomeFunzione = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a quick program search for the current text. It returns True both when it searches
    ''' and when it skips.
    ''' </summary>
    Public Overridable Function RicercaVeloceProgrammi() As Boolean
        Try

            ' The highlight colour of the business menu button stands for "that section is
            ' active"; in that case no search panel is opened.
            If cmdBusMenu.Appearance.BackColor = oMenu.oSocialColorButtonSelected Then Return True

            Dim bIsVisible As Boolean


            ' Empty text and numeric text, such as a number already handled as a calculation, do
            ' not open the search panel.
            If edCerca.Text.Trim = "" OrElse IsNumeric(edCerca.Text) Then
                bIsVisible = False
            Else
                bIsVisible = True
            End If

            If bIsVisible Then
                ' The search panel is shown first. The article and customer buttons are then reset
                ' to disabled with a zero count, and the programs tab is selected through its
                ' click handler. Only then does AvviaRicerca start the program search with the "P"
                ' mode on oSocialThreadRicercaProgrammi.
                SettaPannelloVisibile(pnRicerca)

                cmdRicercaArticoli.Enabled = False
                cmdRicercaArticoli.Text = oApp.Tr(Me, 129926170334149719, "Articoli") & " (0)"
                cmdRicercaClienti.Enabled = False
                cmdRicercaClienti.Text = oApp.Tr(Me, 129926170558851247, "Clienti") & " (0)"
                Me.cmdRicercaProgrammi_Click(Me, Nothing)

                AvviaRicerca(Me.fmRicercaProgrammi, oSocialThreadRicercaProgrammi, "P")
            End If
            Return True
        Catch ex As Exception
            Dim sNomeFunzione As String

            sNomeFunzione = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function

#End Region

End Class

' Handles the icons and quick-switch list drawn on the menu's desktop area, and builds and colours
' the social menu layout. Icon labels are dragged with MouseDown/MouseMove, and MouseUp either
' runs the program in their Tag, snaps them to a 100-pixel grid or removes them. Every position
' change ends in DesktopSalvaIcone, which writes all icons to one user setting.
' InizializzaMenuSocial runs the start-up sequence: palette first via
' GestioneColoriInterfacciaSocial, then layout, splash, controls, operator, company and saved
' preferences. It ends with a timer that removes the splash. Errors in each method go to GestError
' and are not rethrown.
Imports System
Imports System.Threading
Imports System.Data.SqlClient
Imports SytaVan.CLN__STD
Imports SytaVan.CLN__APP

Partial Public Class FRMMENU
    Inherits FRM__CHIL

    ''' <summary>
    ''' Resizes the quick-switch list to its content and keeps its bottom edge 10 pixels above the
    ''' form's bottom edge. For example, 3 items on a 600-pixel-high form give Height 90 and Top
    ''' 500.
    ''' </summary>
    Private Sub DesktopCalcolaTopDesktopPassaa()
        Try
            ' An empty lbMenu has no list to look up, so the method returns before the lookup by
            ' name.
            If lbMenu.Controls.Count = 0 Then Exit Sub

            Dim lstMem As DevExpress.XtraEditors.ListBoxControl = lbMenu.Controls.Item("liDesktopPassaa")
            If Not lstMem.Visible Then Exit Sub

            lstMem.Height = lstMem.ItemCount * 30
            lstMem.Top = Me.Height - lstMem.Height - 10

            lstMem = Nothing
        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    ''' <summary>
    ''' Drops list entries whose child window is no longer open, then hides the list or shows and
    ''' repositions it. It works only while nMenuOld is -2.
    ''' </summary>
    Private Sub liDesktopPassaa_Clear()
        Try
            If nMenuOld <> -2 Then Exit Sub

            If lbMenu.Controls.Count = 0 Then Exit Sub

            Dim i As Integer = 0
            Dim arChild As String() = Nothing

            ' Cancello icone Child non più visibili
            Dim lstMem As DevExpress.XtraEditors.ListBoxControl = lbMenu.Controls.Item("liDesktopPassaa")

            If lstMem.Items.Count > 0 Then
                Do
                    ' Each entry is a "|"-separated string. Fields 1 and 2 are passed as text and
                    ' field 3 as an integer to ChildIsOpen; field 0 is not read here.
                    arChild = lstMem.Items.Item(i).ToString.Split("|")
                    If Not oMenu.oCld.ChildIsOpen(arChild(1), arChild(2), NTSCInt(arChild(3))) Then    ' Child non più aperta
                        ' Da eliminare
                        lstMem.Items.RemoveAt(i)
                        ' After RemoveAt the next entry moves into index i, so i is stepped back
                        ' to check that entry in the next pass.
                        i -= 1
                    End If
                    i += 1
                Loop Until i = lstMem.Items.Count
            End If
            ' An empty list is hidden rather than sized to zero height. A non-empty one is resized
            ' by DesktopCalcolaTopDesktopPassaa, which returns early while the list is invisible,
            ' so Visible must be set first.
            If lstMem.Items.Count = 0 Then
                lstMem.Visible = False
            Else
                lstMem.Visible = True
                DesktopCalcolaTopDesktopPassaa()
            End If
            lstMem = Nothing
        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    ''' <summary>
    ''' The exit label runs the same "Esci" command that InizializzaMenuSocial uses to close the
    ''' menu for a guest without the required module.
    ''' </summary>
    Private Sub lbDesktopEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            RunProgr("Esci")
        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    Private Sub lbChildDesktop_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The label's back colour on entry is put back in Finally, whatever the Try block does.
        Dim mColor As Color = CType(sender, NTSLabel).BackColor
        Try
        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            CType(sender, NTSLabel).BackColor = mColor
        End Try

    End Sub

    ''' <summary>
    ''' Saves two positions. e.X/e.Y is the grab point inside the label, which MouseMove uses as the
    ''' drag offset. The screen cursor position is what MouseUp compares to tell a click from a
    ''' drag.
    ''' </summary>
    Private Sub lbChildDesktop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            nDesktopMouseDownX = e.X
            nDesktopMouseDownY = e.Y
            nDesktopMouseDownXOrig = Cursor.Position.X
            nDesktopMouseDownYOrig = Cursor.Position.Y
        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Only a left-button drag moves the label. The cursor is mapped into the parent's client area
    ''' and the grab offset is subtracted, so the grabbed point stays under the pointer. For
    ''' example, a cursor at client (250, 180) with offset (10, 5) puts the label at Left 240, Top
    ''' 175.
    ''' </summary>
    Private Sub lbChildDesktop_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                Dim ptMouse As Point = CType(sender, NTSLabel).Parent.PointToClient(Me.MousePosition)
                CType(sender, NTSLabel).Left = ptMouse.X - nDesktopMouseDownX
                CType(sender, NTSLabel).Top = ptMouse.Y - nDesktopMouseDownY
            End If
        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' The back colour is captured before any branch so Finally can undo the green highlight set
    ''' when a program is launched.
    ''' </summary>
    Private Sub lbChildDesktop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim mColor As Color = CType(sender, NTSLabel).BackColor

        Try
            ' A right click asks for confirmation with No as the default. Declining exits through
            ' Finally without changes. Confirming unhooks all four handlers and disposes the
            ' label, then saves the remaining icons.
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 129539175037666015, "Rimuovere il collegamento?")) = System.Windows.Forms.DialogResult.No Then Exit Sub

                RemoveHandler CType(sender, NTSLabel).DoubleClick, AddressOf lbChildDesktop_DoubleClick
                RemoveHandler CType(sender, NTSLabel).MouseMove, AddressOf lbChildDesktop_MouseMove
                RemoveHandler CType(sender, NTSLabel).MouseDown, AddressOf lbChildDesktop_MouseDown
                RemoveHandler CType(sender, NTSLabel).MouseUp, AddressOf lbChildDesktop_MouseUp
                CType(sender, NTSLabel).Dispose()
                DesktopSalvaIcone()
                Exit Sub
            End If

            Dim lbCtrl As NTSLabel = CType(sender, NTSLabel)
            ' The screen cursor has not moved since MouseDown, so the release counts as a click
            ' and runs the program stored in Tag. Any movement counts as a drag, even one pixel.
            If nDesktopMouseDownXOrig = Cursor.Position.X And nDesktopMouseDownYOrig = Cursor.Position.Y Then
                Me.Cursor = Cursors.WaitCursor
                CType(sender, NTSLabel).BackColor = Color.LightGreen
                RunProgr(CType(sender, NTSLabel).Tag.ToString)
            Else
                ' A dropped label is clamped inside lbMenu before snapping: first the top-left
                ' corner to 0, then the far edges to lbMenu's size.
                If lbCtrl.Top < 0 Then lbCtrl.Top = 0
                If lbCtrl.Left < 0 Then lbCtrl.Left = 0
                If lbCtrl.Top + lbCtrl.Height > lbMenu.Height Then lbCtrl.Top = lbMenu.Height - lbCtrl.Height
                If lbCtrl.Left + lbCtrl.Width > lbMenu.Width Then lbCtrl.Left = lbMenu.Width - lbCtrl.Width

                DesktopAllineaIcone(lbCtrl)
            End If
        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Only the launch highlight is reverted. A colour changed elsewhere during the call
            ' stays.
            If CType(sender, NTSLabel).BackColor = Color.LightGreen Then
                CType(sender, NTSLabel).BackColor = mColor
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Snaps the label to a 100-pixel grid and saves every icon. For example, Top 230 gives 2.3
    ''' through NTSCInt, which becomes 200.
    ''' </summary>
    Private Sub DesktopAllineaIcone(ByRef lbCtrl As NTSLabel)
        Try
            lbCtrl.Top = NTSCInt(lbCtrl.Top / 100) * 100
            lbCtrl.Left = NTSCInt(lbCtrl.Left / 100) * 100

            DesktopSalvaIcone()

        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the whole icon setting from scratch on each call, so a removed or disposed label is
    ''' simply absent from the next save.
    ''' </summary>
    Private Sub DesktopSalvaIcone()
        Dim sVal As String = ""

        Try
            ' Nothing is saved until NTSActiveFirstOccured is set. This keeps icon moves during
            ' form loading from overwriting the stored layout.
            If Not NTSActiveFirstOccured Then Exit Sub

            Dim ctrl As Control
            For Each ctrl In lbMenu.Controls
                ' Only controls whose Name contains "CHILD", matched case-sensitively, count as
                ' desktop icons. The exit label and the quick-switch list are left out unless
                ' their names match.
                If ctrl.Name.IndexOf("CHILD") > -1 Then
                    ' Each icon is saved as program (its Tag, in its own case)|Top|Left|Text followed by
                    ' "§". For example, "Abc" at Top 200, Left 300, text "Clienti" becomes
                    ' "Abc|200|300|Clienti§". Text containing "|" or "§" would break the format.
                    ' With no icons, an empty string is saved.
                    sVal = sVal & ctrl.Tag.ToString & "|" & ctrl.Top.ToString & "|" & ctrl.Left.ToString _
                        & "|" & ctrl.Text & "§"
                End If
            Next

            oMenu.SaveSettingBus("WinStyle", ".", ".", "DesktopIcons", sVal, " ", "SSS", "NNN", "NNN")
        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when set-up completes. It returns False for a guest without the required module
    ''' and, through the default value, when an exception is caught.
    ''' </summary>
    Public Overridable Function InizializzaMenuSocial() As Boolean
        Dim dt As DataTable = Nothing
        Try
            ' On screens under 700 pixels high the top panel is hidden to leave room for the rest
            ' of the layout.
            If Screen.PrimaryScreen.Bounds.Height < 700 Then
                pnTop.Visible = False
            End If
            ' A guest user ("G") needs module bit 262144 for the current company. Without it the
            ' error is shown and Batch is set before "Esci" is run, and the method returns False.
            If oApp.User.SocialUser = "G" AndAlso (oMenu.ModuliSupDittaDitt(DittaCorrente) And 262144) = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 130505975315609086, "Non si dispone dei moduli necessari per far accedere un utente Guest."))
                oApp.Batch = True
                RunProgr("Esci")
                Return False
            End If
            ' nMaxDitte is fixed at 10 here for the social menu.
            nMaxDitte = 10

            'Imposta i colori prima di creare SETUP GO
            GestioneColoriInterfacciaSocial()

            ' The palette must already be in oMenu at this point, because later set-up steps read
            ' oMenu's social colours.
            DimensioneMenuSocial()

            'Crea un Splash senza ProgressBar
            lbSplash = CreaSplashB4P()

            ConfiguraControlliMenuSocial()

            ' The console button stays visible in FRIENDLY mode or when module bit 512 is present.
            If Not FRIENDLY AndAlso (oMenu.ModuliSupDittaDitt(DittaCorrente) And 512) = 0 Then
                cmdConsole.Visible = False
            End If

            SocialCaricaOperatoreCorrente()

            ' Called with an empty string after the operator is loaded; the controls that follow
            ' depend on the state this call sets.
            SocialCambioDitta("")

            AddHandler Me.MouseWheel, AddressOf FRM__SOCI_MouseWheel

            'Recupera lo stato di lock del menu recenti
            bLock = CBool(oMenu.GetSettingBus("BS--MENU", "RECENT", ".", "MenuSocialLock", "0", ".", "0"))
            LockMenu()

            'Recupera la modalità di ricerca e apre la pagina ricerca
            Dim sRicerca As String = oMenu.GetSettingBus("BS--MENU", "RECENT", ".", "RecentRicerca", "P", ".", "P")
            ' The saved search mode picks the page to open: "P" programs, "C" customers, "A"
            ' articles. Any other value opens no search page.
            If sRicerca = "P" Then
                cmdRicercaProgrammi_Click(Me, Nothing)
            ElseIf sRicerca = "C" Then
                cmdRicercaClienti_Click(Me, Nothing)
            ElseIf sRicerca = "A" Then
                cmdRicercaArticoli_Click(Me, Nothing)
            End If
            edCerca.NTSSetParam(oMenu, "Run", 0, True)


            ' Favourite icons load only for internal users ("I") or in FRIENDLY mode. Other users
            ' lose the business menu, admin button, search panel and relation buttons. The search
            ' panel is moved to the admin button's slot before it is hidden.
            If oApp.User.SocialUser = "I" OrElse FRIENDLY Then
                'Carica icone preferiti
                CaricaIconePreferitiMenu()
            Else
                pnMenuBusiness.Visible = False
                cmdAmministra.Visible = False
                pnRicerca.Top = cmdAmministra.Top
                pnRicerca.Visible = False

                cmdRelazioniTipo.Visible = False
                cmdTrashRelaz.Visible = False

            End If

            'Carica Agenda
            If Not FRIENDLY AndAlso Not bSocialNoInternet Then
                ' Agenda and notifications load only outside FRIENDLY mode and with internet
                ' available. A user with a non-zero group also loses the admin button.
                InizializzaAgenda()
                If oApp.User.CodGruppo <> 0 Then
                    cmdAmministra.Visible = False
                End If

                'Carica notifiche 
                VerificaNuoviMessaggi(False)
            End If

            'Carica ultima selezione
            If FRIENDLY Then
                cmdBusMenu_Click(Me, Nothing)
            Else
                ' An unrecognised or default saved selection opens the business menu for internal
                ' users and the news page for everyone else.
                Dim sSocialSelected As String = oMenu.GetSettingBus("RECENT", ".", ".", "UltimaSelezioneSocial", "0", ".", "0")
                If sSocialSelected = "Relazioni" Then
                    cmdRelazioni_Click(Me, Nothing)
                ElseIf sSocialSelected = "Notizie" Then
                    cmdNotizie_Click(Me, Nothing)
                ElseIf sSocialSelected = "Messaggi" Then
                    cmdMessaggi_Click(Me, Nothing)
                ElseIf sSocialSelected = "Eventi" Then
                    cmdEventi_Click(Me, Nothing)
                Else
                    If oApp.User.SocialUser = "I" Then
                        cmdBusMenu_Click(Me, Nothing)
                    Else
                        cmdNotizie_Click(Me, Nothing)
                    End If
                End If
            End If

            'Avvia il Timer per l'aggiornamento delle notifiche
            tmUpdateSocial.Interval = 1000
            AddHandler tmUpdateSocial.Tick, AddressOf tmUpdateSocial_Tick
            ' The one-second timer drives notification updates. nCurrentMinute is set right after,
            ' so the tick handler has a baseline to detect a minute change.
            tmUpdateSocial.Start()
            'Inizializza il minuto corrente
            nCurrentMinute = Now.Minute
            AggDataOggi()

            ' The setting defaults to "0", which leaves the full-menu button visible.
            If oMenu.GetSettingBus("BS--MENU", "OPZIONIUT", ".", "DisabilitaMenuCompleto", "0", " ", "0") Then
                cmdBusMenu.Visible = False
            End If

            ' VisEsegui defaults to "-1", which converts to True and keeps the run and search
            ' controls. A stored false value hides all five.
            If Not CBool(oMenu.GetSettingBus("BS--MENU", "OPZIONI", ".", "VisEsegui", "-1", " ", "-1")) Then
                cmdCerca.Visible = False
                edCerca.Visible = False
                edEseguiProg.Visible = False
                cbRecentPrg.Visible = False
                cmdRun.Visible = False
            End If

            If FRIENDLY Then
                ' In FRIENDLY mode the logo is an HTML page that points at the image directory.
                ' The second logo load is wrapped so a missing or unreadable file just leaves the
                ' picture empty.
                wbLogo.DocumentText = "<body style=""background-color:white;margin:0;padding:0;""><img width=121 height=58 src=""" & oApp.ChildImageDir & "/Ntslogo.gif""></body>"
                lbSocialERP.Visible = False
                Try
                    imgFriendly.Image = Image.FromFile(oApp.ChildImageDir & "/logo_friendly.png")
                Catch ex As Exception

                End Try
                imgFriendly.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Clip
                imgFriendly.Visible = True
            Else
                'Applica immagine di testata
                AssegnaBanner()
            End If

            AddHandler Me.ResizeEnd, AddressOf FRMMENU_ResizeEnd

            ' These two buttons are recoloured with the background colour here, which overrides
            ' the title colour GestioneColoriInterfacciaSocial gave them.
            cmdTrashMenu.BackColor = oMenu.oSocialColorBack
            cmdMenuLock.BackColor = oMenu.oSocialColorBack

            Return True


        Catch ex As Exception
            Dim sResult As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' The splash-removal timer is created in Finally, so it starts on success and on an
            ' exception, not when the guest exit has closed the menu. The 5 ms tick runs on the UI
            ' thread once this method has returned.
            Dim tmRemoveSplash As New System.Windows.Forms.Timer
            ' Each call creates a new timer with a 5 ms interval; its tick handler removes the
            ' splash. It is not started when bInChiusura is set.
            tmRemoveSplash.Interval = 5
            AddHandler tmRemoveSplash.Tick, AddressOf tmRemoveLoadingScreen_Tick
            If Not bInChiusura Then tmRemoveSplash.Start()
        End Try
    End Function

    ''' <summary>
    ''' Fills oMenu's shared social palette, then copies it onto this form's controls. Later code,
    ''' including InizializzaMenuSocial, reads these oMenu colours, so this method must run first.
    ''' </summary>
    Public Overridable Sub GestioneColoriInterfacciaSocial()
        Try
            oMenu.oSocialColorButton = Color.White

            ' Only the main background differs between modes: FRIENDLY uses a darker blue than the
            ' standard grey-blue. The alternate background, text, hover, selected and title
            ' colours are the same in both modes.
            If FRIENDLY Then
                oMenu.oSocialColorBack = Color.FromArgb(255, 39, 77, 114)
            Else
                oMenu.oSocialColorBack = Color.FromArgb(255, 99, 127, 151)
            End If
            oMenu.oSocialColorBackAlt = Color.FromArgb(255, 79, 105, 127)
            oMenu.oSocialColorText = Color.White
            oMenu.oSocialColorButtonOver = Color.Azure
            oMenu.oSocialColorButtonSelected = Color.FromArgb(255, 228, 239, 245)
            oMenu.oSocialColorTitle = Color.FromArgb(255, 221, 221, 221)

            'Assegna i parametri di configurazione dei pulsanti
            cmdNotizie.Appearance.BackColor = oMenu.oSocialColorButton
            cmdEventi.Appearance.BackColor = oMenu.oSocialColorButton
            cmdRelazioni.Appearance.BackColor = oMenu.oSocialColorButton
            cmdMessaggi.Appearance.BackColor = oMenu.oSocialColorButton
            cmdBusMenu.Appearance.BackColor = oMenu.oSocialColorButton
            cmdAmministra.Appearance.BackColor = oMenu.oSocialColorButton

            lbGray1.BackColor = oMenu.oSocialColorTitle
            lbGrayPassaA.BackColor = oMenu.oSocialColorTitle
            lbGray3.BackColor = oMenu.oSocialColorTitle
            lbGrayRecenti.BackColor = oMenu.oSocialColorTitle
            lbGray5.BackColor = oMenu.oSocialColorTitle
            lbBackRelaz1.BackColor = oMenu.oSocialColorBack
            lbBackRelaz2.BackColor = oMenu.oSocialColorBack
            lbBackRelaz3.BackColor = oMenu.oSocialColorBack
            lbBackNotizie.BackColor = oMenu.oSocialColorBack
            lbBackNotizieScroll.BackColor = oMenu.oSocialColorBack
            trMenu.BackColor = oMenu.oSocialColorBack
            lbLockedIcon.BackColor = oMenu.oSocialColorBack
            lbGrayRelaz1.BackColor = oMenu.oSocialColorTitle
            lbGrayRelaz2.BackColor = oMenu.oSocialColorTitle
            lbRelazioniDesc.BackColor = oMenu.oSocialColorTitle
            lbMsgInfo.BackColor = oMenu.oSocialColorTitle
            lbMessaggiPagina.BackColor = oMenu.oSocialColorTitle

            lbBackMessaggi.BackColor = oMenu.oSocialColorBack
            lbGray2.BackColor = oMenu.oSocialColorTitle
            cmdMenuEspandi.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdNuovoMessaggio.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdMsgNuovo.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdRelazioniTipo.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdMostraAltreNotizie.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdMenuLock.BackColor = oMenu.oSocialColorTitle
            cmdTrashMenu.BackColor = oMenu.oSocialColorTitle
            cmdTrashRelaz.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdTrash.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdAddLista.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdRenameLista.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdRelazPrec.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdRelazNext.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdListeNext.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdListePrec.Appearance.BackColor = oMenu.oSocialColorTitle
            lbBackRicerca.BackColor = oMenu.oSocialColorBack
            lbMenuBack.BackColor = oMenu.oSocialColorBack

            ' lbMenuBack gets the same fore and back colour, so any text on it does not show.
            lbMenuBack.ForeColor = oMenu.oSocialColorBack
            fmRicercaArticoli.BackColor = oMenu.oSocialColorBack
            fmRicercaClienti.BackColor = oMenu.oSocialColorBack
            fmRicercaProgrammi.BackColor = oMenu.oSocialColorBack
            lbGray4.BackColor = oMenu.oSocialColorTitle
            cmdMessaggiNext.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdMessaggiPrev.Appearance.BackColor = oMenu.oSocialColorTitle

            lbAmmiModDisabilitate.BackColor = oMenu.oSocialColorTitle
            lbGray7.BackColor = oMenu.oSocialColorTitle
            cmdNuovoUser.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdAmmiAbilitaMod.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdAmmiCancRelaz.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdCancellaUser.Appearance.BackColor = oMenu.oSocialColorTitle
            cmdAmmiConfig.Appearance.BackColor = oMenu.oSocialColorTitle
            lbTitoloAdmin.BackColor = oMenu.oSocialColorTitle
            imgOpSuImage.BackColor = oMenu.oSocialColorBack
            lbEmail.BackColor = oMenu.oSocialColorBack
            lbNome.BackColor = oMenu.oSocialColorBack
            lbCognome.BackColor = oMenu.oSocialColorBack
            lbAmmiPwd.BackColor = oMenu.oSocialColorBack
            lbRelazioni.BackColor = oMenu.oSocialColorBack

            ' Only some labels on the background get white text; the rest keep their existing fore
            ' colour.
            lbEmail.ForeColor = oMenu.oSocialColorText
            lbAmmiPwd.ForeColor = oMenu.oSocialColorText
            lbRelazioni.ForeColor = oMenu.oSocialColorText

            lbAmmiBack.BackColor = oMenu.oSocialColorBack
            lbAmmiBack2.BackColor = oMenu.oSocialColorBack
            lbDatiOperSocial.BackColor = oMenu.oSocialColorBack
            lbOperSocial.BackColor = oMenu.oSocialColorBack
            lbOperSocial.ForeColor = oMenu.oSocialColorText
            lbDatiOperSocial.ForeColor = oMenu.oSocialColorText

        Catch ex As Exception
            Dim sResult As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
End Class

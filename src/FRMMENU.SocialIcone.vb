' Keeps a desktop of program icons on the menu form, with their layout stored in a "WinStyle"
' setting, and a bar of recent programs above it. CaricaIconeDesktopSocial clears the old icons
' and rebuilds them from the saved string through AddIconaDesktopSocial, which snaps each one to
' the grid and saves the layout again. Drag and drop from the business menu adds icons. Each
' icon's mouse handlers share the mouse-down fields, so MouseDown must run before MouseMove and
' MouseUp. MouseUp runs, deletes or re-snaps the icon and saves. AggiornaRecentSocial rebuilds the
' recent bar, skipping programs already open.
Imports System
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Windows.forms
Imports System.drawing
Imports System.data
Imports Microsoft.VisualBasic
Imports SytaVan.CLN__STD

Partial Public Class FRMMENU
    Inherits SytaVan.FRM__CHIL

    ''' <summary>
    ''' Hidden by tmLock_Tick together with lbLockedIcon when the lock message times out.
    ''' </summary>
    Public WithEvents lbAmmiModDisabilitate As NTSLabel

    Public Sub CaricaIconeDesktopSocial()
        Dim i As Integer
        Dim aSettings() As String = Nothing
        Dim aPrg() As String = Nothing

        Try
            'Social: pulisco i controlli del vecchio legame social
            For i = pnMenuAll.Controls.Count - 1 To 0 Step -1
                If pnMenuAll.Controls(i).Text <> "NO_CANCEL" Then
                    ' The handlers sit on child controls 1 and 2 of each icon panel, matching
                    ' where AddIconaDesktopSocial attached them.
                    RemoveHandler pnMenuAll.Controls(i).Controls(2).MouseMove, AddressOf lbChildDesktopSocial_MouseMove
                    RemoveHandler pnMenuAll.Controls(i).Controls(2).MouseDown, AddressOf lbChildDesktopSocial_MouseDown
                    RemoveHandler pnMenuAll.Controls(i).Controls(2).MouseUp, AddressOf lbChildDesktopSocial_MouseUp
                    RemoveHandler pnMenuAll.Controls(i).Controls(1).MouseMove, AddressOf lbChildDesktopSocial_MouseMove
                    RemoveHandler pnMenuAll.Controls(i).Controls(1).MouseDown, AddressOf lbChildDesktopSocial_MouseDown
                    RemoveHandler pnMenuAll.Controls(i).Controls(1).MouseUp, AddressOf lbChildDesktopSocial_MouseUp
                    pnMenuAll.Controls(i).Dispose()
                End If
            Next i

            'GESTIONE CORE BUSINESS
            aSettings = oMenu.GetSettingBus("WinStyle", ".", ".", "SocialIcons", "", " ", "").Split("§"c)
            ' Each saved entry is "program|top|left|description" and ends with "§", so the last
            ' piece after Split is empty and is skipped by the Trim test.
            For i = 0 To aSettings.Length - 1
                If aSettings(i).Trim <> "" Then
                    aPrg = aSettings(i).Split("|"c)
                    ' Field 3 is the description and fields 1 and 2 are top and left, in the order
                    ' DesktopSalvaIconeSocial writes them.
                    AddIconaDesktopSocial(aPrg(0), aPrg(3), NTSCInt(aPrg(1)), NTSCInt(aPrg(2)))
                End If
            Next

            ' Puts the background label behind the newly added icon panels.
            lbMenuBack.SendToBack()

            pnMenuAttivi.Width = 0
            AggiornaRecentSocial()
        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ''' <summary>
    ''' nTop and nLeft are coordinates inside the parent; DesktopAllineaIconeSocial snaps them to
    ''' the grid afterwards.
    ''' </summary>
    Public Sub AddIconaDesktopSocial(ByVal strChild As String, ByVal strDeschild As String, ByVal nTop As Integer, ByVal nLeft As Integer)
        Try
            Dim ctlParent As Control
            Dim pn As NTSPanel = Nothing
            ' Icons go into trMenu while pnCenter is visible and into pnMenuAll otherwise.
            ' DesktopSalvaIconeSocial makes the same choice to pick the setting key.
            If pnCenter.Visible Then
                ctlParent = trMenu
            Else
                ctlParent = pnMenuAll
            End If
            ' pn is still Nothing here, and the lines below depend on CreaIcone assigning the new
            ' panel to it.
            CreaIcone(strChild, strDeschild, nTop, nLeft, oMenu.oSocialColorBack, pn)
            AddHandler pn.Controls(2).MouseMove, AddressOf lbChildDesktopSocial_MouseMove
            AddHandler pn.Controls(2).MouseDown, AddressOf lbChildDesktopSocial_MouseDown
            AddHandler pn.Controls(2).MouseUp, AddressOf lbChildDesktopSocial_MouseUp
            AddHandler pn.Controls(1).MouseMove, AddressOf lbChildDesktopSocial_MouseMove
            AddHandler pn.Controls(1).MouseDown, AddressOf lbChildDesktopSocial_MouseDown
            AddHandler pn.Controls(1).MouseUp, AddressOf lbChildDesktopSocial_MouseUp
            ' The panel must be in the parent before the snap and save, because the save walks the
            ' parent's Controls.
            ctlParent.Controls.Add(pn)
            DesktopAllineaIconeSocial(pn)
        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Rounds Top and Left to a multiple of the panel's own height and width, so icons sit on a
    ''' grid one icon in size. The whole layout is saved after every snap.
    ''' </summary>
    Public Sub DesktopAllineaIconeSocial(ByRef pnCtrl As NTSPanel)
        Try
            pnCtrl.Top = NTSCInt(pnCtrl.Top / pnCtrl.Height) * pnCtrl.Height
            pnCtrl.Left = NTSCInt(pnCtrl.Left / pnCtrl.Width) * pnCtrl.Width
            DesktopSalvaIconeSocial()
        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    Public Sub DesktopSalvaIconeSocial()
        Dim sResult As String = ""
        Dim ctlParent As Control

        Try
            If pnCenter.Visible Then
                ctlParent = trMenu
            Else
                ctlParent = pnMenuAll
            End If

            ' While NTSActiveFirstOccured is False, nothing is written, so icons added during
            ' loading do not rewrite the stored layout.
            If Not NTSActiveFirstOccured Then Exit Sub

            ' Save Icon Info
            For Each ctlItem As Control In ctlParent.Controls
                If ctlItem.Text <> "NO_CANCEL" Then
                    ' The program is saved as written (Tag). A "|" or "§" in the description
                    ' would shift the fields when the layout is read back.
                    sResult &= NTSCStr(ctlItem.Tag) & "|" & ctlItem.Top.ToString & "|" & ctlItem.Left.ToString & "|" & _
                               ctlItem.Controls("lbPrgName").Text & "§"
                End If
            Next

            ' The trMenu layout goes to "MenuIcons" and the pnMenuAll layout goes to
            ' "SocialIcons". Only "SocialIcons" is read back by CaricaIconeDesktopSocial.
            If ctlParent.Name = "trMenu" Then
                oMenu.SaveSettingBus("WinStyle", ".", ".", "MenuIcons", sResult, " ", "SSS", "NNN", "NNN")
            Else
                oMenu.SaveSettingBus("WinStyle", ".", ".", "SocialIcons", sResult, " ", "SSS", "NNN", "NNN")
            End If
        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    Public Sub pnMenuAll_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pnMenuAll.DragEnter, lbMenuBack.DragEnter
        Try
            ' Every drag effect is accepted over pnMenuAll and over the background label, so the
            ' drop always reaches pnMenuAll_DragDrop.
            e.Effect = DragDropEffects.All
        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub



    Public Sub pnMenuAll_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pnMenuAll.DragDrop, lbMenuBack.DragDrop
        Dim sData As String = ""
        Dim sResult() As String = Nothing
        Dim nXOrig As Integer = 0
        Dim nYOrig As Integer = 0

        Try
            If e.Data Is Nothing Then Exit Sub

            Try
                ' Get Clipboard data
                sData = e.Data.GetData(DataFormats.Text).ToString

                ' The dragged text is "program|description|startX|startY", where startX and startY
                ' are the screen position where the drag began.
                sResult = sData.Split("|"c)
                nXOrig = Control.MousePosition.X
                nYOrig = Control.MousePosition.Y
                ' The drop is ignored when it lands within 20 px of the start on both axes. From
                ' (500,300), a drop at (490,295) gives 10 and 5 and is ignored. A drop at
                ' (510,300) gives 10 and 0, so it is ignored as well.
                nXOrig = Math.Abs(NTSCInt(sResult(2)) - nXOrig)
                nYOrig = Math.Abs(NTSCInt(sResult(3)) - nYOrig)
                If nXOrig < 20 And nYOrig < 20 Then Exit Sub
                ' Entries whose program text contains "SUBM" are refused with a message.
                If sResult(0).IndexOf("SUBM") > -1 Then
                    ' Non è possibile aggiungere il menu di tipo programma.
                    oApp.MsgBoxErr(oApp.Tr(Me, 129539141388730468, "E' possibile aggiungere al menu Desktop solo programmi elencati nel menu di Business"))
                    Exit Sub
                End If

                ' DragEventArgs X and Y are screen coordinates, taken into the form's client area.
                ' The left, top and recent-bar sizes are subtracted before the snap in
                ' DesktopAllineaIconeSocial.
                Dim ptDrop As Point = Me.PointToClient(New Point(e.X, e.Y))
                AddIconaDesktopSocial(sResult(0), sResult(1), ptDrop.Y - pnMenuTop.Height - pnMenuRecenti.Height, ptDrop.X - pnMenuLeft.Width)

                lbMenuBack.SendToBack()

                ' This flag is raised only after an icon has been added.
                bAddIconDesktop = True
            Catch
                ' Non è possibile aggiungere il menu di tipo programma.
                oApp.MsgBoxErr(oApp.Tr(Me, 130397207495855526, "E' possibile aggiungere al menu Desktop solo programmi elencati nel menu di Business"))
                ' Any failure in reading the dragged text, such as missing fields or data that is
                ' not text, ends here with the same message instead of the general error handler.
                Exit Sub
            End Try
        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ' Inizio comandi su Panel di ogni PRGXXX ( NON RUNNABILE ed ATTIVO )
    Public Sub lbChildDesktopSocial_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try

            ' Memorizzo punto originale del drag del mouse
            nDesktopMouseDownXOrig = Cursor.Position.X
            nDesktopMouseDownYOrig = Cursor.Position.Y

            ' Se bloccate non faccio impostazioni iniziali del drag del mouse
            If bLock Then Exit Sub

            ' Porto in prima linea
            CType(sender, Control).Parent.BringToFront()

            ' Posizione relativa di partenza
            lChildLeftStart = CType(sender, Control).Parent.Left
            lChildTopStart = CType(sender, Control).Parent.Top

            ' Inizio Posizione relativa calcolata 
            nDesktopMouseDownX = e.X + pnMenuLeft.Width
            ' This is the grab offset: the point inside the label plus the left bar width.
            ' MouseMove subtracts it so the panel keeps its place under the cursor.
            nDesktopMouseDownY = e.Y + pnMenuTop.Height

        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    Public Sub lbChildDesktopSocial_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim nX As Integer
        Dim nY As Integer
        Dim aPrgTruePoint As Rectangle
        Dim pnMove As NTSPanel
        Try
            ' Se premuto pulsante di sinistra
            If e.Button = Windows.Forms.MouseButtons.Left Then

                ' Verifica Blocco icona sul desktop
                If bLock Then
                    ' When icons are locked, any movement since mouse down shows the locked label.
                    ' The 5-second timer is created only if none exists, and tmLock_Tick disposes
                    ' it and clears the field so a later attempt can start a new one.
                    If nDesktopMouseDownXOrig <> Cursor.Position.X Or nDesktopMouseDownYOrig <> Cursor.Position.Y Then
                        ' Setto bloccata
                        lbLockedIcon.Visible = True

                        ' Creo Timer x rimuovere messaggio bloccato
                        If tmLock Is Nothing Then
                            tmLock = New System.Windows.Forms.Timer
                            tmLock.Interval = 5000
                            AddHandler tmLock.Tick, AddressOf tmLock_Tick
                            tmLock.Start()
                        End If
                    End If
                    Exit Sub
                End If

                ' Estraggo Panel in prima posizione ( toglie label & image )
                pnMove = CType(CType(sender, Control).Parent, NTSPanel)

                ' Calcolo se è stato fatto leggermente il drag ed esco senza salvare nuova posizione
                If Math.Abs(nDesktopMouseDownXOrig - Control.MousePosition.X) < 13 And Math.Abs(nDesktopMouseDownYOrig - Control.MousePosition.Y) < 13 Then Exit Sub

                ' Nuova Posizione sul video
                nX = Control.MousePosition.X
                nY = Control.MousePosition.Y

                If nX < 0 Then
                    ' A negative X comes from a screen left of the primary one. The width of the
                    ' first screen's working area is added to bring it back into range.
                    nX = nX + Screen.AllScreens(0).WorkingArea.Width
                ElseIf nX > Screen.PrimaryScreen.WorkingArea.Width Then
                    ' Oltre il video
                End If
                If nY < 0 Then
                    nY = nY + Screen.AllScreens(0).WorkingArea.Width
                ElseIf nY > Screen.PrimaryScreen.WorkingArea.Width Then
                    ' Oltre il video
                End If

                ' Nuova Posizione
                pnMove.Left = nX - nDesktopMouseDownX - Me.Left
                pnMove.Top = nY - nDesktopMouseDownY - Me.Top

                ' Calcolo esatto posizione del mouse sul video
                aPrgTruePoint = New Rectangle(pnMove.PointToScreen(New Point(0, 0)).X, pnMove.PointToScreen(New Point(0, 0)).Y, pnMove.Width, pnMove.Height)

                ' Calcolo se è posizionato sopra il cestino
                If aPrgTruePoint.Contains(NTSCInt(cmdTrashMenu.PointToScreen(New Point(0, 0)).X + (cmdTrashMenu.Width / 2)), NTSCInt(cmdTrashMenu.PointToScreen(New Point(0, 0)).Y + cmdTrashMenu.Height / 2)) Then
                    CType(pnMove.Controls(0), NTSButton).Visible = True
                Else
                    CType(pnMove.Controls(0), NTSButton).Visible = False
                End If


            End If

        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Sub lbChildDesktopSocial_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim pnMove As NTSPanel = Nothing
        Dim ctlParent As Control = Nothing
        Try
            pnMove = CType(CType(sender, Control).Parent, NTSPanel)
            pnMove.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            ' The panel was released over the trash, so it is disposed and the layout is saved
            ' without it.
            If CType(pnMove.Controls(0), NTSButton).Visible Then
                RemoveHandler pnMove.MouseMove, AddressOf lbChildDesktopSocial_MouseMove
                RemoveHandler pnMove.MouseDown, AddressOf lbChildDesktopSocial_MouseDown
                RemoveHandler pnMove.MouseUp, AddressOf lbChildDesktopSocial_MouseUp
                pnMove.Dispose()
                DesktopSalvaIconeSocial()
            End If

            'Se premuto il destro scegli cancella
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' The Yes/No prompt defaults to No, so pressing Enter keeps the icon.
                If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 129539175037666015, "Rimuovere il collegamento?")) = Windows.Forms.DialogResult.No Then
                    Exit Try
                End If
                RemoveHandler pnMove.MouseMove, AddressOf lbChildDesktopSocial_MouseMove
                RemoveHandler pnMove.MouseDown, AddressOf lbChildDesktopSocial_MouseDown
                RemoveHandler pnMove.MouseUp, AddressOf lbChildDesktopSocial_MouseUp
                pnMove.Dispose()
                DesktopSalvaIconeSocial()
                Exit Try
            End If

            ' Esegue icona se non spostata
            If nDesktopMouseDownXOrig = Cursor.Position.X And nDesktopMouseDownYOrig = Cursor.Position.Y Then
                ' Attivo coccarda
                Me.Cursor = Cursors.WaitCursor
                pnMove.BackColor = Color.LightGreen
                RunProgr(pnMove.Tag.ToString)
            Else

                ' Verifica Blocco icona sul desktop
                If bLock Then Exit Try

                ' Verifica se già in effettuazione
                If pnCenter.Visible Then
                    ctlParent = trMenu
                Else
                    ctlParent = pnMenuAll
                End If

                ' Traegeta Y
                If pnMove.Top < 0 Then pnMove.Top = 0

                ' Traegeta X
                If pnMove.Left < 0 Then pnMove.Left = 0

                ' Traegeta Y
                If pnMove.Top + pnMove.Height > ctlParent.Height Then pnMove.Top = ctlParent.Height - pnMove.Height

                ' Traegeta X
                If pnMove.Left + pnMove.Width > ctlParent.Width Then pnMove.Left = ctlParent.Width - pnMove.Width

                DesktopAllineaIconeSocial(pnMove)
            End If

        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not pnMove Is Nothing Then
                If pnMove.BackColor = Color.LightGreen Then
                    pnMove.BackColor = Color.Transparent
                End If
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Used by the recent-bar icons: a click runs the program stored in the panel's Tag right away,
    ''' with no drag handling.
    ''' </summary>
    Public Sub lbChildDesktopSocial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim pn As NTSPanel = Nothing

        Try
            pn = CType(CType(sender, Control).Parent, NTSPanel)

            ' Attivo coccarda
            Me.Cursor = Cursors.WaitCursor
            pn.BackColor = Color.LightGreen

            ' Eseguo programma
            RunProgr(pn.Tag.ToString)

        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    Public Sub PassaaSocial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If arPrgOpenSocial.Count > 0 Then
            ' The parent's Tag holds an index into arPrgOpenSocial. That entry is passed on with
            ' the "passaa:" prefix.
            RunProgr("passaa:" & NTSCStr(arPrgOpenSocial(NTSCInt(CType(sender, Control).Parent.Tag))))
        End If
    End Sub

    Public Sub tmLock_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Nascondo messaggi di blocco
            lbLockedIcon.Visible = False
            ' Both lock messages are hidden. The timer is then disposed and set to Nothing so the
            ' next locked drag in MouseMove can create a new one.
            lbAmmiModDisabilitate.Visible = False

            tmLock.Dispose()
            tmLock = Nothing

        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Function AggiornaRecentSocial() As Boolean
        Dim arPrg As New ArrayList
        Dim nIdxAdd As Integer = 0
        Dim pnMove As NTSPanel = Nothing
        Dim bSkip As Boolean
        Dim aIcoChild() As String = Nothing
        Dim aIcoPrgOpen() As String = Nothing


        Try
            ' Only recent-bar children whose Name contains "CHILD" are removed, and the loop runs
            ' backwards because Dispose removes each one from the collection.
            For nIdx1 As Integer = pnMenuRecenti.Controls.Count - 1 To 0 Step -1
                If pnMenuRecenti.Controls(nIdx1).Name.IndexOf("CHILD") > -1 Then
                    RemoveHandler pnMenuRecenti.Controls(nIdx1).Controls(2).Click, AddressOf lbChildDesktopSocial_Click
                    RemoveHandler pnMenuRecenti.Controls(nIdx1).Controls(1).Click, AddressOf lbChildDesktopSocial_Click
                    RemoveHandler pnMenuRecenti.Controls(nIdx1).Controls(2).MouseDown, AddressOf PREFERITI_MouseDown
                    RemoveHandler pnMenuRecenti.Controls(nIdx1).Controls(1).MouseDown, AddressOf PREFERITI_MouseDown
                    pnMenuRecenti.Controls(nIdx1).Dispose()
                End If
            Next

            ' Se senza programmi ésco
            If Not oMenu.GetRecent(arPrg, True) Then Return False

            nIdxAdd = 0
            ' Keeps the last width that was not zero, so the fit test below still has a limit when
            ' the bar's width is zero at this moment.
            If pnMenuRecenti.Width > 0 Then
                lpnMenuRecentiWidth = pnMenuRecenti.Width
            End If

            For nIdx1 As Integer = 0 To arPrg.Count - 1
                aIcoChild = NTSCStr(arPrg(nIdx1)).Split("|"c)
                bSkip = False
                ' Se già aperto non lo aggiunge
                For nIdx2 As Integer = 0 To arPrgOpenSocial.Count - 1
                    aIcoPrgOpen = NTSCStr(arPrgOpenSocial(nIdx2)).Split("|"c)
                    ' A recent entry is "description|name". It matches an open program when its
                    ' name equals fields 1 and 2 of the open entry joined with ".", compared
                    ' without regard to case.
                    If aIcoChild(1).ToUpper = (aIcoPrgOpen(1) & "." & aIcoPrgOpen(2)).ToUpper Then
                        bSkip = True
                        ' Each skipped entry moves the later slots one place left. For example,
                        ' with recent A, B, C and B open, A goes to slot 0 and C goes to slot 2 -
                        ' 1 = 1, at Left 80.
                        nIdxAdd -= 1
                        Exit For
                    End If
                Next
                If bSkip Then Continue For

                ' Each icon takes an 80 px slot. With a 400 px bar, five icons fit (5 × 80 = 400
                ' is not greater), and the sixth ends the loop.
                If ((nIdx1 + 1 + nIdxAdd) * (80)) > lpnMenuRecentiWidth Then
                    Exit For
                End If

                ' Aggiungo prg al desktop
                CreaIcone(aIcoChild(1), aIcoChild(0), 28, (80) * (nIdx1 + nIdxAdd), oMenu.oSocialColorTitle, pnMove)
                ' Aggiunta menu mouse DWON
                AddHandler pnMove.Controls(2).Click, AddressOf lbChildDesktopSocial_Click
                AddHandler pnMove.Controls(1).Click, AddressOf lbChildDesktopSocial_Click
                AddHandler pnMove.Controls(2).MouseDown, AddressOf PREFERITI_MouseDown
                AddHandler pnMove.Controls(1).MouseDown, AddressOf PREFERITI_MouseDown
                ' Recent icons run on click and open the PREFERITI menu on mouse down. They get
                ' none of the drag handlers used by desktop icons.
                pnMenuRecenti.Controls.Add(pnMove)
            Next

            ' Gray5
            lbGray5.SendToBack()
            Return True
        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function


End Class

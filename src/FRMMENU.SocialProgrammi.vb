' Keeps a paged strip of icons for open programs in pnMenuAttivi, driven by the list
' arPrgOpenSocial and the page start lPassaACorrente. AddMenuPassaASocial and
' RemoveMenuPassaASocial change the list, and the paging buttons move the page start. Each of them
' then calls GeneraPrgApertiSocial, which rebuilds the strip and moves the width the strip gives
' up or takes into lpnMenuRecentiWidth. Desktop icons in trMenu are rebuilt from the saved
' MenuIcons setting or added by dragging from the business menu. Other handlers save the menu lock
' state to settings, let the user pick a profile image that is copied into the images folder, and
' show hover colours and context menus.
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__APP
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports System.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

Partial Public Class FRMMENU
    Inherits FRM__CHIL

    ''' <summary>
    ''' Disposes every icon whose name contains "CHILD", then adds one 80-pixel icon for each entry
    ''' from lPassaACorrente onward, stopping at the first one that would pass lpnMenuBusinessWidth.
    ''' Returns True after a full rebuild. After an exception it returns the Boolean default False,
    ''' once GestError has handled the error.
    ''' </summary>
    Public Function GeneraPrgApertiSocial() As Boolean
        Dim arrstr As ArrayList = New ArrayList

        Dim nTotStartSocial As Integer = 0
        Dim ctlIconSocial As NTSPanel = Nothing

        nTotStartSocial = 0
        Try
            ' A width is stored only while the panel is open, so a panel collapsed to 0 does not
            ' overwrite the width that was remembered for it.
            If pnMenuRecenti.Width > 0 Then lpnMenuRecentiWidth = pnMenuRecenti.Width
            If pnMenuBusiness.Width > 0 Then lpnMenuBusinessWidth = pnMenuBusiness.Width

            pnMenuAttivi.Width += lpnMenuRecentiWidth
            cmdPassaANext.Visible = False
            cmdPassaAPrev.Visible = False

            ' This is the icon count before the rebuild. The last step compares it with the count
            ' after the rebuild to give back or take away 80 pixels per icon.
            nTotStartSocial = pnMenuAttivi.Controls.Count
            Dim nc As Integer
            ' The loop runs backward because Dispose takes the control out of the collection,
            ' which would shift the indexes still to be visited. Handlers are detached from child
            ' controls 1 and 2, the same ones they are attached to when icons are created.
            For nc = pnMenuAttivi.Controls.Count - 1 To 0 Step -1
                If pnMenuAttivi.Controls(nc).Name.IndexOf("CHILD") > -1 Then
                    RemoveHandler pnMenuAttivi.Controls(nc).Controls(2).Click, AddressOf PassaaSocial_Click
                    RemoveHandler pnMenuAttivi.Controls(nc).Controls(1).Click, AddressOf PassaaSocial_Click
                    RemoveHandler pnMenuAttivi.Controls(nc).Controls(2).MouseDown, AddressOf PREFERITI_MouseDown
                    RemoveHandler pnMenuAttivi.Controls(nc).Controls(1).MouseDown, AddressOf PREFERITI_MouseDown

                    pnMenuAttivi.Controls(nc).Dispose()
                End If
            Next
            ' Whenever the page does not start at the first entry, there is something to page back
            ' to.
            cmdPassaAPrev.Visible = lPassaACorrente <> 0

            Dim nStartSoc As Integer
            Dim nLastSoc As Integer
            Dim arstrParameters() As String
            Dim strFileSoc As String
            ' Each entry has the form "label + 100 spaces|server|class|instance", as built in
            ' AddMenuPassaASocial. Field 0 is therefore the padded label and field 1 the server.
            nLastSoc = arPrgOpenSocial.Count - 1
            For nStartSoc = lPassaACorrente To nLastSoc
                strFileSoc = NTSCStr(arPrgOpenSocial(nStartSoc))

                arstrParameters = strFileSoc.Split(New Char() {"|"c})
                ' Icon k on the page needs (k+1)*80 pixels. With a stored width of 250, icons 0 to
                ' 2 need 80, 160 and 240 and fit. Icon 3 needs 320, so the Next button appears and
                ' the loop ends with nStartSoc = lPassaACorrente + 3.
                If (nStartSoc - lPassaACorrente + 1) * 80 > lpnMenuBusinessWidth Then
                    cmdPassaANext.Visible = True
                    Exit For
                End If
                ' Each icon is placed 80 pixels to the right of the one before, counted from the
                ' page start rather than from the list start.
                CreaIcone(arstrParameters(1), arstrParameters(0), 28, 80 * (nStartSoc - lPassaACorrente), oMenu.oSocialColorTitle, ctlIconSocial)
                AddHandler ctlIconSocial.Controls(2).Click, AddressOf PassaaSocial_Click
                AddHandler ctlIconSocial.Controls(1).Click, AddressOf PassaaSocial_Click
                AddHandler ctlIconSocial.Controls(2).MouseDown, AddressOf PREFERITI_MouseDown
                AddHandler ctlIconSocial.Controls(1).MouseDown, AddressOf PREFERITI_MouseDown


                ' Tag holds the absolute index into arPrgOpenSocial, not the position on the
                ' current page.
                ctlIconSocial.Tag = nStartSoc
                pnMenuAttivi.Controls.Add(ctlIconSocial)
            Next

            ' After the loop nStartSoc is an absolute index into arPrgOpenSocial: nLastSoc + 1
            ' when every entry fit, or the first index that did not fit. The icons drawn are
            ' nStartSoc - lPassaACorrente, none when the page lies past the end. For example,
            ' three icons drawn give a width of 15 + 3 * 80 = 255.
            If nStartSoc = lPassaACorrente Then
                pnMenuAttivi.Width = 0
                pnMenuBarraSep.Width = 0
            Else
                pnMenuAttivi.Width = 15 + (nStartSoc - lPassaACorrente) * 80
                pnMenuBarraSep.Width = 1
            End If

            ' lbGray3 goes to the back of the z-order so the icons just added are drawn over it.
            lbGray3.SendToBack()

            ' Five icons before and three after gives 5 - 3 = 2, so lpnMenuRecentiWidth grows by
            ' 160. If more icons are shown after the rebuild, the result is negative and the width
            ' shrinks.
            lpnMenuRecentiWidth += (nTotStartSocial - pnMenuAttivi.Controls.Count) * 80

            AggiornaRecentSocial()

            Return True

        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Two reserved codes are swapped for translated labels before the key is built. Because the
    ''' key joins label, server, class and instance, the same program instance is never listed
    ''' twice. The strip is rebuilt even when nothing was added.
    ''' </summary>
    Public Function AddMenuPassaASocial(ByVal strText As String, ByVal strServer As String, ByVal strClasse As String, ByVal strName As String, ByVal nInst As Integer) As Boolean
        Try
            If strText = "BNSUUSER" Then strText = oApp.Tr(Me, 129846558791583837, "Scheda utente")
            If strText = "BNSUMESS" Then strText = oApp.Tr(Me, 129919185524684358, "Messaggi")
            ' The duplicate test uses the exact string that Add would store, padding included, so
            ' any difference in the label makes a new entry.
            If arPrgOpenSocial.Contains(strText + Space(100) + "|" + strServer + "|" + strClasse + "|" + nInst.ToString) = False Then
                arPrgOpenSocial.Add(strText + Space(100) + "|" + strServer + "|" + strClasse + "|" + nInst.ToString)
            End If
            GeneraPrgApertiSocial()
            Return True
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Walks the list from the end so that RemoveAt does not shift entries not yet checked. It
    ''' drops each entry whose child, identified by server (field 1), class (field 2) and instance
    ''' (field 3), ChildIsOpen reports as closed.
    ''' </summary>
    Public Function RemoveMenuPassaASocial() As Boolean
        Try
            Dim nStartSoc As Integer
            Dim arstrParameters() As String
            Dim strFileSoc As String
            For nStartSoc = arPrgOpenSocial.Count - 1 To 0 Step -1
                strFileSoc = NTSCStr(arPrgOpenSocial(nStartSoc))
                arstrParameters = strFileSoc.Split(New Char() {"|"c})
                If oMenu.oCld.ChildIsOpen(arstrParameters(1), arstrParameters(2), NTSCInt(arstrParameters(3))) = False Then arPrgOpenSocial.RemoveAt(nStartSoc)
            Next
            ' lPassaACorrente is not adjusted here. If removals leave the page start past the end,
            ' the rebuild draws no icons and collapses the strip to width 0.
            GeneraPrgApertiSocial()
            Return True
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Sub cmdMenuLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenuLock.Click
        Try
            ' The flag is flipped before LockMenu runs, so LockMenu always shows and saves the new
            ' state.
            bLock = Not bLock
            Call LockMenu()
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the icon that matches bLock and saves MenuSocialLock as "-1" when locked or "0" when
    ''' unlocked. If the image file cannot be loaded, the empty inner Catch lets the setting be
    ''' saved anyway.
    ''' </summary>
    Public Function LockMenu() As Boolean
        Try
            If bLock = True Then
                Try
                    cmdMenuLock.Image = System.Drawing.Image.FromFile(oApp.ChildImageDir + "/Modifiche_disabilitate.png")
                Catch ex As Exception
                End Try
                oMenu.SaveSettingBus("BS--MENU", "RECENT", ".", "MenuSocialLock", "-1", ".", "NS.", "NN.", "...")
            Else
                Try
                    cmdMenuLock.Image = System.Drawing.Image.FromFile(oApp.ChildImageDir + "/Modifiche_abilitate.png")
                Catch ex As Exception
                End Try
                oMenu.SaveSettingBus("BS--MENU", "RECENT", ".", "MenuSocialLock", "0", ".", "NS.", "NN.", "...")
            End If
            Return True
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Only shows instructions; deleting an icon happens by dragging it or through its right-click
    ''' action.
    ''' </summary>
    Public Sub cmdTrashMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTrashMenu.Click
        Try
            oApp.MsgBoxInfo(oApp.Tr(Me, 129824297958643671, "Per cancellare una icona dal menù desktop trascinarla sopra il cestino oppure premere con il tasto destro sopra di essa."))
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub FRMMENU_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' This returns early while bInLoadResize is set, so resizes that happen during loading
            ' are ignored.
            If bInLoadResize Then Exit Sub
            ' With the centre panel hidden, the business menu fills the whole height below the top
            ' bar.
            If Me.pnCenter.Visible = False Then Me.pnMenuBusiness.Height = Me.Size.Height - pnTop.Size.Height
            ' Relations are rebuilt only when their button shows the selected colour. The argument
            ' is True when pnRelazioni is not hosted inside pnNuovoMessaggio.
            If Me.cmdRelazioni.Appearance.BackColor = oMenu.oSocialColorButtonSelected Then InizializzaRelazioni(Me.pnRelazioni.Parent IsNot Me.pnNuovoMessaggio)

            AggiornaRecentSocial()
            Return
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub cmdPassaANext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPassaANext.Click
        Try
            ' There is no upper bound here. Next is only visible when GeneraPrgApertiSocial
            ' stopped early, so at least one more entry exists.
            lPassaACorrente += 1
            GeneraPrgApertiSocial()
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub cmdPassaAPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPassaAPrev.Click
        Try
            ' The start is clamped at 0 so the first entry is never skipped.
            If lPassaACorrente > 0 Then lPassaACorrente -= 1
            GeneraPrgApertiSocial()
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub trMenu_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles trMenu.DragEnter
        Try
            ' Accepting every effect lets DragDrop fire for any source.
            e.Effect = DragDropEffects.All
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub trMenu_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles trMenu.DragDrop
        Dim strICO As String = ""
        Dim arstrICO() As String = Nothing
        Dim nXStartDragDrop As Integer = 0
        Dim nYStartDragDrop As Integer = 0
        Try
            ' The outer Try covers only this guard. Every parse error below is caught by the inner
            ' Catch and shown as the business-menu message.
            If e.Data Is Nothing Then Return

            Try
                ' The dragged text is split on "|". Fields 2 and 3 are compared with the current
                ' mouse X and Y, and fields 0 and 1 are passed on to AddIconaDesktopSocial.
                ' Missing text or fewer than four fields throw an exception into the inner Catch.
                strICO = e.Data.GetData(DataFormats.Text).ToString
                arstrICO = strICO.Split(New Char() {"|"c})
                nXStartDragDrop = MousePosition.X
                nYStartDragDrop = MousePosition.Y

                ' A mouse coordinate greater than the one in the data is made negative, so the
                ' difference on the next line becomes large.
                If nXStartDragDrop > NTSCInt(arstrICO(2)) Then nXStartDragDrop = nXStartDragDrop * -1
                If nYStartDragDrop > NTSCInt(arstrICO(3)) Then nYStartDragDrop = nYStartDragDrop * -1

                ' The drop is ignored only when the mouse is 0 to 19 pixels left of and above the
                ' coordinates in the data. For data (500,300), a drop at (490,295) gives 10 and 5
                ' and returns. A drop at (505,300) gives 500 + 505 = 1005 and continues.
                If NTSCInt(arstrICO(2)) - nXStartDragDrop < 20 And NTSCInt(arstrICO(3)) - nYStartDragDrop < 20 Then Return

                ' Entries whose name contains "SUBM" are rejected, and no icon is added.
                If arstrICO(0).IndexOf("SUBM") > -1 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 130397207431104388, "E' possibile aggiungere al menu Desktop solo programmi elencati nel menu di Business"))
                    Exit Sub
                End If

                Dim pnt As New Point
                ' The drop point is turned into client coordinates of trMenu when the centre panel
                ' is visible, and of pnMenuAll otherwise.
                If pnCenter.Visible = True Then
                    pnt = trMenu.PointToClient(Control.MousePosition)
                Else
                    pnt = pnMenuAll.PointToClient(Control.MousePosition)
                End If

                ' pnt.Y is passed before pnt.X. CaricaIconePreferitiMenu passes fields 1 and 2 of
                ' a saved icon in the same two positions.
                AddIconaDesktopSocial(arstrICO(0), arstrICO(1), pnt.Y, pnt.X)
                trMenu.SendToBack()
                bAddIconDesktop = True
            Catch ex As Exception
                oApp.MsgBoxErr(oApp.Tr(Me, 129539134503251953, "E' possibile aggiungere al menu Desktop solo programmi elencati nel menu di Business"))
                Exit Sub
            End Try
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every desktop icon except those whose Text is "NO_CANCEL", detaching the six mouse
    ''' handlers from child controls 1 and 2 before disposing. It then rebuilds the icons from the
    ''' MenuIcons setting.
    ''' </summary>
    Public Sub CaricaIconePreferitiMenu()

        Dim arstrIconParam() As String = Nothing
        Dim arstrOneIcon() As String = Nothing
        Dim nNumIco As Integer = 0
        Try
            ' The loop runs backward because Dispose removes the control and shifts the indexes
            ' that follow.
            For nNumIco = trMenu.Controls.Count - 1 To 0 Step -1
                If trMenu.Controls(nNumIco).Text <> "NO_CANCEL" Then
                    RemoveHandler trMenu.Controls(nNumIco).Controls(2).MouseMove, AddressOf lbChildDesktopSocial_MouseMove
                    RemoveHandler trMenu.Controls(nNumIco).Controls(2).MouseDown, AddressOf lbChildDesktopSocial_MouseDown
                    RemoveHandler trMenu.Controls(nNumIco).Controls(2).MouseUp, AddressOf lbChildDesktopSocial_MouseUp
                    RemoveHandler trMenu.Controls(nNumIco).Controls(1).MouseMove, AddressOf lbChildDesktopSocial_MouseMove
                    RemoveHandler trMenu.Controls(nNumIco).Controls(1).MouseDown, AddressOf lbChildDesktopSocial_MouseDown
                    RemoveHandler trMenu.Controls(nNumIco).Controls(1).MouseUp, AddressOf lbChildDesktopSocial_MouseUp
                    trMenu.Controls(nNumIco).Dispose()
                End If
            Next

            ' Icons are stored separated by "§", with each icon as name|field1|field2|field3.
            ' Fields 1 and 2 are converted to integers, and field 3 is passed as text.
            arstrIconParam = oMenu.GetSettingBus("WinStyle", ".", ".", "MenuIcons", "", " ", "").Split(New [Char]() {"§"c})

            For nNumIco = 0 To arstrIconParam.Length() - 1
                ' Blank pieces, such as the one left after a trailing "§", are skipped.
                If arstrIconParam(nNumIco).Trim <> "" Then
                    arstrOneIcon = arstrIconParam(nNumIco).Split(New [Char]() {"|"c})
                    AddIconaDesktopSocial(arstrOneIcon(0), arstrOneIcon(3), NTSCInt(arstrOneIcon(1)), NTSCInt(arstrOneIcon(2)))
                End If
            Next

            lbMenuBack.SendToBack()

            ' After the desktop icons are reloaded, the strip of open programs is collapsed to
            ' width 0.
            pnMenuAttivi.Width = 0

            AggiornaRecentSocial()

        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub


    Public Sub cbRecentPrg_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRecentPrg.SelectedValueChanged
        Try
            If NTSCStr(cbRecentPrg.SelectedValue) <> "" Then
                ' Writing "." first means the next assignment is a real change even when the same
                ' program is chosen twice in a row.
                edEseguiProg.Text = "."
                edEseguiProg.Text = cbRecentPrg.SelectedValue.ToString
                ' Clearing the value fires this handler again, but the empty-value test stops that
                ' second call.
                cbRecentPrg.SelectedValue = ""
            End If
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Setting the property also takes the Manager from the new submenu, or clears it when the
    ''' value is Nothing. The menu is named "NTSMenu" only when it has no name yet.
    ''' </summary>
    Public Property NTSMenu() As NTSBarSubItem
        Get
            Return mnuOption.NTSSubMenuItem
        End Get
        Set(ByVal Value As NTSBarSubItem)
            mnuOption.NTSSubMenuItem = Value
            If Value Is Nothing = False Then
                mnuOption.Manager = Value.Manager
            Else
                mnuOption.Manager = Nothing
            End If
            If mnuOption.Name = "" Then
                mnuOption.Name = "NTSMenu"
            End If
        End Set
    End Property

    ''' <summary>
    ''' Binds the given submenu and opens it at the cursor position in screen coordinates.
    ''' </summary>
    Sub NTSShowContextMenuFile(ByVal tlbToolbar As NTSBarSubItem)
        Me.NTSMenu = tlbToolbar
        If Me.mnuOption Is Nothing = False Then
            Me.mnuOption.ShowPopup(New System.Drawing.Point(Windows.Forms.Cursor.Position.X, Windows.Forms.Cursor.Position.Y))
        End If
    End Sub

    Public Sub File_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbNomeUtente.MouseClick, pnMe.MouseClick, imgUser.MouseClick, lbDitta.MouseClick
        Try
            ' Only a right click opens the user menu, whether it lands on the user name, panel,
            ' picture or company label.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                NTSShowContextMenuFile(tlbUtente)
            End If
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub tlbUserCambiaImg_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbUserCambiaImg.ItemClick
        Dim strNomeFileOut As String = ""
        Try
            If SelezionaImgUser(oApp.User.Nome, strNomeFileOut) = False Then Return
            ' The image is loaded from the images folder under the name returned.
            Me.imgUser.Image = New System.Drawing.Bitmap(oMenu.getImagesDir + strNomeFileOut)
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub CAMBIODITTA_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbDitta1.ItemClick, tlbDitta2.ItemClick, tlbDitta3.ItemClick, tlbDitta4.ItemClick, tlbDitta5.ItemClick, tlbDitta6.ItemClick, tlbDitta8.ItemClick, tlbDitta9.ItemClick, tlbDitta10.ItemClick
        Try
            ' When the company switch reports failure, the menu item is unchecked.
            If SocialCambioDitta(e.Item.Caption) = False Then
                CType(e.Item, NTSBarMenuItem).Checked = False
            End If
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub tlbPermessi_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbPermessi.ItemClick

        Dim dtTable As DataTable = Nothing
        Dim oCldp As New CLE__CLDP
        Try
            ' The same DataTable object is given to the child form through ctlPar1 and then saved,
            ' so the saved data is that object as the child leaves it.
            oMenu.SocialLeggiDefault(dtTable)
            oCldp.ctlPar1 = dtTable
            oCldp.dPar1 = -1 ' Non fare il check al salvataggio del parametro
            oCldp.dPar2 = -1
            oMenu.RunChild("SytaVan", "FRMXXPERM", "", DittaCorrente, "", "BNXXSOCI", oCldp, "", True, True)
            oMenu.SocialSalvaDefault(dtTable)
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    'Permette all'utente di poter cambiare l'immagine a lui associata
    Public Function SelezionaImgUser(ByVal strUser As String, ByRef strNomeFileOut As String) As Boolean
        ' Returns True and sets strNomeFileOut only after the image is linked to the user. It
        ' returns False on cancel, on an empty file name or when the copy fails, and also falls
        ' through to False when an exception reaches the outer Catch.
        Dim strPath As String = ""
        Dim strNomeFile As String
        Dim x As Integer
        Dim nPosSep As Integer

        Try
            ' The dialog is a form member, so every option is set again on each call, and it opens
            ' in the images folder.
            Me.ofdSelectImage.CheckFileExists = True
            Me.ofdSelectImage.ShowReadOnly = False
            Me.ofdSelectImage.ShowHelp = False
            Me.ofdSelectImage.DefaultExt = "gif"
            Me.ofdSelectImage.Title = "Selezione immagine"
            Me.ofdSelectImage.Filter = "Images (*.BMP;*.JPG;*.JPEG;*.GIF;*.PNG)|*.BMP;*.JPG;*.JPEG;*.GIF;*.PNG|All files (*.*)|*.*"
            Me.ofdSelectImage.InitialDirectory = oMenu.getImagesDir()
            Me.ofdSelectImage.FileName = ""

            If Me.ofdSelectImage.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If Me.ofdSelectImage.FileName <> "" Then

                    ' This finds the last directory separator. strPath keeps it, so
                    ' "C:\img\my pic.png" gives strNomeFile "my pic.png" and strPath "C:\img\".
                    For x = 1 To Len(Me.ofdSelectImage.FileName)
                        If Mid(Me.ofdSelectImage.FileName, x, 1) = IO.Path.DirectorySeparatorChar Then
                            nPosSep = x
                        End If
                    Next x
                    If nPosSep > 0 Then
                        strNomeFile = Mid(Me.ofdSelectImage.FileName, nPosSep + 1)
                        strPath = Microsoft.VisualBasic.Left(Me.ofdSelectImage.FileName, nPosSep)
                    Else
                        strNomeFile = Me.ofdSelectImage.FileName
                    End If
                    ' The folder comparison ignores case. A file picked from inside the images
                    ' folder is used where it is, under its own name.
                    If UCase(strPath) <> UCase(oMenu.getImagesDir) Then
                        ' Only the copied file gets underscores; a file already in the images
                        ' folder keeps its name. The source is still read from the original path.
                        strNomeFile = strNomeFile.Replace(" "c, "_"c)
                        ' A file that already exists in the images folder under the new name is
                        ' reused and not overwritten.
                        If System.IO.File.Exists(oMenu.getImagesDir + strNomeFile) = False Then
                            Try
                                FileCopy(Me.ofdSelectImage.FileName, oMenu.getImagesDir + strNomeFile)
                            Catch ex As Exception
                                ' If the copy fails, the method returns without linking any image
                                ' to the user.
                                Return False
                            End Try
                        End If
                    End If
                    ' Only the bare file name is saved, so the image is always found relative to
                    ' the images folder.
                    oMenu.SocialSaveUserImage(strUser, strNomeFile)
                    strNomeFileOut = strNomeFile
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Sub PULSANTISOCIAL_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConsole.MouseEnter, cmdEventi.MouseEnter, cmdMessaggi.MouseEnter, cmdNotizie.MouseEnter, cmdRelazioni.MouseEnter, cmdAmministra.MouseEnter, _
    cmdRicercaClienti.MouseEnter, cmdRicercaArticoli.MouseEnter, cmdRicercaProgrammi.MouseEnter, cmdBusMenu.MouseEnter
        Try
            ' Only a button in the normal colour gets the hover colour, so a selected button keeps
            ' its own colour.
            If CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorButton Then
                CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorButtonOver
            End If
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Sub PULSANTISOCIAL_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConsole.MouseLeave, cmdRelazioni.MouseLeave, cmdEventi.MouseLeave, cmdMessaggi.MouseLeave, cmdNotizie.MouseLeave, cmdAmministra.MouseLeave, _
    cmdRicercaClienti.MouseLeave, cmdRicercaArticoli.MouseLeave, cmdRicercaProgrammi.MouseLeave, cmdBusMenu.MouseLeave
        Try
            ' Only the hover colour is turned back, so a button selected while the mouse was over
            ' it keeps its selected colour.
            If CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorButtonOver Then
                CType(sender, NTSButton).Appearance.BackColor = oMenu.oSocialColorButton
            End If
        Catch ex As Exception
            Dim strNomeRoutine As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    'Flag x indicare che sto spostando un icona all'interno del desktop x non fargli aggiungere altre icone
    Public WithEvents pnNuovoMessaggio As NTSPanel
End Class

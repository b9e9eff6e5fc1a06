' Builds and runs a borderless desktop that fills the screen, drawn on lbMenu inside the menu
' form. ConfiguraMenuDesktop sizes the form and adds the Menu and Esci labels, the minimize
' picture, a hidden switch-to list and an optional run box. It then calls CaricaIconeDesktop,
' which rebuilds the program icons from the DesktopIcons setting through AddIconaDesktop; dropping
' a menu entry onto lbMenu adds an icon the same way. ShowMenu opens a FRM__MEND popup, kept in
' the shared frmMend field, listing either a dock submenu or the recent programs plus open
' windows. When the popup closes, FrmMend_Closing reads its strProgOut to delete a dock item,
' switch to an open window or run a program, then disposes it.
Imports DevExpress.XtraBars


Partial Public Class FRMMENU
    Inherits FRM__CHIL

#Region " Dichiarazioni "
#End Region

    ''' <summary>
    ''' nItem 1 and 2 pick a dock submenu and 0 picks the recent and open-window list. Only one
    ''' popup exists at a time: an earlier frmMend is closed first, and its Closing handler disposes
    ''' it and clears the field.
    ''' </summary>
    Private Sub ShowMenu(ByVal nItem As Integer)
        Dim dtiTmp As New DataTable
        Dim nDel As Integer = 0
        Dim strTipoMenu() As String = Nothing
        Dim arRecent As New ArrayList
        Try
            If Not frmMend Is Nothing Then frmMend.Close()
            ' Shift held on its own, without Ctrl or Alt, renames the dock menu instead of opening
            ' it. The recent list (nItem 0) is never renamed.
            If Not (Control.ModifierKeys And Keys.Control) = Keys.Control And Not (Control.ModifierKeys And Keys.Alt) = Keys.Alt And (Control.ModifierKeys And Keys.Shift) = Keys.Shift And nItem <> 0 Then
                RinominaMenuDock(nItem)
            Else
                frmMend = New FRM__MEND
                frmMend.nTipoMenu = nItem
                ' FrmMend_Closing removes this handler itself, so each popup runs it at most once.
                AddHandler frmMend.Closing, AddressOf FrmMend_Closing
                Select Case nItem
                    Case 1, 2

                        frmMend.liPrg.Items.Clear()
                        If Not oMenu.GetSubMenuDock(nItem, dtiTmp) Then Exit Sub
                        For Each drcTmp As DataRow In dtiTmp.Rows
                            ' The description is padded to 100 characters so the routing part
                            ' after "|" starts at column 101, e.g. "Orders" + 94 spaces + "|12.X"
                            ' for MnProgr 12 and MnParam X.
                            frmMend.liPrg.Items.Add(drcTmp.Item("MnDescr").ToString.PadRight(100) & "|" & drcTmp.Item("MnProgr").ToString & "." & drcTmp.Item("MnParam").ToString)
                        Next
                    Case 0
                        frmMend.liPrg.Items.Clear()
                        If Not liRecent Is Nothing Then liRecent.Items.Clear()
                        If oMenu.GetRecent(arRecent, False) Then
                            For i As Integer = 0 To arRecent.Count - 1
                                frmMend.liPrg.Items.Add(arRecent(i))
                            Next
                        End If
                        ' This separator means the case 0 list is never empty, so the empty-list
                        ' exit below only happens for dock submenus or other nItem values.
                        frmMend.liPrg.Items.Add("---------------------------------")
                        'mettiamo in coda anche i menu aperti
                        nDel = 0
                        ' This pass drops switch-to items whose window is no longer open, checking
                        ' each Tag "a|b|n" with ChildIsOpen. After a Dispose the index steps back
                        ' so the item that moves into that slot is checked next. The loop ends
                        ' when the index equals the count, and that includes 0 = 0 when every item
                        ' was removed.
                        If DirectCast(mnuPop.Items(lMenuPassaA), ToolStripDropDownItem).DropDownItems.Count > 0 Then
                            Do
                                strTipoMenu = DirectCast(mnuPop.Items(lMenuPassaA), ToolStripDropDownItem).DropDownItems.Item(nDel).Tag.ToString.Split("|")
                                If Not oMenu.oCld.ChildIsOpen(strTipoMenu(0), strTipoMenu(1), NTSCInt(strTipoMenu(2))) Then
                                    DirectCast(mnuPop.Items(lMenuPassaA), ToolStripDropDownItem).DropDownItems.Item(nDel).Dispose()
                                    nDel -= 1
                                End If
                                nDel += 1
                            Loop While nDel <> DirectCast(mnuPop.Items(lMenuPassaA), ToolStripDropDownItem).DropDownItems.Count
                        End If
                        ' Each remaining open window is added as "text|a|b|n", which is the
                        ' four-field form that FrmMend_Closing sends to PassaA.
                        For nDel = 0 To DirectCast(mnuPop.Items(lMenuPassaA), ToolStripDropDownItem).DropDownItems.Count - 1
                            strTipoMenu = DirectCast(mnuPop.Items(lMenuPassaA), ToolStripDropDownItem).DropDownItems.Item(nDel).Tag.ToString.Split("|")
                            frmMend.liPrg.Items.Add(DirectCast(mnuPop.Items(lMenuPassaA), ToolStripDropDownItem).DropDownItems.Item(nDel).Text.PadRight(100) & "|" & strTipoMenu(0) & "|" & strTipoMenu(1) & "|" & NTSCInt(strTipoMenu(2)))
                        Next
                End Select
                ' An empty popup is thrown away without ever being shown.
                If frmMend.liPrg.Items.Count = 0 Then
                    frmMend.Close()
                    frmMend.Dispose()
                    frmMend = Nothing
                    Exit Sub
                End If
                ' The rows fill the client area, which keeps its height when the form loads.
                frmMend.AutoScaleMode = AutoScaleMode.None
                ' The height is the rows plus the list's border. For example, 5 items of
                ' ItemHeight 16 with Height minus ClientSize.Height of 4 gives a client height of
                ' 84.
                frmMend.ClientSize = New Size(frmMend.ClientSize.Width, frmMend.liPrg.ItemHeight * frmMend.liPrg.Items.Count + frmMend.liPrg.Height - frmMend.liPrg.ClientSize.Height)
                frmMend.liPrg.Height = frmMend.Height
                ' nCurPos 1 puts the popup under the bar; any other value puts it above.
                If nCurPos = 1 Then
                    frmMend.Top = Me.Top + Me.Height
                Else
                    frmMend.Top = Me.Top - frmMend.Height
                End If

                ' The popup's left edge lines up with the button that opened it.
                Select Case nItem
                    Case 1
                        frmMend.Left = cmdMenuDock1.Left
                    Case 2
                        frmMend.Left = cmdMenuDock2.Left
                    Case 0
                        frmMend.Left = cmdDockPassaa.Left
                End Select
                If Not frmMend.liPrg.Items.Count <= 0 Then frmMend.Show()
            End If
        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' The temporary table is cleared on every path, including the early Exit Sub exits.
            dtiTmp.Clear()
        End Try
    End Sub


    ''' <summary>
    ''' Runs whenever the popup closes, whether or not the user picked something.
    ''' </summary>
    Private Sub FrmMend_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim strCodice As String = ""
        Dim arRetProg() As String
        Try
            RemoveHandler frmMend.Closing, AddressOf FrmMend_Closing
            ' An empty strProgOut means the popup closed with no choice, so nothing is done.
            If frmMend.strProgOut <> "" Then
                ' Pending messages are processed and this form is focused again before the choice
                ' is acted on.
                Application.DoEvents() : Me.Focus()
                ' PadRight(10) keeps Substring(0, 7) from throwing on values shorter than seven
                ' characters. For a delete, the code is the third ":" field up to its first "|",
                ' trimmed.
                If frmMend.strProgOut.PadRight(10).Substring(0, 7) = "DELETE:" Then
                    'elimina icona dal menu DOCK
                    arRetProg = frmMend.strProgOut.Split(":")
                    strCodice = arRetProg(2).Substring(0, arRetProg(2).IndexOf("|"c)).Trim
                    oMenu.DeleteItemDock(frmMend.nTipoMenu, strCodice)
                Else
                    ' More than one "|" field marks an open-window entry "text|a|b|n", and fields
                    ' 1 to 3 go to PassaA. A value with no "|" is passed to RunProgr unchanged.
                    arRetProg = frmMend.strProgOut.Split("|")
                    If arRetProg.Length > 1 Then
                        oMenu.PassaA(arRetProg(1), arRetProg(2), NTSCInt(arRetProg(3)))
                    Else
                        RunProgr(frmMend.strProgOut)
                    End If
                End If
            End If
        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' The popup is always disposed and the field cleared, even after an error, so the next
            ' ShowMenu builds a new one.
            frmMend.Dispose()
            frmMend = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Turns the form into the desktop; it must run before CaricaIconeDesktop, which looks up
    ''' lbDesktopMenu by name.
    ''' </summary>
    Private Sub ConfiguraMenuDesktop()
        Try
            'impostazioni generali
            lbMenu.Dock = DockStyle.Fill
            lbMenu.AllowDrop = True
            Me.AllowDrop = True
            Me.FormBorderStyle = FormBorderStyle.None
            Me.MaximizeBox = False
            ' The size is the primary working area divided by dMoltiplicatoreInterfaccia. For
            ' example, 1920x1040 with a multiplier of 1.25 gives 1536 wide and 832 - 1 = 831 high.
            Me.Width = NTSCInt(Screen.PrimaryScreen.WorkingArea.Width / dMoltiplicatoreInterfaccia)
            Me.Height = NTSCInt(Screen.PrimaryScreen.WorkingArea.Height / dMoltiplicatoreInterfaccia) - 1
            ' Setting MinimumSize to the current size stops the desktop from being shrunk.
            Me.MinimumSize = Me.Size
            cmdMenu.Appearance.BorderColor = Color.Black
            cmdMenu.BringToFront()
            cmdMenu.Left = 0
            ' cmdMenu is moved to the bottom-left and then hidden further down; the Menu label
            ' takes its place and uses the same click handler.
            cmdMenu.Top = Me.Height - cmdMenu.Height
            Me.BackColor = Color.Black
            Me.Top = 0
            Me.Left = 0


            ' Failures in here are reported. A missing image file, for example, stops the rest
            ' of the desktop being built.
            Try
                bMinimizza = False
                Me.cmdMenu.Visible = False


                Dim pcMin As New NTSPictureBox
                pcMin.Name = "pcMin"
                pcMin.Height = 22
                pcMin.Width = 22
                pcMin.Top = 0
                ' pcMin sits at the top-right corner of lbMenu, and clicking it goes to
                ' lbChiudiMenu_Click.
                pcMin.Left = Me.lbMenu.Width - pcMin.Width

                pcMin.Parent = Me.lbMenu
                pcMin.ToolTip = "Minimize"
                AddHandler pcMin.Click, AddressOf lbChiudiMenu_Click

                Dim lbTitoloDesktop As New NTSLabel
                lbTitoloDesktop.Name = "lbTitleDesktop"
                lbTitoloDesktop.AutoSize = True
                ' Top is worked out from the label's height with its default font, because the
                ' font is set only afterwards.
                lbTitoloDesktop.Top = Me.Height - lbTitoloDesktop.Height - 5
                lbTitoloDesktop.Left = 240
                lbTitoloDesktop.ForeColor = Color.LightYellow
                lbTitoloDesktop.Font = New Font("Tahoma", 10.0!, FontStyle.Italic, GraphicsUnit.Point, CType(0, Byte))
                lbTitoloDesktop.Text = ""

                Dim lbDesktopMenu As New NTSLabel
                lbDesktopMenu.Name = "lbDesktopMenu"
                lbDesktopMenu.AutoSize = True
                lbDesktopMenu.Top = Me.Height - lbDesktopMenu.Height - 10
                lbDesktopMenu.Left = 0
                lbDesktopMenu.BackColor = Color.Transparent
                lbDesktopMenu.ForeColor = Color.LightYellow
                lbDesktopMenu.Font = New Font("Tahoma", 14.0!, FontStyle.Italic, GraphicsUnit.Point, CType(0, Byte))
                lbDesktopMenu.Text = "Menu"
                ' The Menu label reuses cmdMenu_Click, so it acts like the hidden button.
                AddHandler lbDesktopMenu.Click, AddressOf cmdMenu_Click
                AddHandler lbDesktopMenu.MouseEnter, AddressOf lbDesktopMenu_MouseEnter
                AddHandler lbDesktopMenu.MouseLeave, AddressOf lbDesktopMenu_MouseLeave

                Dim lbDesktopEsci As New NTSLabel
                lbDesktopEsci.Name = "lbDesktopEsci"
                lbDesktopEsci.AutoSize = True
                ' Aligned with lbDesktopMenu's height so both labels sit on the same baseline.
                lbDesktopEsci.Top = Me.Height - lbDesktopMenu.Height - 10
                ' Esci starts 5 px after the Menu label's preferred width, which is measured once
                ' that label's font and text are set.
                lbDesktopEsci.Left = lbDesktopMenu.PreferredWidth + 5
                lbDesktopEsci.BackColor = Color.Transparent
                lbDesktopEsci.ForeColor = Color.LightYellow
                lbDesktopEsci.Font = New Font("Tahoma", 14.0!, FontStyle.Italic, GraphicsUnit.Point, CType(0, Byte))
                lbDesktopEsci.Text = "Esci"
                AddHandler lbDesktopEsci.Click, AddressOf lbDesktopEsci_Click
                AddHandler lbDesktopEsci.MouseEnter, AddressOf lbDesktopMenu_MouseEnter
                AddHandler lbDesktopEsci.MouseLeave, AddressOf lbDesktopMenu_MouseLeave

                Dim liPassaa As New DevExpress.XtraEditors.ListBoxControl
                liPassaa.Name = "liDesktopPassaa"
                liPassaa.Width = 300
                liPassaa.Top = Me.Height - lbDesktopMenu.Height - 10
                ' The switch-to list is 300 px wide at the bottom-right and starts hidden.
                liPassaa.Left = Me.Width - liPassaa.Width - 5
                liPassaa.BackColor = Color.Black
                liPassaa.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
                liPassaa.ForeColor = Color.LightYellow
                liPassaa.Font = New Font("Tahoma", 14.0!, FontStyle.Italic, GraphicsUnit.Point, CType(0, Byte))
                liPassaa.Visible = False
                AddHandler liPassaa.Click, AddressOf liDesktopPassaa_Click
                AddHandler liPassaa.MouseEnter, AddressOf liDesktopPassaa_MouseEnter

                'aggiungi controlli
                lbMenu.Controls.Add(lbTitoloDesktop)
                lbMenu.Controls.Add(lbDesktopMenu)
                lbMenu.Controls.Add(lbDesktopEsci)
                lbMenu.Controls.Add(liPassaa)

                ' DragEnter accepts the drag so DragDrop can run; DragDrop turns the dropped entry
                ' into an icon.
                AddHandler lbMenu.DragEnter, AddressOf pcMenu_DragEnter
                AddHandler lbMenu.DragDrop, AddressOf pcMenu_DragDrop
                Me.lbMenu.Controls.Add(pcMin)
                ' The background picture is skipped in a terminal-server session; AddIconaDesktop
                ' then uses white text so it stays readable on the black back color.
                If Not SystemInformation.TerminalServerSession Then
                    lbMenu.BackgroundImage = Drawing.Image.FromFile(oApp.ChildImageDir & "/" & "menuDesk.jpg")
                End If
                lbMenu.BackgroundImageLayout = ImageLayout.Stretch

                pcMin.Image = Drawing.Image.FromFile(oApp.ChildImageDir & "/" & "deskminim.gif")
                If FRIENDLY Then
                    ' The default "-1" converts to True, so the run box is shown unless the
                    ' setting turns it off. It is 100 px wide and placed 120 px left of pcMin.
                    If CBool(oMenu.GetSettingBus("BS--MENU", "OPZIONI", ".", "VisEsegui", "-1", " ", "-1")) Then
                        edEsegui = New NTSTextBoxStr
                        edEsegui.Dock = DockStyle.None
                        edEsegui.EditValue = ""
                        edEsegui.Top = 0
                        edEsegui.Left = pcMin.Left - 120
                        edEsegui.Name = "edEsegui"
                        edEsegui.NTSDbField = ""
                        edEsegui.NTSForzaVisZoom = False
                        edEsegui.NTSOldValue = ""
                        edEsegui.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
                        edEsegui.Properties.AppearanceDisabled.Options.UseForeColor = True
                        edEsegui.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
                        edEsegui.Properties.MaxLength = 65536
                        edEsegui.RightToLeft = System.Windows.Forms.RightToLeft.No
                        edEsegui.Size = New System.Drawing.Size(100, 20)
                        Me.lbMenu.Controls.Add(edEsegui)
                        edEsegui.NTSSetParam(oMenu, "Run", 0, True)
                    End If
                End If
                ' Icons are loaded last, after the labels they sit among have been added.
                CaricaIconeDesktop()

            Catch exx As Exception
                Dim strRes As String = GestError(exx, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            End Try

        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds every desktop icon from the saved setting; it can be called again to refresh.
    ''' </summary>
    Private Sub CaricaIconeDesktop()
        Dim nNum As Integer = 0
        Dim strChild() As String = Nothing
        Dim strCampi() As String = Nothing
        nNum = 0
        Try
            ' When DisabilitaMenuCompleto is true the Menu label is hidden; otherwise it is shown
            ' again.
            If CBool(oMenu.GetSettingBus("BS--MENU", "OPZIONIUT", ".", "DisabilitaMenuCompleto", "0", " ", "0")) Then
                lbMenu.Controls("lbDesktopMenu").Visible = False
            Else
                lbMenu.Controls("lbDesktopMenu").Visible = True
            End If
Ricomincia:
            ' Disposing a control takes it out of lbMenu.Controls and breaks the For Each. The
            ' scan therefore starts over after each removal, until no control name contains
            ' "CHILD".
            For Each cld As System.Windows.Forms.Control In lbMenu.Controls
                If cld.Name.IndexOf("CHILD") > -1 Then
                    RemoveHandler cld.DoubleClick, AddressOf lbChildDesktop_DoubleClick
                    RemoveHandler cld.MouseMove, AddressOf lbChildDesktop_MouseMove
                    RemoveHandler cld.MouseDown, AddressOf lbChildDesktop_MouseDown
                    RemoveHandler cld.MouseUp, AddressOf lbChildDesktop_MouseUp
                    cld.Dispose()
                    GoTo Ricomincia
                End If
            Next
            ' The setting holds entries separated by "§", each "child|top|left|description". Blank
            ' entries are skipped, including the single empty one an empty setting gives. For
            ' example, "ABCD01|100|40|Orders" becomes icon ABCD01 at top 100, left 40, labelled
            ' Orders.
            strChild = oMenu.GetSettingBus("WinStyle", ".", ".", "DesktopIcons", "", " ", "").Split("§")
            For nNum = 0 To strChild.Length - 1
                If strChild(nNum).Trim <> "" Then
                    strCampi = strChild(nNum).Split("|")
                    AddIconaDesktop(strCampi(0), strCampi(3), NTSCInt(strCampi(1)), NTSCInt(strCampi(2)))
                End If
            Next
        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Adds one 90x90 icon label to lbMenu.
    ''' </summary>
    Private Sub AddIconaDesktop(ByVal strChild As String, ByVal strDeschild As String, ByVal nTop As Integer, ByVal nLeft As Integer)
        Dim lbIcona As NTSLabel = Nothing
        Dim strFileName As String = strChild
        Try
            lbIcona = New NTSLabel

            ' A dot at index 1 or later cuts off the extension; a name that starts with a dot is
            ' left as it is.
            If strFileName.IndexOf(".") > 0.1 Then strFileName = strFileName.Substring(0, strFileName.IndexOf("."))
            ' A "BN" prefix becomes "BS". For example, "BNXX01.dll" tries BSXX01.gif, then
            ' BSXX.gif from the first four characters, then child.gif.
            If strFileName.PadRight(2).Substring(0, 2) = "BN" Then strFileName = "BS" & strFileName.Substring(2)
            If IO.File.Exists(oApp.ChildImageDir & "/" & strFileName & ".gif") Then
                lbIcona.Image = Drawing.Image.FromFile(oApp.ChildImageDir & "/" & strFileName & ".gif")
            Else
                If IO.File.Exists(oApp.ChildImageDir & "/" & strFileName.Substring(0, 4) & ".gif") Then
                    lbIcona.Image = Drawing.Image.FromFile(oApp.ChildImageDir & "/" & strFileName.Substring(0, 4) & ".gif")
                Else
                    lbIcona.Image = Drawing.Image.FromFile(oApp.ChildImageDir & "/" & "child.gif")
                End If
            End If

            lbIcona.ImageAlign = ContentAlignment.TopCenter
            lbIcona.TextAlign = ContentAlignment.BottomCenter
            lbIcona.Size = New Size(90, 90)
            lbIcona.AutoSize = False


            ' CaricaIconeDesktop removes icons by this "CHILD_" prefix, while Tag keeps the child
            ' name unchanged.
            lbIcona.Name = "CHILD_" & strChild.ToUpper
            lbIcona.Text = strDeschild
            If SystemInformation.TerminalServerSession Then lbIcona.ForeColor = Color.White
            lbIcona.Top = nTop
            lbIcona.Left = nLeft
            lbIcona.Tag = strChild
            AddHandler lbIcona.DoubleClick, AddressOf lbChildDesktop_DoubleClick
            AddHandler lbIcona.MouseMove, AddressOf lbChildDesktop_MouseMove
            AddHandler lbIcona.MouseDown, AddressOf lbChildDesktop_MouseDown
            AddHandler lbIcona.MouseUp, AddressOf lbChildDesktop_MouseUp

            lbMenu.Controls.Add(lbIcona)
            ' Alignment runs only after the label has been added to lbMenu.
            DesktopAllineaIcone(lbIcona)
        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Private Sub lbDesktopMenu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The Menu and Esci labels share this handler and the MouseLeave one, which puts back the
        ' starting LightYellow.
        DirectCast(sender, NTSLabel).ForeColor = Color.Red
    End Sub

    Private Sub lbDesktopMenu_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        DirectCast(sender, NTSLabel).ForeColor = Color.LightYellow
    End Sub

    Private Sub pcMenu_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Try
            ' Accepting every effect is what lets DragDrop run on lbMenu.
            e.Effect = DragDropEffects.All
        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' The dragged text must be "name|description|startX|startY". The distance test uses the
    ''' current pointer position, while the icon is placed at e.X and e.Y.
    ''' </summary>
    Private Sub pcMenu_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim strRet As String = ""
        Dim strInput() As String = Nothing
        Dim nX As Integer = 0
        Dim nY As Integer = 0

        Try
            If e.Data Is Nothing Then Exit Sub
            Try
                strRet = e.Data.GetData(DataFormats.Text).ToString
                strInput = strRet.Split("|")
                nX = Control.MousePosition.X
                nY = Control.MousePosition.Y
                ' Mirroring the pointer across the start when it is right of or below it makes the
                ' difference the distance moved. A drop within 19 px of the start on both axes is
                ' ignored. For example, start (500,300) and drop (490,295) or (510,305) is ignored.
                If nX > NTSCInt(strInput(2)) Then nX = NTSCInt(strInput(2)) * 2 - nX
                If nY > NTSCInt(strInput(3)) Then nY = NTSCInt(strInput(3)) * 2 - nY

                'evita il drag and drop senza spostamento
                If NTSCInt(strInput(2)) - nX < 20 And NTSCInt(strInput(3)) - nY < 20 Then Exit Sub

                ' Entries containing SUBM are submenus, and only programs are accepted.
                If strInput(0).IndexOf("SUBM") > -1 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 129539141388730468, "E' possibile aggiungere al menu Desktop solo programmi elencati nel menu di Business"))
                    Exit Sub
                End If
                ' The label is the text after the first "- ", e.g. "12 - Orders" gives "Orders";
                ' the icon's top and left come from the drop point.
                AddIconaDesktop(strInput(0), strInput(1).Substring(strInput(1).IndexOf("- ") + 2), e.Y, e.X)
                ' This flag records that an icon was added by dragging.
                bAddIconDesktop = True

            Catch ex As Exception
                ' Any failure while reading the drop, such as data that isn't text or has fewer
                ' than four fields, shows the same message.
                oApp.MsgBoxErr(oApp.Tr(Me, 129539134503251953, "E' possibile aggiungere al menu Desktop solo programmi elencati nel menu di Business"))
                Exit Sub
            End Try
        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Private Sub liDesktopPassaa_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            liDesktopPassaa_Clear()
        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Private Sub liDesktopPassaa_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim liPassaa As DevExpress.XtraEditors.ListBoxControl
        Try
            ' The list is found by the name given to it in ConfiguraMenuDesktop.
            liPassaa = lbMenu.Controls("liDesktopPassaa")
            If liPassaa.Items.Count <> 0 Then
                ' Runs "passaa:" followed by the list's current text, and only when the list has
                ' items.
                RunProgr("passaa:" & liPassaa.Text)
            End If
            ' Clearing the selection lets a click on the same entry run it again.
            liPassaa.SelectedIndex = -1
            liPassaa = Nothing
        Catch ex As Exception
            Dim strRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class

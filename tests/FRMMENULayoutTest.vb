''' <summary>
''' Drives the main menu form end to end on Mono's X11 WinForms. Most tests start it from
''' command-line switches through AvviaMenu, with the forms it opens recorded by Dialoghi and the
''' messages collected by the test application. They then click its dock links, popup menu, desktop
''' icons and switch-to lists. Clicks are raised by calling the protected mouse handlers through
''' reflection, while drags use real X requests: Mano runs on its own thread and connection, warping
''' the pointer and sending a button release while the UI thread sits in the drag. Tests that change
''' a user's dock rows or desktop icons restore them in Finally, since other tests sign on as the
''' same users.
''' </summary>
Public Class FRMMENULayoutTest
    ''' <summary>The button pressed and let go on the end of the link's name, against its right edge.</summary>
    Private Sub ClickLink(ByVal lnk As LinkLabel, Optional ByVal bShift As Boolean = False)
        FRM__MENDTest.Shift(bShift)
        ' LinkLabel follows its link on a down and up pair over the link text, so both protected
        ' handlers are invoked at x = width - 15, y = 6; for example, a link 120 pixels wide is
        ' hit at 105,6.
        For Each strEvento As String In {"OnMouseDown", "OnMouseUp"}
            GetType(LinkLabel).GetMethod(strEvento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lnk, New Object() {New MouseEventArgs(MouseButtons.Left, 1, lnk.ClientSize.Width - 15, 6, 0)})
        Next
        ' Shift is cleared afterwards so that a shift click does not carry over into later clicks.
        FRM__MENDTest.Shift(False)
    End Sub

    ''' <summary>
    ''' These Xlib entry points let the tests ask the X server which window lies under a point, and
    ''' produce a real pointer move and button release while a drag loop runs.
    ''' </summary>
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal strNome As IntPtr) As IntPtr
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (ByVal hDisplay As IntPtr) As IntPtr
    Private Declare Function XTranslateCoordinates Lib "libX11.so.6" (ByVal hDisplay As IntPtr, ByVal hDa As IntPtr, ByVal hA As IntPtr, ByVal nX As Integer, ByVal nY As Integer, ByRef nXA As Integer, ByRef nYA As Integer, ByRef hFiglio As IntPtr) As Integer
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal hDisplay As IntPtr) As Integer
    Private Declare Function XWarpPointer Lib "libX11.so.6" (ByVal hDisplay As IntPtr, ByVal hDa As IntPtr, ByVal hA As IntPtr, ByVal nXDa As Integer, ByVal nYDa As Integer, ByVal nL As UInteger, ByVal nA As UInteger, ByVal nX As Integer, ByVal nY As Integer) As Integer
    Private Declare Function XSendEvent Lib "libX11.so.6" (ByVal hDisplay As IntPtr, ByVal hFinestra As IntPtr, ByVal bPropaga As Integer, ByVal nMaschera As IntPtr, ByVal pEvento As IntPtr) As Integer
    Private Declare Function XSynchronize Lib "libX11.so.6" (ByVal hDisplay As IntPtr, ByVal bSincrono As Integer) As IntPtr
    Private Declare Function XFlush Lib "libX11.so.6" (ByVal hDisplay As IntPtr) As Integer

    ''' <summary>A hand on its own X connection: while the drag runs, it moves the pointer to p and lets the left button go (an XButtonEvent to hFinestra).</summary>
    Private Function Mano(ByVal p As Point, ByVal hFinestra As IntPtr) As Threading.Thread
        Return New Threading.Thread(Sub()
                                        ' The hand opens its own display connection because it
                                        ' runs off the UI thread, which is blocked inside the drag
                                        ' while these requests are made.
                                        Dim hDisplay As IntPtr = XOpenDisplay(IntPtr.Zero)
                                        ' The first wait gives the UI thread time to enter the
                                        ' drag before the pointer moves.
                                        Threading.Thread.Sleep(500)
                                        ' Moves again near the end, so a drag that started late still sees the pointer over p.
                                        For Each nDx As Integer In {0, 1, 0}
                                            ' With no source window and the root as destination,
                                            ' the pointer goes to absolute screen coordinates; the
                                            ' 0, 1, 0 offsets make successive warps land on
                                            ' different points.
                                            XWarpPointer(hDisplay, IntPtr.Zero, XDefaultRootWindow(hDisplay), 0, 0, 0, 0, p.X + nDx, p.Y)
                                            XFlush(hDisplay)
                                            Threading.Thread.Sleep(700)
                                        Next
                                        ' 192 bytes is the size of an XEvent on a 64-bit system;
                                        ' it is zeroed by hand because AllocHGlobal leaves the
                                        ' memory uninitialised, so serial, subwindow, time and the
                                        ' window-relative x and y go out as zero.
                                        Dim pEvento As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(192)
                                        For i As Integer = 0 To 191 : Runtime.InteropServices.Marshal.WriteByte(pEvento, i, 0) : Next
                                        ' These are 32-bit fields of the 64-bit XButtonEvent
                                        ' layout: type 5 is ButtonRelease, send_event at 16 is
                                        ' set, x_root and y_root at 72 and 76 take p, state 256 at
                                        ' 80 is Button1Mask, button 1 is at 84 and same_screen at
                                        ' 88.
                                        For Each aCampo As Long() In {New Long() {0, 5}, New Long() {16, 1}, New Long() {72, p.X}, New Long() {76, p.Y}, New Long() {80, 256}, New Long() {84, 1}, New Long() {88, 1}}
                                            Runtime.InteropServices.Marshal.WriteInt32(pEvento, CInt(aCampo(0)), CInt(aCampo(1)))
                                        Next
                                        ' These 64-bit fields are the display at 24, the target
                                        ' window at 32 and the root window at 40.
                                        For Each aCampo As Long() In {New Long() {24, hDisplay.ToInt64}, New Long() {32, hFinestra.ToInt64}, New Long() {40, XDefaultRootWindow(hDisplay).ToInt64}}
                                            Runtime.InteropServices.Marshal.WriteInt64(pEvento, CInt(aCampo(0)), aCampo(1))
                                        Next
                                        ' The event goes straight to hFinestra without
                                        ' propagation, under event mask 8, which is
                                        ' ButtonReleaseMask.
                                        XSendEvent(hDisplay, hFinestra, 0, New IntPtr(8), pEvento)
                                        XFlush(hDisplay)
                                        Runtime.InteropServices.Marshal.FreeHGlobal(pEvento)
                                        XCloseDisplay(hDisplay)
                                    End Sub)
    End Function

    ''' <summary>The window that the X server hands a mouse click at the point p (screen coordinates).</summary>
    Private Function FinestraInPunto(ByVal p As Point) As IntPtr
        Dim hDisplay As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim hFinestra As IntPtr = XDefaultRootWindow(hDisplay), hFiglio As IntPtr = IntPtr.Zero, nX As Integer, nY As Integer
        ' Walks down from the root: each call reports the child of hFinestra that contains p, and
        ' the loop stops at the deepest window that has no child there.
        Do
            XTranslateCoordinates(hDisplay, XDefaultRootWindow(hDisplay), hFinestra, p.X, p.Y, nX, nY, hFiglio)
            If hFiglio = IntPtr.Zero Then Exit Do
            hFinestra = hFiglio
        Loop
        XCloseDisplay(hDisplay)
        Return hFinestra
    End Function

    ''' <summary>
    ''' Reads FRMMENU's private frmMend field, the drop-down that the dock links open, so its rows
    ''' can be inspected and clicked.
    ''' </summary>
    Private Function Tendina(ByVal frmMenu As FRMMENU) As FRM__MEND
        Return CType(GetType(FRMMENU).GetField("frmMend", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frmMenu), FRM__MEND)
    End Function

    <Fact>
    Public Sub BarraDockCaricataEAvvioVeloceUnaVolta()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:anna /P:anna", oApp, fmBusExe)
                       Assert.Equal(2, frmMenu.nMenuOld)
                       Assert.Empty(oApp.lMessaggi)
                       Assert.Equal({"Sistema", "CRM", "Messaggi", "Menu X"}, {frmMenu.cmdMenuDock1.Text.Trim, frmMenu.cmdMenuDock2.Text.Trim, frmMenu.cmdPrgDock1.Text.Trim, frmMenu.cmdPrgDock2.Text.Trim})
                       Assert.Same(frmMenu, frmMenu.oMenu.frmBnMenu)
                       ' cmdMenuDock fills mnuPop instead of the drop-down, and more than ten
                       ' items are expected.
                       ClickLink(frmMenu.cmdMenuDock)
                       Assert.True(frmMenu.mnuPop.Items.Count > 10)
                       ' The first program link starts a child directly, so exactly one child is
                       ' open afterwards.
                       ClickLink(frmMenu.cmdPrgDock1)
                       Assert.Equal(1, frmMenu.oMenu.oCld.GetNChildOpen)
                       ' The switch-to link lists open programs in the drop-down; the messages
                       ' program just opened appears as an entry ending in |BNSUMESS|FRMSUMESS|1.
                       ClickLink(frmMenu.cmdDockPassaa)
                       Assert.Contains(Tendina(frmMenu).liPrg.Items.Cast(Of String), Function(s) s.EndsWith("|BNSUMESS|FRMSUMESS|1"))
                       Assert.Empty(oApp.lMessaggi)
                       Dim frmFiglio As Object = Nothing
                       ' The child opened above is closed before exiting; the exit link then asks
                       ' one confirmation and disposes fmBusExe.
                       frmMenu.oMenu.oCld.GetChild(1, "", "", 0, frmFiglio)
                       CType(frmFiglio, Form).Close()
                       ClickLink(frmMenu.cmdDockEsci)
                       Assert.True(fmBusExe.IsDisposed)
                       Assert.Equal({"Confermi l'uscita da SytaVan"}, oApp.lMessaggi)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub TendinaDockScegliCancellaERinomina()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:anna /P:anna", oApp, fmBusExe)
                       Try
                           ClickLink(frmMenu.cmdMenuDock1)
                           ' anna's first dock menu holds two programs, and the list must be at
                           ' least two rows tall so that both show without scrolling.
                           Assert.Equal(2, Tendina(frmMenu).liPrg.Items.Count)
                           Assert.InRange(Tendina(frmMenu).liPrg.ClientSize.Height, Tendina(frmMenu).liPrg.ItemHeight * 2, Integer.MaxValue)
                           ' A plain click on the second row opens that program, the product
                           ' information form.
                           FRM__MENDTest.Clicca(Tendina(frmMenu), 1, False)
                           Assert.IsType(Of FRMINFO)(oDialoghi.lAperti.Last)
                           ClickLink(frmMenu.cmdMenuDock1)
                           ' A shift click on the first row removes it, so only the information
                           ' entry is left when the drop-down reopens; Finally puts that row back
                           ' at position 1,1.
                           FRM__MENDTest.Clicca(Tendina(frmMenu), 0, True)
                           ClickLink(frmMenu.cmdMenuDock1)
                           Assert.StartsWith("Informazioni prodotto", Assert.Single(Tendina(frmMenu).liPrg.Items.Cast(Of String)))
                           ' The answers are used in order by the rename that the shift click on
                           ' the second dock link starts. 'Quattordici ch' has 14 characters, over
                           ' the 13 allowed, so it is refused with the second message and the
                           ' prompt comes back; 'Clienti' is then accepted.
                           oApp.lRisposte.Enqueue("Quattordici ch")
                           oApp.lRisposte.Enqueue("Clienti")
                           ClickLink(frmMenu.cmdMenuDock2, True)
                           Assert.Equal("Il testo selezionato supera i 13 caratteri: riperete", oApp.lMessaggi(1))
                           Assert.Equal(3, oApp.lMessaggi.Count)
                           Assert.Equal("Clienti", frmMenu.cmdMenuDock2.Text.Trim)
                       Finally
                           oApp.DbAp.Execute("INSERT INTO menuoper (mnoopnome, mnolivellopr, mnoliv1pr, mnoliv2pr, mnodescr, mnolivello, mnoliv1, mnoliv2) VALUES (@p0, 2, 1, 1, @p1, 2, 1, 1) ON CONFLICT DO NOTHING", "anna", "Proprieta' e stile")
                           ' The second dock menu's title row, at position 2,0, is renamed back to
                           ' CRM.
                           oApp.DbAp.Execute("UPDATE menuoper SET mnodescr = @p0 WHERE mnoopnome = @p1 AND mnolivellopr = 2 AND mnoliv1pr = 2 AND mnoliv2pr = 0", "CRM", "anna")
                       End Try
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub EseguiCollegaIlProgrammaAlMenuDock()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       ' The handler runs when RunProgr opens FRMESEGUI: it picks the FRMCRCRA2
                       ' entry, links it to the second dock menu with cmdMenu2 and cancels the
                       ' dialog.
                       oDialoghi.Su(Of FRMESEGUI)(Sub(frmEsegui)
                                                      frmEsegui.cbEsegui.Text = "Gestione attivita'" & Space(100) & " |BNCRCRAC.FRMCRCRA2"
                                                      frmEsegui.cmdMenu2.PerformClick()
                                                      frmEsegui.cmdAnnulla.PerformClick()
                                                  End Sub)
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:anna /P:anna", oApp, fmBusExe)
                       Try
                           frmMenu.RunProgr("Esegui_")
                           Assert.Equal("Collegamento eseguito", Assert.Single(oApp.lMessaggi))
                           ClickLink(frmMenu.cmdMenuDock2)
                           Assert.Equal(3, Tendina(frmMenu).liPrg.Items.Count)
                           Assert.EndsWith("|BNCRCRAC.FRMCRCRA2", Tendina(frmMenu).liPrg.Items(2).ToString)
                       Finally
                           ' The link lands as the third item of dock menu 2, row 2,3, which is
                           ' deleted whatever the outcome.
                           oApp.DbAp.Execute("DELETE FROM menuoper WHERE mnoopnome = @p0 AND mnolivellopr = 2 AND mnoliv1pr = 2 AND mnoliv2pr = 3", "anna")
                       End Try
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub LauncherIlClicSulPulsanteMenuApreIlMenu()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:paolo /P:paolo", oApp, fmBusExe)
                       Application.DoEvents()
                       ' The button must be the deepest X window under its own point 10,10;
                       ' otherwise a real click there would reach another window.
                       Assert.Equal(frmMenu.cmdMenu.Handle, FinestraInPunto(frmMenu.cmdMenu.PointToScreen(New Point(10, 10))))
                       Clicca(frmMenu.cmdMenu)
                       Assert.True(frmMenu.mnuPop.Visible)
                       Assert.Equal(17, frmMenu.mnuPop.Items.Count)
                       frmMenu.mnuPop.Close()
                   End Using
               End Sub)
    End Sub

    Private Sub Mouse(ByVal strEvento As String, ByVal ctrl As Control, ByVal nTasto As MouseButtons, Optional ByVal nX As Integer = 5, Optional ByVal nY As Integer = 5)
        ' Calls Control's protected OnMouseDown, OnMouseMove or OnMouseUp by name, at 5,5 in the
        ' control unless another point is given.
        GetType(Control).GetMethod("OnMouse" & strEvento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctrl, New Object() {New MouseEventArgs(nTasto, 1, nX, nY, 0)})
    End Sub

    <Fact>
    Public Sub DesktopIconeTrascinateSpostateAvviateERimosse()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       ' FRMSTYLE is closed as soon as it opens, so launches can be counted
                       ' through oDialoghi.lAperti without leaving the form on screen.
                       oDialoghi.Su(Of FRMSTYLE)(Sub(f) f.Close())
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:luigi /P:luigi", oApp, fmBusExe)
                       ' DesktopIcons holds one entry per icon, separated by §, each written as
                       ' tag|top|left|description; for example, BNSUMESS|100|200 gives the
                       ' location 200,100 checked below.
                       Dim Icone As Func(Of String) = Function() frmMenu.oMenu.GetSettingBus("WinStyle", ".", ".", "DesktopIcons", "", " ", "")
                       Try
                           Assert.Equal(-2, frmMenu.nMenuOld)
                           Assert.Equal({"BNXXSOCI.FRMXXNEWU", "BNSUMESS"}, frmMenu.lbMenu.Controls.Cast(Of Control).Where(Function(c) c.Name.StartsWith("CHILD_")).Select(Function(c) c.Tag.ToString))
                           Assert.Equal(New Point(200, 100), frmMenu.lbMenu.Controls("CHILD_BNSUMESS").Location)
                           Clicca(frmMenu.lbMenu.Controls("lbDesktopMenu"))
                           Dim oSistema As ToolStripMenuItem = CType(frmMenu.mnuPop.Items(0), ToolStripMenuItem)
                           oSistema.ShowDropDown()
                           Application.DoEvents()
                           Dim oVoce As ToolStripItem = oSistema.DropDownItems(0)
                           ' The real cursor is put on the first entry of the Sistema submenu, so
                           ' the drag that mnuClick starts begins over that item.
                           Cursor.Position = oVoce.Owner.PointToScreen(New Point(oVoce.Bounds.X + 5, oVoce.Bounds.Y + 5))
                           ' The hand is started before mnuClick because that call stays inside
                           ' the drag, and the hand's release is aimed at the submenu's window.
                           Mano(New Point(640, 370), oVoce.Owner.Handle).Start()
                           ' Mono drops onto its own window through the X server after DoDragDrop has returned,
                           ' unless each X request waits for the server, as a quick X server does.
                           Dim hDisplay As IntPtr = CType(GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("DisplayHandle", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), IntPtr)
                           ' The handle comes from a private static field of Mono's XplatUIX11, so
                           ' synchronous mode applies to the connection WinForms itself uses; it
                           ' is switched off as soon as mnuClick returns.
                           XSynchronize(hDisplay, 1)
                           frmMenu.mnuClick(oVoce, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                           XSynchronize(hDisplay, 0)
                           Application.DoEvents()
                           frmMenu.mnuPop.Close()
                           Assert.Empty(oDialoghi.lAperti.OfType(Of FRMSTYLE))
                           ' The drop adds a Stile icon at top 300, left 600 without opening
                           ' FRMSTYLE.
                           Assert.EndsWith("§Stile|300|600|Proprieta' e stile§", Icone())
                           Dim lbIcona As Control = frmMenu.lbMenu.Controls("CHILD_STILE")
                           Mouse("Down", lbIcona, MouseButtons.Left)
                           ' Dragging the icon with the cursor at 832,570 moves it to 800,500, and
                           ' the setting stores the new place in top, left order as 500|800.
                           Cursor.Position = New Point(832, 570)
                           Mouse("Move", lbIcona, MouseButtons.Left)
                           Mouse("Up", lbIcona, MouseButtons.Left)
                           Assert.Equal(New Point(800, 500), lbIcona.Location)
                           Assert.EndsWith("§Stile|500|800|Proprieta' e stile§", Icone())
                           ' A down and up with no move in between launches the program instead of
                           ' moving the icon.
                           Mouse("Down", lbIcona, MouseButtons.Left)
                           Mouse("Up", lbIcona, MouseButtons.Left)
                           Assert.IsType(Of FRMSTYLE)(oDialoghi.lAperti.Last)
                           ' A right release asks to remove the shortcut; once answered, the entry
                           ' leaves the setting and only the two starting icons remain.
                           Mouse("Up", lbIcona, MouseButtons.Right)
                           Assert.Equal("Rimuovere il collegamento?", oApp.lMessaggi.Last)
                           Assert.DoesNotContain("Stile", Icone())
                           Assert.Equal(2, frmMenu.lbMenu.Controls.Cast(Of Control).Count(Function(c) c.Name.StartsWith("CHILD_")))
                       Finally
                           ' The icons are written back to their starting value, which the luigi
                           ' tests expect at sign-on.
                           frmMenu.oMenu.SaveSettingBus("WinStyle", ".", ".", "DesktopIcons", "BNXXSOCI.FRMXXNEWU|100|100|Nuovo utente social§BNSUMESS|100|200|Nuovo messaggio§", " ", "SSS", "NNN", "NNN")
                       End Try
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub DesktopEsciAccantoAMenuEDalMenuChiedeDiUscireSenzaIcona()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:luigi /P:luigi", oApp, fmBusExe)
                       ' Answering Cancel declines the exit confirmation, so the menu stays up for
                       ' the second way out.
                       oApp.nRisposta = DialogResult.Cancel
                       Dim lbMenu As Control = frmMenu.lbMenu.Controls("lbDesktopMenu"), lbEsci As Control = frmMenu.lbMenu.Controls("lbDesktopEsci")
                       ' The exit label must sit wholly to the right of the menu label; if it does
                       ' not, the message shows both edges.
                       Assert.True(lbEsci.Left > lbMenu.Right, lbEsci.Left & " <= " & lbMenu.Right)
                       Clicca(lbEsci)
                       Clicca(lbMenu)
                       ' A drag left pending by the click would drop where this hand lets the button go.
                       Dim oMano As Threading.Thread = Mano(New Point(640, 370), frmMenu.mnuPop.Handle)
                       oMano.Start()
                       frmMenu.mnuPop.Items("Esci").PerformClick()
                       ' Join waits until the hand has sent its release, so any drop has happened
                       ' before the icons and messages are checked.
                       oMano.Join()
                       Application.DoEvents()
                       Assert.Equal({"Confermi l'uscita da SytaVan", "Confermi l'uscita da SytaVan"}, oApp.lMessaggi)
                       Assert.Equal(2, frmMenu.lbMenu.Controls.Cast(Of Control).Count(Function(c) c.Name.StartsWith("CHILD_")))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub DesktopProgrammaApertoNellElencoPassaA()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:luigi /P:luigi", oApp, fmBusExe)
                       Dim lbIcona As Control = frmMenu.lbMenu.Controls("CHILD_BNSUMESS")
                       ' A left down and up on the messages icon opens FRMSUMESS and shows the
                       ' switch-to list with its single entry.
                       Mouse("Down", lbIcona, MouseButtons.Left)
                       Mouse("Up", lbIcona, MouseButtons.Left)
                       Dim frmFiglio As Form = Application.OpenForms.OfType(Of FRM__CHIL).Last
                       Assert.Equal("FRMSUMESS", frmFiglio.GetType.Name)
                       Dim liPassaa As ListBox = CType(frmMenu.lbMenu.Controls("liDesktopPassaa"), ListBox)
                       Assert.True(liPassaa.Visible)
                       Assert.EndsWith("|BNSUMESS|FRMSUMESS|1", Assert.Single(liPassaa.Items.Cast(Of String)))
                       ' Hiding the child and choosing its entry in the list must show it again;
                       ' closing it hides the list once no program is open.
                       frmFiglio.Hide()
                       liPassaa.SelectedIndex = 0
                       Clicca(liPassaa)
                       Assert.True(frmFiglio.Visible)
                       frmFiglio.Close()
                       Assert.False(liPassaa.Visible)
                       Assert.Empty(oApp.lMessaggi)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AvvioRistrettoFinisceConIlSuoProgramma()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim frmMenu As FRMMENU = AvviaMenu("/U:admin /P:admin /RESTRICT /R:BNSUMESS", oApp, fmBusExe)
                       ' With /RESTRICT the menu form is moved to Top -5000, out of sight, and the
                       ' /R program is opened as child 1.
                       Assert.Equal(-5000, frmMenu.Top)
                       Dim frmFiglio As Object = Nothing
                       Assert.True(frmMenu.oMenu.oCld.GetChild(1, "", "", 0, frmFiglio))
                       Assert.Equal("FRMSUMESS", frmFiglio.GetType.Name)
                       CType(frmFiglio, Form).Close()
                       Assert.True(fmBusExe.IsDisposed)
                       Assert.Empty(oApp.lMessaggi)
                   End Using
               End Sub)
    End Sub

    ''' <summary>The host of the "*SBS*" menu: it signs on with its own menu entity and hands it to FRMMENU through Init.</summary>
    <Fact>
    Public Sub MenuRidottoSBSPerUnAltroOspite()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing
                       Dim oMenu As CLE__MENU = Entra("mario", oApp)
                       Dim fmOspite As New Form
                       ' fmOspite is given as fmBusExe, and the last check shows that closing the
                       ' menu disposes it.
                       Dim frmMenu As New FRMMENU With {.fmBusExe = fmOspite}
                       frmMenu.Init(oMenu, Nothing, oApp.Ditta, Nothing)
                       ' InitMenu with '*SBS*' builds the reduced menu checked below: nMenuOld -3,
                       ' no top panel and no cePlan.
                       Assert.True(frmMenu.InitMenu("", "*SBS*", fmOspite, Nothing, Ui.ProgramDir))
                       frmMenu.Show()
                       Application.DoEvents()
                       Assert.Equal(-3, frmMenu.nMenuOld)
                       Assert.False(frmMenu.pnTop.Visible)
                       Assert.Null(frmMenu.cePlan)
                       Assert.Empty(oApp.lMessaggi)
                       Clicca(frmMenu.cmdBusMenu)
                       ' The first program under the tree's second root node is run by its node
                       ' name, which opens exactly one child.
                       frmMenu.RunProgr(frmMenu.trMenu.Nodes(1).Nodes(0).Name)
                       Assert.Equal(1, oMenu.oCld.GetNChildOpen)
                       frmMenu.Close()
                       Assert.True(fmOspite.IsDisposed)
                       Assert.Equal({"Confermi l'uscita da SytaVan"}, oApp.lMessaggi)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AvvioBatchRifiutatoScriveNelLogSenzaDialoghi()
        Ui.Run(Sub()
                   Using oDialoghi As New Dialoghi
                       Dim oApp As AppProva = Nothing, fmBusExe As Form = Nothing
                       Dim strLog As String = IO.Path.Combine(IO.Path.GetTempPath(), "SytaVan", "errori.log")
                       ' nRighe counts the lines already in the log, so only lines written by this
                       ' refused sign-on are searched below.
                       Dim nRighe As Integer = If(IO.File.Exists(strLog), IO.File.ReadAllLines(strLog).Length, 0)
                       ' A wrong password with /BATCH must show no message box; the refusal goes
                       ' to the error log instead, and the main form ends disposed or hidden.
                       AvviaMenu("/U:admin /P:sbagliata /BATCH", oApp, fmBusExe, False)
                       Assert.Empty(oApp.lMessaggi)
                       Assert.Contains(IO.File.ReadAllLines(oApp.ErrorLogFile).Skip(nRighe), Function(s) s.EndsWith(" Operatore inesistente o Password non corretta"))
                       Assert.True(fmBusExe.IsDisposed Or Not fmBusExe.Visible)
                   End Using
               End Sub)
    End Sub
End Class

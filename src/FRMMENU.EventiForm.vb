' Handles the menu form's lifecycle events. Load arranges the window according to nMenuOld: zero
' is the classic bar, a positive value is the dock layout, and -1, -2 and -3 are other layouts. It
' also applies the startup flags on oApp, then stores the form and handles in oMenu and starts a
' 100 ms timer. ActivatedFirst settles the company requested at startup and runs any program given
' at launch. Activated runs on every activation: it refocuses the newest modal child, replays a
' saved PassaA request and prunes liPassaa. SizeChanged, FormClosing and Disposed handle re-layout
' and shutdown, and all of these handlers share nMenuOld, oApp, oMenu and bInChiusura.
Imports System.Threading
Imports BN__CHIL.CLN__MENU
Imports BN__CHIL.NTSDockable
Imports BE__MENU.ERP__FRWK
Imports System.ServiceProcess
Imports System.Runtime.InteropServices
Imports DevExpress.Skins
Imports DevExpress.XtraEditors
Imports System.Windows.Forms.Screen

Partial Public Class FRMMENU : Inherits FRM__CHIL
    ''' <summary>
    ''' One Try covers the whole load. An exception part way through, such as Image.FromFile failing
    ''' on a missing file, goes to GestError and skips every later step, including the oMenu wiring
    ''' and the timer start.
    ''' </summary>
    Public Overridable Sub FRMMENU_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim nProcess As Integer = 0
        Try
            ' With AvvioRestrict the form is parked 5000 px above the screen so it stays out of
            ' view, and none of the layout branches run; the oMenu wiring and timer setup after
            ' them still do.
            If oApp.AvvioRestrict Then
                Me.Top = -5000
            Else
                If nMenuOld = -3 Then
                    Me.Opacity = 0
                End If
                ' The tray icon is set up only when neither IsBis nor Batch is set; FRIENDLY picks
                ' friend.ico over child.ico, both taken from ChildImageDir.
                If Not CLN__STD.IsBis Then
                    If Not oApp.Batch Then
                        If CLN__STD.FRIENDLY Then
                            Me.NotifyIcon1.Icon = New System.Drawing.Icon(System.String.Concat(oApp.ChildImageDir, "/friend.ico"))
                        Else
                            Me.NotifyIcon1.Icon = New System.Drawing.Icon(System.String.Concat(oApp.ChildImageDir, "/child.ico"))
                        End If
                        Me.NotifyIcon1.Visible = True
                        ' BalloonTipText acts as a flag here: any value other than "§" or empty
                        ' means a warning is pending. The text is swapped for the backup warning,
                        ' shown for 5000 ms, then emptied so a later load does not repeat it.
                        If Me.NotifyIcon1.BalloonTipText <> "§" And Me.NotifyIcon1.BalloonTipText <> "" Then
                            Me.NotifyIcon1.BalloonTipText = "Attenzione: copie di backup interne non eseguite! " & vbCrLf & vbCrLf & _
                                                      "Verificare in   Menu -> Proprietà -> Archivi" & vbCrLf & vbCrLf & _
                                                      "le date in cui sono stati eseguiti correttamente i backup degli archivi"
                            Me.NotifyIcon1.ShowBalloonTip(5000)
                            Me.NotifyIcon1.BalloonTipText = ""
                        End If
                    End If
                End If

                ' Any non-zero nMenuOld takes this branch; zero falls to the Else branch that
                ' builds the classic bar.
                If nMenuOld <> 0 Then
                    'BUY SUPP DOCK
                    If nMenuOld > 0 Then
                        ' Positive values use the dock layout: OnLoadDock runs first, then
                        ' CaricaVociMenuDock fills its entries.
                        OnLoadDock()
                        CaricaVociMenuDock()
                    Else
                        Me.Left = 0
                        ' Layout -1 starts at the bottom-left of the working area, then moves to
                        ' the Top/Left saved under the profile's Launcher key. The saved position
                        ' is used only if both values are positive and each is below the working
                        ' area's height or width. Example: a 1920x1040 area with saved Top 600 and
                        ' Left 300 is used; a saved Top of 0 leaves the form at the bottom.
                        If nMenuOld = -1 Then
                            Me.Top = PrimaryScreen.WorkingArea.Height - Me.Height

                            Dim nTop As Integer = CLN__STD.NTSCInt(CLN__STD.GetSettingReg("Business", System.String.Concat(oApp.Profilo, "\Launcher"), "Top", "0"))
                            Dim nLeft As Integer = CLN__STD.NTSCInt(CLN__STD.GetSettingReg("Business", System.String.Concat(oApp.Profilo, "\Launcher"), "Left", "0"))
                            If nTop > 0 And nLeft > 0 Then
                                If nTop < PrimaryScreen.WorkingArea.Height And nLeft < PrimaryScreen.WorkingArea.Width Then
                                    Me.Top = nTop
                                    Me.Left = nLeft
                                End If
                            End If
                            Me.lbMenu.BackgroundImage = System.Drawing.Image.FromFile(System.String.Concat(oApp.ChildImageDir, "/menu.jpg"))
                            Me.lbMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                            ' Mono stacks child windows in the order their handles are made, so this
                            ' full-size label would cover cmdMenu and take its clicks: to the front and
                            ' back again puts its window under the button.
                            Me.lbMenu.BringToFront()
                            Me.lbMenu.SendToBack()
                        End If
                        ' Layout -2 builds the desktop menu. Layout -3 builds the new menu and
                        ' leaves Load at once if bInChiusura was set meanwhile, which skips the
                        ' oMenu wiring, timer and later steps.
                        If nMenuOld = -2 Then
                            Me.ConfiguraMenuDesktop()
                        End If
                        If nMenuOld = -3 Then
                            Me.CreaMenuNew()
                            If bInChiusura Then Exit Sub
                        End If
                    End If

                    ' CreaMenu runs for every non-zero layout except -3, unless startup is
                    ' restricted to one named program (AvvioRestrict with a non-empty
                    ' AvvioProgramma).
                    If Not oApp.AvvioRestrict Or oApp.AvvioProgramma = "" Then
                        If nMenuOld <> -3 Then
                            Me.CreaMenu()
                        End If
                    End If
                Else
                    'ALTRI TIPI DI MENU
                    Me.Left = 0
                    ' The classic bar takes its saved Left. It falls back to 0 when the value is
                    ' negative or would push the right edge past the working area. Example: area
                    ' width 1920 and form width 465 give a limit of 1455, so a saved 1600 becomes
                    ' 0.
                    Me.Left = CLN__STD.NTSCInt(CLN__STD.GetSettingReg("Business", System.String.Concat(oApp.Profilo, "\Launcher"), "Left", "0"))
                    If Me.Left > PrimaryScreen.WorkingArea.Width - Me.Width Or Me.Left < 0 Then
                        Me.Left = 0
                    End If
                    ' Top puts the form's height, scaled by dMoltiplicatoreInterfaccia, against
                    ' the working area bottom with 5 px hanging below. Example: area height 1040,
                    ' Height 100 and multiplier 1.5 give 1040 - 150 + 5 = 895.
                    Me.Top = CLN__STD.NTSCInt(PrimaryScreen.WorkingArea.Height - Me.Height * CLN__STD.dMoltiplicatoreInterfaccia + 5)
                    If Not oApp.AvvioRestrict Or oApp.AvvioProgramma = "" Then

                        ' The five tooltips share the same delays, and ShowAlways lets them appear
                        ' while the form is inactive. Only the title tooltip differs: it waits
                        ' 3000 ms before showing, and its text goes through oApp.Tr.
                        Dim oToolTip1 As New ToolTip
                        Me.Text = oApp.NomeProcedura
                        If nMenuOld = -2 Then
                            Me.lbMenu.Controls("lbTitleDesktop").Text = Me.Text
                        End If
                        oToolTip1.AutoPopDelay = 5000
                        oToolTip1.InitialDelay = 1000
                        oToolTip1.ReshowDelay = 500
                        oToolTip1.ShowAlways = True
                        oToolTip1.SetToolTip(Me.liMnucustom, "Per aggiungere voci trascinarle dal menu completo di sinistra " & _
                                          "tenendo premuto il tasto SHIFT ..." + vbCrLf + "Per rimuovere voci click tenendo premuto il tasto SHIFT ...")

                        Dim oToolTip2 As New ToolTip
                        oToolTip2.AutoPopDelay = 5000
                        oToolTip2.InitialDelay = 1000
                        oToolTip2.ReshowDelay = 500
                        oToolTip2.ShowAlways = True
                        oToolTip2.SetToolTip(Me.edEsegui, "Per forzare l'avvio di un programma in VB6 tenere premuto il tasto CTRL")

                        Dim oToolTip3 As New ToolTip
                        oToolTip3.AutoPopDelay = 5000
                        oToolTip3.InitialDelay = 1000
                        oToolTip3.ReshowDelay = 500
                        oToolTip3.ShowAlways = True
                        oToolTip3.SetToolTip(Me.lbEsci, "Chiudi il programma")

                        Dim oToolTip4 As New ToolTip
                        oToolTip4.AutoPopDelay = 5000
                        oToolTip4.InitialDelay = 1000
                        oToolTip4.ReshowDelay = 500
                        oToolTip4.ShowAlways = True
                        oToolTip4.SetToolTip(Me.lbChiudiMenu, "Minimizza il menu")

                        Dim oToolTipTitolo As New ToolTip
                        oToolTipTitolo.AutoPopDelay = 5000
                        oToolTipTitolo.InitialDelay = 3000
                        oToolTipTitolo.ReshowDelay = 500
                        oToolTipTitolo.ShowAlways = True
                        oToolTipTitolo.SetToolTip(Me.lbTitolo, oApp.Tr(Me, 128248945880264703, "Per spostare il menu muovere il mouse tenendo premuto il tasto SINISTRO ..."))

                        ' Every bitmap is read from ChildImageDir. lbCambioDB, lbCambioDitta,
                        ' lbProp, lbHelp and lbProdotto all share cmdbase.gif and have their
                        ' borders removed so only the image shows.
                        Me.lbChiudiMenu.BackgroundImage = System.Drawing.Image.FromFile(System.String.Concat(oApp.ChildImageDir, "/closemenu.gif"))
                        Me.lbChiudiMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                        Me.lbTitolo.BackgroundImage = System.Drawing.Image.FromFile(System.String.Concat(oApp.ChildImageDir, "/menu1.gif"))
                        Me.lbTitolo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                        Me.lbMenu.BackgroundImage = System.Drawing.Image.FromFile(System.String.Concat(oApp.ChildImageDir, "/menu2.gif"))
                        Me.lbMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                        Me.lbEsci.BackgroundImage = System.Drawing.Image.FromFile(System.String.Concat(oApp.ChildImageDir, "/close.gif"))
                        Me.lbEsci.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                        Me.lbCambioDB.BackgroundImage = System.Drawing.Image.FromFile(System.String.Concat(oApp.ChildImageDir, "/cmdbase.gif"))
                        Me.lbCambioDB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                        Me.lbCambioDB.BorderStyle = System.Windows.Forms.BorderStyle.None

                        Me.lbCambioDitta.BackgroundImage = System.Drawing.Image.FromFile(System.String.Concat(oApp.ChildImageDir, "/cmdbase.gif"))
                        Me.lbCambioDitta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                        Me.lbCambioDitta.BorderStyle = System.Windows.Forms.BorderStyle.None

                        Me.lbProp.BackgroundImage = System.Drawing.Image.FromFile(System.String.Concat(oApp.ChildImageDir, "/cmdbase.gif"))
                        Me.lbProp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                        Me.lbProp.BorderStyle = System.Windows.Forms.BorderStyle.None

                        Me.lbHelp.BackgroundImage = System.Drawing.Image.FromFile(System.String.Concat(oApp.ChildImageDir, "/cmdbase.gif"))
                        Me.lbHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                        Me.lbHelp.BorderStyle = System.Windows.Forms.BorderStyle.None


                        Me.lbProdotto.BackgroundImage = System.Drawing.Image.FromFile(System.String.Concat(oApp.ChildImageDir, "/cmdbase.gif"))
                        Me.lbProdotto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                        Me.lbProdotto.BorderStyle = System.Windows.Forms.BorderStyle.None

                        ' The width is fixed at 465 before CreaMenuNew builds the entries.
                        Me.Width = 465

                        Me.CreaMenuNew()

                    End If
                End If
            End If

            ' Once layout is done, the form and handles are stored in oMenu, and oCld is linked
            ' back to oMenu. When fmBusExe is Nothing, hwndBusnet keeps its previous value while
            ' frmBusnet is set to Nothing.
            If Not (Me.fmBusExe Is Nothing) Then oMenu.hwndBusnet = Me.fmBusExe.Handle
            oMenu.hwndBnMenu = Me.Handle()
            oMenu.frmBnMenu = Me
            oMenu.frmBusnet = Me.fmBusExe
            oMenu.oCld.oMenu = oMenu
            If nMenuOld = 0 Then
                ' Above 96 dpi the classic bar's widths, and the Left of lbCambioDitta and
                ' lbProdotto, are scaled by 96/nDpi. Example: at 144 dpi a 300 px pnRight becomes
                ' 300 / 144 * 96 = 200.
                If CLN__STD.nDpi > 96 Then
                    pnRight.Width = CLN__STD.NTSCInt(pnRight.Width / CLN__STD.nDpi * 96)
                    lbCambioDB.Width = CLN__STD.NTSCInt(lbCambioDB.Width / CLN__STD.nDpi * 96)
                    lbCambioDitta.Width = CLN__STD.NTSCInt(lbCambioDitta.Width / CLN__STD.nDpi * 96)
                    lbCambioDitta.Left = CLN__STD.NTSCInt(lbCambioDitta.Left / CLN__STD.nDpi * 96)
                    lbProp.Width = CLN__STD.NTSCInt(lbProp.Width / CLN__STD.nDpi * 96)
                    lbHelp.Width = CLN__STD.NTSCInt(lbHelp.Width / CLN__STD.nDpi * 96)
                    lbProdotto.Width = CLN__STD.NTSCInt(lbProdotto.Width / CLN__STD.nDpi * 96)
                    lbProdotto.Left = CLN__STD.NTSCInt(lbProdotto.Left / CLN__STD.nDpi * 96)
                End If
            ElseIf nMenuOld > 0 Then
                ' Above 96 dpi in the dock layout, one font a point smaller is built and shared by
                ' all seven dock buttons. Their captions get six leading spaces and are
                ' left-aligned.
                If CLN__STD.nDpi > 96 Then
                    Me.cmdMenuDock.Font = New Font(Me.cmdMenuDock.Font.Name, Me.cmdMenuDock.Font.Size - 1, Me.cmdMenuDock.Font.Style)
                    Me.cmdMenuDock1.Font = Me.cmdMenuDock.Font
                    Me.cmdMenuDock2.Font = Me.cmdMenuDock.Font
                    Me.cmdPrgDock1.Font = Me.cmdMenuDock.Font
                    Me.cmdPrgDock2.Font = Me.cmdMenuDock.Font
                    Me.cmdDockPassaa.Font = Me.cmdMenuDock.Font
                    Me.cmdDockEsci.Font = Me.cmdMenuDock.Font
                    Me.cmdMenuDock.Text = "      " & Me.cmdMenuDock.Text
                    Me.cmdMenuDock1.Text = "      " & Me.cmdMenuDock1.Text
                    Me.cmdMenuDock2.Text = "      " & Me.cmdMenuDock2.Text
                    Me.cmdPrgDock1.Text = "      " & Me.cmdPrgDock1.Text
                    Me.cmdPrgDock2.Text = "      " & Me.cmdPrgDock2.Text
                    Me.cmdDockPassaa.Text = "      " & Me.cmdDockPassaa.Text
                    Me.cmdDockEsci.Text = "      " & Me.cmdDockEsci.Text
                    Me.cmdMenuDock.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                    Me.cmdMenuDock1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                    Me.cmdMenuDock2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                    Me.cmdPrgDock1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                    Me.cmdPrgDock2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                    Me.cmdDockPassaa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                    Me.cmdDockEsci.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

                End If
            End If

            ' The 100 ms timer is created only outside IsBis, so timer1 stays unset in that mode;
            ' each tick calls timer1_tick.
            If Not CLN__STD.IsBis Then
                Me.timer1 = New System.Windows.Forms.Timer
                Me.timer1.Interval = 100
                AddHandler Me.timer1.Tick, New EventHandler(AddressOf Me.timer1_tick)
                Me.timer1.Start()
            End If

            If nMenuOld = 0 Then
                VisRam()
            End If

            ' In IsBis mode the tray icon is hidden and the run editor and recent-program combo
            ' are set up. The combo is bound to dttRecentPrg, showing "val" and returning "cod".
            ' The columns are added only when the table has none, because adding an existing
            ' column name to a DataTable throws.
            If CLN__STD.IsBis Then
                Me.NotifyIcon1.Visible = False
                edEseguiProg.NTSSetParam(oMenu, "Run", 0, True)
                cbRecentPrg.NTSSetParam("")
                If dttRecentPrg.Columns.Count = 0 Then
                    dttRecentPrg.Columns.Add("cod", GetType(String))
                    dttRecentPrg.Columns.Add("val", GetType(String))
                End If
                dttRecentPrg.AcceptChanges()
                cbRecentPrg.DataSource = dttRecentPrg
                cbRecentPrg.ValueMember = "cod"
                cbRecentPrg.DisplayMember = "val"
            End If

            ' When oMenu requests it, the automatic update starts once loading is done.
            If oMenu.bAvviaAggLiveAutomatico Then
                AvviaBusAgg(True)
            End If
        Catch ex As Exception
            Dim cErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the first activation only. It reads the Mirto option into bMirto, then settles the
    ''' company and launch program passed on the command line. Errors go to GestError.
    ''' </summary>
    Public Overridable Sub FRMMENU_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ActivatedFirst
        'SE SONO STATI SPECIFICATI DITTA O AVVIO PROGRAMMA DA LINEA DI COMANDO GESTIRLI
        Dim cDittaCambiata As String = ""
        Dim cAvvio As String = ""
        Dim nProcess As Integer = 0
        Try
            bMirto = oMenu.GetSettingBus("BS--MENU", "OPZIONI", ".", "Mirto", "0", " ", "0")

            Me.Text = System.String.Concat(oApp.NomeProcedura, " - ", oApp.Db.Nome, "/", oApp.Ditta, " [", oApp.User.Nome, "]")
            If nMenuOld = -2 Then
                Me.lbMenu.Controls("lbTitleDesktop").Text = Me.Text
            End If
            ' A different DittaCorrente triggers a company change. On a multi-company database,
            ' NetOnly users go through oMenu.CambioDitta starting from DittaCorrente, and others
            ' through oCld.CambioDitta. A single-company database takes DittaCorrente as it
            ' stands.
            If DittaCorrente <> oApp.Ditta Then
                If oMenu.IsDbMultiDitta(oApp.Db.Nome) Then
                    If oApp.User.NetOnly Then
                        cDittaCambiata = Me.oMenu.CambioDitta(Nothing, DittaCorrente, "BN__MENU", "", 0, 0, 0, 0, 0, 0, False, False)
                    Else
                        cDittaCambiata = Me.oMenu.oCld.CambioDitta()
                    End If

                Else
                    cDittaCambiata = DittaCorrente
                End If
                ' An empty result leaves the current company unchanged. A result equal to
                ' oApp.Ditta shuts the menu down through Fine(False) and closes fmBusExe. Any
                ' other value becomes the current company, and the window title, desktop title,
                ' classic title and tray text are rebuilt to match.
                If cDittaCambiata = "" Then
                Else
                    If cDittaCambiata = oApp.Ditta Then
                        Me.oMenu.Fine(False)
                        Me.fmBusExe.Close()
                        Exit Sub
                    End If
                    oApp.SetDittaCorrente(cDittaCambiata)
                    Me.Text = System.String.Concat(oApp.NomeProcedura, " - ", oApp.Db.Nome, "/", oApp.Ditta, " [", oApp.User.Nome, "]")
                    If nMenuOld = -2 Then
                        Me.lbMenu.Controls("lbTitleDesktop").Text = Me.Text
                    End If
                    If nMenuOld = 0 Then
                        ' The classic title is left-padded with 70 spaces times the interface
                        ' multiplier, e.g. 105 spaces at 1.5, before "Db/Ditta [User]".
                        Me.lbTitolo.Text = System.String.Concat("".PadLeft(CLN__STD.NTSCInt(70 * CLN__STD.dMoltiplicatoreInterfaccia)), oApp.Db.Nome, "/", oApp.Ditta, " [", oApp.User.Nome, "]")
                    End If
                    NotifyIcon1.Text = Me.Text
                End If
            End If
            If nMenuOld = 0 Then

                Me.AggRecent()

                Dim nHeightOutsideWorkArea As Integer
                ' The big variant first sets Top to 0 so the full working height fits. trMenu then
                ' gets whatever height is left between the title and edEsegui at the top and
                ' lbMenu at the bottom.
                If Me.bBigMenu Then
                    ' nHeightOutsideWorkArea is the part of the primary screen outside the working area, for
                    ' example 1080 - 1040 = 40. The lower controls are stacked upward from the
                    ' bottom. lbCambioDitta shares a row with lbCambioDB, and lbProdotto shares
                    ' one with lbHelp.
                    nHeightOutsideWorkArea = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height
                    Me.Top = 0
                    Me.Height = PrimaryScreen.WorkingArea.Height
                    Me.Width = 490
                    Me.lbMenu.Width = Me.Width
                    Me.trMenu.Height = Me.Height - Me.lbTitolo.Height - Me.edEsegui.Height - Me.lbMenu.Height
                    Me.lbTitolo.BackColor = Color.Black
                    Me.lbProdotto.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - nHeightOutsideWorkArea + 5
                    Me.lbHelp.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - nHeightOutsideWorkArea + 5
                    Me.lbProp.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - Me.lbProp.Height - nHeightOutsideWorkArea + 5
                    Me.lbCambioDB.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - Me.lbProp.Height - Me.lbCambioDB.Height - nHeightOutsideWorkArea + 5
                    Me.lbCambioDitta.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - Me.lbProp.Height - Me.lbCambioDB.Height - nHeightOutsideWorkArea + 5
                    Me.liPassaa.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - Me.lbProp.Height - Me.lbCambioDB.Height - Me.liPassaa.Height - nHeightOutsideWorkArea
                    Me.lbPassaa.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - Me.lbProp.Height - Me.lbCambioDB.Height - Me.liPassaa.Height - Me.lbPassaa.Height - nHeightOutsideWorkArea
                    Me.liMnucustom.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - Me.lbProp.Height - Me.lbCambioDB.Height - Me.liPassaa.Height - Me.lbPassaa.Height - Me.liMnucustom.Height - nHeightOutsideWorkArea
                    Me.lbCustom.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - Me.lbProp.Height - Me.lbCambioDB.Height - Me.liPassaa.Height - Me.lbPassaa.Height - Me.liMnucustom.Height - Me.lbCustom.Height - nHeightOutsideWorkArea
                    ' liRecent stretches from its own Top down to lbCustom, filling the gap left
                    ' by the stacked rows.
                    Me.liRecent.Height = Me.lbCustom.Top - Me.liRecent.Top
                    ' With Height equal to the working area height, this resolves to Top = 5, e.g.
                    ' 1040 - 1040 + 5.
                    Me.Top = PrimaryScreen.WorkingArea.Height - Me.Height + 5
                End If

                ' The title text is drawn in a partly transparent blue (alpha 100), and the lists
                ' and tree take the form's back colour.
                Me.lbTitolo.ForeColor = Color.FromArgb(100, 0, 90, 154)
                Me.trMenu.BackColor = Me.BackColor
                Me.liRecent.BackColor = Me.BackColor
                Me.liPassaa.BackColor = Me.BackColor
                Me.liMnucustom.BackColor = Me.BackColor
            End If
            ' Layout -3 is sized at 1024x760 in IsBis mode. Otherwise it takes the working area
            ' divided by the interface multiplier, e.g. 1920x1040 at 1.25 gives 1536x832. The
            ' social menu is initialised after sizing.
            If nMenuOld = -3 Then
                If CLN__STD.IsBis Then
                    Me.Width = 1024
                    Me.Height = 760
                Else
                    Me.Width = CLN__STD.NTSCInt(PrimaryScreen.WorkingArea.Width / CLN__STD.dMoltiplicatoreInterfaccia)
                    Me.Height = CLN__STD.NTSCInt(PrimaryScreen.WorkingArea.Height / CLN__STD.dMoltiplicatoreInterfaccia)
                End If
                InizializzaMenuSocial()
            End If
            If oApp.AvvioProgramma <> "" Then
                ' Dispatch of the program given at launch. Names containing ".EXE" or not starting
                ' with "B" run as they are, in upper case. A "BS" prefix keeps the name as the
                ' class and uses "CLS" plus the rest as the namespace, so "BSXXAGG" gives
                ' "CLSXXAGG". Any other name opens form "FRM" plus the rest in SytaVan.
                If oApp.AvvioProgramma.ToUpper().IndexOf(".EXE") > -1 Or oApp.AvvioProgramma.Substring(0, 1).ToUpper <> "B" Then
                    oMenu.RunChild(oApp.AvvioProgramma.ToUpper(), "", cAvvio, oApp.Ditta, "", oApp.AvvioProgramma.ToUpper(), Nothing, oApp.AvvioProgrammaParametri, False, False, nProcess)
                ElseIf oApp.AvvioProgramma.Substring(0, 2).ToUpper = "BS" Then
                    'AGGIORNAMENTO O SERVIZIO
                    Dim cBusinessClass As String = oApp.AvvioProgramma
                    Dim cNameSpace As String = "CLS" + oApp.AvvioProgramma.Substring(2)
                    oMenu.RunChild(cBusinessClass, cNameSpace, cAvvio, oApp.Ditta, "", "", Nothing, oApp.AvvioProgrammaParametri, False, False, nProcess)
                Else
                    oMenu.RunChild("SytaVan", "FRM" & oApp.AvvioProgramma.Substring(2).ToUpper(), cAvvio, oApp.Ditta, "", oApp.AvvioProgramma, Nothing, oApp.AvvioProgrammaParametri, False, False, nProcess)
                End If
                ' After dispatching the launch program, the handler ends.
                Exit Sub

            End If

        Catch ex As Exception
            Dim cMessErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on every activation. The desktop PassaA list is cleared before any other step.
    ''' </summary>
    Public Overridable Sub FRMMENU_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim bFlash As Boolean = False
        Dim oDt As New DataTable
        Dim i As Integer = 0
        Me.liDesktopPassaa_Clear()
        '================
        'All'activated, se esiste apro o porto in primo piano il primo dei modal
        '================
        If (nMenuOld = -2 Or nMenuOld = -3) And Not oMenu Is Nothing Then
            ' In layouts -2 and -3, the last entry of oChildModal, the newest modal child, gets
            ' focus.
            If oMenu.oChildModal.Count > 0 Then
                oMenu.oChildModal(oMenu.oChildModal.Count - 1).Focus()
            End If
        End If
        If nMenuOld = -2 Or nMenuOld = -3 Then
            If Not oMenu Is Nothing Then
                ' strFormActiveWhenAppLostFocus holds pipe-separated fields for PassaA. For
                ' example "A|B|3" calls PassaA("A", "B", 3). The field is then emptied so the
                ' request is replayed only once.
                Dim cParMemo() As String = oMenu.strFormActiveWhenAppLostFocus.Split("|"c)
                If cParMemo.Length > 1 Then
                    oMenu.PassaA(cParMemo(0), cParMemo(1), CLN__STD.NTSCInt(cParMemo(2)))
                End If
                oMenu.strFormActiveWhenAppLostFocus = ""
            End If
        End If
        'PER I MENU DIVERSI DAL CLASSICO NON VIENE APPLICATO NULLA
        If nMenuOld <> 0 Then
            ' The remaining title refresh and list pruning apply only to the classic bar.
            Exit Sub
        End If
        Me.Text = System.String.Concat(oApp.NomeProcedura, " - ", oApp.Db.Nome, "/", oApp.Ditta, " [", oApp.User.Nome, "]")
        Me.lbTitolo.Text = System.String.Concat("".PadLeft(CLN__STD.NTSCInt(70 * CLN__STD.dMoltiplicatoreInterfaccia)), oApp.Db.Nome, "/", oApp.Ditta, " [", oApp.User.Nome, "]")


        '================
        'Flash dei passaa aperti
        '================
        i = 0
        If liPassaa.Items.Count > 0 Then
            Dim cChildsArray() As String
            Do

                ' Each liPassaa item is pipe-separated, and fields 1 to 3 identify a child for
                ' ChildIsOpen. After a removal, i steps back so the item that moved into slot i is
                ' checked next. Example: with A closed and B open, A is removed, i returns to 0,
                ' and B is checked.
                cChildsArray = liPassaa.Items(i).ToString().Split("|"c)
                If Not oMenu.oCld.ChildIsOpen(cChildsArray(1), cChildsArray(2), CLN__STD.NTSCInt(cChildsArray(3))) Then
                    liPassaa.Items.RemoveAt(i)
                    i -= 1
                End If
                i += 1
            Loop Until i = liPassaa.Items.Count
        End If

    End Sub
    ''' <summary>
    ''' Only layout -2 reflows the desktop PassaA area on resize; any exception from it is
    ''' discarded.
    ''' </summary>
    Private Sub FRMMENU_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
            If nMenuOld = -2 Then
                Me.DesktopCalcolaTopDesktopPassaa()
            End If

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' bInChiusura lets a close already under way pass straight through. A user close is cancelled
    ''' and routed to RunProgr, using "Esci." when no user name is set and "Esci" otherwise, so exit
    ''' goes through the menu's own path. Other close reasons fall through to the cleanup below.
    ''' </summary>
    Public Overridable Sub FRMMENU_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If bInChiusura Then
            Exit Sub
        End If
        If e.CloseReason = CloseReason.UserClosing Then
            If oApp.User.Nome = "" Then
                Me.RunProgr("Esci.")
            Else
                Me.RunProgr("Esci")
            End If
            e.Cancel = True
            Exit Sub
        End If
        Try

            ' Each cleanup step has its own Try so a failure in one does not skip the rest.
            ' Disposing NotifyIcon1 removes the tray icon before frmMend closes and oMenu.Fine
            ' runs.
            Try
                Me.NotifyIcon1.Dispose()
            Catch

            End Try

            Try
                If Not frmMend Is Nothing Then
                    frmMend.Close()
                End If
            Catch

            End Try
            Try
                oMenu.Fine(False)
            Catch

            End Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' On disposal, oMenu.Fine(False) runs again after the FormClosing cleanup, and fmBusExe is
    ''' closed. Every exception is discarded, including the one raised when fmBusExe is Nothing.
    ''' </summary>
    Public Overridable Sub FRMMENU_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        Try
            oMenu.Fine(False)
            Me.fmBusExe.Close()
        Catch ex As Exception
        End Try
    End Sub


End Class

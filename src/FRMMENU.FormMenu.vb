' Implements the main menu form's behaviour: launching an external update program, rebuilding the
' whole menu after a change of user, computing a big-character resize factor, and running programs
' from the menu tree, the recent list and the run box. Most of the code shares form state:
' nMenuOld holds the layout mode returned by AttivaMenuSocial, and 0 and -3 are the modes the code
' branches on. dtMenu supplies the rows for nodes added to the tree on click, and strPrgTorun
' receives the node a click selects. Every run path ends in RunProgr, which gets a program key
' taken from a tree node Name, a recent-list entry or text typed in edEsegui. On Enter, edEsegui
' first tries a short letter path through the tree, then a file-name lookup, then tree-name
' matching.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__APP
Imports System.IO

Partial Public Class FRMMENU

    Inherits SytaVan.FRM__CHIL

#Region "Dichiarazioni"

#End Region

#Region "Dispose"
    ''' <summary>
    ''' The timer Tick handlers are removed and the timers stopped before disposal, so a pending
    ''' tick cannot reach a form being torn down. Setting the fields to Nothing makes a second
    ''' Dispose call skip them. The designer components are released only when disposing is True.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not tmLock Is Nothing Then
            RemoveHandler tmLock.Tick, New System.EventHandler(AddressOf tmLock_Tick)
            tmLock.Stop()
            tmLock.Dispose()
            tmLock = Nothing
        End If
        If Not tmUpdateSocial Is Nothing Then
            RemoveHandler tmUpdateSocial.Tick, New System.EventHandler(AddressOf tmUpdateSocial_Tick)
            tmUpdateSocial.Stop()
            tmUpdateSocial.Dispose()
            tmUpdateSocial = Nothing
        End If

        If disposing AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

#Region "Codice Utente"

    ''' <summary>
    ''' Returns True only after Process.Start has run. It returns False if the executable is
    ''' missing, if any child program is still open, or if the user declines. An exception is logged
    ''' by GestError and leaves the default False. The method does not close the application itself;
    ''' the True result is what a caller can act on.
    ''' </summary>
    Public Overridable Function AvviaBusAgg(ByVal bLive As Boolean) As Boolean
        Dim strDir As String
        Dim strExe As String
        Dim strParam As String
        Dim str64 As String
        Try
            str64 = ""
            ' The executable name depends on two flags: on a 64-bit system with FRIENDLY set it
            ' becomes "Friendlyagg64.exe", otherwise "Busagg.exe" or "Busagg64.exe".
            If IsWin64Bit() Then str64 = "64"
            strExe = "Busagg" & str64 & ".exe"
            If FRIENDLY Then strExe = "Friendlyagg" & str64 & ".exe"
            strDir = GetSettingReg("Business", oApp.Profilo & "\Busagg", "BusAggDir", " ")
            ' A directory read from the registry without a trailing backslash gets one, so that
            ' directory and file name concatenate into a valid path.
            If strDir.Length > 0 Then
                If strDir.Substring(strDir.Length - 1) <> "\" Then strDir &= "\"
            End If
            If Not File.Exists(strDir & strExe) Then
                oApp.MsgBoxErr(oApp.Tr(Me, 129945045034655906, "File |" & strDir & strExe & "| inesistente"))
                Return False
            End If
            ' The open-children check comes before the confirmation, so the user is never asked to
            ' confirm an update that would be refused anyway.
            If oMenu.oCld.GetNChildOpen > 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 129945046519139933, "Per avviare il programma degli aggiornamenti tutti i programmi di |" & oApp.NomeProcedura & "| devono essere chiusi"))
                Return False
            End If
            ' Live mode skips the confirmation dialog; only an interactive start asks the user.
            If Not bLive Then
                If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 129945045850629558, "Chiudere |" & oApp.NomeProcedura & "| ed avviare il programma degli aggiornamenti?")) = DialogResult.No Then
                    Return False
                End If
            End If
            ' The profile .cfg path is wrapped in quotes so a network directory containing spaces
            ' stays a single argument.
            strParam = "/FILEPROFILO=""" & oApp.NetDir & "\" & oApp.Profilo & ".cfg"""
            If bLive Then strParam &= " /LIVE"
            Process.Start(strDir & strExe, strParam)
            Return True
        Catch ex As Exception
            Dim strRis As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the menu from scratch after a user change. It clears the child cache, destroys the
    ''' GUI and every control, and resets the form to a tiny window at the origin. It then
    ''' recomputes the layout mode, recreates the GUI, reruns the load handler and applies the
    ''' mode-specific geometry. Returns True on success; an exception is logged and returns the
    ''' default False.
    ''' </summary>
    Overridable Function RicaricaMenuCambioUtente() As Boolean
        Dim nHeightOutsideWorkArea As Integer
        Try

            oMenu.ChildCacheDeleteAll()

            DistruggiGui()
            ' DistruggiControlli is called repeatedly until the Controls collection is empty, so
            ' controls left behind by one pass are removed by the next.
            While Me.Controls.Count > 0
                Me.DistruggiControlli(Me)
            End While

            Me.BackgroundImage = Nothing 'ho perso lo sfondo ricaricando il menu dopo il cambio di utente
            Me.BackColor = System.Drawing.SystemColors.Window
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
            ' The minimum size is cleared first so that the 10x10 size actually applies and later
            ' layout starts from known geometry.
            Me.MinimumSize = New System.Drawing.Size(0, 0)
            Me.Height = 10
            Me.Width = 10
            Me.Top = 0
            Me.Left = 0
            ' The returned mode is stored in nMenuOld, which the title padding and both layout
            ' branches below read, so this call must precede them.
            nMenuOld = AttivaMenuSocial(bMinimizza, strMinimizza, bBigMenu)
            Me.CreaGuiMenu()
            Me.FRMMENU_Load(Me, Nothing)
            Me.AggRecent()
            Me.Text = oApp.NomeProcedura & " - " & oApp.Db.Nome & "/" & oApp.Ditta & " [" & oApp.User.Nome & "]"
            If nMenuOld = 0 Then
                ' The padding is 70 spaces scaled by the interface multiplier; for example, a
                ' multiplier of 1.5 gives 105 leading spaces before "db/company [user]".
                Me.lbTitolo.Text = "".PadLeft(NTSCInt(70 * dMoltiplicatoreInterfaccia)) & oApp.Db.Nome & "/" & oApp.Ditta & " [" & oApp.User.Nome & "]"
            End If
            If Not Me.NotifyIcon1 Is Nothing Then
                Me.NotifyIcon1.Text = Me.Text
            End If
            Me.SetLookAndFeel(bMinimizza, strMinimizza, bBigMenu)
            Me.Refresh()
            ' Mode -3 fills the primary working area divided by the multiplier. For example, a
            ' 1920-pixel-wide area with a multiplier of 1.25 gives a 1536-pixel-wide form. The
            ' social menu is then initialised on that size.
            If nMenuOld = -3 Then
                Me.Left = 0
                Me.Top = 0
                Me.Width = NTSCInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width / dMoltiplicatoreInterfaccia)
                Me.Height = NTSCInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height / dMoltiplicatoreInterfaccia)
                Me.InizializzaMenuSocial()
            ElseIf nMenuOld = 0 Then
                ' In mode 0 with the big menu, the form takes the full working-area height and is
                ' 490 pixels wide. The bottom labels are stacked upward: each Top subtracts the
                ' heights of the items below it plus the strip outside the working area. For
                ' example, bounds 1080 and working area 1040 give 40.
                If bBigMenu Then
                    nHeightOutsideWorkArea = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height
                    Me.Top = 0
                    Me.Height = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height
                    Me.Width = 490
                    Me.lbMenu.Width = Me.Width
                    Me.trMenu.Height = Me.Height - Me.lbTitolo.Height - Me.edEsegui.Height - Me.lbMenu.Height
                    Me.lbTitolo.BackColor = Color.Black
                    Me.lbProdotto.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - nHeightOutsideWorkArea + 5
                    Me.lbHelp.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - nHeightOutsideWorkArea + 5
                    Me.lbProp.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - Me.lbProp.Height - nHeightOutsideWorkArea + 5
                    Me.lbCambioDB.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - Me.lbProp.Height - Me.lbCambioDB.Height - nHeightOutsideWorkArea + 5
                    ' lbCambioDitta gets the same Top as lbCambioDB, so both sit on one row.
                    Me.lbCambioDitta.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - Me.lbProp.Height - Me.lbCambioDB.Height - nHeightOutsideWorkArea + 5
                    Me.liPassaa.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - Me.lbProp.Height - Me.lbCambioDB.Height - Me.liPassaa.Height - nHeightOutsideWorkArea
                    Me.lbPassaa.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - Me.lbProp.Height - Me.lbCambioDB.Height - Me.liPassaa.Height - Me.lbPassaa.Height - nHeightOutsideWorkArea
                    Me.liMnucustom.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - Me.lbProp.Height - Me.lbCambioDB.Height - Me.liPassaa.Height - Me.lbPassaa.Height - Me.liMnucustom.Height - nHeightOutsideWorkArea
                    Me.lbCustom.Top = Me.Height - Me.lbMenu.Height - Me.lbHelp.Height - Me.lbProp.Height - Me.lbCambioDB.Height - Me.liPassaa.Height - Me.lbPassaa.Height - Me.liMnucustom.Height - Me.lbCustom.Height - nHeightOutsideWorkArea
                    ' The recent list is stretched down to the top of lbCustom, filling whatever
                    ' space the stacked labels leave.
                    Me.liRecent.Height = Me.lbCustom.Top - Me.liRecent.Top
                    ' Because Height equals the working-area height, this normally places the form
                    ' 5 pixels below the top edge.
                    Me.Top = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height + 5

                End If
            End If
            If nMenuOld = -3 Then
                Me.Opacity = 100
            End If
            Return True
        Catch ex As Exception
            Dim strRis As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

#End Region

#Region "form menu"
    Private Sub CalcolaBigCharResizeFactor()
        ' bBigChar is set before BIGCHAR2 is rewritten below; "BIGCHAR2" contains "BIGCHAR", so it
        ' is True in that mode too.
        oApp.bBigChar = oApp.InputMode.IndexOf("BIGCHAR") > -1
        ' Every mode other than STD and BIGCHAR2 scales against a 600-pixel reference height. On
        ' screens 600 pixels tall or smaller the factor is left unchanged.
        If oApp.InputMode <> "STD" And oApp.InputMode <> "BIGCHAR2" Then
            If System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height > 600 Then
                ' The factor is the working-area height over 600, rounded to two decimals, then
                ' multiplied by 96/nDpi above 96 dpi and floored at 1. For example, 1080 pixels
                ' gives 1.8, which becomes 1.44 at 120 dpi.
                oApp.BigCharResizeFactor = NTSCDec(Math.Round(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height / 600, 2))
                '''ritocco per gestire standardmente i dpi
                If nDpi > 96 Then
                    oApp.BigCharResizeFactor = NTSCDec(Math.Round((oApp.BigCharResizeFactor / nDpi) * 96, 2))
                End If
                If oApp.BigCharResizeFactor <= 1 Then
                    oApp.BigCharResizeFactor = 1
                End If
            End If
        End If
        ' BIGCHAR2 uses a 768-pixel reference instead. For example, 1080/768 rounds to 1.41, and
        ' at 144 dpi that becomes 0.94, which is clamped to 1. The mode is then rewritten to
        ' BIGCHAR, so later code sees only BIGCHAR.
        If oApp.InputMode = "BIGCHAR2" Then
            If System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height > 768 Then
                oApp.BigCharResizeFactor = NTSCDec(Math.Round(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height / 768, 2))
                '''ritocco per gestire standardmente i dpi
                If nDpi > 96 Then
                    oApp.BigCharResizeFactor = NTSCDec(Math.Round((oApp.BigCharResizeFactor / nDpi) * 96, 2))
                End If
                If oApp.BigCharResizeFactor <= 1 Then
                    oApp.BigCharResizeFactor = 1
                End If
            End If
            If oApp.InputMode = "BIGCHAR2" Then
                oApp.InputMode = "BIGCHAR"
            End If
        End If
    End Sub

    ''' <summary>
    ''' In Bis mode, clicking a leaf fills it from dtMenu. A tag "n" gets level-2 children tagged
    ''' "n-m", a tag "n-m" gets level-3 children tagged "n-m-k", and three-part tags get nothing.
    ''' Because only childless nodes are filled, a second click does not duplicate children. The
    ''' remaining handling records the program to run, or expands and collapses the node.
    ''' </summary>
    Public Overridable Sub trMenu_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trMenu.NodeMouseClick
        Dim A_sArg() As String = Nothing
        Dim strArg, strInimenu As String
        Dim nodeNew As TreeNode
        Dim row, rowv3 As DataRow
        Dim rowMenu() As DataRow
        Dim rowAppa() As DataRow
        Dim A_sPAdre() As String
        strArg = ""
        strInimenu = ""
        nodeNew = Nothing

        If IsBis() Then
            If e.Node Is Nothing Then
                GoTo SkipBisMenu
            End If
            If e.Node.Nodes.Count = 0 Then
                strArg = e.Node.Tag.ToString
                If strArg.Contains("-") Then 'mlivello=3, ha 3 livelli
                    If strArg.Split("-").Length > 2 Then
                        GoTo SkipBisMenu
                    End If
                    ' The two tag parts are put directly into the DataTable filter, and the rows
                    ' are sorted by the third level.
                    rowAppa = dtMenu.Select("mnlivello = 3 and mnliv1 = " & strArg.Split("-")(0) & " and mnliv2 = " & strArg.Split("-")(1), "mnliv3")
                    For Each rowv3 In rowAppa
                        strInimenu = RitornaInimenu(Val(rowv3("MnLiv3").ToString), True)
                        nodeNew = New TreeNode
                        nodeNew.Text = strInimenu & rowv3("MnDescr").ToString
                        nodeNew.Name = CompilaNameMenu(rowv3)
                        nodeNew.Tag = rowv3("MnLiv1").ToString & "-" & rowv3("MnLiv2").ToString & "-" & rowv3("MnLiv3").ToString
                        e.Node.Nodes.Add(nodeNew)
                        nodeNew.ImageIndex = 1  'Immagine cartella chiusa
                        nodeNew.SelectedImageIndex = 1  'Immagine cartella chiusa
                    Next
                Else
                    rowMenu = dtMenu.Select("mnlivello = 2 and mnliv1 = " & strArg, "mnliv2")
                    For Each row In rowMenu
                        strInimenu = RitornaInimenu(Val(row("MnLiv2").ToString), True)
                        nodeNew = New TreeNode
                        nodeNew.Text = strInimenu & row("MnDescr").ToString
                        nodeNew.Name = CompilaNameMenu(row)
                        nodeNew.Tag = row("MnLiv1").ToString & "-" & row("MnLiv2").ToString
                        e.Node.Nodes.Add(nodeNew)
                        ' Level-2 rows whose Name contains SUBM get image 0, marking them as
                        ' further submenus; the others get image 1.
                        If nodeNew.Name.ToUpper.IndexOf("SUBM") > -1 Then
                            nodeNew.ImageIndex = 0  'Immagine cartella chiusa
                            nodeNew.SelectedImageIndex = 0  'Immagine cartella chiusa
                        Else
                            nodeNew.ImageIndex = 1  'Immagine cartella chiusa
                            nodeNew.SelectedImageIndex = 1  'Immagine cartella chiusa
                        End If
                    Next
                End If
                trMenu.SelectedNode = e.Node
            End If
        End If
SkipBisMenu:

        ' Clicks beyond x = 325 stop here. Any Bis children have already been added by that point,
        ' but no program is recorded and no node is toggled.
        If e.X > 325 Then
            Return
        End If
        If Not edEseguiProg Is Nothing Then
            edEseguiProg.Text = ""
        End If


        ' Only a leaf clicked while the form has focus is recorded; the node Name is the program
        ' key later passed on to run.
        If e.Node.Nodes.Count = 0 And Me.ContainsFocus Then
            strPrgTorun = e.Node.Name.ToString
        End If
        If Not IsBis() Then
            If e.Node.Nodes.Count > 0 And Me.ContainsFocus Then
                ' Outside Bis mode, expansion toggles only when the click lies right of the node's
                ' bounds origin, so clicks in the indent area are left to the tree's own handling.
                If e.X > e.Node.Bounds.X Then
                    'hmm la proprietà Expanded forse crea dei casini in quanto agisce direttamente sul nodo dell'albero... 
                    'questo evento viene lanciato anche in altri casi...? see ComboBox.Expanded... perbacco
                    If e.Node.IsExpanded Then
                        e.Node.Collapse()
                    Else
                        e.Node.Expand()
                    End If
                End If
            End If
        Else
            ' Bis mode behaves as an accordion: every other branch is collapsed, so only the
            ' clicked node stays open and scrolled into view.
            If e.Node.Nodes.Count > 0 Then
                e.Node.TreeView.CollapseAll()
                e.Node.Expand()
                e.Node.EnsureVisible()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shift+press in layout modes 0 and -3 starts a drag of the node under the pointer. Text of
    ''' the form "X|label" is reduced to "label" before it is sent.
    ''' </summary>
    Public Overridable Sub trMenu_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trMenu.MouseDown
        Dim strArg As String
        Dim tmNode As TreeNode
        If (Me.nMenuOld = -3 Or Me.nMenuOld = 0) And (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
            tmNode = trMenu.GetNodeAt(New Point(e.X, e.Y))
            If tmNode Is Nothing Then
                Return
            End If
            strArg = tmNode.Text
            If strArg.Substring(1, 1) = "|" Then strArg = strArg.Substring(2)

            If Me.nMenuOld = 0 Then
                ' Mode 0 sends "label" followed by 100 spaces, then "|name". Mode -3 sends
                ' "name|label|x|y", where x and y are screen coordinates, so a drop target can
                ' position the item.
                trMenu.DoDragDrop(strArg & Space(100) & "|" & tmNode.Name, DragDropEffects.All)
            Else
                trMenu.DoDragDrop(tmNode.Name & "|" & strArg & "|" & Control.MousePosition.X.ToString & "|" & Control.MousePosition.Y.ToString, DragDropEffects.All)
            End If
        End If
    End Sub
    Private Sub lbChiudiMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbChiudiMenu.Click
        Me.WindowState = FormWindowState.Minimized
        ' The form is minimised before VisRam is called.
        Me.VisRam()
    End Sub

    Private Sub lbEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbEsci.Click
        ' These label handlers each pass a fixed keyword to RunProgr instead of a program key
        ' taken from the tree.
        Me.RunProgr("Esci")
    End Sub

    Private Sub lbHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbHelp.Click
        Me.RunProgr("Guida")
    End Sub


    Private Sub lbProp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbProp.Click
        Me.RunProgr("Stile")
    End Sub

    Private Sub lbProdotto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbProdotto.Click
        Me.RunProgr("Prodotto")
    End Sub

    ''' <summary>
    ''' On Enter, the typed text is resolved to a program key in stages. A one- to three-letter tree
    ''' path is tried first. Text of six characters or fewer is then expanded to a matching BS or BN
    ''' file name. The tree is searched to decide the "§" prefix, and finally the key is normalised
    ''' by its prefix and run.
    ''' </summary>
    Private Sub edEsegui_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edEsegui.KeyDown
        Dim tmNode As TreeNode
        Dim Col As Integer = Nothing, Mnu As Integer = Nothing, Sub1 As Integer = Nothing
        Dim bFound As Boolean
        Dim strNomePrgClass As String
        Dim A_sArg() As String, A_sPAdre() As String
        Dim rowMenu() As DataRow = Nothing

        A_sArg = Nothing
        tmNode = Nothing
        bFound = False
        strNomePrgClass = ""
        If e.KeyCode = Keys.Enter Then
            If Me.edEsegui.Text.Trim <> "" Then
                'gestisce il percorso es DATI-INTERVENTI-STAMPE
                If Me.AvviaProgrammaDaPercorso(Me.edEsegui.Text) Then
                    Me.edEsegui.Text = ""
                    Return
                End If
                If Me.edEsegui.Text.Length <= 6 Then
                    ' Only the first returned file is used. For example, "VEN" matching a file
                    ' "BSxxVEN.dll" turns the box text into "BSXXVEN". BS files take priority over
                    ' BN files.
                    A_sPAdre = Directory.GetFiles(oApp.Dir, "BS*" & Me.edEsegui.Text & ".dll")
                    If A_sPAdre.Length = 0 Then
                        A_sPAdre = Directory.GetFiles(oApp.Dir, "BN*" & Me.edEsegui.Text & ".dll")
                    End If
                    If A_sPAdre.Length > 0 Then
                        ' This drops the ".dll" extension, and the loop below strips the directory
                        ' part.
                        A_sPAdre(0) = A_sPAdre(0).Substring(0, A_sPAdre(0).Length - 4)
                        'tolgo tutti i path di directory:
                        Col = A_sPAdre(0).IndexOf(Path.DirectorySeparatorChar)
                        ' Each pass cuts everything up to the next separator, so only the bare
                        ' file name is left.
                        While Col > -1
                            A_sPAdre(0) = A_sPAdre(0).Substring(Col + 1)
                            Col = A_sPAdre(0).IndexOf(Path.DirectorySeparatorChar)
                        End While

                        Me.edEsegui.Text = A_sPAdre(0).ToUpper
                    Else
                        oApp.MsgBoxErr(oApp.Tr(Me, 128958360516100913, "Non è stato trovato nessun programma che nel nome del file da eseguire contiene il testo '|" & Me.edEsegui.Text & "|' ed inizia per 'BS' o 'BN'."))
                        ' With no matching file the text is left as typed and nothing runs.
                        Exit Sub
                    End If
                End If
                ' Searches up to three tree levels for the first node whose Name contains the
                ' text, ignoring case. A match at any level ends the search at SkipFurtherLooking.
                If Me.trMenu Is Nothing Then GoTo SkipFurtherLooking
                For Mnu = 0 To trMenu.Nodes.Count - 1
                    If trMenu.Nodes.Item(Mnu).Name.ToUpper.IndexOf(Me.edEsegui.Text.ToUpper) > -1 Then
                        tmNode = trMenu.Nodes.Item(Mnu)
                        Exit For
                    End If
                    'level 1
                    If trMenu.Nodes.Item(Mnu).Nodes.Count > 0 Then
                        For Sub1 = 0 To trMenu.Nodes.Item(Mnu).Nodes.Count - 1
                            If trMenu.Nodes.Item(Mnu).Nodes.Item(Sub1).Name.ToUpper.IndexOf(Me.edEsegui.Text.ToUpper) > -1 Then
                                tmNode = trMenu.Nodes.Item(Mnu).Nodes.Item(Sub1)
                                GoTo SkipFurtherLooking
                            End If
                            'level 2
                            If trMenu.Nodes.Item(Mnu).Nodes.Item(Sub1).Nodes.Count > 0 Then
                                For Col = 0 To trMenu.Nodes.Item(Mnu).Nodes.Item(Sub1).Nodes.Count - 1
                                    If trMenu.Nodes.Item(Mnu).Nodes.Item(Sub1).Nodes.Item(Col).Name.ToUpper.IndexOf(Me.edEsegui.Text.ToUpper) > -1 Then
                                        tmNode = trMenu.Nodes.Item(Mnu).Nodes.Item(Sub1).Nodes.Item(Col)
                                        GoTo SkipFurtherLooking
                                    End If
                                Next
                            End If
                        Next
                    End If
                Next
SkipFurtherLooking:
                If Not tmNode Is Nothing Then
                    ' A matching node whose Name starts with "§" makes a BS program key keep that
                    ' prefix.
                    If tmNode.Name.Substring(0, 1) = "§" Then
                        bFound = True
                    End If
                End If
                If Me.edEsegui.Text.Substring(0, 2).ToUpper = "BS" Then
                    ' BS keys are uppercased, dashes become underscores, and the key is padded
                    ' with dots to nine characters. Position 8 must be a dot, and no ".." may
                    ' follow position 0. For example, "BSVEANAG" passes and loses its pad dot,
                    ' "BSVEANAG.CLSXX" passes unchanged, and "BSVE" is rejected.
                    strNomePrgClass = Me.edEsegui.Text.ToUpper.Replace("-", "_").PadRight(9, ".")
                    If strNomePrgClass.Substring(8, 1) <> "." Or strNomePrgClass.IndexOf("..") > 0 Then
                        oApp.MsgBoxErr(oApp.Tr(Me, 128958360802828838, "Nome di programma non valido." & vbCrLf & _
                                               "Formato consentito: |'BSxxxxxx.CLSxxxxxx'| oppure |'BSxxxxxx'|."))
                        strNomePrgClass = ""
                    Else
                        If strNomePrgClass.Substring(strNomePrgClass.Length - 1, 1) = "." Then
                            strNomePrgClass = strNomePrgClass.Substring(0, strNomePrgClass.Length - 1)
                        End If
                        strNomePrgClass = IIf(bFound, "§", "").ToString & strNomePrgClass
                    End If
                ElseIf Me.edEsegui.Text.Substring(0, 2).ToUpper = "BN" Then
                    ' BN keys need at least 8 characters and are cut to 8 unless a dot follows
                    ' them. For example, "BNABCDEFG" becomes "BNABCDEF", while "BNABCDEF.X" is
                    ' kept whole.
                    strNomePrgClass = Me.edEsegui.Text.ToUpper.Replace("-", "_").Trim
                    If strNomePrgClass.Length < 8 Then
                        oApp.MsgBoxErr(oApp.Tr(Me, 128958361208310563, "Nome di programma non valido." & vbCrLf & _
                                               "Formato consentito: |'BNxxxxxx'|."))
                        strNomePrgClass = ""
                    Else
                        If strNomePrgClass.Length <= 8 OrElse strNomePrgClass.Substring(8, 1) <> "." Then
                            strNomePrgClass = strNomePrgClass.Substring(0, 8)
                        End If
                    End If
                Else
                    Col = Me.edEsegui.Text.IndexOf("|")
                    If Col > -1 Then
                        ' For autocomplete text the key is what follows the "|", minus the final
                        ' character; for example, "Clienti (BS |BSVEANAG)" yields "BSVEANAG".
                        strNomePrgClass = Me.edEsegui.Text.Substring(Col + 1).Trim
                        If strNomePrgClass.Length > 0 Then strNomePrgClass = strNomePrgClass.Substring(0, strNomePrgClass.Length - 1)
                    Else
                        strNomePrgClass = Me.edEsegui.Text
                    End If
                End If
                If Not strNomePrgClass = "" Then
                    Me.RunProgr(strNomePrgClass)
                End If
            End If
        End If
    End Sub

    ' The run box's Enter takes the key from the text "description ... (prefix |key)".
    Public Overrides Function AutocompleteScelta(ByVal ctrl As Control, ByVal dr As DataRow) As String
        ' For the run box the chosen row's tb_desc is returned, so the full description lands in
        ' the text box and the Enter handler can extract the key from it.
        If ctrl Is edEsegui Then Return NTSCStr(dr!tb_desc)
        Return MyBase.AutocompleteScelta(ctrl, dr)
    End Function

    ''' <summary>
    ''' Handles only texts of one to three characters. Each character selects, at the current level,
    ''' the first node whose text starts with it, and expands that node. For example, "AB" opens the
    ''' branch starting with A, then runs the leaf starting with B. True means the input was
    ''' handled, including an error message shown; False lets the caller go on to the name lookup.
    ''' In mode -3 a failure returns False without a message.
    ''' </summary>
    Public Overridable Function AvviaProgrammaDaPercorso(ByVal strPercorso As String) As Boolean
        Dim nodes As TreeNodeCollection
        Dim bx As Boolean

        Try

            If strPercorso.Length <= 3 Then
                nodes = trMenu.Nodes
                For Pos As Integer = 1 To strPercorso.Length
                    Dim ch As String = strPercorso.Substring(Pos - 1, 1).ToUpper
                    bx = False
                    For Each t As TreeNode In nodes
                        If t.Text.ToUpper.Substring(0, 1) = ch Then
                            bx = True
                            trMenu.SelectedNode = t
                            t.Expand()
                            ' Reaching a leaf before the last character is an error, because the
                            ' remaining letters have nowhere to go.
                            If t.Nodes.Count = 0 Then
                                If Pos = strPercorso.Length Then
                                    Me.RunProgr(t.Name.ToString)
                                    strPercorso = ""
                                    Return True
                                Else
                                    If nMenuOld = -3 Then
                                        Return False
                                    End If
                                    oApp.MsgBoxErr(oApp.Tr(Me, 129361068613496093, "Scelta di menu '|" & strPercorso & "|' inesistente."))
                                    strPercorso = ""
                                    Return True
                                End If
                            Else
                                nodes = t.Nodes
                                Exit For
                            End If
                        End If
                    Next
                    If Not bx Then
                        If nMenuOld = -3 Then
                            Return False
                        End If
                        oApp.MsgBoxErr(oApp.Tr(Me, 129361083990449218, "Scelta di menu '|" & strPercorso & "|' inesistente."))
                        strPercorso = ""
                        Return True
                    End If
                Next
                ' When every character is consumed on a branch, that branch is left selected and
                ' expanded; outside mode -3 this counts as handled.
                If nMenuOld = -3 Then
                    Return False
                End If
                Return True
            End If
            ' Longer texts, and exceptions logged by GestError, return False, so the caller
            ' continues its own resolution.
            Return False
        Catch ex As Exception
            Dim strRis As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function


    ''' <summary>
    ''' An empty list is ignored. Shift+press drags the current entry's text, while a plain press
    ''' runs it, using only the part after "|" when the entry contains one.
    ''' </summary>
    Private Sub liRecent_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles liRecent.MouseDown
        If liRecent.Items.Count = 0 Then
            Return
        End If
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
            liRecent.DoDragDrop(liRecent.Text, DragDropEffects.All)
        Else
            Dim n As Integer = liRecent.Text.IndexOf("|")
            If n > -1 Then
                Dim strProgramma As String = liRecent.Text.Substring(n + 1)
                RunProgr(strProgramma)
            Else
                RunProgr(liRecent.Text)
            End If
        End If
    End Sub

#End Region

End Class

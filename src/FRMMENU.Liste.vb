' Code-behind for a menu form that keeps a user-editable list of shortcuts and can dock itself to
' a screen edge as a shell application bar. Dropping text onto the custom list adds an entry, and
' Shift+click removes one; after each change SalvaRecent rebuilds a table from the
' "description|program" items and hands it to oMenu for the current user. In dock mode, OnLoadDock
' sets nCurPos and calls RegisterBar, which calls ABSetPos to ask the shell for a rectangle and
' move the window into it. Shell notifications then come back through WndProc on the registered
' message id. Dock labels are filled from oMenu by CaricaVociMenuDock and run programs or open
' menus through RunProgr and ShowMenu.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Runtime.CompilerServices
Imports System.Security.Permissions
Imports DevExpress.XtraBars


Partial Public Class FRMMENU
    Inherits SytaVan.FRM__CHIL

#Region "Variabili"

#End Region

    Private Sub liRecent_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles liRecent.MouseUp

    End Sub

    ''' <summary>
    ''' Accepts only text drags; other formats keep the default no-drop effect.
    ''' </summary>
    Private Sub liRecent_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles liRecent.DragEnter
        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.Text) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while the list is empty; otherwise the command string sent is "passaa:"
    ''' followed by the list's current text.
    ''' </summary>
    Private Sub liPassaa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles liPassaa.Click
        If liPassaa.Items.Count <> 0 Then
            RunProgr("passaa:" & liPassaa.Text)
        End If
    End Sub

    ''' <summary>
    ''' The hover images for this label are swapped by lbCambioDb_MouseEnter and
    ''' lbCambioDb_MouseLeave further down.
    ''' </summary>
    Private Sub lbCambioDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbCambioDB.Click
        RunProgr("Cambio_Azienda")
    End Sub

    Private Sub lbCambioDitta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbCambioDitta.Click
        RunProgr("Cambio_Ditta")
    End Sub

    ''' <summary>
    ''' Without this effect being set, DragDrop never fires on the custom list.
    ''' </summary>
    Private Sub liMnucustom_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles liMnucustom.DragEnter
        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.Text) Then
            e.Effect = DragDropEffects.All
        End If

    End Sub

    ''' <summary>
    ''' Adds the dropped text to the custom list unless an identical item is already there, then
    ''' persists the whole list through SalvaRecent.
    ''' </summary>
    Private Sub liMnucustom_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles liMnucustom.DragDrop
        Dim nInd As Integer = 0
        Dim stringa As String = ""
        Dim nSep As Integer
        Dim sDescr As String
        Dim nC As Integer
        '
        If liMnucustom.ForeColor = Color.Silver Then
            liMnucustom.Items.Clear()
            liMnucustom.ForeColor = liRecent.ForeColor
        End If

        stringa = e.Data.GetData(System.Windows.Forms.DataFormats.Text).ToString
        nInd = 0
        ' The duplicate test compares the whole dropped string with each item, so entries that
        ' differ only in spacing count as distinct.
        For nC = 0 To liMnucustom.Items.Count - 1
            nSep = stringa.IndexOf("|")
            sDescr = stringa.Substring(nSep + 1)
            If liMnucustom.Items(nInd).ToString = stringa Then
                Exit Sub
            End If
            nInd += 1
        Next
        liMnucustom.Items.Add(stringa)
        SalvaRecent()

    End Sub

    ''' <summary>
    ''' Turns every custom-list item into a menu row and passes the table to
    ''' oMenu.SetMnuOperatCustom for the current user; on an exception it reports through GestError
    ''' and falls through, returning False.
    ''' </summary>
    Public Overridable Function SalvaRecent() As Boolean

        Dim nInd As Integer = 0
        Dim sDescr As String
        Dim nC As Integer
        Dim aCampi() As String
        Dim tb As New DataTable

        Try
            'scrittura dei recenti

            tb.Columns.Add("descr", GetType(String))
            tb.Columns.Add("progr", GetType(String))
            tb.Columns.Add("livello", GetType(String))
            tb.Columns.Add("liv1", GetType(String))
            tb.Columns.Add("liv2", GetType(String))
            tb.Columns.Add("liv3", GetType(String))
            tb.Columns.Add("livellopr", GetType(String))
            tb.Columns.Add("liv1pr", GetType(String))
            tb.Columns.Add("liv2pr", GetType(String))

            ' Example: the item "Report | PRG1" at index 2 gives the row
            ' ("Report","PRG1","0","0","0","0","1","02","99"), so liv1pr keeps the list order as a
            ' two-digit position.
            For nC = 0 To liMnucustom.Items.Count - 1
                sDescr = liMnucustom.Items(nInd).ToString()


                aCampi = sDescr.Split(CChar("|"))
                ' Items without a "|" are skipped, so the silver placeholder lines are never
                ' saved; removing the last real item therefore saves an empty table.
                If aCampi.Length > 1 Then
                    tb.Rows.Add(aCampi(0).Trim, aCampi(1).Trim, "0", "0", "0", "0", "1", nC.ToString("00"), "99")
                End If
                nInd += 1
            Next

            oMenu.SetMnuOperatCustom(oApp.User.Nome, tb)

            Return True
        Catch ex As Exception
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function

    ''' <summary>
    ''' A Shift+left click removes the selected entry and saves the list; a plain left click runs
    ''' the selected entry's program.
    ''' </summary>
    Private Sub liMnucustom_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles liMnucustom.MouseUp
        Dim iPos As Integer
        Dim parametri As String = ""

        iPos = 0

        If liMnucustom.Items.Count = 0 Then Exit Sub

        ' Clicks on the placeholder hint lines are ignored.
        If liMnucustom.ForeColor = Color.Silver Then
            Exit Sub
        End If

        If (ModifierKeys And Keys.Shift) = Keys.Shift Then
            If e.Button = MouseButtons.Left Then
                If liMnucustom.SelectedIndex <> -1 Then
                    liMnucustom.Items.RemoveAt(liMnucustom.SelectedIndex)
                    ' When the last entry is removed, the list goes back to silver placeholder
                    ' text, which DragDrop later recognises and clears.
                    If liMnucustom.Items.Count = 0 Then
                        liMnucustom.ForeColor = Color.Silver
                        liMnucustom.Items.Add("Per aggiungere voci")
                        liMnucustom.Items.Add("vedi tooltip ...")
                    End If
                    SalvaRecent()
                End If
            End If
        Else
            If liMnucustom.ForeColor <> Color.Silver And e.Button = MouseButtons.Left Then
                If (ModifierKeys And Keys.Shift) = Keys.Shift Then
                    liRecent.DoDragDrop(liRecent.Text, DragDropEffects.All)
                Else
                    ' Only the part after the first "|" is the program to run; an item with no
                    ' separator is passed to RunProgr whole.
                    iPos = liMnucustom.Text.IndexOf("|")
                    If iPos > -1 Then
                        parametri = liMnucustom.Text.Substring(iPos + 1)
                        RunProgr(parametri)
                    Else
                        RunProgr(liMnucustom.Text)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stores the horizontal offset of the grab point inside the title so the drag keeps that point
    ''' under the cursor.
    ''' </summary>
    Private Sub lbTitolo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbTitolo.MouseDown
        lXpointMouse = e.X
    End Sub

    ''' <summary>
    ''' Moves the form only horizontally and keeps it within the primary screen's working area.
    ''' Example: offset 40, cursor at 500, working width 1280, form width 300 gives Left = 460;
    ''' cursor at 30 gives 0; cursor at 1400 is clamped to 980.
    ''' </summary>
    Private Sub lbTitolo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbTitolo.MouseMove

        If e.Button = MouseButtons.Left Then
            If (Cursor.Position.X - lXpointMouse) > 0 Then
                If (Cursor.Position.X - lXpointMouse) < (Screen.PrimaryScreen.WorkingArea.Width - Width) Then
                    Left = Cursor.Position.X - lXpointMouse
                Else
                    Left = Screen.PrimaryScreen.WorkingArea.Width - Width
                End If
            Else
                Left = 0
            End If
            ' These final clamps repeat the bounds checked above, so Left always ends between 0
            ' and the working width minus the form width.
            If Me.Left > Screen.PrimaryScreen.WorkingArea.Width - Me.Width Then Me.Left = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
            If Me.Left < 0 Then Me.Left = 0
        End If

    End Sub

    ''' <summary>
    ''' Each hover label swaps between the "_sel" image on enter and the plain image on leave,
    ''' reading a fresh file from oApp.ChildImageDir on every mouse move in or out.
    ''' </summary>
    Private Sub lbProp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbProp.MouseEnter
        lbProp.BackgroundImage = Image.FromFile(oApp.ChildImageDir + "/cmdbase_sel.gif")
    End Sub

    Private Sub lbProp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbProp.MouseLeave
        lbProp.BackgroundImage = Image.FromFile(oApp.ChildImageDir + "/cmdbase.gif")
    End Sub

    Private Sub lbCambioDb_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbCambioDB.MouseEnter
        lbCambioDB.BackgroundImage = Image.FromFile(oApp.ChildImageDir + "/cmdbase_sel.gif")
    End Sub

    Private Sub lbCambioDb_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbCambioDB.MouseLeave
        lbCambioDB.BackgroundImage = Image.FromFile(oApp.ChildImageDir + "/cmdbase.gif")
    End Sub

    Private Sub lbCambioDitta_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbCambioDitta.MouseEnter
        lbCambioDitta.BackgroundImage = Image.FromFile(oApp.ChildImageDir + "/cmdbase_sel.gif")
    End Sub

    Private Sub lbCambioDitta_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbCambioDitta.MouseLeave
        lbCambioDitta.BackgroundImage = Image.FromFile(oApp.ChildImageDir + "/cmdbase.gif")
    End Sub

    Private Sub lbHelp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbHelp.MouseEnter
        lbHelp.BackgroundImage = Image.FromFile(oApp.ChildImageDir + "/cmdbase_sel.gif")
    End Sub

    Private Sub lbHelp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbHelp.MouseLeave
        lbHelp.BackgroundImage = Image.FromFile(oApp.ChildImageDir + "/cmdbase.gif")
    End Sub

    Private Sub lbProdotto_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbProdotto.MouseEnter
        lbProdotto.BackgroundImage = Image.FromFile(oApp.ChildImageDir & "/cmdbase_sel.gif")
    End Sub

    Private Sub lbProdotto_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbProdotto.MouseLeave
        lbProdotto.BackgroundImage = Image.FromFile(oApp.ChildImageDir & "/cmdbase.gif")
    End Sub

    ''' <summary>
    ''' The close-menu and exit labels follow the same enter/leave pattern with their own image
    ''' pair.
    ''' </summary>
    Private Sub lbChiudiMenu_MouseEnter(sender As Object, e As System.EventArgs) Handles lbChiudiMenu.MouseEnter
        lbChiudiMenu.BackgroundImage = Image.FromFile(oApp.ChildImageDir & "/closemenu_sel.gif")
    End Sub

    Private Sub lbChiudiMenu_MouseLeave(sender As Object, e As System.EventArgs) Handles lbChiudiMenu.MouseLeave
        lbChiudiMenu.BackgroundImage = Image.FromFile(oApp.ChildImageDir & "/closemenu.gif")
    End Sub

    Private Sub lbEsci_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbEsci.MouseEnter
        lbEsci.BackgroundImage = Image.FromFile(oApp.ChildImageDir + "/close_sel.gif")
    End Sub

    Private Sub lbEsci_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbEsci.MouseLeave
        lbEsci.BackgroundImage = Image.FromFile(oApp.ChildImageDir + "/close.gif")
    End Sub

    'Modifica per dock
    Private Sub RegisterBar()
        'SUBJECT: Registers, positions, unregisters an AppBar given an execting form

        Dim abd As APPBARDATA


        ' cbSize must hold the structure's marshalled size before the shell call reads it, and
        ' hWnd ties the bar to this form.
        abd = New APPBARDATA()

        abd.cbSize = Marshal.SizeOf(abd)
        abd.hWnd = Handle

        ' If the application bar is not registered, register it. 
        ' If it is registered, unregister it.
        Try
        ' Acts as a toggle on fBarRegistered, so calling RegisterBar twice registers the bar and
        ' then removes it.
        If Not fBarRegistered Then

            ' Register the new application bar.
            uCallBack = RegisterWindowMessage("AppBarMessage")
            ' The registered message id is saved in uCallBack, which WndProc compares against to
            ' recognise the shell's notifications for this bar.
            abd.uCallbackMessage = uCallBack

            Dim ret As UInteger = SHAppBarMessage(0, abd)
            ' ABSetPos is only meaningful once the bar is registered, so it runs right after the
            ' registration call.
            fBarRegistered = True

            ' Aggiusta la posizione del menu
            ABSetPos()
        Else
            ' Unregister the application bar.
            SHAppBarMessage(1, abd)
            fBarRegistered = False
        End If
        Catch ex As TypeLoadException
            ' user32/shell32 exist only on Windows: elsewhere the bar stays a plain window.
        End Try
    End Sub

    ''' <summary>
    ''' Builds a proposed rectangle on the edge chosen by nCurPos, lets the shell adjust it,
    ''' restores the form's own thickness and moves the window there.
    ''' </summary>
    Private Sub ABSetPos()
        'SUBJECT: Resizes and positions an appbar and notifies the system
        ' that all other appbars must resize and reposition themselves

        Dim abd As APPBARDATA
        abd = New APPBARDATA()

        abd.cbSize = Marshal.SizeOf(abd)
        abd.hWnd = Handle
        ' Any nCurPos other than 1 to 4 keeps edge 3, the bottom strip.
        abd.uEdge = 3
        Select Case nCurPos
            Case 1
                abd.uEdge = 1
            Case 2
                abd.uEdge = 3
            Case 3
                abd.uEdge = 0
            Case 4
                abd.uEdge = 2
        End Select

        ' Edges 0 and 2 are full-height vertical strips on the left and right, while 1 and 3 are
        ' full-width strips at the top and bottom. Example on a 1920x1080 monitor with a form 120
        ' wide docked to edge 2: the rectangle is left 1800, top 0, right 1920, bottom 1080.
        If abd.uEdge = 0 OrElse abd.uEdge = 2 Then
            ' occupa per tutto lo schermo per adesso
            abd.rc.top = 0
            abd.rc.bottom = SystemInformation.PrimaryMonitorSize.Height
            If abd.uEdge = 0 Then
                abd.rc.left = 0
                abd.rc.right = Size.Width
            Else
                abd.rc.right = SystemInformation.PrimaryMonitorSize.Width
                abd.rc.left = abd.rc.right - Size.Width
            End If
        Else
            abd.rc.left = 0
            abd.rc.right = SystemInformation.PrimaryMonitorSize.Width
            If abd.uEdge = 1 Then
                abd.rc.top = 0
                abd.rc.bottom = Size.Height
            Else
                abd.rc.bottom = SystemInformation.PrimaryMonitorSize.Height
                abd.rc.top = abd.rc.bottom - Size.Height
            End If


        End If

        ' chiede al sistema la posizione ottimale
        SHAppBarMessage(2, abd)

        ' Reset the size of 'My Window' to fill the bounding rectangle.
        Select Case abd.uEdge
            ' After the query the shell may have shrunk or moved the rectangle, so the side facing
            ' the screen centre is set again from the form size to keep its thickness.
            Case 0
                abd.rc.right = abd.rc.left + Size.Width
            Case 2
                abd.rc.left = abd.rc.right - Size.Width
            Case 1
                abd.rc.bottom = abd.rc.top + Size.Height
            Case 3
                abd.rc.top = abd.rc.bottom - Size.Height

        End Select

        ' informa il sistema della posizione scelta
        SHAppBarMessage(3, abd)

        ' sistema alla posizione scelta
        MoveWindow(abd.hWnd, abd.rc.left, abd.rc.top, abd.rc.right - abd.rc.left, abd.rc.bottom - abd.rc.top, True)
    End Sub

    ''' <summary>
    ''' Notification code 1 on the registered callback message re-runs the positioning; every
    ''' message, handled or not, still goes to the base WndProc.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = uCallBack Then
            Select Case m.WParam.ToInt32()
                Case 1
                    ABSetPos()
            End Select
        End If

        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Only when nMenuOld is above zero, which is dock mode, are two style bits cleared and the
    ''' extended style replaced outright with a fixed value; otherwise the base parameters are used
    ''' unchanged.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            If nMenuOld > 0 Then
                Dim cp As CreateParams = MyBase.CreateParams
                cp.Style = (cp.Style And Not &HC00000)
                cp.Style = (cp.Style And Not &H800000)
                cp.ExStyle = &H88
                Return cp
            Else
                Return MyBase.CreateParams
            End If
        End Get
    End Property

    ''' <summary>
    ''' Loads the dock artwork, then sets nCurPos from nMenuOld before RegisterBar, because ABSetPos
    ''' reads nCurPos to choose the edge.
    ''' </summary>
    Private Sub OnLoadDock()
        Me.BackgroundImage = Image.FromFile(String.Concat(oApp.ChildImageDir, "/mnuDockBase.jpg"))

        cmdMenuDock.Image = Image.FromFile(String.Concat(oApp.ChildImageDir, "/mnuDockMain.gif"))
        cmdMenuDock1.Image = Image.FromFile(String.Concat(oApp.ChildImageDir, "/mnuDockMen1.gif"))
        cmdMenuDock2.Image = Image.FromFile(String.Concat(oApp.ChildImageDir, "/mnuDockMen2.gif"))
        cmdPrgDock1.Image = Image.FromFile(String.Concat(oApp.ChildImageDir, "/mnuDockEseg1.gif"))
        cmdPrgDock2.Image = Image.FromFile(String.Concat(oApp.ChildImageDir, "/mnuDockEseg2.gif"))
        cmdDockPassaa.Image = Image.FromFile(String.Concat(oApp.ChildImageDir, "/mnuDockPassaa.gif"))
        cmdDockEsci.Image = Image.FromFile(String.Concat(oApp.ChildImageDir, "/mnuDockEsci.gif"))

        pnDockLeft.BackgroundImage = Image.FromFile(String.Concat(oApp.ChildImageDir, "/logodock.gif"))
        pnDockRight.BackgroundImage = Image.FromFile(String.Concat(oApp.ChildImageDir, "/logorivdock.gif"))
        nCurPos = nMenuOld
        RegisterBar()

        ' Clicks on any dock link, either side panel or the form itself close the open frmMend
        ' through HideMenu.
        AddHandler cmdMenuDock.MouseClick, AddressOf Me.HideMenu
        AddHandler cmdMenuDock1.MouseClick, AddressOf Me.HideMenu
        AddHandler cmdMenuDock2.MouseClick, AddressOf Me.HideMenu
        AddHandler cmdPrgDock1.MouseClick, AddressOf Me.HideMenu
        AddHandler cmdPrgDock2.MouseClick, AddressOf Me.HideMenu
        AddHandler cmdDockPassaa.MouseClick, AddressOf Me.HideMenu
        AddHandler cmdDockEsci.MouseClick, AddressOf Me.HideMenu


        AddHandler pnDockLeft.MouseClick, AddressOf Me.HideMenu
        AddHandler pnDockRight.MouseClick, AddressOf Me.HideMenu
        AddHandler Me.MouseClick, AddressOf Me.HideMenu

    End Sub

    ''' <summary>
    ''' Pads each dock link with leading blanks until one more blank would reach the client width.
    ''' Example: if the text measures 70 pixels in a 100-pixel link, blanks are added until blank
    ''' plus text is no longer under 100. Text already that wide gets none.
    ''' </summary>
    Private Sub AllineaVociDock()
        ' Mono's LinkLabel clips right-aligned text and its click area: each name is drawn
        ' from the top left, after the blanks that bring it against the right edge of its link.
        For Each lnkDock As LinkLabel In New LinkLabel() {cmdMenuDock, cmdMenuDock1, cmdMenuDock2, cmdPrgDock1, cmdPrgDock2, cmdDockPassaa, cmdDockEsci}
            Dim strTesto As String = lnkDock.Text.Trim
            Do While TextRenderer.MeasureText(" " & strTesto, lnkDock.Font).Width < lnkDock.ClientSize.Width
                strTesto = " " & strTesto
            Loop
            lnkDock.TextAlign = ContentAlignment.TopLeft
            lnkDock.Text = strTesto
        Next
    End Sub

    ''' <summary>
    ''' Resets the four configurable dock links to "-*-", then overwrites those whose slot number, 1
    ''' to 4 in MnoLiv1pr, appears in oMenu's rows; slots with no row keep the placeholder.
    ''' </summary>
    Public Overridable Sub CaricaVociMenuDock()

        Dim tb As New DataTable

        Try
            cmdMenuDock1.Text = "-*-"
            cmdMenuDock2.Text = "-*-"
            cmdPrgDock1.Text = "-*-"
            cmdPrgDock2.Text = "-*-"

            ' The full-menu link is hidden when the DisabilitaMenuCompleto setting converts to
            ' True; the fallback value is "0".
            cmdMenuDock.Visible = Not CBool(oMenu.GetSettingBus("BS--MENU", "OPZIONIUT", ".", "DisabilitaMenuCompleto", "0", " ", "0"))

            ' If oMenu reports failure, the method returns before padding and tooltips, leaving
            ' the "-*-" texts.
            If Not oMenu.GetVociMenuDock(tb) Then
                Exit Sub
            End If

            'MAIN MENU
            For Each dr As DataRow In tb.Rows
                Select Case CLN__STD.NTSCInt(dr("MnoLiv1pr"))
                    Case 1
                        cmdMenuDock1.Text = CLN__STD.NTSCStr(dr("MnoDescr"))

                    Case 2
                        cmdMenuDock2.Text = CLN__STD.NTSCStr(dr("MnoDescr"))

                    Case 3
                        cmdPrgDock1.Text = CLN__STD.NTSCStr(dr("MnoDescr"))

                    Case 4
                        cmdPrgDock2.Text = CLN__STD.NTSCStr(dr("MnoDescr"))
                End Select
            Next
            tb.Clear()
            ' Padding must come after all texts are set, because it works from each link's final
            ' text.
            AllineaVociDock()

            Dim toolTip01 As New System.Windows.Forms.ToolTip()
            Dim toolTip02 As New System.Windows.Forms.ToolTip()
            Dim toolTip03 As New System.Windows.Forms.ToolTip()
            Dim toolTip04 As New System.Windows.Forms.ToolTip()

            toolTip01.SetToolTip(cmdMenuDock1, "SHIFT + Click rename selected item")
            toolTip02.SetToolTip(cmdMenuDock2, "SHIFT + Click rename selected item")
            toolTip03.SetToolTip(cmdPrgDock1, "SHIFT + Click rename selected item")
            toolTip04.SetToolTip(cmdPrgDock2, "SHIFT + Click rename selected item")

            toolTip01.ShowAlways = True
            toolTip02.ShowAlways = True
            toolTip03.ShowAlways = True
            toolTip04.ShowAlways = True

            toolTip01.Active = True
            toolTip02.Active = True
            toolTip03.Active = True
            toolTip04.Active = True
        Catch ex As Exception
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Reuses the main menu button handler, passing Nothing for both arguments.
    ''' </summary>
    Private Sub cmdMenuDock_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cmdMenuDock.LinkClicked
        Try
            cmdMenu_Click(Nothing, Nothing)
        Catch ex As Exception
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Private Sub cmdMenuDock1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cmdMenuDock1.LinkClicked
        ShowMenu(1)
    End Sub

    Private Sub cmdMenuDock2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cmdMenuDock2.LinkClicked
        ShowMenu(2)
    End Sub

    ''' <summary>
    ''' Shift alone, without Ctrl or Alt, renames slot 3 instead of running it; otherwise the first
    ''' row returned for slot 3 supplies the program name sent to RunProgr.
    ''' </summary>
    Private Sub cmdPrg1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cmdPrgDock1.LinkClicked
        Dim tb As New DataTable

        Try
            If Not ((ModifierKeys And Keys.Control) = Keys.Control) And Not ((ModifierKeys And Keys.Alt) = Keys.Alt) And ((ModifierKeys And Keys.Shift) = Keys.Shift) Then
                RinominaMenuDock(3)
                Return
            End If

            ' A failed lookup or an empty result ends the click silently; the table is cleared in
            ' Finally on every path.
            If Not oMenu.GetAvvioVeloceMenuDock(3, tb) Then
                Exit Sub
            End If
            If tb.Rows.Count = 0 Then Exit Sub

            RunProgr(tb.Rows(0).Item("mnprogr").ToString)


        Catch ex As Exception
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        Finally
            tb.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as the slot 3 handler, for slot 4.
    ''' </summary>
    Private Sub cmdPrg2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cmdPrgDock2.LinkClicked
        Dim tb As New DataTable

        Try
            If Not ((ModifierKeys And Keys.Control) = Keys.Control) And Not ((ModifierKeys And Keys.Alt) = Keys.Alt) And ((ModifierKeys And Keys.Shift) = Keys.Shift) Then
                RinominaMenuDock(4)
                Return
            End If

            If Not oMenu.GetAvvioVeloceMenuDock(4, tb) Then
                Exit Sub
            End If
            If tb.Rows.Count = 0 Then Exit Sub

            RunProgr(tb.Rows(0).Item("mnprogr").ToString)


        Catch ex As Exception
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            tb.Clear()

        End Try
    End Sub

    ''' <summary>
    ''' Opens menu 0 through ShowMenu.
    ''' </summary>
    Private Sub cmdPassaa_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cmdDockPassaa.LinkClicked
        ShowMenu(0)
    End Sub

    Private Sub cmdEsci_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cmdDockEsci.LinkClicked
        Try
            RunProgr("Esci")
        Catch ex As Exception
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the form's caption in an information box.
    ''' </summary>
    Private Sub pnDock_DoubleClick(sender As Object, e As System.EventArgs)
        oApp.MsgBoxInfo(Me.Text)
    End Sub
    Private Sub pnDockRight_DoubleClick(sender As Object, e As System.EventArgs)
        oApp.MsgBoxInfo(Me.Text)
    End Sub

    ''' <summary>
    ''' Closes frmMend if it is open, the same as HideMenu.
    ''' </summary>
    Private Sub cmdMenuDock_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If Not frmMend Is Nothing Then frmMend.Close()
    End Sub

    ''' <summary>
    ''' Prompts for a new dock label of at most 13 characters, repeating the prompt until it fits or
    ''' the user enters an empty string, which cancels with no change.
    ''' </summary>
    Private Sub RinominaMenuDock(ByVal nMenu As Integer)
        Dim valore As String = ""

        Try
            While (True)
                Select Case nMenu
                    Case 1
                        ' The current text may carry padding blanks from AllineaVociDock, which is
                        ' why it is trimmed before being offered as the default.
                        valore = cmdMenuDock1.Text
                    Case 2
                        valore = cmdMenuDock2.Text
                    Case 3
                        valore = cmdPrgDock1.Text
                    Case 4
                        valore = cmdPrgDock2.Text
                End Select

                valore = oApp.InputBoxNew(oApp.Tr(Me, 129001598151591797L, "Impostare il nuovo nome da associare " & vbCrLf & "alla voce di menu (max 13 caratter):"), valore.Trim)
                If valore = "" Then Exit Sub
                If Len(valore) <= 13 Then Exit While

                oApp.MsgBoxErr(oApp.Tr(Me, 129001598633271485L, "Il testo selezionato supera i 13 caratteri: riperete"))
            End While

            ' After saving the name, the whole dock is reloaded so the new label is padded like
            ' the others.
            oMenu.RenameMenuDock(nMenu, valore)
            CaricaVociMenuDock()


        Catch ex As Exception
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub

    ''' <summary>
    ''' Wired in OnLoadDock to the dock surfaces, so any click there dismisses an open frmMend.
    ''' </summary>
    Private Sub HideMenu(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        If Not frmMend Is Nothing Then frmMend.Close()
    End Sub

End Class

' Sets up the Social Business layout of the main menu form: it restores the saved window bounds,
' hides or moves controls by user type and mode, and shows a loading label. It also fills in the
' current operator and company, switches company and rebuilds the company-switch menu, and builds
' icon panels for favorites. Settings go through oMenu.GetSettingBus and SaveSettingBus, and
' operator data is read from oMenu.dsSocial after oMenu.SocialGetData fills it. Most methods catch
' their own exceptions and log them with GestError, so the Boolean functions give False instead of
' throwing. State shared across calls includes DittaCorrente, nMaxDitte, lMenuBusinessHeight and
' bInLoadResize.
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__CLDP
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports SytaVan.CLA__DBAS

Partial Public Class FRMMENU
    Inherits SytaVan.FRM__CHIL

    ''' <summary>
    ''' Hidden in ConfiguraControlliMenuSocial both for guest users and in FRIENDLY or no-internet
    ''' mode.
    ''' </summary>
    Public WithEvents tlbPermessi As SytaVan.NTSBarButtonItem

    ' Dimensioni menu Social Business al volo
    Public Overridable Sub DimensioneMenuSocial()
        ' Only a saved state of "Sizable" restores the saved bounds; any other value just moves
        ' the current Top and Left to 0 when they are under 4000.
        Try
            Dim strSocialSizeState As String
            strSocialSizeState = oMenu.GetSettingBus("RECENT", ".", ".", "SocialSizeState", "", ".", "")
            If strSocialSizeState = "Sizable" Then ' Se la finestra è "sizable" e non maximized
                ' bInLoadResize stays True only while the saved bounds are applied below, and is
                ' set back to False at the end of this branch.
                bInLoadResize = True
                ' When the setting is missing, the default gives four zero fields.
                Dim strSocialSize As String = oMenu.GetSettingBus("RECENT", ".", ".", "SocialSize", "0|0|0|0", ".", "0|0|0|0")
                Dim arSocialSize As String() = strSocialSize.Split(CChar("|"))
                ' The four fields are Height, Width, Top and Left, in that order. Fewer than four
                ' fields throws, and the error is logged.
                Dim nHeight As Integer = CLN__STD.NTSCInt(arSocialSize(0))
                Dim nWidth As Integer = CLN__STD.NTSCInt(arSocialSize(1))
                Dim nTop As Integer = CLN__STD.NTSCInt(arSocialSize(2))
                Dim nLeft As Integer = CLN__STD.NTSCInt(arSocialSize(3))

                ' Gestione piu monitor --> se la form dovrebbe andare off screen, la centro
                Dim bDentro As Boolean = False
                ' Only the saved top-left corner is tested, inclusive on every edge, against each
                ' screen's working area. Example: one screen with working area X=0, Y=0, width
                ' 1920, height 1040 and saved Left=2500 fails the test, so Left and Top both
                ' become 0.
                For Each s As Screen In Screen.AllScreens
                    If nTop >= s.WorkingArea.Y AndAlso nTop <= (s.WorkingArea.Y + s.WorkingArea.Height) AndAlso nLeft >= s.WorkingArea.X AndAlso nLeft <= (s.WorkingArea.X + s.WorkingArea.Width) Then
                        bDentro = True
                        Exit For
                    End If
                Next
                If bDentro = False Then
                    nLeft = 0 'Non lo posiziono
                    nTop = 0
                End If

                ' Layout is suspended so the border style, size and position changes are applied
                ' together when ResumeLayout runs.
                Me.SuspendLayout()
                ' Piazzo la form
                Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
                Me.Height = nHeight
                Me.Width = nWidth
                Me.Left = nLeft
                Me.Top = nTop
                Me.ResumeLayout()

                bInLoadResize = False

            Else
                ' Se la finestra è "Normal" o "Maximized"
                If Me.Top < 4000 Then
                    Me.Top = 0
                End If
                If Me.Left < 4000 Then
                    Me.Left = 0
                End If

            End If
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Picks one of three layouts: guest (SocialUser "G"), FRIENDLY or no-internet, and the full
    ''' layout, where only the three event controls are given oMenu through NTSSetParam. The top
    ''' Business menu panel is collapsed in every case.
    ''' </summary>
    Public Overridable Sub ConfiguraControlliMenuSocial()
        Dim strErrore As String
        Try
            ' Settings Generali
            pnBusMenuTop.Height = 0
            pnBusMenuTop.Visible = False
            If oApp.User.SocialUser = "G" Then ' Guest
                tlbCambioDitta.Visible = False
                tlbPermessi.Visible = False
                cmdRelazioni.Visible = False
                ' The order matters: cmdMessaggi takes cmdNotizie's old Top before cmdNotizie
                ' moves into the hidden cmdRelazioni slot, so both buttons shift up one position.
                cmdMessaggi.Top = cmdNotizie.Top
                cmdNotizie.Top = cmdRelazioni.Top
                cmdEventi.Visible = False
                cmdAmministra.Visible = False
                cmdBusMenu.Visible = False
                cmdConsole.Visible = False
                edCerca.Visible = False
                cmdCerca.Visible = False
                ceEvent1.Visible = False
                ceEvent2.Visible = False
                ceEvent3.Visible = False
            ElseIf FRIENDLY OrElse bSocialNoInternet Then
                If FRIENDLY Then
                    tlbCambioDitta.Visible = False
                End If
                tlbPermessi.Visible = False
                If FRIENDLY Then
                    pnMenuRight.Visible = False
                End If
                cmdRelazioni.Visible = False
                cmdNotizie.Visible = False
                cmdMessaggi.Visible = False
                cmdEventi.Visible = False
                cmdAmministra.Visible = False
                ' cmdBusMenu and cmdConsole take the slots of the now hidden cmdRelazioni and
                ' cmdNotizie.
                cmdBusMenu.Top = cmdRelazioni.Top
                cmdConsole.Top = cmdNotizie.Top
                ceEvent1.Visible = False
                ceEvent2.Visible = False
                ceEvent3.Visible = False
            Else
                ceEvent1.NTSSetParam(oMenu, "", "", Nothing)
                ceEvent2.NTSSetParam(oMenu, "", "", Nothing)
                ceEvent3.NTSSetParam(oMenu, "", "", Nothing)
            End If

            ' A missing or unreadable logo file is ignored without logging, and pbBusinessVersion
            ' keeps its current image.
            Try
                ' Logo Business
                pbBusinessVersion.Image = Image.FromFile(oApp.ChildImageDir & "/Social_BusNetLogo.png")
            Catch ex As Exception
            End Try

        Catch ex As Exception
            strErrore = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a full-form label in the social colors with bold 20-point text chosen by FRIENDLY,
    ''' then adds it on top of every other control. The label is returned to the caller even if a
    ''' step throws partway through.
    ''' </summary>
    Public Overridable Function CreaSplashB4P() As NTSLabel
        Dim lbCenter As New NTSLabel
        Dim strErrore As String
        Try
            ' Pending window messages are processed before the label is sized from the form.
            Application.DoEvents()
            lbCenter.AutoSize = False
            lbCenter.Size = Me.Size
            lbCenter.Location = Me.Location
            lbCenter.BackColor = oMenu.oSocialColorBack
            lbCenter.ForeColor = oMenu.oSocialColorText
            lbCenter.TextAlign = ContentAlignment.MiddleCenter
            lbCenter.Font = New Font(lbCenter.Font.Name, 20, FontStyle.Bold)
            If FRIENDLY Then
                lbCenter.Text = oApp.Tr(Me, 130143057959229500, "Caricamento Friendly...")
            Else
                lbCenter.Text = oApp.Tr(Me, 128943196623744925, "Caricamento Business for People...")
            End If
            Me.Controls.Add(lbCenter)
            lbCenter.BringToFront()
            ' The opacity change and the forced Refresh make the label paint at once rather than
            ' on the next message loop pass.
            Me.Opacity = 100
            Me.Refresh()
        Catch ex As Exception
            strErrore = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        Return lbCenter
    End Function

    ''' <summary>
    ''' Calls SocialGetData first, because every read below uses oMenu.dsSocial. OPERAT must have at
    ''' least one row; otherwise the first access throws and the error is logged.
    ''' </summary>
    Public Overridable Sub SocialCaricaOperatoreCorrente()
        Dim strErrore As String
        Try

            oMenu.SocialGetData()

            ' The name shows opDescont and opDescont2 joined by a space, unless both are blank
            ' after trimming, in which case opNome is used. Example: "Rossi" and "" gives "Rossi "
            ' with the trailing space kept, because the untrimmed text is assigned.
            If (NTSCStr(oMenu.dsSocial.Tables("OPERAT").Rows(0).Item("opDescont")) & " " & NTSCStr(oMenu.dsSocial.Tables("OPERAT").Rows(0).Item("opDescont2"))).Trim <> "" Then
                lbNomeUtente.Text = NTSCStr(oMenu.dsSocial.Tables("OPERAT").Rows(0).Item("opDescont")) & " " & NTSCStr(oMenu.dsSocial.Tables("OPERAT").Rows(0).Item("opDescont2"))
            Else
                lbNomeUtente.Text = NTSCStr(oMenu.dsSocial.Tables("OPERAT").Rows(0).Item("opNome"))
            End If

            ' An empty TABANAZ table shows a translated "not initialized" text in place of the
            ' company name.
            If oMenu.dsSocial.Tables("TABANAZ").Rows.Count = 0 Then
                lbDitta.Text = oApp.Tr(Me, 130077502863078211, "Ditta non inizializzata")
            Else
                lbDitta.Text = NTSCStr(oMenu.dsSocial.Tables("TABANAZ").Rows(0).Item("tb_azrags1"))
            End If

            ' Immagine
            If NTSCStr(oMenu.dsSocial.Tables("OPERAT").Rows(0).Item("opSuImage")).Trim <> "" Then
                Try
                    If System.IO.File.Exists(oMenu.getImagesDir & NTSCStr(oMenu.dsSocial.Tables("OPERAT").Rows(0).Item("opSuImage"))) Then
                        imgUser.Image = New Bitmap(oMenu.getImagesDir & NTSCStr(oMenu.dsSocial.Tables("OPERAT").Rows(0).Item("opSuImage")))
                    End If
                Catch ex As Exception
                End Try
            End If

        Catch ex As Exception
            strErrore = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when child programs are open or on any exception, and True otherwise. Passing
    ''' "" or the current company skips the switch but still rebuilds the company menu for
    ''' non-guests; the banner is reloaded only when the argument is not empty.
    ''' </summary>
    Public Overridable Function SocialCambioDitta(ByVal strDittaNew As String) As Boolean
        Try
            If strDittaNew <> DittaCorrente And strDittaNew.Trim <> "" Then

                ' Aggiorno il flag della ditta corrente
                If oMenu.oCld.GetNChildOpen > 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 127791222148125000, "Prima di fare il cambio ditta occorre uscire da tutti i programmi"))
                    Return False
                End If

                ' The switch order is: window title, oApp company, DittaCorrente, global options
                ' reloaded, then the last company saved under "UltDitta" plus the database name.
                ' The tray icon text below reads oApp.Ditta, so it relies on SetDittaCorrente
                ' having run first.
                Me.Text = oApp.NomeProcedura & " - " & oApp.Db.Nome & "/" & strDittaNew & " [" & oApp.User.Nome & "]"
                Call oApp.SetDittaCorrente(strDittaNew)
                DittaCorrente = strDittaNew

                ' Aggiorno le opzioni dal registro di sistema
                oMenu.LeggiOpzioniRegistroGlobali()

                ' Aggiorno il registro.
                oMenu.SaveSettingBus("BS--MENU", "RECENT", ".", "UltDitta" & oApp.Db.Nome, strDittaNew, " ", "NS.", "NN.", "...")

                ' --- Aggiorna testo NOTIFYICON
                Me.NotifyIcon1.Text = oApp.NomeProcedura & " - " & oApp.Db.Nome & "/" & oApp.Ditta & " [" & oApp.User.Nome & "]"

            End If

            If oApp.User.SocialUser <> "G" Then

                ' Leggo le ditte a cui hanno accesso
                Dim dtDitte As DataTable = oMenu.SocialGetDitte()
                ' With exactly one accessible company, the switch button is hidden and that
                ' company's name is shown.
                If dtDitte.Rows.Count = 1 Then
                    tlbCambioDitta.Visible = False
                    lbDitta.Text = NTSCStr(dtDitte.Rows(0).Item("tb_azrags1"))
                Else

                    tlbCambioDitta.Visible = True

                    ' Aggiungo se serve una label per ogni ditta + quella che è selezionata adesso
                    If dtDitte.Rows.Count > nMaxDitte Then
                        ' Creo altre ditte sulla tollbar del cambiaditta.
                        Dim tBMI As NTSBarMenuItem
                        For i As Integer = 0 To dtDitte.Rows.Count - 11
                            tBMI = New NTSBarMenuItem
                            tBMI.Caption = "Ditta 1"
                            tBMI.Id = 4
                            tBMI.Name = "tlbDitta" & CStr(11 + i)
                            tBMI.NTSIsCheckBox = True
                            tBMI.Visible = False
                            NtsBar1.ItemLinks.Add(tBMI)
                            tlbCambioDitta.ItemLinks.Add(tBMI)
                            AddHandler tBMI.ItemClick, AddressOf CAMBIODITTA_ItemClick
                        Next
                        nMaxDitte = dtDitte.Rows.Count
                    End If

                    ' Items are looked up by name in NtsBarManager1, so tlbDitta1 to
                    ' tlbDitta(nMaxDitte) must all exist. Each one is hidden and unchecked before
                    ' the current list is applied.
                    For i As Integer = 1 To nMaxDitte
                        CType(NtsBarManager1.Items("tlbDitta" & i), NTSBarMenuItem).Visible = False
                        CType(NtsBarManager1.Items("tlbDitta" & i), NTSBarMenuItem).Checked = False
                    Next

                    ' Row i fills item tlbDitta(i+1) with its company code. The row that matches
                    ' DittaCorrente is checked, and its name replaces the label text set earlier.
                    For i As Integer = 0 To dtDitte.Rows.Count - 1
                        CType(NtsBarManager1.Items("tlbDitta" & (i + 1)), NTSBarMenuItem).Caption = NTSCStr(dtDitte.Rows(i).Item("codditt"))
                        CType(NtsBarManager1.Items("tlbDitta" & (i + 1)), NTSBarMenuItem).Visible = True
                        If NTSCStr(dtDitte.Rows(i).Item("codditt")) = DittaCorrente Then
                            CType(NtsBarManager1.Items("tlbDitta" & (i + 1)), NTSBarMenuItem).Checked = True
                            lbDitta.Text = NTSCStr(dtDitte.Rows(i).Item("tb_azrags1"))
                        End If
                    Next

                End If

            End If

            If strDittaNew <> "" Then
                ' Ricarico eventuale bannerino della ditta
                AssegnaBanner()
            End If

            Return True
        Catch ex As Exception
            Dim strErrore As String
            strErrore = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' The result is the long date in upper case, followed by " h" and the short time, both in the
    ''' current culture. Returns True, or False after logging an error.
    ''' </summary>
    Public Overridable Function AggDataOggi() As Boolean
        Try
            lbDataOggi.Text = Now.ToLongDateString.ToUpper & " h" & Now.ToShortTimeString
            Return True
        Catch ex As Exception
            Dim strErrore As String
            strErrore = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ' Trasforma testo RTF in testo semplice per sommario
    Public Overridable Function TestoDaRTFaSemplice(ByVal strTestoRTF As String, ByRef strTestoSemplice As String) As Boolean
        ' The RTF is loaded into a throwaway RichTextBox, and its Text property gives the plain
        ' text. The Using block disposes the control. On error strTestoSemplice is left unchanged
        ' and the function returns False.
        Try
            Using azRich As New RichTextBox()
                azRich.SelectedRtf = NTSCStr(strTestoRTF)
                strTestoSemplice = azRich.Text
            End Using
            Return True
        Catch ex As Exception
            Dim strErrore As String
            strErrore = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ' Aggiunge un'icona su una superficie
    Public Overridable Function CreaIcone(ByVal strChild As String, _
                              ByVal strDeschild As String,
                              ByVal nTop As Integer, _
                              ByVal nLeft As Integer, _
                              ByVal oBackColor As Drawing.Color, _
                              ByRef pnCtrl As NTSPanel) As Boolean
        ' Builds an 80x90 panel named "CHILD_" plus the upper-cased program name, with the
        ' original name in Tag. It holds a description label from Top 50 down and a hidden 40x36
        ' remove button at (20,27). The new panel is handed back through pnCtrl.
        Dim strFileName As String = strChild
        Try
            Dim bt As NTSButton
            pnCtrl = New NTSPanel
            Dim lbPrgName As New NTSLabel
            Dim lbIcon As New NTSLabel
            ' Everything from the first dot onward is cut off when the dot is not the first
            ' character. Example: "ABCDEF.X" becomes "ABCDEF".
            If strFileName.IndexOf(".") > 0.1 Then
                strFileName = strFileName.Substring(0, strFileName.IndexOf("."))
            End If
            ' Icons are searched in this order: the name plus .gif, then "BS" plus the name from
            ' its third character, then "BS" plus its third and fourth characters, then child.gif.
            ' Example: "XXAB12" tries XXAB12.gif, BSAB12.gif, BSAB.gif and child.gif. A name
            ' shorter than four characters that misses the earlier checks makes Substring throw,
            ' and the function returns False.
            If System.IO.File.Exists(oApp.ChildImageDir & "\" & strFileName & ".gif") Then
                lbIcon.Image = Image.FromFile(oApp.ChildImageDir & "\" & strFileName & ".gif")
            ElseIf System.IO.File.Exists(oApp.ChildImageDir & "\BS" & strFileName.Substring(2) & ".gif") Then
                lbIcon.Image = Image.FromFile(oApp.ChildImageDir & "\BS" & strFileName.Substring(2) & ".gif")
            ElseIf System.IO.File.Exists(oApp.ChildImageDir & "\BS" & strFileName.Substring(2, 2) & ".gif") Then
                lbIcon.Image = Image.FromFile(oApp.ChildImageDir & "\BS" & strFileName.Substring(2, 2) & ".gif")
            Else
                lbIcon.Image = Image.FromFile(oApp.ChildImageDir & "/child.gif")
            End If
            pnCtrl.Size = New System.Drawing.Size(80, 90)
            ' Alpha 0 makes the panel background fully transparent.
            pnCtrl.BackColor = System.Drawing.Color.FromArgb(0, 0, 0, 0)
            lbIcon.ImageAlign = ContentAlignment.TopCenter
            bt = New NTSButton
            bt.Size = New Size(40, 36)
            bt.Location = New System.Drawing.Point(20, 27)
            bt.Image = Image.FromFile(oApp.ChildImageDir & "/Rimuovi_grigio.png")
            bt.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
            bt.LookAndFeel.UseDefaultLookAndFeel = False
            bt.Visible = False
            pnCtrl.Name = "CHILD_" & strChild.ToUpper
            pnCtrl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
            pnCtrl.LookAndFeel.UseDefaultLookAndFeel = False
            lbPrgName.Name = "lbPrgName"
            lbPrgName.Text = strDeschild.Trim
            lbPrgName.AutoSize = False
            lbPrgName.Top = 50
            lbPrgName.Left = 0
            lbPrgName.Width = pnCtrl.Width
            lbPrgName.Height = pnCtrl.Height - lbPrgName.Top
            lbPrgName.TextAlign = ContentAlignment.TopCenter
            lbPrgName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            pnCtrl.Top = nTop
            pnCtrl.Left = nLeft
            pnCtrl.Tag = strChild
            pnCtrl.Controls.Add(lbPrgName)
            pnCtrl.Controls.Add(bt)
            ' The icon label is added only for a non-transparent color; it then fills the panel
            ' and is sent to the back. With Color.Transparent the loaded icon is never placed on
            ' the panel.
            If oBackColor <> Color.Transparent Then
                lbIcon.Text = ""
                lbIcon.AutoSize = False
                lbIcon.Dock = DockStyle.Fill
                lbIcon.BackColor = oBackColor
                pnCtrl.Controls.Add(lbIcon)
                lbIcon.SendToBack()
                lbPrgName.BackColor = oBackColor
            End If
            ' The text color follows the social palette only when the background is exactly the
            ' social back color.
            If oBackColor = oMenu.oSocialColorBack Then
                lbPrgName.ForeColor = oMenu.oSocialColorText
            End If
            ' After this call the button sits at index 0 and lbPrgName at index 1 of the panel's
            ' controls, with or without the icon label. PREFERITI_MouseDown depends on that index.
            bt.BringToFront()
            Return True
        Catch ex As Exception
            Dim strErrore As String
            strErrore = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Starts a drag only while Shift is held. The data is "BN" plus the last six characters of the
    ''' parent's name, the text of the parent's second control, and the screen X and Y of the mouse,
    ''' joined by "|". Example: parent "CHILD_ABCDEFGH" named "Sales" at (300,200) gives
    ''' "BNCDEFGH|Sales|300|200". A parent name shorter than six characters throws.
    ''' </summary>
    Public Overridable Sub PREFERITI_MouseDown(sender As Object, e As MouseEventArgs)
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
            Dim ctrl As Control = CType(sender, Control)
            ctrl.DoDragDrop("BN" & ctrl.Parent.Name.Substring(ctrl.Parent.Name.Length - 6) & "|" & ctrl.Parent.Controls(1).Text & "|" & MousePosition.X.ToString & "|" & MousePosition.Y.ToString, DragDropEffects.All) 'l'evento è scatenato dalla form
        End If
    End Sub

    ''' <summary>
    ''' Dragging over the button while pnCenter is shown runs the same toggle as a click, which
    ''' hides pnCenter and enlarges the Business menu.
    ''' </summary>
    Public Overridable Sub cmdMenuEspandi_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cmdMenuEspandi.DragEnter
        If pnCenter.Visible Then
            cmdMenuEspandi_Click(cmdMenuEspandi, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Toggles pnCenter. Hiding it stores the current Business menu height in lMenuBusinessHeight
    ''' and stretches the menu to the form height minus pnTop. Showing it restores the stored
    ''' height, so that value is only meaningful after a previous hide. The state is saved as
    ''' "StatoMenuSocial", with "0" for shown and "-1" for hidden.
    ''' </summary>
    Public Overridable Sub cmdMenuEspandi_Click(sender As System.Object, e As System.EventArgs) Handles cmdMenuEspandi.Click
        Try
            If pnCenter.Visible = False Then
                pnCenter.Visible = True
                ' The news scroll panel matches pnNotizie's width, minus the scrollbar width while
                ' the scrollbar is visible.
                pnNotizieScroll.Width = pnNotizie.Width
                If vScrollNotizie.Visible = True Then
                    pnNotizieScroll.Width = pnNotizieScroll.Width - vScrollNotizie.Width
                End If
                pnMenuBusiness.Height = lMenuBusinessHeight
                cmdMenuEspandi.Text = oApp.Tr(Me, 129806165887443759, "Preferiti")
                oMenu.SaveSettingBus("RECENT", ".", ".", "StatoMenuSocial", "0", ".", "S..", "...", "...")

                ' pnNotizie comes back to the front only when the news button shows the selected
                ' color.
                If cmdNotizie.Appearance.BackColor = oMenu.oSocialColorButtonSelected Then
                    pnNotizie.BringToFront()
                End If
            Else
                pnCenter.Visible = False
                lMenuBusinessHeight = pnMenuBusiness.Height
                pnMenuBusiness.Height = Me.Size.Height - pnTop.Size.Height
                cmdMenuEspandi.Text = oApp.Tr(Me, 129806165716676718, "Nascondi")
                oMenu.SaveSettingBus("RECENT", ".", ".", "StatoMenuSocial", "-1", ".", "S..", "...", "...")
            End If
        Catch ex As Exception
            Dim strErrore As String
            strErrore = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class

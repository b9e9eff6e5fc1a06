' Builds, styles and tears down the main menu form in one of several layouts chosen by nMenuOld:
' -3 is the social menu, positive values the docked menu, 0 the classic menu and other negative
' values the old menu. SetLookAndFeel turns the WinStyle setting into the application style fields
' and the DevExpress default look and feel, and AttivaMenuSocial calls it before checking the
' user's social type and internet reachability. CreaGuiMenu creates the tray icon that
' DistruggiGui later disposes, and DistruggiGui also saves the window position for the next start.
' ChiudiChildAperti confirms the exit and tries to close the open child forms, and the RAM label
' reports memory and database space when clicked.
Imports System.Threading.Thread
Imports System.ComponentModel


Imports SytaVan.CLN__STD
Imports SytaVan.CLE__APP
Imports SytaVan.CLE__AZIE
Imports SytaVan.CLE__CLDP
Imports SytaVan.CLE__MENU
Imports SytaVan.CLE__PREF
Imports SytaVan.CLE__LOGI
Imports SytaVan.CLE__STUD
Imports SytaVan.CLE__TOOL
Imports SytaVan.CLE__IMPRE
Imports SytaVan.CLE__LETT
Imports SytaVan.CLE__COMM
Imports SytaVan.CLE__DEST
Imports SytaVan.CLE__ARTI
Imports SytaVan.CLE__CLFO

Imports SytaVan.CLN__LICE

Imports SytaVan.CLE__ANSO
Imports SytaVan.CLE__COAN
Imports SytaVan.CLE__CLDB
Imports SytaVan.CLE__CNLG
Imports SytaVan.CLE__CLDS
Imports SytaVan.CLE__PDCF

Imports SytaVan.CLE__SOCI
Imports SytaVan.CLE__VSAL


Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class FRMMENU
    Inherits SytaVan.FRM__CHIL

#Region "Dichiarazione Variabili"

#End Region

    ''' <summary>
    ''' Returns the menu code from SetLookAndFeel, which is 0 when IsBis skips it. A social user
    ''' outside FRIENDLY mode always gets -3, whatever the connectivity test finds. The three ByRef
    ''' flags come back as SetLookAndFeel leaves them.
    ''' </summary>
    Public Overridable Function AttivaMenuSocial(ByRef bMinimizza As Boolean, ByRef strMinimizza As String, ByRef BigMenu As Boolean) As Integer
        Dim sErr As String, nRet As Integer
        Try
            If Not IsBis() Then
                nRet = SetLookAndFeel(bMinimizza, strMinimizza, BigMenu)
            End If
            ' Loads the operator's record into dttUser. The next line reads row 0, so the user
            ' must exist in OPERAT.
            oMenu.ValCodiceDb(oApp.User.Nome, "", "OPERAT", "S", "", dttUser, "", "", "")
            oApp.User.SocialUser = NTSCStr(dttUser.Rows(0)("opSutipouser"))

            If oApp.User.SocialUser <> "N" And Not FRIENDLY Then
                'Test esistenza connessione internet
                nRet = -3
                ' The SocialIgnoraTestConnessione setting, when true, skips the ping altogether
                ' and leaves bSocialNoInternet untouched.
                If Not CBool(oMenu.GetSettingBus("OPZIONI", ".", ".", "SocialIgnoraTestConnessione", "0", ".", "0")) Then
                    Try
                        ' An exception from Ping, or a False result, sets bSocialNoInternet.
                        If Not My.Computer.Network.Ping("www.vendor-site.example") Then
                            Throw New Exception("Ping")
                        End If
                    Catch Ex As Exception
                        oApp.MsgBoxErr(oApp.Tr(Me, 129921047597369341, "Connettività assente, impossibile avviare il menù Social di business." & vbCrLf & _
                            "Al suo posto verrà avviato un menù Social ridotto."))
                        bSocialNoInternet = True
                    End Try
                End If
            End If
            Return nRet
        Catch ex As Exception
            sErr = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            ' False converts to 0 as the Integer result, so an error reads the same as "no special
            ' menu".
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Picks the InitializeComponent variant for the current nMenuOld and creates NotifyIcon1 for
    ''' the social, old and classic layouts. The docked branch creates no icon here, so that layout
    ''' must already have one or DistruggiGui fails on NotifyIcon1.Dispose. Any error is rethrown to
    ''' the caller.
    ''' </summary>
    Public Overridable Function CreaGuiMenu() As Boolean
        Try
            If nMenuOld = -3 Then
                bInitCompleted = False
                InitializeComponent()
                If Not IsBis() Then
                    'levo il bottone di refresh su pulsantiera di ricerca utenze
                    cmdRelazRefresh.Visible = False
                    ' Widens the search box by the hidden refresh button's Top plus Width, so the
                    ' box takes the space the button used.
                    edCercaUtenti.Width += cmdRelazRefresh.Top + cmdRelazRefresh.Width
                End If
                NotifyIcon1 = New System.Windows.Forms.NotifyIcon(components)
                NotifyIcon1.Visible = True 'Carica NotifyIcon

                ' In FRIENDLY mode the close, maximize and minimize buttons move onto lbWhite7 and
                ' are laid out right to left, 2 pixels apart, anchored top-right so they follow
                ' the panel on resize. Each Left is computed from the widths of the buttons to its
                ' right before they grow by 2 pixels.
                If FRIENDLY Then
                    lbDataOggi.Font = New Font(lbDataOggi.Font.Name, 12)
                    cmdSocialChiudi.Top = 1
                    cmdSocialChiudi.Left = lbWhite7.Width - cmdSocialChiudi.Width - 2
                    cmdSocialChiudi.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                    cmdSocialChiudi.Parent = lbWhite7
                    cmdSocialChiudi.Image = System.Drawing.Image.FromFile(oApp.ChildImageDir & "/chiudi_app_f.png")
                    cmdSocialChiudi.Height += 2
                    cmdSocialChiudi.Width += 2
                    cmdSocialMassimizza.Top = 1
                    cmdSocialMassimizza.Left = lbWhite7.Width - cmdSocialChiudi.Width - cmdSocialMassimizza.Width - 4
                    cmdSocialMassimizza.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                    cmdSocialMassimizza.Parent = lbWhite7
                    cmdSocialMassimizza.Image = System.Drawing.Image.FromFile(oApp.ChildImageDir & "/Massimizza_app_f.png")
                    cmdSocialMassimizza.Height += 2
                    cmdSocialMassimizza.Width += 2

                    cmdSocialRiduci.Top = 1
                    cmdSocialRiduci.Left = lbWhite7.Width - cmdSocialChiudi.Width - cmdSocialMassimizza.Width - cmdSocialRiduci.Width - 6
                    cmdSocialRiduci.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                    cmdSocialRiduci.Parent = lbWhite7
                    cmdSocialRiduci.Image = System.Drawing.Image.FromFile(oApp.ChildImageDir & "/Riduci_app_f.png")
                    cmdSocialRiduci.Height += 2
                    cmdSocialRiduci.Width += 2
                End If

            Else
                If nMenuOld <> 0 Then
                    If nMenuOld > 0 Then
                        'menu dock
                        InitializeComponentDock()
                    Else
                        InitializeComponentOld()
                        NotifyIcon1 = New System.Windows.Forms.NotifyIcon(components)
                        NotifyIcon1.Visible = True 'Carica NotifyIcon
                    End If
                Else
                    'classico
                    ' Modifica per NotifyIcon
                    Me.components = New System.ComponentModel.Container()
                    ' The resource manager is created but never used in this branch.
                    Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(FRMMENU))

                    InitializeComponentStd()
                    liMnucustom.NTSSetParam(oApp.Tr(Me, 129955424556065372, "Menu custom"))
                    liPassaa.NTSSetParam(oApp.Tr(Me, 129955424556690394, "Menu passa a"))
                    liRecent.NTSSetParam(oApp.Tr(Me, 129955424556846648, "Menu recent"))
                    edEsegui.NTSSetParam(oMenu, "Run", 0, True)
                    NotifyIcon1 = New System.Windows.Forms.NotifyIcon(components)
                    NotifyIcon1.Visible = True 'Carica NotifyIcon
                End If
            End If
            ' Batch runs have no visible tray icon, whatever layout created it.
            If oApp.Batch Then
                NotifyIcon1.Visible = False
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Saves position and size before the form goes away, then stops the social layout's resources.
    ''' The position is saved to the registry only when the user is not a Windows user or per-user
    ''' registry settings are on. For nMenuOld of -1 or above 0, Top and Left are saved only when
    ''' both are positive, which skips minimized or off-screen positions. For every other value,
    ''' including 0, -2 and -3, only Left is saved.
    ''' </summary>
    Public Overridable Function DistruggiGui() As Boolean
        Try
            NotifyIcon1.Dispose()

            If nMenuOld <> 0 And nMenuOld > -2 Then
                'REG:Business\Profile\Launcher: Salvataggio automatico della posizione del menu
                If Top > 0 And Left > 0 And (Not IsWindowsUser() Or GetSettingRegPerUser <> 0) Then
                    SaveSettingReg("Business", oApp.Profilo & "\Launcher", "Top", Top.ToString())
                    SaveSettingReg("Business", oApp.Profilo & "\Launcher", "Left", Left.ToString())
                End If
            Else
                If Not IsWindowsUser() Or GetSettingRegPerUser <> 0 Then
                    SaveSettingReg("Business", oApp.Profilo & "\Launcher", "Left", Left.ToString())
                End If
            End If
            ' Docked menus call RegisterBar here. The social menu instead stores its size as
            ' "Height|Width|Top|Left" plus its border style under RECENT.
            If nMenuOld > 0 Then
                'menu dock
                RegisterBar()
            Else
                If nMenuOld = -3 Then
                    'MEMORIZZO L'ULTIMA POSIZIONE
                    oMenu.SaveSettingBus("RECENT", ".", ".", "SocialSize", Height & "|" & Width & "|" & Top & "|" & Left, ".", "S..", "S..", "...")
                    oMenu.SaveSettingBus("RECENT", ".", ".", "SocialSizeState", NTSCStr(FormBorderStyle), ".", "S..", "S..", "...")
                End If
            End If
            ' The update timer is stopped before disposal so no tick fires against a form being
            ' torn down. cePlan is disposed only when it was created.
            If nMenuOld = -3 Then
                tmUpdateSocial.Stop()
                tmUpdateSocial.Dispose()
                If Not cePlan Is Nothing Then cePlan.Dispose()
            End If

            Return True
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Disposes a control tree depth first. Each control's children go before the control itself.
    ''' </summary>
    Public Overridable Sub DistruggiControlli(ByRef oCtlStart As Control)
        Dim oCtl As Control
        Dim sErr As String
        Try
            ' The children are copied into an array first, because disposing a child removes it
            ' from oCtlStart.Controls and would change the collection while the loop runs. A
            ' control with no children gives a zero-length array and the loop does nothing.
            Dim aCtl(oCtlStart.Controls.Count - 1) As Control
            oCtlStart.Controls.CopyTo(aCtl, 0)
            For Each oCtl In aCtl
                If oCtl.Controls.Count > 0 Then
                    DistruggiControlli(oCtl)
                End If
                oCtl.Dispose()
                oCtl = Nothing
            Next oCtl
            ' Lets pending window messages from the disposals be processed before returning.
            Application.DoEvents()
        Catch ex As Exception
            sErr = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the three ByRef outputs, then fills the oApp style fields from the pipe-separated
    ''' WinStyle setting. It returns the menu code from an entry starting with MENU, or 0 if there
    ''' is none. FRIENDLY mode ignores the setting, applies fixed colors and the iMaginary skin, and
    ''' returns -3.
    ''' </summary>
    Public Function SetLookAndFeel(ByRef bMinimizza As Boolean, _
                                   ByRef strMinimizza As String, _
                                   ByRef BigMenu As Boolean) As Integer
        Dim aTmp() As String = Nothing, strRiga As String = ""
        Dim nIdxMenu As Integer = 0, nRet As Integer = 0    'Id menu
        Try
            bMinimizza = False
            strMinimizza = "A"
            BigMenu = False
            If FRIENDLY Then
                oApp.StyleRgbReadOnly = "235,235,235"
                oApp.StyleRgbRichiesto = "227,245,225"
                oApp.StyleRgbCampoCorrente = "255,250,192"
                oApp.StyleRgbRigaCorrente = "72,107,171"

                oApp.StyleVisButtonZoom = "-1"
                oApp.styleVisAutocomplete = 1
                oApp.StyleVisComboList = "-1"

                oApp.Style = "iMaginary"

                DevExpress.LookAndFeel.UserLookAndFeel.Default.UseWindowsXPTheme = False
                DevExpress.LookAndFeel.UserLookAndFeel.Default.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin

                DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = oApp.Style
                oApp.StyleVisComboList = "0"
                oApp.StyleAutocompleteRecent = "X"
                Return -3
            End If

            aTmp = oMenu.GetSettingBus( _
                   "WinStyle", _
                   ".", ".", "WinStyle", _
                   "", " ", "").Trim().Split(New Char() {"|"c})

            ' Entries that are blank or start with "#" are skipped. The rest are matched on their
            ' first four letters, ignoring case. Each value is read from a fixed offset rather
            ' than after "=", so the prefix length must match exactly. For example, an entry
            ' starting with IDIM and having 25 from index 5 sets dMoltiplicatoreInterfaccia to
            ' 25/100 + 1 = 1.25. An entry shorter than the substring it is tested against throws,
            ' and the catch then applies the default colors and returns 0.
            For nIdxMenu = 0 To aTmp.Length - 1
                If aTmp(nIdxMenu).Trim() <> "" Then
                    strRiga = aTmp(nIdxMenu)
                    If strRiga.Length > 0 Then
                        If strRiga.Substring(0, 1) <> "#" Then
                            If strRiga.Substring(0, 4).ToUpper = "GRI_" Then
                                oApp.StyleRgbReadOnly = strRiga.Substring(strRiga.IndexOf("=") + 1).Trim()
                            ElseIf strRiga.Substring(0, 4).ToUpper = "REQU" Then
                                oApp.StyleRgbRichiesto = strRiga.Substring(strRiga.IndexOf("=") + 1).Trim()
                            ElseIf strRiga.Substring(0, 4).ToUpper = "FOCU" Then
                                oApp.StyleRgbCampoCorrente = strRiga.Substring(strRiga.IndexOf("=") + 1).Trim()
                            ElseIf strRiga.Substring(0, 4).ToUpper = "RIGA" Then
                                oApp.StyleRgbRigaCorrente = strRiga.Substring(strRiga.IndexOf("=") + 1).Trim()

                            ElseIf strRiga.Substring(0, 4).ToUpper = "VIS_" Then
                                If strRiga.Substring(0, 8).ToUpper = "VIS_ZOOM" Then
                                    oApp.StyleVisButtonZoom = strRiga.Substring(9)
                                ElseIf strRiga.Substring(0, 8).ToUpper = "VIS_AUTO" Then
                                    oApp.styleVisAutocomplete = NTSCInt(strRiga.Substring(9))
                                ElseIf strRiga.Substring(0, 10).ToUpper = "VIS_CBLIST" Then
                                    oApp.StyleVisComboList = strRiga.Substring(11)
                                End If
                            ElseIf strRiga.Substring(0, 4).ToUpper = "AUTO" Then
                                oApp.StyleAutocompleteRecent = strRiga.Substring(15)

                            ElseIf strRiga.Substring(0, 4).ToUpper = "MENU" Then
                                nRet = NTSCInt(strRiga.Substring(9))
                            ElseIf strRiga.Substring(0, 4).ToUpper = "BIGM" Then
                                BigMenu = CBool(strRiga.Substring(8))
                            ElseIf strRiga.Substring(0, 4).ToUpper = "MINI" Then
                                ' Only "S", in any case, turns minimizing on. Any other value
                                ' leaves it off.
                                bMinimizza = CBool(IIf(strRiga.Substring(9).ToUpper = "S", True, False))
                            ElseIf strRiga.Substring(0, 4).ToUpper = "MIN_" Then
                                strMinimizza = strRiga.Substring(10)
                            ElseIf strRiga.Substring(0, 4).ToUpper = "IDIM" Then
                                dMoltiplicatoreInterfaccia = (NTSCDec(strRiga.Substring(5)) / 100) + 1
                            Else
                                ' Any entry that matches no known prefix is taken as the style or
                                ' skin name, and a later one wins.
                                oApp.Style = strRiga
                            End If
                        End If
                    End If
                End If
            Next nIdxMenu

            ' With fewer than two entries, including an empty setting, the defaults replace
            ' whatever was parsed. A setting of just "Office2003" therefore ends up as "Money
            ' Twins".
            If aTmp.Length < 2 Then
                oApp.StyleRgbReadOnly = "235,235,235"
                oApp.StyleRgbRichiesto = "227,245,225"
                oApp.StyleRgbCampoCorrente = "255,250,192"
                oApp.StyleRgbRigaCorrente = "72,107,171"

                oApp.StyleVisButtonZoom = "-1"
                oApp.styleVisAutocomplete = 1
                oApp.StyleVisComboList = "0"

                oApp.Style = "Money Twins"
                oApp.StyleAutocompleteRecent = "X"
            End If

            ' The three classic styles turn off Windows visual styles for the whole application.
            ' "Windows" uses the XP theme. Office2003 has its own DevExpress style, and any other
            ' name is used as a DevExpress skin name.
            If oApp.Style = "Style3D" Or oApp.Style = "FlatStyle" Or oApp.Style = "UltraFlatStyle" Then
                Application.VisualStyleState = Windows.Forms.VisualStyles.VisualStyleState.NoneEnabled
                Select Case oApp.Style
                    Case "Style3D"
                        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetStyle3D()
                    Case "FlatStyle"
                        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetFlatStyle()
                    Case "UltraFlatStyle"
                        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetUltraFlatStyle()
                End Select
            ElseIf oApp.Style <> "Windows" Then
                If oApp.Style = "Office2003" Then
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.UseWindowsXPTheme = False
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
                Else
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.UseWindowsXPTheme = False
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = oApp.Style
                End If
            Else
                DevExpress.LookAndFeel.UserLookAndFeel.Default.UseWindowsXPTheme = True
            End If

            Return nRet

        Catch ex As Exception
            'settaggi di default
            oApp.StyleRgbReadOnly = "235,235,235"
            oApp.StyleRgbRichiesto = "227,245,225"
            oApp.StyleRgbCampoCorrente = "255,250,192"
            oApp.StyleRgbRigaCorrente = "72,107,171"
            oApp.StyleVisButtonZoom = "-1"
            oApp.styleVisAutocomplete = 1
            oApp.StyleVisComboList = "0"

            oApp.Style = "Money Twins"
            ' Leaving here returns 0, the default Integer, so the caller sees no special menu
            ' code.
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Opens the login form with the current user's name and password filled in and the user fields
    ''' locked, so only the company can be changed. It returns the chosen company trimmed, or an
    ''' empty string if the dialog sets none or an error occurs.
    ''' </summary>
    Public Overridable Function CambioAziendaNet() As String
        Dim strAzienda As String = ""
        CambioAziendaNet = strAzienda
        Try
            Dim oLogin As FRM__SCOP
            oLogin = New FRM__SCOP()
            oLogin.Init(oMenu, Nothing, Nothing, Nothing)
            oLogin.edNome.Text = oApp.User.Nome
            oLogin.edPwd.Text = oApp.User.Pwd
            oLogin.fmUser.Enabled = False
            oLogin.cbCaratteri.Visible = False
            oLogin.cmdBrowse.Visible = False
            oLogin.ShowDialog()
            strAzienda = oLogin.gstrAzienda.Trim()
            oLogin.Dispose()
            oLogin = Nothing
            CambioAziendaNet = strAzienda
        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Returns True when exit may go ahead. Batch and restricted starts skip both the prompt and
    ''' the closing. When VB6 windows exist and one is modal, Yes closes the children, No exits
    ''' without closing them, and Cancel aborts. Otherwise a plain OK/Cancel is shown, or skipped
    ''' when bAsk is False. An exception is logged and yields False.
    ''' </summary>
    Public Overridable Function ChiudiChildAperti(ByVal bAsk As Boolean) As Boolean
        Dim strClassId As String = ""
        Dim strFormname As String = ""
        Dim nFormNumber As Integer = 0
        Dim oForm As Object = Nothing
        Dim nCont As Integer = 0
        Dim nChild As Integer = 0
        Dim nRetAsk As DialogResult = DialogResult.None
        Try
            If Not oApp.Batch And Not oApp.AvvioRestrict Then
                If Not oApp.User.NetOnly And oMenu.oCld.IsVb6Created() Then
                    If oMenu.oCld.IsVb6Modal() Then
                        nRetAsk = oApp.MsgBoxInfoYesNoCancel_DefCancel(oApp.Tr(Me, 129163393847890625, "Confermi l'uscita da |" & oApp.NomeProcedura & "|?" & vbCrLf & _
                                                                       "SI: chiudi prima i programmi aperti" & vbCrLf & _
                                                                       "NO: chiudi senza verificare i programmi aperti" & vbCrLf & _
                                                                       "ANNULLA: non uscire"))
                    Else
                        nRetAsk = oApp.MsgBoxInfoOkCancel_DefOk(oApp.Tr(Me, 129163392909912110, "Confermi l'uscita da ") & oApp.NomeProcedura)
                    End If
                Else
                    If bAsk Then
                        nRetAsk = oApp.MsgBoxInfoOkCancel_DefOk(oApp.Tr(Me, 129102843311416016, "Confermi l'uscita da ") & oApp.NomeProcedura)
                    Else
                        nRetAsk = DialogResult.OK
                    End If
                End If
                If nRetAsk = DialogResult.Cancel Then
                    Return False
                End If
                If nRetAsk = DialogResult.OK Or nRetAsk = DialogResult.Yes Then
                    ' Child slots run from 1 to GetMaxChild, and an empty slot returns False from
                    ' GetChild. Each close is checked by comparing GetNChildOpen before and after.
                    ' If the count did not drop, the child refused to close and the whole exit is
                    ' cancelled, leaving the children already closed closed.
                    For nChild = 1 To oMenu.oCld.GetMaxChild
                        If oMenu.oCld.GetChild(nChild, strClassId, strFormname, nFormNumber, oForm) Then
                            ' A child whose form object converts to "*" has no .NET form and is
                            ' closed by class id and form name.
                            If NTSCStr(oForm) = "*" Then
                                nCont = oMenu.oCld.GetNChildOpen
                                oMenu.oCld.CloseChildCom(strClassId, strFormname)
                                If oMenu.oCld.GetNChildOpen = nCont Then
                                    Return False
                                End If
                            Else
                                nCont = oMenu.oCld.GetNChildOpen
                                CType(oForm, FRM__CHIL).Close()
                                If oMenu.oCld.GetNChildOpen = nCont Then
                                    oApp.MsgBoxInfo(oApp.Tr(Me, 129890649673125142, "Uscita da " & oApp.NomeProcedura & " annullata. Non è stato possibile chiudere il child '|" & CType(oForm, FRM__CHIL).Text & "(" & CType(oForm, FRM__CHIL).GetType.ToString & ")|'"))
                                    Return False
                                End If
                            End If
                        End If
                    Next nChild
                End If
                ' The child cache is cleared even after answering No, because that path only skips
                ' the closing loop.
                oMenu.ChildCacheDeleteAll()
            End If
            Return True
        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

#Region "NetOnly"
#End Region

#Region "RAM Status"
    ''' <summary>
    ''' A single click refreshes the RAM label, and a double click launches the testram program.
    ''' </summary>
    Private Sub lbRam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbRam.Click
        VisRam()
    End Sub

    Private Sub lbRam_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbRam.DoubleClick
        RunProgr("testram")
    End Sub

    ''' <summary>
    ''' Does nothing for the -1 layout. In the classic layout a hidden label is made visible only
    ''' for two fixed machine and user pairs, and other users see it only if it is already visible.
    ''' </summary>
    Private Sub VisRam()
        Dim ldFree As Decimal = 0
        Try
            If (lbRam Is Nothing) Then Exit Sub
            If nMenuOld = -1 Then Exit Sub
            If (nMenuOld = 0 AndAlso Not lbRam.Visible) _
                    AndAlso ((System.Environment.MachineName.ToUpper = "DEVPC01" AndAlso System.Environment.UserName.ToUpper = "DEVUSER1") _
                    OrElse (System.Environment.MachineName.ToUpper = "DEVPC02" AndAlso System.Environment.UserName.ToUpper = "DEVUSER2")) Then
                lbRam.Visible = True
            End If
            If lbRam.Visible Then
                ' Collecting, waiting for finalizers and collecting again frees objects kept alive
                ' only by finalizers, so the private memory figure shows live memory. For example,
                ' 52,428,800 bytes shows as "Ram Kb: 51,200".
                System.GC.Collect()
                System.GC.WaitForPendingFinalizers()
                System.GC.Collect()

                ' Free database space comes back in ldFree and is divided by 1,000,000 to show
                ' decimal megabytes. Errors are swallowed, so a failed refresh leaves the previous
                ' text.
                oMenu.CheckDbFreeSpace(False, ldFree)
                lbRam.Text = "Db Mb:" & (ldFree / 1000000).ToString("#,##0") & _
                             " Ram Kb: " & (Process.GetCurrentProcess.PrivateMemorySize64 / 1024).ToString("#,##0")
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class

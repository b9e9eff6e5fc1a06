' Prepares the main menu form along one of two paths. When strDir is "*SBS*" it only builds the
' GUI, hides most of its chrome and disposes the planner control. Otherwise it creates and
' initializes CLE__MENU, registers skins, shows a splash screen, checks date parsing and screen
' size, and collects a login through FRM__SCOP when no user is known. It then builds the GUI once
' and runs InitEx, jumping back to label aa to retry the login after a failed attempt. Start-up
' checks follow: free space, backups and database version. TestMenuAvviabile reads the result code
' carried in the user name, shows its message and clears the name so the login is asked again.
Imports System.Globalization
Imports System.Drawing
Imports System.Reflection

Imports System.Configuration.ConfigurationSettings

Imports System.Data.SqlTypes

Imports SytaVan.CLN__STD
Imports DevExpress.Utils

Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors

Imports DevExpress.UserSkins

Partial Public Class FRMMENU
    Inherits FRM__CHIL



    ''' <summary>
    ''' Controls declared WithEvents so handlers can bind to them; the "*SBS*" path of InitMenu
    ''' hides several of them and disposes cePlan.
    ''' </summary>
    Public WithEvents cmdNuovoMessaggio As SytaVan.NTSButton
    Public WithEvents cmdMenuLock As SytaVan.NTSButton
    Public WithEvents cmdTrashMenu As SytaVan.NTSButton
    Public WithEvents pnNotizieScroll As SytaVan.NTSPanel
    Public WithEvents vScrollNotizie As SytaVan.NTSVScrollBarDvx
    Public WithEvents cmdMostraAltreNotizie As SytaVan.NTSButton
    Public WithEvents pnAgenda As SytaVan.NTSPanel
    Public WithEvents cePlan As SytaVan.NTSXXPLA2
    Public WithEvents cmdAmministra As SytaVan.NTSButton
    Public WithEvents NtsPictureBox2 As SytaVan.NTSPictureBox

    ''' <summary>
    ''' strDir is only compared with "*SBS*", strDirP goes into CLN__STD.dir, fmParent becomes
    ''' fmBusExe and the owner, strParam feeds oMenu.Init and oMenu6 feeds InitEx. Returns True on
    ''' success; after a caught exception it falls through and returns the default False.
    ''' </summary>
    Public Function InitMenu(ByVal strParam As String, ByVal strDir As String, ByRef fmParent As Form, ByRef oMenu6 As Object, ByVal strDirP As String) As Boolean
        Dim sTmp As String = ""
        Dim strErr As String = ""
        ' Guards CreaGuiMenu so the GUI is built only once, even when GoTo aa repeats the login
        ' sequence.
        Dim bGuiCreata As Boolean = False
        Try
            If strDir = "*SBS*" Then
                nMenuOld = AttivaMenuSocial(bMinimizza, strMinimizza, bBigMenu)
                If Not CreaGuiMenu() Then
                    Return False
                Else
                    ' This title is overwritten a few lines below by the translated "MENU" text.
                    Me.Text = oApp.NomeProcedura & " - " & oApp.Db.Nome & "/" & oApp.Ditta & " [" & oApp.User.Nome & "]"
                    pnTop.Visible = False
                    pnMenuRight.Visible = False
                    lbDitta.Visible = False
                    cmdSocialChiudi.Visible = False
                    cmdSocialMassimizza.Visible = False
                    cmdSocialRiduci.Visible = False
                    cmdConsole.Visible = False
                    cmdAmministra.Visible = False
                    edCerca.Visible = False
                    cmdCerca.Visible = False
                    NtsBar1.Visible = False
                    NotifyIcon1.Visible = False
                    pbBarra.Visible = False
                    NtsPictureBox2.Visible = False
                    ' The dock controls are only removed from Controls here, not disposed.
                    Me.Controls.Remove(Me.barDockControlLeft)
                    Me.Controls.Remove(Me.barDockControlRight)
                    Me.Controls.Remove(Me.barDockControlBottom)
                    Me.Controls.Remove(Me.barDockControlTop)
                    cmdTrashMenu.Visible = False
                    cmdMenuLock.Visible = False
                    pnMenuBusiness.Visible = False

                    cmdRelazioniTipo.Image = Nothing
                    cmdNuovoMessaggio.Image = Nothing
                    cmdMsgNuovo.Image = Nothing
                    cmdMostraAltreNotizie.Image = Nothing
                    cmdFiltri.Image = Nothing

                    Me.Text = oApp.Tr(Me, 130390066698055387, "MENU")

                    lbBackNotizie.Visible = False
                    vScrollNotizie.Visible = False
                    lbBackNotizieScroll.Visible = False
                    pnNotizieScroll.Visible = False

                    pnMessaggiBottom.Dock = Windows.Forms.DockStyle.None
                    pnMessaggiFill.Dock = Windows.Forms.DockStyle.None
                    lbBackMessaggi.Dock = Windows.Forms.DockStyle.None

                    pnMessaggiBottom.Visible = False
                    pnMessaggiFill.Visible = False
                    lbBackMessaggi.Visible = False

                    nMessaggiVisibili = 15

                    ' cePlan is removed, disposed and set to Nothing, so any later code using it
                    ' must handle Nothing in this mode.
                    pnAgenda.Controls.Remove(cePlan)
                    cePlan.Dispose()
                    cePlan = Nothing

                    Return True
                End If
            Else
                ' Set before CLE__MENU is created and initialized.
                CLN__STD.dir = strDirP
                oMenu = New CLE__MENU

                Dim fmSplash As FRM__SPLA = Nothing
                Dim fmScop As FRM__SCOP = Nothing

                ' fmBusExe is the parent form that most fatal branches below close before
                ' returning False.
                fmBusExe = fmParent
                oMenu.frmBusnet = fmBusExe

                ' On failure, any error text is shown and both this form and the parent are
                ' closed.
                If Not oMenu.Init(strParam, oApp, oEvnt, strErr) Then
                    If strErr <> "" Then
                        oApp.MsgBoxErr(strErr)
                    End If
                    Me.Close()
                    fmBusExe.Close()

                    Return False
                End If
                ' The RemoteEvent handler is attached only after Init has succeeded.
                AddHandler oMenu.RemoteEvent, AddressOf GestisciEventiEntity

                ' Init can succeed and still return warning text, which is shown without aborting.
                If strErr <> "" Then
                    oApp.MsgBoxErr(strErr)
                End If

                'GESTIONE SKIN CON DEVEXPRESS
                DevExpress.UserSkins.BonusSkins.Register()
                ' Assembly registration is wrapped in an empty Catch so a skin problem cannot stop
                ' start-up.
                Try
                    DevExpress.Skins.SkinManager.Default.RegisterAssembly(GetType(DevExpress.UserSkins.BNSKIN).Assembly)
                Catch ex As Exception
                End Try

                SetLookAndFeel(bMinimizza, strMinimizza, bBigMenu)


                ' Provisional value; nMenuOld is recomputed after login and forced to -1 for
                ' restricted or batch starts.
                nMenuOld = 0
                If oApp.AvvioRestrict Then nMenuOld = -1

                ' IIf returns Object, hence ToString; the result looks like "name release (64bit)
                ' ".
                Me.strVersion = oApp.NomeProcedura & " " & oApp.BUSNET_SERVICERELEASE & " " & IIf(CLN__STD.IsWin64Bit(), "(64bit) ", "(32bit) ").ToString

                If Not oApp.Batch Then
                    ' The empty Then branch skips the splash when Demo is "S" and Matricola is
                    ' nine characters starting with "99".
                    If oApp.ActKey.Demo = "S" And oApp.ActKey.Matricola.ToString.StartsWith("99") And oApp.ActKey.Matricola.ToString.Length = 9 Then
                    Else
                        fmSplash = New FRM__SPLA()
                        fmSplash.oApp = oApp
                        fmSplash.strVersion = Me.strVersion
                        fmSplash.Top = 100
                        ' Centers horizontally: with a 1920-pixel working area and a 400-pixel
                        ' splash, Left = 960 - 200 = 760.
                        fmSplash.Left = CLN__STD.NTSCInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width / 2 - fmSplash.Width / 2)
                        fmSplash.Show()
                        fmSplash.Refresh()
                        Me.Refresh()
                        ' The splash progress label is shared with oEvnt; oEvnt is set to Nothing
                        ' when the splash closes further down.
                        oEvnt.SetSharedLabel(fmSplash.lbProgres)
                    End If
                End If

                Try
                    Dim sTimeSeparator As String
                    ' Builds "31/12/3000 12:00:00" using the it-IT time separator and parses it
                    ' with it-IT culture. Only a thrown exception matters here: it shows the
                    ' regional-settings message and aborts start-up.
                    sTimeSeparator = New System.Globalization.CultureInfo("it-IT").DateTimeFormat.TimeSeparator

                    Dim Dom As DateTime = DateTime.Parse("31/12/3000 12" + sTimeSeparator + "00" + sTimeSeparator + "00", New CultureInfo("it-IT"))
                Catch ex As Exception
                    oApp.MsgBoxErr(oApp.Tr(Me, 128544517478082000, "ATTENZIONE: nelle impostazioni internazionali di Windows il formato data breve " & vbCrLf & " non è corretto/coerente con le impostazioni del 'formato attuale': verificare e correggere " & vbCrLf & "(l'impostazione standard dovrebbe essere: formato 'Italiano (Italia)', formato data gg/MM/AA o gg/MM/aaaa)"))
                    Me.Close()
                    fmBusExe.Close()
                    Return False
                End Try

                ' DPI comes from a temporary Graphics, which is disposed at once; a zero reading
                ' falls back to 96.
                Dim g As System.Drawing.Graphics = Me.CreateGraphics()
                nDpi = CLN__STD.NTSCInt(g.DpiX)
                g.Dispose()
                If nDpi = 0 Then nDpi = 96

                ' Large-character modes are downgraded on small screens. BIGCHAR and TOUCHBIGCHAR
                ' need more than 600 pixels of height, BIGCHAR2 needs more than 768. On a
                ' 768-pixel screen BIGCHAR2 becomes STD while BIGCHAR is kept.
                If oApp.InputMode = "BIGCHAR" And Screen.PrimaryScreen.WorkingArea.Height <= 600 Then
                    oApp.InputMode = "STD"
                End If

                If oApp.InputMode = "BIGCHAR2" And Screen.PrimaryScreen.WorkingArea.Height <= 768 Then
                    oApp.InputMode = "STD"
                End If

                If oApp.InputMode = "TOUCHBIGCHAR" And Screen.PrimaryScreen.WorkingArea.Height <= 600 Then
                    oApp.InputMode = "TOUCH"
                End If
                ' Computed after the mode is adjusted; it is recomputed if the login dialog
                ' changes the font mode.
                CalcolaBigCharResizeFactor()

                ' With a preset user, a failed check lets TestMenuAvviabile report the reason and
                ' clear the name, so the login dialog below appears; in batch it returns False.
                If oApp.User.Nome <> "" Then
                    If Not oMenu.TestMenuAvviabile("", "", 0) Then
                        If Not Me.TestMenuAvviabile() Then Return False
                    End If
                End If

' Retry target used when InitEx fails with a ".." coded user name; strErr is reset for the new
' attempt.
aa:
                strErr = ""

                ' The login dialog runs only when no user name is set; the name field is prefilled
                ' with GetUser when ValCodiceDb accepts it as an OPERAT code.
                If oApp.User.Nome = "" Then
                    If Not fmSplash Is Nothing Then
                        fmSplash.ShowInTaskbar = False
                    End If

                    fmScop = New FRM__SCOP
                    fmScop.Init(oMenu, Nothing, Nothing, Nothing)

                    If oMenu.ValCodiceDb(GetUser, "", "OPERAT", "S", "", Nothing, "", "", "") Then
                        fmScop.edNome.Text = GetUser()
                    End If

                    fmScop.ShowDialog()

                    ' An empty user means the dialog was cancelled, so the dialog, this form and
                    ' the parent are all closed.
                    If fmScop.gstrUtente.Trim = "" Then
                        fmScop.Dispose()
                        Me.Close()
                        fmBusExe.Close()
                        Return False
                    End If

                    ' Replaces the credentials and company with the dialog values while keeping
                    ' the other start-up parameters.
                    oApp.InitParametri(fmScop.gstrUtente.Trim, fmScop.gstrPwd.Trim, fmScop.gstrAzienda.Trim, oApp.Profilo, oApp.AvvioProgramma, oApp.AvvioRestrict, oApp.AvvioProgrammaParametri, oApp.Batch)

                    'gestione font
                    If fmScop.cbCaratteri.Enabled Then
                        oApp.InputMode = fmScop.cbCaratteri.SelectedValue
                        CalcolaBigCharResizeFactor()
                    End If

                    fmScop.Dispose()

                    fmScop = Nothing
                End If

                ' Recomputed after login, then forced to -1 for restricted or batch starts.
                nMenuOld = AttivaMenuSocial(bMinimizza, strMinimizza, bBigMenu)

                If oApp.AvvioRestrict Then nMenuOld = -1
                If oApp.Batch Then nMenuOld = -1

                ' Built only on the first pass through aa; the owner is set at the same time.
                If Not bGuiCreata Then
                    If Not CreaGuiMenu() Then
                        fmBusExe.Close()
                        Return False
                    End If

                    bGuiCreata = True
                    Me.Owner = fmParent
                End If


                Me.ShowInTaskbar = False


                ' Interactive non-tablet starts move the taskbar entry from the parent to this
                ' form; batch starts show neither; on tablets this form stays hidden from the
                ' taskbar.
                If Not oApp.Batch Then
                    If Not IsWindowsTablet() Then
                        If Not fmBusExe Is Nothing Then
                            Me.ShowInTaskbar = True
                            fmBusExe.ShowInTaskbar = False
                        End If
                    End If
                Else
                    Me.ShowInTaskbar = False
                    If Not fmBusExe Is Nothing Then
                        fmBusExe.ShowInTaskbar = False
                    End If
                End If

                ' When InitEx fails and the user name starts with "..", it holds a login result
                ' code. TestMenuAvviabile reports it, clears the name and jumps back to aa to log
                ' in again, or returns False in batch. Any other failure closes the parent.
                If Not oMenu.InitEx(strErr, oMenu6) Then
                    If strErr <> "" Then
                        oApp.MsgBoxErr(strErr)
                    End If

                    If oApp.User.Nome.StartsWith("..") Then
                        If Not Me.TestMenuAvviabile() Then
                            Return False
                        Else
                            GoTo aa
                        End If
                    Else
                        fmBusExe.Close()
                        Return False
                    End If
                End If

                If strErr <> "" Then
                    oApp.MsgBoxErr(strErr)
                End If

                ' A "..2" prefix means a successful login with an expiring password: "..2ADMIN"
                ' becomes "ADMIN" and a warning is shown.
                If oApp.User.Nome.Length >= 3 Then
                    If oApp.User.Nome.Substring(0, 3) = "..2" Then
                        oApp.User.Nome = oApp.User.Nome.Substring(3)
                        oApp.MsgBoxErr(oApp.Tr(Me, 127791222147031250, "Attenzione: la Password dell'operatore è in scadenza. Cambiarla il prima possibile"))
                    End If
                End If

                oMenu.CheckGPVDisconnesso()

                If oApp.AvvioRestrict Then nMenuOld = -1

                If Not oApp.Batch And Not CLN__STD.IsWebApp Then

                    ' When bRive is "S", "Prodotto" runs on every start while the registry
                    ' CheckType is "C", which is also its default. Otherwise Int(100*Rnd()+1)
                    ' gives 1 to 100 and the run happens only on 1 or 2, about 2% of unrestricted
                    ' starts.
                    If oApp.ActKey.bRive = "S" Then
                        If CLN__STD.GetSettingReg("Business", oApp.Profilo & "\ActKey", "CheckType", "C").ToUpper = "C" Then
                            RunProgr("Prodotto")
                        End If
                    Else
                        If Not oApp.AvvioRestrict Then
                            Randomize()
                            Dim nNrRandom As Single = Int((100 * Rnd()) + 1)
                            If nNrRandom = 1 Or nNrRandom = 2 Then
                                RunProgr("Prodotto")
                            End If
                        End If
                    End If

                End If

                Try
                    ' Plays an optional per-user sound named login_<user>.wav from ChildImageDir;
                    ' failures are ignored.
                    If System.IO.File.Exists(oApp.ChildImageDir & "\login_" & oApp.User.Nome & ".wav") Then
                        My.Computer.Audio.Play(oApp.ChildImageDir & "\login_" & oApp.User.Nome & ".wav")
                    End If
                Catch ex As Exception
                End Try

                ' Start may return a question text; answering No, the default button, closes the
                ' parent and aborts.
                oMenu.Start(sTmp)

                If sTmp.Trim <> "" Then
                    If oApp.MsgBoxInfoYesNo_DefNo(sTmp) = Windows.Forms.DialogResult.No Then
                        fmBusExe.Close()
                        Return False
                    End If
                End If

                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Warning
                NotifyIcon1.BalloonTipTitle = "Messaggio di " & oApp.NomeProcedura
                NotifyIcon1.BalloonTipText = ""
                If Not oApp.Batch Then

                    ' The setting default "-1" converts to True through CBool.
                    oApp.bSuonoMsgBox = CBool(oMenu.GetSettingBus("OPZIONI", ".", ".", "BeepSuMessaggio", "-1", ".", "-1"))

                    Dim dFree As Decimal = 0
                    sTmp = oMenu.CheckDbFreeSpace(True, dFree)

                    If sTmp.Trim <> "" Then
                        oApp.MsgBoxInfo(sTmp)
                    End If

                    sTmp = ""
                    ' Both backup checks are joined with "§"; when both are empty the result is
                    ' just "§" and no balloon text is set.
                    sTmp = oMenu.CheckBackup(True)

                    sTmp = sTmp + "§" + oMenu.CheckBackup(False)

                    ' Checks DbAp first and then Db; either one failing shows its database name
                    ' and aborts.
                    If oMenu.CheckVersDbNet2012(True) = False Then
                        oApp.MsgBoxErr(oApp.Tr(Me, 129705760206772745, "ATTENZIONE: il database |" & oApp.DbAp.Nome & "| è di versione NET 2013 BETA. Eseguire la conversione archivi per allinearlo a NET 2013 standard!!!"))
                        fmBusExe.Close()
                        Return False
                    End If

                    If oMenu.CheckVersDbNet2012(False) = False Then
                        oApp.MsgBoxErr(oApp.Tr(Me, 129705763817451624, "ATTENZIONE: il database |" & oApp.Db.Nome & "| è di versione NET 2013 BETA. Eseguire la conversione archivi per allinearlo a NET 2013 standard!!!"))
                        fmBusExe.Close()
                        Return False
                    End If

                    If sTmp.Trim <> "§" And sTmp.Trim <> "" Then
                        NotifyIcon1.BalloonTipText = sTmp
                    End If
                End If

                ' oEvnt is cleared only when a splash was shown, which ends the link to its
                ' progress label.
                If Not fmSplash Is Nothing Then
                    oEvnt = Nothing
                    fmSplash.Close()
                    fmSplash.Dispose()
                End If

                fmSplash = Nothing

                Me.Text = oApp.NomeProcedura & " - " & oApp.Db.Nome & "/" & oApp.Ditta & " [" & oApp.User.Nome & "]"

                ' The title label is filled only when nMenuOld is 0. The padding is 70 times the
                ' interface multiplier, for example 140 spaces with a multiplier of 2.
                If nMenuOld = 0 And Me.lbTitolo IsNot Nothing Then
                    Me.lbTitolo.Text = "".PadLeft(CLN__STD.NTSCInt(70 * CLN__STD.dMoltiplicatoreInterfaccia)) & oApp.Db.Nome & "/" & oApp.Ditta & " [" & oApp.User.Nome & "]"
                End If

                DittaCorrente = oApp.Ditta
                NotifyIcon1.Text = Me.Text

                Return True
            End If

        Catch ex As Exception
            ' After this message the function returns the default False.
            MsgBox("Error during CLE__MENU.InitMenu" & vbNewLine & "Error: " & ex.ToString, MsgBoxStyle.Exclamation, "Messaggio da Bus.Net")
        End Try
    End Function

    ''' <summary>
    ''' Reads the code after the first two characters of the user name. "..-1" means unknown
    ''' operator or wrong password, "..-2" not enabled, "..1" expired password, "..3" database not
    ''' allowed; other codes show nothing. Returns False only in batch, after closing the parent. A
    ''' name shorter than two characters makes Substring throw, and the error is handled by
    ''' GestError.
    ''' </summary>
    Public Overridable Function TestMenuAvviabile() As Boolean
        Try
            Dim str As String = oApp.User.Nome.Substring(2)
            If str = "-1" Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127791222146406250, "Operatore inesistente o Password non corretta"))
            ElseIf str = "-2" Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127791222146562500, "Operatore non abilitato"))
            ElseIf str = "1" Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127791222146718750, "Operatore non abilitato in quanto la Password risulta essere scaduta"))
            ElseIf str = "3" Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127791222146875000, "Operatore non abilitato ad operare sul database impostato, oppure database non selezionato"))
            End If

            ' Clearing the name is what makes InitMenu show the login dialog on the next pass.
            oApp.User.Nome = ""

            If oApp.Batch Then
                fmBusExe.Close()
                Return False
            End If

            Return True
        Catch ex As Exception
            Dim strErrore As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

End Class

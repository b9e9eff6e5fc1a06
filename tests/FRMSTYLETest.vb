''' <summary>
''' Drives the style and properties window the way the menu opens it, and checks what it loads,
''' saves, resets and refuses. Each test logs in through Entra, opens the window with Apri, sets
''' controls and clicks buttons. It then reads back the operator's WinStyle setting, the registry,
''' oApp.User or oApp.lMessaggi, the list of messages the app would have shown. Tests that change
''' shared state put it back in a Finally block: ConStile restores WinStyle, and the registry and
''' registro tests restore what they found.
''' </summary>
Public Class FRMSTYLETest
    ''' <summary>
    ''' Pipe-separated style string saved as WinStyle. The first test expects each entry on a
    ''' control: GRI_READONLY=1,2,3 becomes colour FromArgb(1,2,3), VIS_ZOOM=2 becomes cbZoom value
    ''' "2", and -1 or S ticks a check box. The entry without '#' is the one shown as selected,
    ''' Caramel here.
    ''' </summary>
    Private Const STILE As String = "Caramel|#Lilian|GRI_READONLY=1,2,3|REQUIRED=4,5,6|FOCUS=7,8,9|RIGAG=10,11,12|VIS_ZOOM=2|VIS_AUTO=3|VIS_CBLIST=-1|" & _
                                    "MENU_OLD=-2|MINIMIZZ=S|MIN_VALUE=C|BIGMENU=-1|AUTOCOM_RECENT=N|IDIM=20|"

    ' As the menu does: its start reads WinStyle into oApp, then Proprietà opens the window.
    Private Function Apri(ByVal oMenu As CLE__MENU) As FRMSTYLE
        ' The menu window is built only so SetLookAndFeel loads WinStyle into oApp. It is disposed
        ' at once because only that side effect is needed.
        Dim frmMenu As New FRMMENU With {.oApp = oMenu.App, .oMenu = oMenu}
        frmMenu.SetLookAndFeel(False, "", False)
        frmMenu.Dispose()
        Dim frmStyle As New FRMSTYLE
        frmStyle.Init(oMenu.App, Nothing, "", Nothing)
        frmStyle.oMenu = oMenu
        frmStyle.DittaCorrente = "*"
        frmStyle.Show()
        ' Processes queued window messages so the window has finished showing before callers read
        ' its controls.
        Application.DoEvents()
        Return frmStyle
    End Function

    Private Function WinStyle(ByVal oMenu As CLE__MENU) As String
        ' Uses the same key arguments that ConStile writes under, so a string saved by Applica can
        ' be compared directly with one saved here.
        Return oMenu.GetSettingBus("WinStyle", ".", ".", "WinStyle", "", " ", "")
    End Function

    ' Runs the body with strStile (Nothing: the present one) as the operator's WinStyle, then puts the old one back.
    Private Sub ConStile(ByVal oMenu As CLE__MENU, ByVal strStile As String, ByVal oBody As Action)
        ' Read before any write, so the Finally block can put back exactly what was there.
        Dim strPrima As String = WinStyle(oMenu)
        ' With Nothing no style is written first, but the Finally block still rewrites strPrima,
        ' which undoes whatever the body saved.
        If strStile IsNot Nothing Then oMenu.SaveSettingBus("WinStyle", ".", ".", "WinStyle", strStile, " ", "SSS", "NNN", "NNN")
        Try
            oBody()
        Finally
            ' Runs even when an assertion in the body throws, so a failing test does not leave its
            ' style for the next one.
            oMenu.SaveSettingBus("WinStyle", ".", ".", "WinStyle", strPrima, " ", "SSS", "NNN", "NNN")
        End Try
    End Sub

    <Fact>
    Public Sub ApreConLoStileSalvatoCartelleEVersioniSenzaBackup()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   ' Entra logs in and fills oApp through its argument, which is why oApp starts
                   ' as Nothing.
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   ConStile(oMenu, STILE, Sub()
                                              Dim f As FRMSTYLE = Apri(oMenu)
                                              ' The first tab is expected to be active on opening.
                                              Assert.Equal(0, f.tsProp.SelectedTabPageIndex)
                                              Assert.Equal("Caramel", f.cbStyle.Text)
                                              Assert.True(f.cbStyle.Properties.Items.Contains("Lilian"))
                                              Assert.Equal(Color.FromArgb(1, 2, 3), f.colorReadOnly.Color)
                                              Assert.Equal(Color.FromArgb(4, 5, 6), f.colorRequired.Color)
                                              Assert.Equal(Color.FromArgb(7, 8, 9), f.colorFocus.Color)
                                              Assert.Equal(Color.FromArgb(10, 11, 12), f.colorRiga.Color)
                                              ' The combos hold the raw entry values: VIS_ZOOM=2,
                                              ' VIS_AUTO=3, MENU_OLD=-2, MIN_VALUE=C and
                                              ' AUTOCOM_RECENT=N.
                                              Assert.Equal({"2", "3", "-2", "C", "N"}, {f.cbZoom.SelectedValue, f.cbAuto.SelectedValue, f.cbTipoMenu.SelectedValue, f.cbMinimizza.SelectedValue, f.cbRecent.SelectedValue})
                                              ' VIS_CBLIST=-1, MINIMIZZ=S and BIGMENU=-1 each tick
                                              ' one box. And does not short-circuit, so all three
                                              ' are read.
                                              Assert.True(f.ckCmbList.Checked And f.ckMinimizza.Checked And f.ckBigmenu.Checked)
                                              Assert.Equal("20", f.edDimensioniInterfaccia.Text)
                                              ' The version tab shows the folder and releases
                                              ' taken from oApp and its database.
                                              Assert.Equal(oApp.Dir, f.lbDiraz.Text)
                                              Assert.Equal("31.0.0", f.lbVeraz.Text)
                                              Assert.Equal(oApp.DbAp.Release, f.lbVerprc.Text)
                                              Assert.Equal(oApp.BUSNET_SERVICERELEASE, f.lbVermodaz.Text)
                                              ' Concatenating the four backup labels checks in one
                                              ' assertion that all of them are empty.
                                              Assert.Equal("", f.lbArcprocBackup.Text & f.lbArcprocBackupLog.Text & f.lbDbBackup.Text & f.lbDbBackupLog.Text)
                                              Assert.Equal("UTENTE CORRENTE: 'admin'", f.lbUtenteCorrente.Text)
                                              f.Dispose()
                                          End Sub)
                   ' Checked after ConStile has restored the style, so the restore itself must
                   ' show no message either.
                   Assert.Empty(oApp.lMessaggi)
               End Sub)
    End Sub

    <Fact>
    Public Sub ApplicaSalvaLoStileCheSiRileggeUgualeEApplicaLaSkin()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   ConStile(oMenu, STILE, Sub()
                                              Dim f As FRMSTYLE = Apri(oMenu)
                                              f.cbStyle.Text = "Lilian"
                                              f.colorRequired.Color = Color.Transparent
                                              f.cbZoom.SelectedValue = "0"
                                              ' Applica both saves the style and applies it.
                                              f.cmdApplica.PerformClick()
                                              Dim strSalvato As String = WinStyle(oMenu)
                                              ' Picking Lilian moves the '#' mark from Lilian to
                                              ' Caramel, giving #Caramel|Lilian|, so the unmarked
                                              ' entry is the selected skin.
                                              Assert.StartsWith("#Caramel|Lilian|", strSalvato)
                                              ' A transparent colour is saved by its name, not as
                                              ' three numbers.
                                              Assert.Contains("|REQUIRED=Transparent|", strSalvato)
                                              Assert.Contains("|VIS_ZOOM=0|", strSalvato)
                                              ' Applying switches the global DevExpress look and
                                              ' feel to skin mode with the chosen skin.
                                              Assert.Equal(DevExpress.LookAndFeel.LookAndFeelStyle.Skin, DevExpress.LookAndFeel.UserLookAndFeel.Default.Style)
                                              Assert.Equal("Lilian", DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName)
                                              f.Dispose()
                                              f = Apri(oMenu)
                                              Assert.Equal("Lilian", f.cbStyle.Text)
                                              Assert.Equal(Color.Transparent, f.colorRequired.Color)
                                              Assert.Equal("0", f.cbZoom.SelectedValue)
                                              f.cmdApplica.PerformClick()
                                              ' Reopening and applying again without changes must
                                              ' give the same string, so reading and writing match
                                              ' each other.
                                              Assert.Equal(strSalvato, WinStyle(oMenu))
                                              f.Dispose()
                                          End Sub)
                   Assert.Empty(oApp.lMessaggi)
               End Sub)
    End Sub

    <Fact>
    Public Sub ResetRiportaIControlliAiDefaultSenzaSalvare()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   ' There is no ConStile wrapper here because reset must not save; the comparison
                   ' with strPrima below checks that.
                   Dim strPrima As String = WinStyle(oMenu)
                   Dim f As FRMSTYLE = Apri(oMenu)
                   f.cbZoom.SelectedValue = "0"
                   f.ckBigmenu.Checked = True
                   f.colorFocus.Color = Color.Red
                   ' nRisposta is the answer given to the confirmation prompt. With No, the
                   ' changed controls must stay as they are.
                   oApp.nRisposta = DialogResult.No
                   f.cmdReset.PerformClick()
                   Assert.Equal("0", f.cbZoom.SelectedValue)
                   oApp.nRisposta = DialogResult.Yes
                   f.cmdReset.PerformClick()
                   ' With Yes the defaults come back: zoom -1, big menu off, focus colour
                   ' 255,250,192, and style Money Twins with UltraFlatStyle among the choices.
                   Assert.Equal("-1", f.cbZoom.SelectedValue)
                   Assert.False(f.ckBigmenu.Checked)
                   Assert.Equal(Color.FromArgb(255, 250, 192), f.colorFocus.Color)
                   Assert.Equal("Money Twins", f.cbStyle.Text)
                   Assert.True(f.cbStyle.Properties.Items.Contains("UltraFlatStyle"))
                   Assert.Equal(strPrima, WinStyle(oMenu))
                   ' The prompt is recorded once per click: answered No, then Yes.
                   Assert.Equal({"Ripristinare le impostazioni grafiche di default?", "Ripristinare le impostazioni grafiche di default?"}, oApp.lMessaggi)
                   f.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub CtrlAltShiftAMostraLaDimensioneInterfacciaSalvataComeIdim()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   ' Nothing keeps the present style, but ConStile still restores it after Applica
                   ' saves.
                   ConStile(oMenu, Nothing, Sub()
                                                Dim f As FRMSTYLE = Apri(oMenu)
                                                ' The size field stays hidden until the key
                                                ' combination is pressed.
                                                Assert.False(f.edDimensioniInterfaccia.Visible)
                                                ' Calls the handler directly, with Ctrl, Alt, Shift
                                                ' and A combined into one Keys value.
                                                f.FRMSTYLE_KeyDown(f, New KeyEventArgs(Keys.A Or Keys.Control Or Keys.Alt Or Keys.Shift))
                                                Assert.True(f.edDimensioniInterfaccia.Visible And f.lbMoltiplicatoreInterfaccia.Visible And f.lbPerc.Visible)
                                                f.edDimensioniInterfaccia.Focus()
                                                ' The focus changes around the edit mimic a user
                                                ' typing in the field and then leaving it.
                                                f.edDimensioniInterfaccia.Text = "60"
                                                f.cmdApplica.Focus()
                                                f.cmdApplica.PerformClick()
                                                ' 60 was typed but IDIM=50 is expected at the end of
                                                ' the string, so the saved size is brought down to
                                                ' 50.
                                                Assert.EndsWith("|IDIM=50|", WinStyle(oMenu))
                                                f.Dispose()
                                            End Sub)
                   Assert.Empty(oApp.lMessaggi)
               End Sub)
    End Sub

    <Fact>
    Public Sub TipoInstallazionePassaPerMacchinaEPerUtente()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   ' Remembered so the cleanup can tell whether PerUser existed before; ?. gives
                   ' Nothing when the key is missing.
                   Dim oPerUser As Object = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Business")?.GetValue("PerUser")
                   Try
                       Dim f As FRMSTYLE = Apri(oMenu)
                       ' The installation controls are on the second tab.
                       f.tsProp.SelectedTabPageIndex = 1
                       Assert.Equal("Tipo installazione: per UTENTE su reg. di Business", f.lbTipoinst.Text)
                       ' The button for the mode already active is disabled.
                       Assert.False(f.cmdInstUtente.Enabled)
                       f.cmdInstMacchina.PerformClick()
                       ' GetSettingRegPerUser is expected to read 0 for machine mode and 1 for
                       ' user mode.
                       Assert.Equal(0, GetSettingRegPerUser())
                       Assert.Equal("Tipo installazione: per MACCHINA su reg. di Business", f.lbTipoinst.Text)
                       Assert.False(f.cmdInstMacchina.Enabled)
                       f.Dispose()
                       f = Apri(oMenu)
                       f.tsProp.SelectedTabPageIndex = 1
                       Assert.Equal("Tipo installazione: per MACCHINA su reg. di Business", f.lbTipoinst.Text)
                       f.cmdInstUtente.PerformClick()
                       Assert.Equal(1, GetSettingRegPerUser())
                       Assert.Equal("Tipo installazione: per UTENTE su reg. di Business", f.lbTipoinst.Text)
                       Assert.True(f.cmdInstMacchina.Enabled)
                       f.Dispose()
                   Finally
                       ' Switches back to per-user only if the test left machine mode set.
                       If GetSettingRegPerUser() = 0 Then SettingRegChange("Business", oApp.Profilo, True)
                       ' If PerUser was absent at the start it is removed again. False avoids an
                       ' exception when the value is already gone.
                       If oPerUser Is Nothing Then
                           Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Business", True)
                               oKey.DeleteValue("PerUser", False)
                           End Using
                       End If
                   End Try
                   Assert.Empty(oApp.lMessaggi)
               End Sub)
    End Sub

    <Fact>
    Public Sub AggiornamentiSalvatiAllUscitaERilettiSenzaLiveUpdateSePersonalizzata()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   ' Registry key holding this profile's update settings. Its values are copied
                   ' first so they can be restored afterwards.
                   Dim strChiave As String = "Software\Business\" & oApp.Profilo & "\Busagg"
                   Dim hPrima As New Dictionary(Of String, Object)
                   Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(strChiave)
                       If oKey IsNot Nothing Then
                           For Each strNome As String In oKey.GetValueNames
                               hPrima(strNome) = oKey.GetValue(strNome)
                           Next
                       End If
                   End Using
                   ' Marks the installation as customised, which blocks Live Update.
                   oMenu.SaveSettingBus("OPZIONI", ".", ".", "InstallazionePersonalizzata", "-1", " ", "NNN", "...", "...")
                   Try
                       Dim f As FRMSTYLE = Apri(oMenu)
                       f.tsProp.SelectedTabPageIndex = 1
                       f.edAggdir.Text = "/srv/aggiornamenti"
                       f.ckAggBusstart.Checked = True
                       f.edBusaggUser.Text = "dominio\admin"
                       f.edBusaggPwd.Text = "segreta"
                       ' Live Update is requested as S, but it is saved and reread as N below
                       ' because the installation is customised.
                       f.cbBusAggLive.SelectedValue = "S"
                       f.cbBusAggLiveTipo.SelectedValue = "P"
                       f.edBusAggLiveSched.Text = "30"
                       f.ckBusAggLiveOpz.Checked = True
                       ' Esci saves the settings on exit and hides the window.
                       f.cmdEsci.PerformClick()
                       Assert.False(f.Visible)
                       Assert.Equal({"In presenza di installazioni personalizzate non è possibile attivare il 'Live Update'."}, oApp.lMessaggi)
                       ' The default passed equals the typed password, so the assertion fails both
                       ' when nothing was stored and when it was stored as typed. The reopened
                       ' form still shows it as typed.
                       Assert.NotEqual("segreta", GetSettingReg("Business", oApp.Profilo & "\Busagg", "BusAggPwd", "segreta"))
                       f = Apri(oMenu)
                       Assert.Equal({"/srv/aggiornamenti", "dominio\admin", "segreta", "30"}, {f.edAggdir.Text, f.edBusaggUser.Text, f.edBusaggPwd.Text, f.edBusAggLiveSched.Text})
                       Assert.True(f.ckAggBusstart.Checked And f.ckBusAggLiveOpz.Checked)
                       Assert.Equal({"N", "P"}, {f.cbBusAggLive.SelectedValue, f.cbBusAggLiveTipo.SelectedValue})
                       ' The next check date is expected to be today.
                       Assert.Equal(Now.ToShortDateString, f.lbDataProssimaVerifica.Text)
                       f.Dispose()
                   Finally
                       ' Deletes the customised-installation row added above.
                       oApp.DbAp.Execute("DELETE FROM registro WHERE rgprogr = @p0 AND rgchiave = @p1", "OPZIONI", "InstallazionePersonalizzata")
                       ' False means no exception is thrown if the key was never created.
                       Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(strChiave, False)
                       ' Values are rewritten only when the key had some, so an originally empty
                       ' key is not recreated.
                       If hPrima.Count > 0 Then
                           Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(strChiave)
                               For Each oVal As KeyValuePair(Of String, Object) In hPrima
                                   oKey.SetValue(oVal.Key, oVal.Value)
                               Next
                           End Using
                       End If
                   End Try
                   ' Still only the Live Update warning, so the cleanup shows nothing.
                   Assert.Single(oApp.lMessaggi)
               End Sub)
    End Sub

    <Fact>
    Public Sub DatiLicenzaSoloInLetturaSenzaLicenza()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   Dim f As FRMSTYLE = Apri(oMenu)
                   ' Without a licence the licence labels are empty, the users count reads 0 and
                   ' the key type reads Principale.
                   Assert.Equal("", f.lbTitlic.Text & f.lbMatricola.Text & f.lbChiave.Text & f.lbModuli.Text)
                   Assert.Equal("0", f.lbUtenti.Text)
                   Assert.Equal("Principale", f.lbTipochiave.Text)
                   ' Opening the window must not create the Actkey registry key.
                   Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Business\" & oApp.Profilo & "\Actkey"))
                   Assert.Empty(oApp.lMessaggi)
                   f.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub CambioUtenteRifiutatoConIlMessaggioDelMotivo()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   Dim f As FRMSTYLE = Apri(oMenu)
                   f.tsProp.SelectedTabPageIndex = 4
                   Dim frmAperto As New Form
                   oMenu.oCld.oMenu = oMenu ' as the menu's start does
                   ' Registers an open child program, so the change of operator is refused while
                   ' it is open.
                   oMenu.oCld.AddChild("BNXXSOCI", "FRMXXSOCI", frmAperto)
                   frmAperto.Show()
                   f.edNome.Text = "mario"
                   f.edPwd.Text = "mario"
                   f.cmdCambiaUtente.PerformClick()
                   frmAperto.Close()
                   ' Exactly one message is expected, about leaving all programs.
                   Assert.Contains("occorre uscire da tutti i programmi", Assert.Single(oApp.lMessaggi))
                   Dim strDitta As String = oApp.Ditta
                   ' Each case gives a name, a password and a fragment of the single expected
                   ' message. The cases are: empty name, the current operator in different case,
                   ' wrong password, disabled operator, expired password, not allowed on the
                   ' database, and not allowed on the current firm.
                   For Each aProva As String() In {New String() {"", "", "Indicare il nome operatore"},
                                                   New String() {"ADMIN", "admin", "operatore corrente coincidono"},
                                                   New String() {"mario", "sbagliata", "inesistente oppure la password non è corretta"},
                                                   New String() {"rossi", "rossi", "non è abilitato"},
                                                   New String() {"verdi", "verdi", "password scaduta"},
                                                   New String() {"neri", "neri", "non abilitato ad operare sul database impostato"},
                                                   New String() {"mario", "mario", "non può utilizzare la ditta corrente"}}
                       ' Cleared so each case is checked only against its own messages.
                       oApp.lMessaggi.Clear()
                       ' The last case: a firm the open company does not have.
                       If aProva(2).Contains("ditta") Then oApp.SetDittaCorrente("DITTA9")
                       f.edNome.Text = aProva(0)
                       f.edPwd.Text = aProva(1)
                       f.cmdCambiaUtente.PerformClick()
                       ' Restored right after the click and before the asserts, so a failing case
                       ' cannot leave the firm changed.
                       oApp.SetDittaCorrente(strDitta)
                       Assert.Contains(aProva(2), Assert.Single(oApp.lMessaggi))
                       ' After a refusal the window stays open, the flag stays False and the
                       ' operator is still admin.
                       Assert.True(f.Visible, aProva(0))
                       Assert.False(f.bCambioUtente)
                       Assert.Equal("admin", oApp.User.Nome)
                   Next
                   f.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub CambioUtenteValidoAvvisaDellaScadenzaECambiaLOperatore()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   Dim f As FRMSTYLE = Apri(oMenu)
                   f.tsProp.SelectedTabPageIndex = 4
                   f.edNome.Text = "bianchi"
                   f.edPwd.Text = "bianchi"
                   f.cmdCambiaUtente.PerformClick()
                   ' A valid change gives two messages in order: the expiry warning, then the new
                   ' current operator.
                   Assert.Equal(2, oApp.lMessaggi.Count)
                   Assert.Contains("in scadenza", oApp.lMessaggi(0))
                   Assert.Equal("Operatore corrente 'bianchi'.", oApp.lMessaggi(1))
                   ' oApp.User now holds the new name, password and group.
                   Assert.Equal({"bianchi", "bianchi", "Utenti"}, {oApp.User.Nome, oApp.User.Pwd, oApp.User.Gruppo.Trim})
                   ' On success the flag is set and the window is hidden.
                   Assert.True(f.bCambioUtente)
                   Assert.False(f.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub InformazioniDiSistemaSenzaMsinfo32()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   Dim f As FRMSTYLE = Apri(oMenu)
                   ' Where the MsInfo32 directory cannot be determined, the click reports that one
                   ' error message and nothing else.
                   f.cmdSysInfo.PerformClick()
                   Assert.Equal({"Errore in fase di determinazione directory per avviare MsInfo32.exe"}, oApp.lMessaggi)
                   f.Dispose()
               End Sub)
    End Sub
End Class

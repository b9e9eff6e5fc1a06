' Handles the commands of a settings form. It fills two combo boxes with fixed code/description
' pairs, and turns the appearance choices into one pipe-delimited string that it saves through
' oMenu.SaveSettingBus and applies at once to oApp and the DevExpress look and feel. It also
' restores appearance defaults in the controls, saves the BUSAGG update options to the registry on
' exit, launches the System Information tool and switches the installation type between machine
' and user. The codes bound by CaricaCombo are the ones cmdEsci_Click reads back and stores. Every
' method reports exceptions through GestError instead of letting them leave the form.
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__app
Imports SytaVan.CLS__LOG
Imports SytaVan.CLE__STDBUS
Imports SytaVan.CLS__GR
Imports SytaVan.CLU__standard
Imports SytaVan.CLU__Static
Imports SytaVan.CLE__MENU
Imports SytaVan.CLEU_MENU
Imports SytaVan.CLE__STD
Partial Public Class FRMSTYLE
    Inherits SytaVan.FRM__CHIL

    ''' <summary>
    ''' Builds two in-memory tables with columns cod and val and binds each to a combo, so
    ''' SelectedValue yields the one-letter code while the user sees the description. cbBusAggLive
    ''' gets S, X or N and cbBusAggLiveTipo gets R, P or S. cmdEsci_Click writes these codes to the
    ''' registry as they are, testing only for N.
    ''' </summary>
    Public Overridable Sub CaricaCombo()
        Dim DtSI As New DataTable
        Dim DtSR As New DataTable
        Try
            DtSI.Columns.Add("cod", GetType(String))
            DtSI.Columns.Add("val", GetType(String))
            With DtSI
                .Rows.Add("S", "Automaticamente")
                .Rows.Add("X", "Manualmente")
                .Rows.Add("N", "Disattivato")
            End With
            ' AcceptChanges marks the added rows as unchanged before binding, so the table holds
            ' no pending row edits.
            DtSI.AcceptChanges()
            cbBusAggLive.DataSource = DtSI
            cbBusAggLive.ValueMember = "cod"
            cbBusAggLive.DisplayMember = "val"

            DtSR.Columns.Add("cod", GetType(String))
            DtSR.Columns.Add("val", GetType(String))
            With DtSR
                .Rows.Add("R", "Solo Serive Release (SR)")
                .Rows.Add("P", "Service Release (SR) e Cumulative Update (CU)")
                .Rows.Add("S", "Service Release (SR), Cumulative Update (CU) e Hot Update (HU)")
            End With
            DtSR.AcceptChanges()
            cbBusAggLiveTipo.DataSource = DtSR
            cbBusAggLiveTipo.ValueMember = "cod"
            cbBusAggLiveTipo.DisplayMember = "val"
        Catch ex As Exception
            Dim cErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Builds one pipe-delimited settings string in a fixed order and saves it. It then mirrors the
    ''' same choices into oApp and applies the chosen style immediately, without reopening the form.
    ''' </summary>
    Public Overridable Sub cmdApplica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdApplica.Click
        Dim cSetting As String = ""
        Dim i As Integer
        Try
            ' Every style in the list is written, and only the one equal to cbStyle.Text goes
            ' without the '#' prefix. For example, items Windows and Office2003 with Office2003
            ' chosen give "#Windows|Office2003|".
            For i = 0 To cbStyle.Properties.Items.Count - 1
                If (cbStyle.Properties.Items(i).ToString) = cbStyle.Text Then
                    cSetting = cSetting & cbStyle.Properties.Items(i).ToString & "|"
                Else
                    cSetting = cSetting & "#" & cbStyle.Properties.Items(i).ToString & "|"
                End If
            Next
            ' Each colour key is written twice, first as a '#'-prefixed entry and then with the
            ' real value. A colour equal to Color.Transparent is stored as the word Transparent,
            ' any other as decimal R,G,B with the alpha dropped; for example, 255,250,192 gives
            ' "GRI_READONLY=255,250,192|". The same value also goes into the matching oApp
            ' property.
            cSetting = cSetting & "#GRI_READONLY=Transparent|"
            If colorReadOnly.Color = Color.Transparent Then
                oApp.StyleRgbReadOnly = "Transparent"
                cSetting = cSetting & "GRI_READONLY=Transparent|"
            Else
                oApp.StyleRgbReadOnly = colorReadOnly.Color.R.ToString & "," & colorReadOnly.Color.G.ToString & "," & colorReadOnly.Color.B.ToString
                cSetting = cSetting & "GRI_READONLY=" & _
                    colorReadOnly.Color.R.ToString & _
                    "," & colorReadOnly.Color.G.ToString & _
                    "," & colorReadOnly.Color.B.ToString & "|"
            End If
            ' Same two-entry pattern as GRI_READONLY, for the REQUIRED colour kept in
            ' oApp.StyleRgbRichiesto.
            cSetting = cSetting & "#REQUIRED=Transaprent|"
            If colorRequired.Color = Color.Transparent Then
                oApp.StyleRgbRichiesto = "Transparent"
                cSetting = cSetting & "REQUIRED=Transparent|"
            Else
                oApp.StyleRgbRichiesto = colorRequired.Color.R.ToString & "," & colorRequired.Color.G.ToString & "," & colorRequired.Color.B.ToString
                cSetting = cSetting & "REQUIRED=" & _
                    colorRequired.Color.R.ToString & _
                    "," & colorRequired.Color.G.ToString & _
                    "," & colorRequired.Color.B.ToString & "|"

            End If
            ' Same two-entry pattern for FOCUS and oApp.StyleRgbCampoCorrente.
            cSetting = cSetting & "#FOCUS=Transaprent|"
            If colorFocus.Color = Color.Transparent Then
                oApp.StyleRgbCampoCorrente = "Transparent"
                cSetting = cSetting & "FOCUS=Transparent|"
            Else
                oApp.StyleRgbCampoCorrente = colorFocus.Color.R.ToString & "," & colorFocus.Color.G.ToString & "," & colorFocus.Color.B.ToString
                cSetting = cSetting & "FOCUS=" & _
                    colorFocus.Color.R.ToString & _
                    "," & colorFocus.Color.G.ToString & _
                    "," & colorFocus.Color.B.ToString & "|"


            End If
            ' Same two-entry pattern for RIGAG and oApp.StyleRgbRigaCorrente.
            cSetting = cSetting & "#RIGAG=Transaprent|"
            If colorRiga.Color = Color.Transparent Then
                oApp.StyleRgbRigaCorrente = "Transparent"
                cSetting = cSetting & "RIGAG=Transparent|"
            Else
                oApp.StyleRgbRigaCorrente = colorRiga.Color.R.ToString & "," & colorRiga.Color.G.ToString & "," & colorRiga.Color.B.ToString
                cSetting = cSetting & "RIGAG=" & _
                    colorRiga.Color.R.ToString & _
                    "," & colorRiga.Color.G.ToString & _
                    "," & colorRiga.Color.B.ToString & "|"

            End If
            ' SelectedValue is concatenated as it stands, so these keys hold whatever codes the
            ' zoom and autocomplete combos are bound to.
            cSetting = cSetting & "VIS_ZOOM=" & cbZoom.SelectedValue & "|"
            cSetting = cSetting & "VIS_AUTO=" & cbAuto.SelectedValue & "|"
            ' The checkbox is stored as -1 when checked and 0 when not, both in the string and in
            ' oApp.StyleVisComboList. BIGMENU below uses the same -1/0 form, while MINIMIZZ uses
            ' S/N.
            If ckCmbList.Checked Then
                oApp.StyleVisComboList = "-1"
                cSetting = cSetting & "VIS_CBLIST=-1|"
            Else
                oApp.StyleVisComboList = "0"
                cSetting = cSetting & "VIS_CBLIST=0|"
            End If

            cSetting = cSetting & "MENU_OLD=" & cbTipoMenu.SelectedValue & "|"

            If ckMinimizza.Checked Then
                cSetting = cSetting & "MINIMIZZ=S|"
            Else
                cSetting = cSetting & "MINIMIZZ=N|"
            End If
            cSetting = cSetting & "MIN_VALUE=" & cbMinimizza.SelectedValue & "|"
            If ckBigmenu.Checked Then
                cSetting = cSetting & "BIGMENU=-1|"
            Else
                cSetting = cSetting & "BIGMENU=0|"
            End If

            cSetting = cSetting & "AUTOCOM_RECENT=" & cbRecent.SelectedValue & "|"
            ' IDIM takes the raw text of edDimensioniInterfaccia, with no check on its content.
            cSetting = cSetting & "IDIM=" & edDimensioniInterfaccia.Text & "|"

            ' The whole string is saved in one call under the WinStyle key. The oApp and
            ' look-and-feel updates below run only if this call does not throw, since an exception
            ' jumps straight to the Catch.
            oMenu.SaveSettingBus("WinStyle", ".", ".", "WinStyle", cSetting, " ", "SSS", "NNN", "NNN")

            oApp.StyleVisButtonZoom = cbZoom.SelectedValue
            ' NTSCInt turns the bound autocomplete code into the integer kept in
            ' oApp.styleVisAutocomplete.
            oApp.styleVisAutocomplete = NTSCInt(cbAuto.SelectedValue)
            oApp.Style = cbStyle.Text
            ' Style3D, FlatStyle and UltraFlatStyle turn Windows visual styles off and use the
            ' matching DevExpress painter. Every other name enables visual styles: Windows uses
            ' the XP theme, Office2003 uses its own DevExpress style, and any remaining name is
            ' taken as a DevExpress skin name.
            If cbStyle.Text = "Style3D" Or cbStyle.Text = "FlatStyle" Or cbStyle.Text = "UltraFlatStyle" Then

                Application.VisualStyleState = VisualStyles.VisualStyleState.NoneEnabled
                Select Case cbStyle.Text
                    Case "Style3D"
                        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetStyle3D()
                    Case "FlatStyle"
                        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetFlatStyle()
                    Case "UltraFlatStyle"
                        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetUltraFlatStyle()
                End Select
            Else
                Application.VisualStyleState = VisualStyles.VisualStyleState.ClientAndNonClientAreasEnabled
                If cbStyle.Text <> "Windows" Then
                    If cbStyle.Text = "Office2003" Then
                        DevExpress.LookAndFeel.UserLookAndFeel.Default.UseWindowsXPTheme = False
                        DevExpress.LookAndFeel.UserLookAndFeel.Default.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
                    Else
                        DevExpress.LookAndFeel.UserLookAndFeel.Default.UseWindowsXPTheme = False
                        DevExpress.LookAndFeel.UserLookAndFeel.Default.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
                        DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = cbStyle.Text
                    End If
                Else
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.UseWindowsXPTheme = True
                End If
            End If
        Catch ex As Exception
            Dim cErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Asks for confirmation with No as the default, then puts default values back into the
    ''' controls only. Nothing is saved or applied here; that happens in cmdApplica_Click.
    ''' </summary>
    Public Overridable Sub cmdReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        Dim Clr() As String = Nothing
        Try
            If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 128674310545465000, "Ripristinare le impostazioni grafiche di default?")) = Windows.Forms.DialogResult.No Then Exit Sub
            'Windows,Office2003,Caramel,Money Twins,Lilian,The Asphalt World,iMaginary,Style3D,FlatStyle,UltraFlatStyle
            cbStyle.Properties.Items.Clear()
            ' The list is rebuilt from the fixed names first, then the skins registered with
            ' DevExpress.Skins.SkinManager are appended after them.
            cbStyle.Properties.Items.Add("Windows")
            cbStyle.Properties.Items.Add("Office2003")
            cbStyle.Properties.Items.Add("Caramel")
            cbStyle.Properties.Items.Add("Money Twins")
            cbStyle.Properties.Items.Add("Lilian")
            cbStyle.Properties.Items.Add("The Asphalt World")
            cbStyle.Properties.Items.Add("iMaginary")
            cbStyle.Properties.Items.Add("Style3D")
            cbStyle.Properties.Items.Add("FlatStyle")
            cbStyle.Properties.Items.Add("UltraFlatStyle")
            Dim O As DevExpress.Skins.SkinContainer
            For Each O In DevExpress.Skins.SkinManager.Default.Skins
                ' Contains skips skins whose names are already in the fixed list, so each name
                ' appears once.
                If cbStyle.Properties.Items.Contains(O.SkinName.ToString) = False Then
                    cbStyle.Properties.Items.Add(O.SkinName.ToString)
                End If
            Next
            cbStyle.Text = "Money Twins"
            ' Each default colour is written as an "R,G,B" string, split on commas and passed to
            ' Color.FromArgb as three integers, giving an opaque colour. For example, "72,107,171"
            ' yields R=72, G=107, B=171.
            Clr = "235,235,235".Split(","c)
            colorReadOnly.Color = Color.FromArgb(CInt(Clr(0)), CInt(Clr(1)), CInt(Clr(2)))
            Clr = "227,245,225".Split(","c)
            colorRequired.Color = Color.FromArgb(CInt(Clr(0)), CInt(Clr(1)), CInt(Clr(2)))
            Clr = "255,250,192".Split(","c)
            colorFocus.Color = Color.FromArgb(CInt(Clr(0)), CInt(Clr(1)), CInt(Clr(2)))
            Clr = "72,107,171".Split(","c)
            colorRiga.Color = Color.FromArgb(CInt(Clr(0)), CInt(Clr(1)), CInt(Clr(2)))
            ' These are the same kind of codes that cmdApplica_Click later reads back from
            ' SelectedValue and writes into the settings string.
            cbZoom.SelectedValue = "-1"
            cbAuto.SelectedValue = "1"
            ckCmbList.Checked = False
            ckMinimizza.Checked = False
            cbMinimizza.SelectedValue = "A"
            ckBigmenu.Checked = False
            cbTipoMenu.SelectedValue = "0"
            cbRecent.SelectedValue = "X"

        Catch ex As Exception
            Dim cErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the update options only while pnDue is enabled. The Finally closes the form in every
    ''' case, including after an error reported by GestError.
    ''' </summary>
    Public Overridable Sub cmdEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
        Try

            If pnDue.Enabled Then
                ValidaLastControl()
                ' Every value goes under Business, in a key made of the profile name in upper case
                ' followed by \BUSAGG; for example, profile "demo" gives "DEMO\BUSAGG". Check
                ' boxes are stored here as S/N.
                SaveSettingReg("Business", UCase(oApp.Profilo) & "\" & "BUSAGG", "BusAggDir", edAggdir.Text)
                SaveSettingReg("Business", UCase(oApp.Profilo) & "\" & "BUSAGG", "BusaggAutoUpdate", IIf(ckAggBusstart.Checked, "S", "N").ToString)
                SaveSettingReg("Business", UCase(oApp.Profilo) & "\" & "BUSAGG", "BusAggUser", edBusaggUser.Text)
                Dim Pwd As String = ""
                ' The registry receives Pwd as it stands after PwdCript, not the text typed in
                ' edBusaggPwd.
                PwdCript(edBusaggPwd.Text, Pwd)
                SaveSettingReg("Business", UCase(oApp.Profilo) & "\" & "BUSAGG", "BusAggPwd", Pwd)
                ' Any Live Update mode other than N is refused when
                ' oMenu.CheckInstallazionePersonalizzata is true. The user is told, and the combo
                ' is set to N before it is saved below, so the stored value becomes N.
                If cbBusAggLive.SelectedValue <> "N" Then
                    If oMenu.CheckInstallazionePersonalizzata Then
                        oApp.MsgBoxErr(oApp.Tr(Me, 130402098520720971, "In presenza di installazioni personalizzate non è possibile attivare il 'Live Update'."))
                        cbBusAggLive.SelectedValue = "N"
                    End If
                End If
                SaveSettingReg("Business", UCase(oApp.Profilo) & "\" & "BUSAGG", "BusAggLive", cbBusAggLive.SelectedValue)
                SaveSettingReg("Business", UCase(oApp.Profilo) & "\" & "BUSAGG", "BusAggLiveTipo", cbBusAggLiveTipo.SelectedValue)
                SaveSettingReg("Business", UCase(oApp.Profilo) & "\" & "BUSAGG", "BusAggLiveSched", edBusAggLiveSched.Text)
                SaveSettingReg("Business", UCase(oApp.Profilo) & "\" & "BUSAGG", "BusAggLiveOpz", NTSCStr(IIf(ckBusAggLiveOpz.Checked, "T", "I")))
            End If


        Catch ex As Exception
            Dim cErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            Me.Close()
        End Try
    End Sub
    Public Overridable Sub cmdSysInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSysInfo.Click
        'HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Shared Tools\MSINFO; name of string: path; value: the full path to Msinfo32.exe
        'HKEY_LOCAL_MACHINE \ SOFTWARE \ Microsoft \ Shared Tools Location; name of string: MSINFO; value: the directory that contains Msinfo32.exe 
        'MsInfo32.exe is Microsoft's System Information Tool


        Dim regmsi As Microsoft.Win32.RegistryKey = Nothing
        Dim i As Integer = 0
        Dim cPathMsinfo As String = ""
        ' Reads the path of MSINFO32 from the PATH value of the MSINFO key. If that file does not
        ' exist, it reads the directory from the MSINFO value of the Shared Tools Location key and
        ' appends the executable name, giving up with a message if the directory is missing.
        Try
            cPathMsinfo = ""
            'leggere il registro 
            regmsi = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Shared Tools\MSINFO", False)
            If Not regmsi Is Nothing Then
                cPathMsinfo = regmsi.GetValue("PATH").ToString()
                regmsi.Close()
            End If
            If Not IO.File.Exists(cPathMsinfo) Then
                regmsi = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Shared Tools Location", False)
                If Not regmsi Is Nothing Then
                    cPathMsinfo = regmsi.GetValue("MSINFO").ToString()
                    regmsi.Close()
                End If
                If Not IO.Directory.Exists(cPathMsinfo) Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 128348762456734000, "Errore in fase di determinazione directory per avviare MsInfo32.exe"))
                    Exit Sub
                Else
                    cPathMsinfo = cPathMsinfo & "\MSINFO32.EXE"
                End If

            End If

            If IO.File.Exists(cPathMsinfo) Then
                ' Shell with Wait set to False starts the tool and returns at once, so the form
                ' stays usable while it runs.
                Shell(cPathMsinfo, AppWinStyle.NormalFocus, False)
            Else
                ' Reached when the final path, taken from either key, still does not name an
                ' existing file.
                oApp.MsgBoxErr(oApp.Tr(Me, 128348763056398000, "File |" & cPathMsinfo & "| non trovato"))
            End If


        Catch ex As Exception
            Dim cErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' SettingRegChange is called with False here and with True in cmdInstUtente_Click. Only when
    ''' it returns True are the label and buttons updated, leaving the opposite button as the only
    ''' enabled one, so the same switch cannot be requested twice in a row.
    ''' </summary>
    Public Overridable Sub cmdInstMacchina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInstMacchina.Click
        Try
            If Not SettingRegChange("Business", oApp.Profilo, False) Then Exit Sub
            lbTipoinst.Text = oApp.Tr(Me, 130543968399351714, "Tipo installazione: per MACCHINA su reg. di Business")
            cmdInstUtente.Enabled = True
            cmdInstMacchina.Enabled = False
        Catch ex As Exception
            Dim cErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of cmdInstMacchina_Click: when SettingRegChange with True succeeds, the user-level
    ''' label is shown and only cmdInstMacchina stays enabled.
    ''' </summary>
    Public Overridable Sub cmdInstUtente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInstUtente.Click
        Try
            If Not SettingRegChange("Business", oApp.Profilo, True) Then Exit Sub
            lbTipoinst.Text = oApp.Tr(Me, 128958361780672628, "Tipo installazione: per UTENTE su reg. di Business")
            cmdInstUtente.Enabled = False
            cmdInstMacchina.Enabled = True
        Catch ex As Exception
            Dim cErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class

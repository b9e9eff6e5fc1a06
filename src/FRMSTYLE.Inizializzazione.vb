' Sets up a settings form for interface style, menu behaviour, autocomplete, colours, install mode
' and updates. Init stores the application object. The Load handler fills the lookup combos
' through InitControls and checks the install type. It then applies defaults from oApp and
' overrides them with entries from the "|"-separated WinStyle setting. It also fills the style
' list, turns the RGB colour strings into colour pickers, shows backup dates and locks options
' when rights are missing. ActivatedFirst later fills the archive version labels. InitControls
' must run before any SelectedValue is set, because the combos only take codes once their
' DataSource is bound.
Imports DevExpress.XtraBars
Imports DevExpress.Utils

Imports SytaVan.CLN__STD

Partial Public Class FRMSTYLE
    Inherits FRM__CHIL

#Region " Inizializzazione Form "

    ''' <summary>
    ''' Stores the application object in oApp for the handlers below. The form's current size
    ''' becomes its minimum size, so the user cannot shrink the window below the layout it opened
    ''' with.
    ''' </summary>
    Function Init(ByRef App As CLE__APP, ByRef Param As CLE__CLDP, _
                    Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean


        oApp = App
        Me.MinimumSize = Me.Size


    End Function

    ''' <summary>
    ''' Builds one code/description table per lookup combo and binds it with ValueMember "cod" and
    ''' DisplayMember "val". The user sees the description, while SelectedValue reads and writes the
    ''' short code that the settings string stores. Each control then gets its translated caption
    ''' and options through NTSSetParam.
    ''' </summary>
    Public Overridable Sub InitControls()


        Dim dtCols As Data.DataTable
        Dim dtAuto As Data.DataTable
        Dim dtRec As Data.DataTable
        Dim dtmin As Data.DataTable
        Dim ex As Exception
        Dim msg As String
        ' Init is opened here with False and closed after the Try block with True. Because the
        ' closing call sits after the Catch, it still runs when a step fails partway and the error
        ' has been handled.
        Me.InitControlsBeginEndInit(Me, False)
        Try

            'tipo menu
            dtCols = New DataTable()
            ' Codes are kept as strings so that values cut out of the settings text with
            ' Substring, such as "-1", match the bound rows directly.
            dtCols.Columns.Add("cod", GetType(String))
            dtCols.Columns.Add("val", GetType(String))
            ' Rows appear in the list in the order they are added, not in code order, so "2" is
            ' listed before "1".
            dtCols.Rows.Add(New Object() {"0", "Predefinito"})
            dtCols.Rows.Add(New Object() {"2", "Bloccato in basso"})
            dtCols.Rows.Add(New Object() {"1", "Bloccato in alto"})
            dtCols.Rows.Add(New Object() {"-1", "Classico"})
            dtCols.Rows.Add(New Object() {"-2", "Desktop"})
            dtCols.AcceptChanges()
            cbTipoMenu.DataSource = dtCols
            cbTipoMenu.ValueMember = "cod"
            cbTipoMenu.DisplayMember = "val"


            'zoom
            dtCols = New DataTable()
            dtCols.Columns.Add("cod", GetType(String))
            dtCols.Columns.Add("val", GetType(String))
            ' The zoom codes are "-1" for button plus modal form, "1" for button only, "2" for
            ' modal form only and "0" for none. When the WinStyle setting is missing, the fallback
            ' written to oApp is "-1".
            dtCols.Rows.Add(New Object() {"-1", "Bottone + Form modale"})
            dtCols.Rows.Add(New Object() {"1", "Solo bottone"})
            dtCols.Rows.Add(New Object() {"2", "Solo Form modale"})
            dtCols.Rows.Add(New Object() {"0", "Nessuno"})

            dtCols.AcceptChanges()
            cbZoom.DataSource = dtCols
            cbZoom.ValueMember = "cod"
            cbZoom.DisplayMember = "val"


            'Autocompletamento
            dtAuto = New DataTable()
            dtAuto.Columns.Add("cod", GetType(String))
            dtAuto.Columns.Add("val", GetType(String))

            ' The load handler selects a row with styleVisAutocomplete.ToString, so an integer
            ' value of 1 picks the row with code "1".
            dtAuto.Rows.Add(New Object() {"-1", "Disabilitato"})
            dtAuto.Rows.Add(New Object() {"0", "Tabelle semplici"})
            dtAuto.Rows.Add(New Object() {"1", "Tabelle semplici, Cli./Forn./Sottoc., Articoli"})
            dtAuto.Rows.Add(New Object() {"2", "Tabelle semplici, Cli./Forn./Sottoc."})
            dtAuto.Rows.Add(New Object() {"3", "Tabelle semplici, Articoli"})

            dtAuto.AcceptChanges()
            cbAuto.DataSource = dtAuto
            cbAuto.ValueMember = "cod"
            cbAuto.DisplayMember = "val"

            'Autocompletamento Recent
            dtRec = New DataTable()
            dtRec.Columns.Add("cod", GetType(String))
            dtRec.Columns.Add("val", GetType(String))

            ' These are letter codes rather than numbers, and the fallback written to oApp is "X".
            dtRec.Rows.Add(New Object() {"N", "No"})
            dtRec.Rows.Add(New Object() {"S", "Si contestuale"})
            dtRec.Rows.Add(New Object() {"X", "Si semplice"})
            dtRec.AcceptChanges()
            cbRecent.DataSource = dtRec
            cbRecent.ValueMember = "cod"
            cbRecent.DisplayMember = "val"

            dtmin = New DataTable()
            dtmin.Columns.Add("cod", GetType(String))
            dtmin.Columns.Add("val", GetType(String))

            ' The codes "A", "B" and "C" are selected from a MIN_ entry in the settings string.
            dtmin.Rows.Add(New Object() {"A", "Non ripristinare mai"})
            dtmin.Rows.Add(New Object() {"B", "Ripristina dopo ogni chiusura di programma"})
            dtmin.Rows.Add(New Object() {"C", "Ripristina dopo la chiusura dell'ultimo programma"})
            dtmin.AcceptChanges()
            cbMinimizza.DataSource = dtmin
            cbMinimizza.ValueMember = "cod"
            cbMinimizza.DisplayMember = "val"

            ' Check boxes receive their checked and unchecked values, "S" and "N" here.
            ' ckBusAggLiveOpz instead uses "T" and "I".
            ckMinimizza.NTSSetParam(oMenu, oApp.Tr(Me, 128369195925640000, "Minimizza menu all'avvio dei programmi"), "S", "N")
            cbMinimizza.NTSSetParam(oApp.Tr(Me, 129255618724208984, "Ripristina menu standard"))
            cbZoom.NTSSetParam(oApp.Tr(Me, 129048472113525390, "Zoom/nuovo/apri sul controllo"))
            cbAuto.NTSSetParam(oApp.Tr(Me, 129399173776318360, "Autocompletamento"))
            ckCmbList.NTSSetParam(oMenu, oApp.Tr(Me, 129006849118447266, "Visualizza lista a fianco del combobox"), "S", "N")
            cbStyle.NTSSetParam(oApp.Tr(Me, 128350337327390000, "Stile Form"))
            cbTipoMenu.NTSSetParam(oApp.Tr(Me, 128999165871669922, "Tipo di menu"))
            edBustmp.NTSSetParam(oMenu, oApp.Tr(Me, 128350337328482000, "Directory temporanea per gli aggiornamenti"), 0, True)
            edAggdir.NTSSetParam(oMenu, oApp.Tr(Me, 128350337328638000, "Directory contenente gli aggiornamenti"), 0, False)
            ckAggServer.NTSSetParam(oMenu, oApp.Tr(Me, 128350337328794000, "Questa macchina distribuisce gli aggiornamenti sulla rete"), "S", "N")
            ckAggBusstart.NTSSetParam(oMenu, oApp.Tr(Me, 128350337328950000, "Installa automaticamente gli aggiornamenti all'avvio"), "S", "N")
            edBusaggUser.NTSSetParam(oMenu, oApp.Tr(Me, 128758877091702000, "Utente di windows con privilegi di amministratore per aggiornamenti"), 0)
            edBusaggPwd.NTSSetParam(oMenu, oApp.Tr(Me, 128758877376090000, "Pwd di utente di windows con privilegi di amministratore per aggiornamenti"), 0)
            edNome.NTSSetParam(oMenu, oApp.Tr(Me, 129170295720904255, "Nome operatore"), 30)
            edPwd.NTSSetParam(oMenu, oApp.Tr(Me, 129170295744711325, "Password operatore"), 30)
            cbRecent.NTSSetParam(oApp.Tr(Me, 129585027639433594, "Recent con 'doppio click'"))
            edDimensioniInterfaccia.NTSSetParam(oMenu, oApp.Tr(Me, 130336650812737740, "Dimensione interfaccia"), "0", 3, 0, 50)
            ckBigmenu.NTSSetParam(oMenu, oApp.Tr(Me, 130402092152445360, "Visualizza menu stile 'Predefinito' grande"), "S", "N")
            edBusAggLiveSched.NTSSetParam(oMenu, oApp.Tr(Me, 130402092152564918, "Frequenza controllo in giorni"), "0", 4, 0, 9999)
            cbBusAggLiveTipo.NTSSetParam(oApp.Tr(Me, 130402092152574883, "Tipo aggiornamenti"))
            cbBusAggLive.NTSSetParam(oApp.Tr(Me, 130402092152584844, "Attiva aggiornamenti online"))
            edBusaggPwd.NTSSetParam(oMenu, oApp.Tr(Me, 130402092152634662, "Password"), 0)
            ckBusAggLiveOpz.NTSSetParam(oMenu, oApp.Tr(Me, 130616646839288089, "Rileva anche gli aggiornamenti opzionali"), "T", "I")
            Me.edBustmp.NTSForzaVisZoom = True
            Me.edAggdir.NTSForzaVisZoom = True
        Catch ex
            ' Any setup exception goes to GestError with the application's error info and log
            ' file, and is not raised to the caller.
            msg = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        Me.InitControlsBeginEndInit(Me, True)

    End Sub

#End Region
    ''' <summary>
    ''' Runs once when the form loads. If GetBusTipoInstall reports False, the form closes before
    ''' any setting is read. Otherwise values are applied in layers: oApp values first, then
    ''' overrides from the WinStyle string, then the style list, colours, backup dates and access
    ''' checks.
    ''' </summary>
    Public Overridable Sub FRMSTYLE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ris() As String = Nothing
        Dim i As Integer = 0

        Dim bHKLM As Boolean
        Dim vRigbreg() As String
        Dim cStyle As String = ""
        bHKLM = True
        Dim Skin As DevExpress.Skins.SkinContainer

        Dim ex As Exception
        Dim msg As String

        Try

            tsProp.SelectedTabPageIndex = 0

            ' These starting colours are placeholders. colorFocus and colorRiga are overwritten
            ' further down from the oApp RGB strings.
            colorFocus.Color = Color.LightYellow
            colorRiga.Color = Color.FromArgb(72, 107, 171)

            ' The colour pickers are repositioned only when the interface multiplier differs from
            ' 1.
            If dMoltiplicatoreInterfaccia <> 1 Then
                RiposizionaControllo(Me.colorFocus)
                RiposizionaControllo(Me.colorReadOnly)
                RiposizionaControllo(Me.colorRequired)
                RiposizionaControllo(Me.colorRiga)
            End If


            'imposto i combo
            CaricaCombo()

            'inizializzo i controlli
            InitControls()

            ' bHKLM starts as True and is passed to GetBusTipoInstall. Whatever value it holds
            ' after this call later decides whether the updates frame is locked for non-admin
            ' users.
            If GetBusTipoInstall(bHKLM) = False Then
                Me.Close()
                Exit Sub
            End If

            Call CaricaChiave()

            lbDircmb.Text = oApp.CmbDir
            lbDiraz.Text = oApp.Dir
            lbDirprc.Text = oApp.PrcDir
            lbDirrpt.Text = oApp.RptDir
            lbDiroffice.Text = oApp.OfficeDir
            ' Combos first take their values from oApp, and any matching WinStyle entry in the
            ' loop below replaces them.
            cbTipoMenu.SelectedValue = "0"
            cbZoom.SelectedValue = oApp.StyleVisButtonZoom
            cbAuto.SelectedValue = oApp.styleVisAutocomplete.ToString
            ckCmbList.Checked = oApp.StyleVisComboList
            cbRecent.SelectedValue = oApp.StyleAutocompleteRecent
            ' The setting is split on "|". An entry without "=" is a style name and goes into
            ' cbStyle with any "#" removed. A "KEY=value" entry is applied to a control. For
            ' example, "Caramel|#Lilian|VIS_ZOOM=1" lists Caramel and Lilian and selects zoom code
            ' "1".
            ris = oMenu.GetSettingBus("WinStyle", ".", ".", "WinStyle", "", " ", "").Split(New Char() {"|"c})

            For i = 0 To ris.Length - 1
                If ris(i).Trim <> "" Then
                    cStyle = ris(i)
                    If cStyle.Length > 0 Then
                        If cStyle.IndexOf("=") = -1 Then
                            cbStyle.Properties.Items.Add(cStyle.Replace("#", ""))
                        End If
                        ' Entries starting with "#" are never applied as settings, though a "#"
                        ' style name is still listed above.
                        If cStyle.Substring(0, 1) <> "#" Then
                            ' Keys are matched case-insensitively on their first four characters.
                            ' Each value is then read from a fixed offset after that key. GRI_,
                            ' REQU and FOCU entries are recognised but left alone, because those
                            ' colours come from the oApp properties below.
                            If cStyle.Substring(0, 4).ToUpper = "GRI_" Then
                                'CONTROLLO OBSOLETO implementato in GEN ora
                            ElseIf cStyle.Substring(0, 4).ToUpper = "REQU" Or cStyle.Substring(0, 4).ToUpper = "FOCU" Then
                                'LEGGIAMO DALLE PROPERTY DI BN_
                            ElseIf cStyle.Substring(0, 4).ToUpper = "VIS_" Then
                                ' The offsets skip the key and its "=": "VIS_ZOOM=" is 9
                                ' characters, so "VIS_ZOOM=2" yields "2", and "VIS_CBLIST=" is 11.
                                If cStyle.Substring(0, 8).ToUpper = "VIS_ZOOM" Then
                                    cbZoom.SelectedValue = cStyle.Substring(9)
                                ElseIf cStyle.Substring(0, 8).ToUpper = "VIS_AUTO" Then
                                    cbAuto.SelectedValue = cStyle.Substring(9)
                                ElseIf cStyle.Substring(0, 10).ToUpper = "VIS_CBLIST" Then
                                    ' The value text is assigned to Checked through Visual Basic's
                                    ' implicit conversion to Boolean.
                                    ckCmbList.Checked = cStyle.Substring(11)
                                End If

                            ElseIf cStyle.Substring(0, 4).ToUpper = "AUTO" Then
                                cbRecent.SelectedValue = cStyle.Substring(15)
                            ElseIf cStyle.Substring(0, 4).ToUpper = "BIGM" Then
                                ckBigmenu.Checked = cStyle.Substring(8)
                            ElseIf cStyle.Substring(0, 4).ToUpper = "MENU" Then
                                cbTipoMenu.SelectedValue = cStyle.Substring(9)
                            ElseIf cStyle.Substring(0, 4).ToUpper = "MINI" Then
                                ' Only "S", in either case, checks the box, and any other value
                                ' clears it. "MINI" and "MIN_" differ in their fourth character,
                                ' so the two tests cannot both match.
                                ckMinimizza.Checked = IIf(cStyle.Substring(9).ToUpper = "S", True, False)
                            ElseIf cStyle.Substring(0, 4).ToUpper = "MIN_" Then
                                cbMinimizza.SelectedValue = cStyle.Substring(10)
                            ElseIf cStyle.Substring(0, 4).ToUpper = "IDIM" Then
                                edDimensioniInterfaccia.Text = cStyle.Substring(5)
                            End If
                        End If

                    End If
                End If
            Next

            ' When the setting names no styles, seven fallback names are used.
            If cbStyle.Properties.Items.Count = 0 Then
                cbStyle.Properties.Items.Add("Windows")
                cbStyle.Properties.Items.Add("Office2003")
                cbStyle.Properties.Items.Add("Caramel")
                cbStyle.Properties.Items.Add("Money Twins")
                cbStyle.Properties.Items.Add("Lilian")
                cbStyle.Properties.Items.Add("The Asphalt World")
                cbStyle.Properties.Items.Add("iMaginary")
            End If
            ' Three more names are added only when the list holds exactly seven entries. That
            ' happens with the fallback list, and also when the setting itself listed seven names.
            If cbStyle.Properties.Items.Count = 7 Then
                cbStyle.Properties.Items.Add("Style3D")
                cbStyle.Properties.Items.Add("FlatStyle")
                cbStyle.Properties.Items.Add("UltraFlatStyle")
            End If
            ' Every installed DevExpress skin is appended unless a name with the same text is
            ' already listed, so skins never appear twice.
            For Each Skin In DevExpress.Skins.SkinManager.Default.Skins
                If cbStyle.Properties.Items.Contains(Skin.SkinName.ToString) = False Then
                    cbStyle.Properties.Items.Add(Skin.SkinName.ToString)
                End If
            Next Skin

            ' Fewer than two split entries means the setting held at most one item and is treated
            ' as absent, so oApp receives defaults. The combos were already set from oApp before
            ' this point, so only the style text and the colours below use these values.
            ' StyleRgbRigaCorrente gets no default here.
            If ris.Length < 2 Then

                oApp.StyleRgbReadOnly = "235,235,235"
                oApp.StyleRgbRichiesto = "227,245,225"
                oApp.StyleRgbCampoCorrente = "255,250,192"
                oApp.StyleVisButtonZoom = "-1"
                oApp.styleVisAutocomplete = 1

                oApp.StyleVisComboList = "0"
                oApp.Style = "Money Twins"
                oApp.StyleAutocompleteRecent = "X"

            End If

            ' The style shown comes from oApp.Style, not from the names listed in the setting.
            cbStyle.Text = oApp.Style

            ' Any "key=" prefix is dropped by taking the text after "=". When there is no "=",
            ' IndexOf returns -1 and the whole string is kept. The rest splits into R, G and B, so
            ' "227,245,225" gives 227, 245, 225. The read-only and required colours look for
            ' TRANSPARENT anywhere in the text, while focus and row compare the whole text.
            If oApp.StyleRgbReadOnly.ToUpper.IndexOf("TRANSPARENT") > -1 Then
                colorReadOnly.Color = Color.Transparent
            Else
                vRigbreg = oApp.StyleRgbReadOnly.Substring(oApp.StyleRgbReadOnly.IndexOf("=") + 1).Trim.Split(New Char() {","c})
                colorReadOnly.Color = Color.FromArgb(vRigbreg(0), vRigbreg(1), vRigbreg(2))
            End If

            If oApp.StyleRgbRichiesto.ToUpper.IndexOf("TRANSPARENT") > -1 Then
                colorRequired.Color = Color.Transparent
            Else
                vRigbreg = oApp.StyleRgbRichiesto.Substring(oApp.StyleRgbRichiesto.IndexOf("=") + 1).Trim.Split(New Char() {","c})
                colorRequired.Color = Color.FromArgb(vRigbreg(0), vRigbreg(1), vRigbreg(2))
            End If

            If oApp.StyleRgbCampoCorrente.ToUpper = "TRANSPARENT" Then
                colorFocus.Color = Color.Transparent
            Else
                vRigbreg = oApp.StyleRgbCampoCorrente.Substring(oApp.StyleRgbCampoCorrente.IndexOf("=") + 1).Trim.Split(New Char() {","c})
                colorFocus.Color = Color.FromArgb(vRigbreg(0), vRigbreg(1), vRigbreg(2))
            End If

            If oApp.StyleRgbRigaCorrente.ToUpper = "TRANSPARENT" Then
                colorRiga.Color = Color.Transparent
            Else
                vRigbreg = oApp.StyleRgbRigaCorrente.Substring(oApp.StyleRgbRigaCorrente.IndexOf("=") + 1).Trim.Split(New Char() {","c})
                colorRiga.Color = Color.FromArgb(vRigbreg(0), vRigbreg(1), vRigbreg(2))
            End If


            ' Last-backup dates are read only for SQL Server databases, and other types leave the
            ' labels empty. The boolean argument selects the log backup for the Log labels, and
            ' the database name comes from DbAp or Db.
            If oApp.DbAp.Tipo = "SQLServer" Then
                lbArcprocBackup.Text = oMenu.GetLastBackupDate(oApp.DbAp.Nome, False, DateTime.MinValue)
                lbArcprocBackupLog.Text = oMenu.GetLastBackupDate(oApp.DbAp.Nome, True, DateTime.MinValue)
            Else
                lbArcprocBackup.Text = ""
                lbArcprocBackupLog.Text = ""
            End If

            If oApp.Db.Tipo = "SQLServer" Then
                lbDbBackup.Text = oMenu.GetLastBackupDate(oApp.Db.Nome, False, DateTime.MinValue)
                lbDbBackupLog.Text = oMenu.GetLastBackupDate(oApp.Db.Nome, True, DateTime.MinValue)
            Else
                lbDbBackup.Text = ""
                lbDbBackupLog.Text = ""
            End If

            ' The admin-rights checks run only when settings are not stored per user.
            If GetSettingRegPerUser Then
            Else

                ' Without administrator rights, the installation mode cannot be switched. Update
                ' options are also locked when bHKLM is set, which the message ties to per-machine
                ' installation.
                If IsWindowsUser() Then
                    Me.oApp.MsgBoxInfo(oApp.Tr(Me, 129120767814033203, "La modifica del tipo di installazione (per utente/per macchina) non è ammessa in quanto l'applicazione non è eseguita con i requisiti di amministratore."))
                    Me.cmdInstMacchina.Enabled = False
                    Me.cmdInstUtente.Enabled = False
                    If bHKLM Then
                        Me.oApp.MsgBoxInfo(oApp.Tr(Me, 129120764401240235, "La modifica delle modalità di installazione aggiornamenti non è ammessa in quanto l'applicazione non è eseguita con i requisiti di amministratore e il tipo di installazione è per 'Macchina'."))
                        Me.fmAggiornamenti.Enabled = False
                    End If
                End If

            End If
            ' The current user's name is shown in the header label.
            Me.lbUtenteCorrente.Text = "UTENTE CORRENTE: '" & oApp.User.Nome & "'"

        Catch ex
            msg = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try


    End Sub

    ''' <summary>
    ''' Runs on the form's first activation and shows the archive versions in four labels. The
    ''' labels show whatever GetVerArchivi leaves in the four strings. The wait cursor is reset in
    ''' Finally, so it reverts even when reading the versions fails.
    ''' </summary>
    Public Overridable Sub FRMSTYLE_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ActivatedFirst
        Dim verAz As String = ""
        Dim verModAz As String
        Dim verProc As String = ""
        verModAz = ""
        Dim verModProc As String = ""
        Dim ex As Exception
        Dim msg As String
        Try
            Me.Cursor = Cursors.WaitCursor

            oMenu.GetVerArchivi(verAz, verProc, verModAz, verModProc)

            lbVeraz.Text = verAz
            lbVerprc.Text = verProc
            lbVermodaz.Text = verModAz
            lbVermodprc.Text = verModProc

        Catch ex
            msg = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class

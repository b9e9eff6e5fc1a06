' Implements a login dialog. It collects an operator name and password and checks them through
' oMenu.CheckOperatore. It then loads the companies that operator may open into a grid and, on
' confirmation, leaves the user, password and chosen company code in public fields for the caller
' to read once the form closes. Init must run before the form is shown, because it builds the
' controls. Load fills the window-size and language combos, and the first activation picks between
' an already-known operator, manual entry and a compact handheld layout. Editing the credentials
' drops the loaded company list, so Procedi reloads it for the new values before accepting a
' company.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Public Class FRM__SCOP

  ''' <summary>
  ''' Cleared to empty by Annulla; after a successful Procedi, gstrPwd holds the typed password and
  ''' gstrAzienda holds the AzCodaz of the focused grid row, or stays empty when the operator has no
  ''' companies. gstrUtente is also passed as the third argument to CheckOperatore.
  ''' </summary>
  Public gstrUtente As String = "" '' DA USARE DOPO CHIUSURA DELLA DLG
  Public gstrPwd As String = "" '' DA USARE DOPO CHIUSURA DELLA DLG
  Public gstrAzienda As String = "" '' DA USARE DOPO CHIUSURA DELLA DLG
  ''' <summary>
  ''' Filled by GetTabling with columns cod, val and tb_vbname; it feeds cbLingua and is also
  ''' queried by cbLingua_SelectedIndexChanged to fetch the culture name.
  ''' </summary>
  Public dttLingua As New DataTable
  ''' <summary>
  ''' A count of zero tables means no company list is loaded for the current credentials, which
  ''' makes Procedi load it first instead of closing.
  ''' </summary>
  Dim dsAziende As New DataSet
  ''' <summary>
  ''' Sits between the AZIENDE table and the grid; its Position is how cmdBrowse focuses the
  ''' operator's default company.
  ''' </summary>
  Dim dtcAziende As New BindingSource

  ''' <summary>
  ''' InitializeComponent is called here rather than in a constructor, so the form has no controls
  ''' until Init runs. An empty Ditta falls back to the application's current company.
  ''' </summary>
  Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, _
                       Optional ByVal Ditta As String = "", _
                       Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
    oMenu = Menu
    oApp = oMenu.App
    If Ditta <> "" Then DittaCorrente = Ditta Else DittaCorrente = oApp.Ditta
    InitializeComponent()
    AddHandler oMenu.RemoteEvent, AddressOf GestisciEventiEntity
    Return True
  End Function

  Public Overridable Sub InitControls()
    ' Paired with the True call after the Try block, so the end of initialisation runs even when a
    ' step inside fails and is logged.
    Me.InitControlsBeginEndInit(Me, False)
    Try
      Dim dt As New DataTable
      dt.Columns.Add("cod", GetType(String))
      dt.Columns.Add("val", GetType(String))
      dt.Rows.Add(New Object() {"STD", "Normale"})
      ' Options depend on the working-area height. At 700 pixels the list is STD and BIGCHAR; at
      ' 900 pixels it holds all three; at 600 or less only STD remains, which hides the combo
      ' below.
      If Screen.PrimaryScreen.WorkingArea.Height > 600 Then
        dt.Rows.Add(New Object() {"BIGCHAR", "Emula desktop 800 x 600"})
      End If
      If Screen.PrimaryScreen.WorkingArea.Height > 768 Then
        dt.Rows.Add(New Object() {"BIGCHAR2", "Emula desktop 1024 x 768"})
      End If
      dt.AcceptChanges()
      Me.cbCaratteri.DataSource = dt
      Me.cbCaratteri.ValueMember = "cod" : Me.cbCaratteri.DisplayMember = "val"
      ' The combo is shown only in STD input mode with at least two choices. Otherwise the saved
      ' per-PC value is restored, and if it matches no row (the default "0" matches none), the
      ' first row is forced.
      If oApp.InputMode <> "STD" Or dt.Rows.Count < 2 Then
        Me.cbCaratteri.Enabled = False : Me.cbCaratteri.Visible = False
      Else
        Me.cbCaratteri.SelectedValue = oMenu.GetSettingBus("OPZIONI", ".", ".", _
                                                           "InputMode_" & oMenu.CpuGetPcName, _
                                                           "0", " ", "0")
        If Me.cbCaratteri.SelectedIndex < 0 Then Me.cbCaratteri.SelectedIndex = 0
      End If

      ' CARICHINO IL CODICE LINGUA
      oMenu.GetTabling(dttLingua)
      ' Guarantees a row with cod 0 mapped to it-IT, so the "0" fallback in ActivatedFirst and the
      ' Select in the language handler always find a row.
      If dttLingua.Select("cod = 0").Length = 0 Then
        dttLingua.Rows.Add(dttLingua.NewRow)
        dttLingua.Rows(dttLingua.Rows.Count - 1).Item("cod") = "0"
        dttLingua.Rows(dttLingua.Rows.Count - 1).Item("val") = "Italiano"
        dttLingua.Rows(dttLingua.Rows.Count - 1).Item("tb_vbname") = "it-IT"
      End If
      Me.cbLingua.DataSource = dttLingua
      Me.cbLingua.ValueMember = "cod" : Me.cbLingua.DisplayMember = "val"

      ' Captions go through oApp.Tr, which takes a numeric key and the Italian fallback text.
      Me.edNome.NTSSetParam(oMenu, oApp.Tr(Me, 128958570483699225, "Nome operatore"), 30)
      Me.edPwd.NTSSetParam(oMenu, oApp.Tr(Me, 128958570526512821, "Password operatore"), 30)

      Me.cbUser.NTSSetParam(oApp.tr(Me, 128958570564951305, "Nome operatore"))
      Me.cbLingua.NTSSetParam(oApp.tr(Me, 128969739366787109, "Nome operatore"))
      Me.cbCaratteri.NTSSetParam(oApp.Tr(Me, 130433443532766916, "Dimensione finestre"))
      Me.grvAziende.NTSSetParam(oMenu, oApp.tr(Me, 128958570608858679, "Griglia AZIENDE"))
      AzCodaz.NTSSetParamSTR(oMenu, "", 0)
      AzDescr.NTSSetParamSTR(oMenu, "", 0)
      xxserver.NTSSetParamSTR(oMenu, "", 0)
      ' Runs after the standard setup, so a script can change what was just configured.
      NTSScriptExec("InitControls", Me, Nothing)
    Catch ex2 As Exception
      ' Errors are logged and shown by GestError; the form still opens.
      Dim strEx As String = GestError(ex2, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
    Me.InitControlsBeginEndInit(Me, True)
  End Sub

  Public Overridable Sub FRM__SCOP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      ' The inner Try swallows only the image and tooltip failures (for example a missing gif), so
      ' they never reach GestError.
      Me.NTSKeyUpF1Disable()
      Me.InitControls()
      Try
        If FRIENDLY Then
          edNome.ToolTip = oApp.Tr(Me, 130356572718558881, _
                                   "Nomi operatore ammessi:" & Chr(13) & Chr(10) & _
                                   "Admin" & Chr(13) & Chr(10) & _
                                   "Utente1" & Chr(13) & Chr(10) & _
                                   "Utente2" & Chr(13) & Chr(10) & _
                                   "Utente3")
        End If
        Me.Text = oApp.NomeProcedura & _
                  " - " & _
                  oApp.Tr(Me, 128998372110634766, "Identificazione operatore")
        pcUser.ToolTip = oApp.Tr(Me, 130578434416942181, _
                                "Nome file: 'user_' + nome operatore + '.gif'" & Chr(13) & Chr(10) & _
                                "Cartella: |'" & oApp.ChildImageDir & "'|")
        ' The generic user.gif is loaded first and then replaced by the operator's own image. If
        ' that file is missing, FromFile throws and the generic picture stays.
        If pcUser.Visible Then
          Me.pcUser.Image = Image.FromFile(oApp.ChildImageDir() & "\user.gif")
          Me.pcUser.Image = Image.FromFile(oApp.ChildImageDir() & "\user_" & edNome.Text & ".gif")
        End If
      Catch ex As Exception
      End Try
    Catch ex2 As Exception
      Dim strEx As String = GestError(ex2, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub
  Public Overridable Sub FRM__SCOP_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) _
             Handles Me.ActivatedFirst
    Dim ds As New DataTable
    Try
      ' A disabled fmUser means the operator is already known. The name comes from oApp.User and
      ' the company list is loaded at once, without typing.
      If Not Me.fmUser.Enabled Then
        gstrUtente = oApp.User.Nome
        Me.cbLingua.Visible = False
        Me.cmdBrowse_Click(cmdBrowse, Nothing)
      Else
        ' Choosing a language only matters when more than one row exists, counting the guaranteed
        ' Italian row.
        If dttLingua.Rows.Count < 2 Then Me.cbLingua.Visible = False Else Me.cbLingua.Visible = True

        Me.edNome.Focus()
      End If
      If oApp.User.Nome <> "" Then
        Me.cbLingua.SelectedValue = oApp.User.Lingua.ToString
        Me.cbLingua.Visible = False
      Else
        Me.cbLingua.SelectedValue = CLN__STD.NTSCInt(oMenu.GetSettingBus("OPZIONI", ".", ".", _
                                                                         "ScopLanguage_" & oMenu.CpuGetPcName, _
                                                                         "0", " ", "0")).ToString
        If cbLingua.SelectedIndex = -1 Then cbLingua.SelectedValue = "0"
      End If

      ' The handheld layout shrinks the form to 240 by 240 and moves the name and password fields
      ' into the top panel beside the buttons.
      If IsPalmare Then
        lbNome.Parent = pnTop
        edNome.Parent = pnTop
        lbPwd.Parent = pnTop
        edPwd.Parent = pnTop
        lbNome.Left = 1
        lbPwd.Left = 1
        lbNome.Top = cmdProcedi.Top + 3
        edNome.Top = cmdProcedi.Top + 3
        lbPwd.Top = cmdAnnulla.Top + 3
        edPwd.Top = cmdAnnulla.Top + 3
        fmUser.Visible = False
        pcUser.Visible = False
        cmdProcedi.Width = 60
        cmdProcedi.Left = 170
        cmdAnnulla.Width = 60
        cmdAnnulla.Left = 170
        cmdBrowse.Width = 60
        cmdBrowse.Left = 170
        edNome.Width = edPwd.Width
        edNome.Left = lbPwd.Left + lbPwd.Width + 5
        edPwd.Left = lbPwd.Left + lbPwd.Width + 5
        cmdCambiaPwd.Visible = False
        Me.Height = 240
        Me.Width = 240

        ' When a handheld user list is returned and not empty, a combo replaces free-text name
        ' entry. The explicit handler call copies the first name and loads its companies, because
        ' Visible was false while the data was bound.
        If oMenu.GetUserPalmari(ds) Then
          Me.cbLingua.Visible = False
          Me.cbUser.DataSource = ds
          Me.cbUser.ValueMember = "cod"
          Me.cbUser.DisplayMember = "val"
          If ds.Rows.Count > 0 Then
            cbUser.Parent = pnTop
            Me.cbUser.Visible = True
            Me.cbUser.Top = Me.edNome.Top
            Me.cbUser.Left = Me.edNome.Left
            Me.cbUser.Width = Me.edNome.Width
            Me.cbUser.Height = Me.edNome.Height
            Me.edNome.Visible = False
            Me.cbUser.Focus()
            Me.cbUser_SelectedIndexChanged(Me, Nothing)
          End If
        End If
      End If

    Catch ex2 As Exception
      Dim strEx As String = GestError(ex2, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  Public Overridable Sub FRM__SCOP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = Keys.Enter Then
      ' Enter confirms only when the grid has focus and holds at least one company.
      If Me.grvAziende.Focused And Me.grvAziende.RowCount > 0 Then
        Me.cmdProcedi_Click(Me, Nothing)
      End If
    End If
  End Sub

  Public Overridable Sub edNome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edNome.TextChanged
    If dsAziende.Tables.Count > 0 Then
      dsAziende.Clear()
      dsAziende.Tables.Remove("AZIENDE")
    End If
    Try
      ' Each replaced image is disposed after the swap. When the per-user file is missing, the
      ' exception leaves the generic picture in place.
      Dim imgOld As Image = Me.pcUser.Image
      Me.pcUser.Image = Image.FromFile(oApp.ChildImageDir() & "\user.gif")
      If imgOld IsNot Nothing Then imgOld.Dispose()
      imgOld = Me.pcUser.Image
      Me.pcUser.Image = Image.FromFile(oApp.ChildImageDir() & "\user_" & edNome.Text & ".gif")
      imgOld.Dispose()
    Catch
    End Try

  End Sub
  Public Overridable Sub edPwd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edPwd.TextChanged
    ' The password also controls which companies are listed, so changing it drops the loaded list
    ' too.
    If dsAziende.Tables.Count > 0 Then
      dsAziende.Clear()
      dsAziende.Tables.Remove("AZIENDE")
    End If
  End Sub

  Public Overridable Sub cmdProcedi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdProcedi.Click
    Dim intCheck As Integer = 0
    ' CONTROLLO NOME UTENTE OBBLIGATORIO
    Try
      If Me.edNome.Text.Trim = "" Then
        If FRIENDLY Then
          oApp.MsgBoxErr(oApp.Tr(Me, 130356570190996409, _
                                   "Indicare il nome operatore prima di proseguire." & Chr(13) & Chr(10) & _
                                   "Nomi operatore ammessi:" & Chr(13) & Chr(10) & _
                                   "Admin" & Chr(13) & Chr(10) & _
                                   "Utente1" & Chr(13) & Chr(10) & _
                                   "Utente2" & Chr(13) & Chr(10) & _
                                   "Utente3"))
        Else
          oApp.MsgBoxErr(oApp.Tr(Me, 127791222148437500, _
                                 "Indicare il nome operatore prima di proseguire"))
        End If
        Exit Sub
      End If
      gstrUtente = edNome.Text
      gstrPwd = edPwd.Text
      gstrAzienda = ""
      ' A result of -1 (unknown operator or wrong password), -2 (disabled) or 1 (expired password)
      ' shows a message and keeps the form open. Any other value continues.
      intCheck = oMenu.CheckOperatore(edNome.Text, edPwd.Text, gstrUtente)
      Select Case intCheck
        Case -1
          oApp.MsgBoxErr(oApp.Tr(Me, 127791222148593750, _
                                   "L'operatore indicato è inesistente oppure la password non è corretta. Impossibile proseguire"))
        Case -2
          oApp.MsgBoxErr(oApp.Tr(Me, 127791222148750000, _
                                   "L'operatore indicato non è abilitato. Impossibile proseguire"))
        Case 1
          oApp.MsgBoxErr(oApp.Tr(Me, 127791222148906250, _
                                   "L'operatore indicato ha la password scaduta. Impossibile proseguire"))
        Case Else
          ' GESTIONE DITTA
          If dsAziende.Tables.Count = 0 Then cmdBrowse_Click(Me, Nothing) : Exit Sub
          ' With an empty list, gstrAzienda stays empty but the login still completes.
          If dsAziende.Tables("AZIENDE").Rows.Count > 0 Then gstrAzienda = grvAziende.GetFocusedRowCellValue(AzCodaz).ToString
          ' Choices are saved only from combos the user could see, keyed by PC name, so each
          ' workstation remembers its own settings.
          If cbLingua.Visible Then oMenu.SaveSettingBus("OPZIONI", ".", ".", "ScopLanguage_" & oMenu.CpuGetPcName, cbLingua.SelectedValue.ToString, " ", "NNN", "...", "...")
          If Me.cbCaratteri.Enabled And Me.cbCaratteri.Visible Then oMenu.SaveSettingBus("OPZIONI", ".", ".", "InputMode_" & oMenu.CpuGetPcName, cbCaratteri.SelectedValue.ToString, " ", "NNN", "...", "...")
          oMenu.SetDittaformuleStd(".")
          Me.Close()
      End Select
    Catch ex2 As Exception
      Dim strEx As String = GestError(ex2, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
    Try
      ' All three fields are emptied so the caller can tell that the login was cancelled.
      gstrUtente = ""
      gstrPwd = ""
      gstrAzienda = ""
      Me.Close()
    Catch ex2 As Exception
      Dim strEx As String = GestError(ex2, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  Public Overridable Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
    Dim intRow As Integer = 0
    Dim strDefault As String = ""
    Try
      dsAziende.Clear()
      If dsAziende.Tables.Count > 0 Then dsAziende.Tables(0).Clear()
      ' When the name box is disabled, gstrUtente keeps the value set in ActivatedFirst from
      ' oApp.User.
      If edNome.Enabled Then gstrUtente = edNome.Text
      oMenu.LeggiAziendeOperatore(dsAziende, gstrUtente, edPwd.Text)
      dtcAziende.DataSource = dsAziende.Tables("AZIENDE")
      dsAziende.AcceptChanges()
      Me.grAziende.DataSource = dtcAziende
      Me.grvAziende.Focus()
      If dsAziende.Tables("AZIENDE").Rows.Count > 0 Then
        ' The default is the current database name when the operator was preset, and otherwise the
        ' row's own AzDefault. The first matching AzCodaz sets the position; with no match the
        ' grid stays on its first row.
        For intRow = 0 To dsAziende.Tables("AZIENDE").Rows.Count - 1
          ' RIAFFIORARE L'AZIENDA DI DEFAULT DELL'OPERATORE
          If edNome.Enabled = False Then
            strDefault = oApp.Db.Nome.ToUpper
          Else
            strDefault = dsAziende.Tables("AZIENDE").Rows(intRow).Item("AzDefault").ToString.ToUpper
          End If
          If dsAziende.Tables("AZIENDE").Rows(intRow).Item("AzCodaz").ToString.ToUpper = strDefault Then
            Me.dtcAziende.Position = intRow
            Exit For
          End If
        Next
      End If

    Catch ex2 As Exception
      Dim strEx As String = GestError(ex2, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub cmdCambiaPwd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCambiaPwd.Click
    Dim intCheck As Integer = 0
    Dim strNome As String = ""
    Dim frm As FRM__CHGQ
    Dim objPar As CLE__CLDP
    Try
      ' The result goes into the local strNome, so gstrUtente is untouched. An expired password
      ' (1) falls into Case Else, so that operator can still open the change dialog.
      intCheck = oMenu.CheckOperatore(edNome.Text, edPwd.Text, strNome)
      Select Case intCheck
        Case -1
          oApp.MsgBoxErr(oApp.Tr(Me, 127791222149062500, _
                                   "L'operatore indicato è inesistente oppure la password non è corretta. Impossibile proseguire"))
        Case -2
          oApp.MsgBoxErr(oApp.Tr(Me, 127791222149218750, _
                                   "L'operatore indicato è disabilitato. Impossibile proseguire"))
        Case Else
          ' The dialog receives the checked name and the current password, runs modally and is
          ' disposed when it closes.
          frm = New FRM__CHGQ
          objPar = New CLE__CLDP
          objPar.strPar1 = strNome
          objPar.strPar2 = edPwd.Text
          frm.Init(oMenu, objPar, "", Nothing)
          frm.ShowDialog()
          frm.Dispose()
          frm = Nothing
      End Select
    Catch ex2 As Exception
      Dim strEx As String = GestError(ex2, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub grAziende_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grAziende.MouseDoubleClick
    ' A double-click on the grid acts like Procedi, including loading the list first when none is
    ' loaded.
    Me.cmdProcedi_Click(Me, Nothing)
  End Sub

  Public Overridable Sub cbUser_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUser.SelectedIndexChanged
    Try
      ' Changes are ignored while the combo is hidden, for example while ActivatedFirst binds data
      ' before making it visible.
      If Not cbUser.Visible Then Exit Sub
      edNome.Text = cbUser.Text
      cmdBrowse_Click(cmdBrowse, Nothing)
    Catch
    End Try
  End Sub

  Public Overridable Sub cbLingua_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLingua.SelectedIndexChanged
    Dim strTmp As String = ""
    Try

      ' SETTI LINGUA UTENTE
      oApp.User.Lingua = CLN__STD.NTSCInt(cbLingua.SelectedValue)
      oApp.User.CodLingua = dttLingua.Select("cod = " & CLN__STD.NTSCInt(cbLingua.SelectedValue))(0).Item("tb_vbname").ToString
      Me.Text = oApp.NomeProcedura & " - " & oApp.Tr(Me, 128998372110634766, "IDENTIFICAZIONE OPERATORE")
      Me.fmUser.Text = oApp.tr(Me, 128969747921396484, "Informazioni di accesso")
      Me.lbNome.Text = oApp.Tr(Me, 128969747933076171, "Nome")
      Me.lbPwd.Text = oApp.Tr(Me, 128969747943710937, "Password")
      Me.cmdProcedi.Text = oApp.Tr(Me, 128969747952187500, "Procedi")
      Me.cmdAnnulla.Text = oApp.Tr(Me, 128969747960595703, "Annulla")
      Me.cmdBrowse.Text = oApp.Tr(Me, 128969747968115234, "Aziende")
      Me.cmdCambiaPwd.Text = oApp.Tr(Me, 128969747975625000, "Varia")
      Me.AzCodaz.Caption = oApp.Tr(Me, 128969747983457031, "Codice")
      Me.AzDescr.Caption = oApp.Tr(Me, 128969747991777343, "Descrizione")
      Me.xxserver.Caption = oApp.Tr(Me, 128969747999619140, "Server")

      ' RICAMBURRO I CARATTIERI DEL COMBO
      strTmp = Me.cbCaratteri.SelectedValue
      Dim ds() As DataRow = Me.cbCaratteri.DataSource.Select("cod='STD'")
      If ds.Length > 0 Then ds(0).Item("val") = oApp.Tr(Me, 130578407501001423, "Normale")
      Me.cbCaratteri.SelectedValue = strTmp
    Catch ex2 As Exception
      Dim strEx As String = GestError(ex2, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub pcUser_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcUser.DoubleClick

  End Sub
End Class

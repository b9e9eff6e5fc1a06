' Lets the operator switch the current user from a child form, and shows installation, update and
' licence settings read through GetSettingReg and oApp.ActKey. The user switch validates the new
' operator step by step with oMenu: credentials through CheckOperatore, then access to the current
' company and firm. On every rejection it restores the saved CodGruppo. GetBusTipoInstall fills
' the install-type and update panel, then calls edBusAggLiveSched_Validated to show the next
' update check date. RiposizionaControllo scales one control by dMoltiplicatoreInterfaccia, whose
' input controls appear only after the hidden key combination in FRMSTYLE_KeyDown.
Partial Public Class FRMSTYLE
  Inherits FRM__CHIL

  '=================================================
  Public Overridable Sub cmdCambiaUtente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCambiaUtente.Click
    Dim bRetVal As Boolean = False
    Dim sGruppo As String = "Amministratori"
    Dim oOperatore As New DataTable
    Dim nGruppoPreviousUtenteCorrente As Integer = 0
    Dim sLastUser As String = ""
    Dim oAziende As New DataSet
    Try
      '-----------------------------------------------------
      ' Controlli:
      ' 1) che non ci sono più MDI aperte
      ' 2) nome operatore indicato
      ' 3) nome operatore indicato diverso da quello corrente
      '-----------------------------------------------------
      If oMenu.oCld.GetNChildOpen > 0 Then
        oApp.MsgBoxErr(oApp.Tr(Me, 129170303222260075, "Attenzione!" & vbCrLf & "Prima di procedere al cambio dell'utente, occorre uscire da tutti i programmi."))
        Exit Sub
      End If
      '---
      ' 2)
      If edNome.Text.Trim = "" Then
        oApp.MsgBoxErr(oApp.Tr(Me, 129170305274140465, "Attenzione!" & vbCrLf & "Indicare il nome operatore prima di proseguire."))
        Exit Sub
      End If
      '---
      ' 3)
      If edNome.Text.ToUpper = oApp.User.Nome.ToUpper Then
        oApp.MsgBoxErr(oApp.Tr(Me, 129170834470797830, "Attenzione!" & vbCrLf & "Operatore indicato e operatore corrente coincidono." & vbCrLf & "Impossibile proseguire."))
        Exit Sub
      End If
      '-----------------------------------------------------
      ' messo prima del Checkoperatore perchè Checkoperatore
      ' accede a SYSUSER e quindi fa scattare la guest.
      '-----------------------------------------------------
      nGruppoPreviousUtenteCorrente = oApp.User.CodGruppo
      ' The Select Case has no Case Else, so 0, 2 and any other code fall through and the switch
      ' goes on; only -1, -2, 1 and 3 stop it.
      Dim nCheck As Integer = oMenu.CheckOperatore(edNome.Text, edPwd.Text)
      Select Case nCheck
        Case -1
          ' Each rejecting branch puts back the group saved before CheckOperatore, so a failed
          ' check leaves the current user's group as it was.
          oApp.User.CodGruppo = nGruppoPreviousUtenteCorrente
          oApp.MsgBoxErr(oApp.Tr(Me, 127791222148593750, _
                                                "L'operatore indicato è inesistente oppure la password non è corretta. Impossibile proseguire."))
          Exit Sub
        Case -2
          oApp.User.CodGruppo = nGruppoPreviousUtenteCorrente
          oApp.MsgBoxErr(oApp.Tr(Me, 127791222148750000, _
                                                "L'operatore indicato non è abilitato. Impossibile proseguire."))
          Exit Sub
        Case 1
          oApp.User.CodGruppo = nGruppoPreviousUtenteCorrente
          oApp.MsgBoxErr(oApp.Tr(Me, 127791222148906250, _
                                                "L'operatore indicato ha la password scaduta. Impossibile proseguire."))
          Exit Sub
        Case 3
          oApp.User.CodGruppo = nGruppoPreviousUtenteCorrente
          oApp.MsgBoxErr(oApp.Tr(Me, 129170871900609200, "Operatore non abilitato ad operare sul database impostato, oppure database non selezionato"))
          Exit Sub
      End Select
      '-----------------------------------------------------
      ' Cerco la lingua dell'nuovo operatore, cmq la
      ' carico una volta che il nuovo utente è stato
      ' approvato
      '-----------------------------------------------------
      oMenu.RitornaDatiNuovoOperatore(edNome.Text, oOperatore)
      ' This branch only warns and does not stop the switch.
      If nCheck = 2 Then
        oApp.MsgBoxErr(oApp.Tr(Me, 129170858075146430, "Attenzione!" & vbCrLf & "La Password dell'operatore indicato è in scadenza." & vbCrLf & "Cambiarla il prima possibile"))
      End If
      '-----------------------------------------------------
      ' Andiamo a cercare le aziende a cui può accedere
      ' il nuovo operatore. Prima controllo se può lavorare
      ' sull'azienda corrente, poi vediamo le ditte.
      '-----------------------------------------------------
      oMenu.LeggiAziendeOperatore(oAziende, edNome.Text.Trim, edPwd.Text)
      ' The new operator's AZIENDES table must hold a row whose azcodaz equals the current
      ' database name, quoted through CStrSQL; no match means the current company is off limits.
      If oAziende.Tables("AZIENDE").Select("azcodaz = " & CStrSQL(oApp.Db.Nome)).Length = 0 Then
        oApp.User.CodGruppo = nGruppoPreviousUtenteCorrente
        oApp.MsgBoxErr(oApp.Tr(Me, 129616911477802735, "L'operatore indicato non può utilizzare l'azienda corrente. Impossibile proseguire."))
        Exit Sub
      End If
      ' The DataSet is emptied here because GetDitteAbilitate fills the same object next.
      oAziende.Clear()
      '-----------------------------------------------------
      ' Salvo il nome utente corrente e provo a vedere se il
      ' nuovo può usare anche la stessa ditta.
      '-----------------------------------------------------
      sLastUser = oApp.User.Nome
      Try
        ' Any error from GetDitteAbilitate is swallowed, and Finally puts User.Nome back to the
        ' saved name whatever happens inside the call.
        oMenu.GetDitteAbilitate("", "", "BN__MENU", 0, 0, 0, 0, 0, 0, oAziende)
      Catch
        ' NOP: qualsiasi errore, neanche lo scrivo
      Finally
        oApp.User.Nome = sLastUser
      End Try
      ' The firm check mirrors the company check, searching table DITTE for tb_codice equal to
      ' oApp.Ditta.
      If oAziende.Tables("DITTE").Select("tb_codice = " & CStrSQL(oApp.Ditta)).Length = 0 Then
        oApp.User.CodGruppo = nGruppoPreviousUtenteCorrente
        oApp.MsgBoxErr(oApp.Tr(Me, 129616919028076172, "L'operatore indicato non può utilizzare la ditta corrente. Impossibile proseguire."))
        Exit Sub
      End If

      ' Risetto operatore come stringa
      oApp.User.Nome = edNome.Text.Trim
      ' Aggiorno password
      oApp.User.Pwd = edPwd.Text
      ' Reads the first row loaded by RitornaDatiNuovoOperatore, so that call is expected to have
      ' returned at least one row for the operator name.
      oApp.User.Lingua = NTSCInt(oOperatore.Rows(0).Item("OpCodling").ToString)
      ' With OpGruppo 0 the group stays "Amministratori"; any other value uses OpRuolo followed by
      ' one trailing space.
      If NTSCInt(oOperatore.Rows(0).Item("OpGruppo")) <> 0 Then
        sGruppo = oOperatore.Rows(0).Item("OpRuolo").ToString & " "
      End If
      oApp.User.Gruppo = sGruppo
      oApp.MsgBoxInfo(oApp.Tr(Me, 129170841729727760, "Operatore corrente |'" & edNome.Text & "'|."))
      ' The flag is set before Close, so it already reads True while the form closes.
      bCambioUtente = True
      ' Chiudo la form.
      Me.Close()
    Catch ex As Exception
      ' Any unexpected error is passed to GestError with the app's error info and log file, and
      ' the switch is abandoned at whatever step it reached.
      Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally
      ' Finally also runs after each Exit Sub inside the Try, so both containers are emptied on
      ' every path.
      oAziende.Clear()
      oOperatore.Clear()
      oOperatore.Dispose()
    End Try
  End Sub

  ''' <summary>
  ''' bHKLM is an output: True when GetSettingRegPerUser is 0 (per-machine), False otherwise. The
  ''' result is True only if every step finished without an exception.
  ''' </summary>
  Public Overridable Function GetBusTipoInstall(ByRef bHKLM As Boolean) As Boolean
    Dim bRetVal As Boolean
    Dim sTmp As String
    Try
      If GetSettingRegPerUser = 0 Then
        bHKLM = True
      Else
        bHKLM = False
      End If
      '--
      If bHKLM Then ' macchina
        lbTipoinst.Text = oApp.Tr(Me, 129730199626017760, "Tipo installazione: per MACCHINA su reg. di Business")
        ' Only the button for the mode not in use is enabled, so the user can switch only to the
        ' other mode.
        cmdInstUtente.Enabled = True
        cmdInstMacchina.Enabled = False
      Else ' utente
        lbTipoinst.Text = oApp.Tr(Me, 129730199606465715, "Tipo installazione: per UTENTE su reg. di Business")
        cmdInstUtente.Enabled = False
        cmdInstMacchina.Enabled = True
      End If


      fmAggiornamenti.Text = oApp.Tr(Me, 129730202895851512, "Aggiornamenti locali (numero di versione attuale: |" & GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Busagg", "AggNumber", "0") & "|)")
      ' Only "S" ticks the box; any other stored value, including the default "N", leaves it
      ' clear.
      ckAggBusstart.Checked = IIf(GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Busagg", "BusAggAutoUpdate", "N") = "S", True, False)


      ' The default here is a single space, not an empty string.
      edAggdir.Text = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Busagg", "BusAggDir", " ")
      edBusaggUser.Text = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Busagg", "BusAggUser", "")
      sTmp = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Busagg", "BusAggPwd", "")
      ' PwdDeCript receives sTmp as both input and output; the box is filled only when it reports
      ' success, otherwise it keeps its previous text.
      If PwdDeCript(sTmp, sTmp) Then
        edBusaggPwd.Text = sTmp
      End If

      ' controllo che gli aggiornamenti non siano disabilitati
      cbBusAggLive.SelectedValue = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Busagg", "BusAggLive", IIf(FRIENDLY, "S", "N").ToString)
      If cbBusAggLive.SelectedValue <> "N" Then
        ' A custom installation forces live updates off both on screen and in the saved settings,
        ' so the choice does not come back next time.
        If oMenu.CheckInstallazionePersonalizzata Then
          cbBusAggLive.SelectedValue = "N"
          SaveSettingReg("Business", UCase(oApp.Profilo) & "\" & _
                                     "BUSAGG", "BusAggLive", "N")
        End If
      End If
      ' Without a stored date the label shows 1 January 1900 in short date format;
      ' edBusAggLiveSched_Validated then parses this text back into a date.
      lbDataBusAggLiveLastCheck.Text = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Busagg", "BusAggLiveLastCheck", New DateTime(1900, 1, 1).ToShortDateString)
      cbBusAggLiveTipo.SelectedValue = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Busagg", "BusAggLiveTipo", "S")
      edBusAggLiveSched.Text = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Busagg", "BusAggLiveSched", "7")
      ' The box is ticked only for "T"; the default "I" leaves it clear.
      ckBusAggLiveOpz.Checked = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Busagg", "BusAggLiveOpz", "I") = "T"

      ' Calling the handler directly computes the next check date from the values just loaded,
      ' without waiting for the user to leave the field.
      Call edBusAggLiveSched_Validated(edBusAggLiveSched, Nothing)

      bRetVal = True
    Catch ex As Exception
      Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

    Return bRetVal

  End Function

  ''' <summary>
  ''' Fills the licence labels from the Actkey settings and the user count and key type from
  ''' oApp.ActKey, returning True only when no exception occurred.
  ''' </summary>
  Public Overridable Function CaricaChiave() As Boolean
    Dim bRetVal As Boolean = False
    Try
      '-----------------------------------------------------
      lbTitlic.Text = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Actkey", "NomeLic", "")
      lbCitta.Text = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Actkey", "CittaLic", "")
      lbPiva.Text = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Actkey", "PartitaIva", "")
      lbMatricola.Text = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Actkey", "Matricola", "")
      lbChiave.Text = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Actkey", "Actkey", "")
      lbOpzioni.Text = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Actkey", "AltreOpzioni", "")
      lbModuli.Text = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Actkey", "Moduli", "")
      lbModuliExt.Text = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Actkey", "ModuliExt", "")
      lbModulisup.Text = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Actkey", "ModuliSup", "")
      lbModulisupext.Text = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Actkey", "ModuliSupExt", "")
      lbModuliriv.Text = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Actkey", "ModuliPtn", "")
      lbModulirivext.Text = GetSettingReg("Business", oApp.Profilo & "\" & _
                                     "Actkey", "ModuliPtnExt", "")
      lbUtenti.Text = oApp.ActKey.Utenti.ToString
      ' A MultiKey of exactly "S" shows the key as secondary; any other value shows it as main.
      lbTipochiave.Text = IIf(oApp.ActKey.MultiKey <> "S", oApp.Tr(Me, 129663650062695313, "Principale"), oApp.Tr(Me, 129663650213486329, "Secondaria")).ToString
      bRetVal = True
    Catch ex As Exception
      Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

    Return bRetVal

  End Function

  Public Overridable Sub edAggdir_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles edAggdir.ButtonClick
    Dim fol As New SytaVan.NTSFolderBrowserDialog
    Try
      ' The dialog opens on the current folder, and its SelectedPath is written back without
      ' checking how the dialog was closed.
      fol.SelectedPath = edAggdir.Text
      fol.oMenu = oMenu
      fol.ShowDialog()
      edAggdir.Text = fol.SelectedPath
    Catch ex As Exception
      Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub


  Public Overridable Sub edBustmp_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles edBustmp.ButtonClick
  End Sub

  Public Overridable Sub FRMSTYLE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    Try
      ' rendo visibile il controllo per l'interfaccia invisibile
      If e.KeyCode = Keys.A AndAlso e.Alt AndAlso e.Shift AndAlso e.Control Then
        lbMoltiplicatoreInterfaccia.Visible = True
        edDimensioniInterfaccia.Visible = True
        lbPerc.Visible = True
      End If
    Catch ex As Exception
      Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub RiposizionaControllo(ByVal oControl As Control)
    Try
      ' Size and position are multiplied separately, e.g. with a multiplier of 1.25 a 200x80
      ' control at (40,16) becomes 250x100 at (50,20). Calling it twice on the same control
      ' compounds the factor.
      oControl.Size = New System.Drawing.Size(NTSCInt(oControl.Width * dMoltiplicatoreInterfaccia), NTSCInt(oControl.Height * dMoltiplicatoreInterfaccia))
      oControl.Location = New System.Drawing.Point(NTSCInt(oControl.Left * dMoltiplicatoreInterfaccia), NTSCInt(oControl.Top * dMoltiplicatoreInterfaccia))
    Catch ex As Exception
      Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub


  Public Overridable Sub edBusAggLiveSched_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edBusAggLiveSched.Validated
    Try
      ' Next check = last check date + schedule days, e.g. a last check of 1 March and "7" gives 8
      ' March. Both values are read back from the text of the controls.
      lbDataProssimaVerifica.Text = NTSCDate(lbDataBusAggLiveLastCheck.Text).AddDays(NTSCInt(edBusAggLiveSched.Text)).ToShortDateString
      ' A date already in the past is replaced by today, so the default 1900 date with a 7-day
      ' schedule shows today's date.
      If NTSCDate(lbDataProssimaVerifica.Text) < Now Then
        lbDataProssimaVerifica.Text = Now.ToShortDateString
      End If

    Catch ex As Exception
      Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

End Class

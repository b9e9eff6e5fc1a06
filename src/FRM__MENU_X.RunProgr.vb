' Handles the main menu's commands and helpers for its menu entries and social view. RunProgr is
' the single dispatcher: it takes a command string from a menu item, handles fixed commands such
' as company or firm switching, and otherwise parses the string into a module, child and
' parameters for oMenu.RunChild. CompilaNameMenu builds such strings from menu rows in the form
' "MnProgr[.param| param][:caption]", which RunProgr splits back at the dot and colon.
' CambioAziendaNet supplies the new company code to RunProgr. The social section sets up the
' social layout and colours according to the user's SocialUser kind.
Imports System.IO
Imports SytaVan.CLN__STD


Partial Public Class FRM__MENU_X
    Inherits SytaVan.FRM__CHIL

#Region " Windows Form Designer generated code "

#End Region

#Region " Procedure Evento "
	''' <summary>
	''' Errors are logged through GestError and never rethrown. The Finally block clears
	''' edEseguiProg and resets the cursor on every path, including the early Exit Sub and Return
	''' ones.
	''' </summary>
	Public Overridable Sub RunProgr(ByVal strName As String)
		Try
			Dim strErr As String = ""
			Dim strProgramma As String = ""
			Dim strProgr As String
			Dim strModulo As String = ""
			Dim strCodice As String = ""
			Dim strRitorno As String = ""
			Dim nNum As Integer = 0
			Dim bDesktop As Boolean = False
			Dim strDitta As String
			Dim strChild As String = ""
			Dim narray As New ArrayList
			Dim strMsg As String = ""
			Dim strDescrizione As String = ""
			Dim strParam As String = ""
			Dim strParam2 As String = ""
			Dim strErrore As String = ""
			Dim narrayParamSplit() As String
			'apro la finestra in funzione del menu premuto
			Select Case strName
				Case "Prodotto"
					Dim fInfo As New FRMINFO
                    fInfo.strVersion = strVersion
                    fInfo.Init(oApp, Nothing, "", Nothing)
					fInfo.oMenu = oMenu
					fInfo.DittaCorrente = "*"
					fInfo.ShowDialog()
					fInfo.Dispose()
					fInfo = Nothing

				Case "Stile"
					Dim fStyle As New FRMSTYLE
                    fStyle.Init(oApp, Nothing, "", Nothing)
					fStyle.oMenu = oMenu
					fStyle.DittaCorrente = "*"
					fStyle.ShowDialog()
					fStyle.Dispose()
					fStyle = Nothing

				Case "Cambio_Azienda"
                    ' Switching is refused while more than one child is open on oMenu.oCld.
                    If oMenu.oCld.GetNChildOpen > 1 Then
                        oApp.MsgBoxErr(oApp.Tr(Me, 127791222147656250, "Prima di fare il cambio azienda occorre uscire da tutti i programmi"))
                        Return
                    End If

                    ' An empty code leaves SetAziendaDitta and Start unrun. Control still goes on
                    ' to rebuild the menu below. A code equal to the current database name exits
                    ' with nothing changed.
                    strCodice = CambioAziendaNet()
					If strCodice = oApp.Db.Nome Then Exit Sub
					If strCodice <> "" Then
						Me.Cursor = Cursors.WaitCursor
						oMenu.SetAziendaDitta(strCodice, "", strErrore)
						If strErrore <> "" Then oApp.MsgBoxErr(strErrore)
                        
						Me.Text = oApp.NomeProcedura & " - " & oApp.Db.Nome & "/" & oApp.Ditta & " [" & oApp.User.Nome & "]"
                        ' Start runs after the company and firm are set, so it works on the new
                        ' pair. If it fails, the menu form closes.
                        If oMenu.Start(strMsg) = False Then
                            oApp.MsgBoxErr(strMsg)
                            Me.Close()
                            Exit Sub
						End If

						' Bit 128 is tested in both module masks of the firm. The warning shows
						' only when both masks have it set.
						If (oMenu.ModuliDittaDitt(oApp.Ditta) And 128) <> 0 And (oMenu.ModuliSupDittaDitt(oApp.Ditta) And 128) <> 0 Then
							oApp.MsgBoxErr(oApp.Tr(Me, 129236521924824219, "ATTENZIONE: non possono essere attivi contemporaneamente i moduli 'Contabilità analitica' e 'Contabilità analitica duplice contabile'; entrare in anagrafica ditta -> servizi abilitati e disabilitare uno dei due moduli il prima possibile, quindi uscire e rientrare dal programma"))
						End If

					End If

					If Not oApp.AvvioRestrict Then
						CreaMenuNew()
						AggRecent()
					End If
					Me.Cursor = Cursors.Default

				Case "Cambio_Ditta"
					If oMenu.oCld.GetNChildOpen > 1 Then
                        oApp.MsgBoxErr(oApp.Tr(Me, 127791222148125000, "Prima di fare il cambio ditta occorre uscire da tutti i programmi"))
                        Return
                    End If

                    ' NetOnly users choose the firm through oMenu.CambioDitta. Other users go
                    ' through oMenu.oCld. A result equal to the current firm exits with nothing
                    ' changed.
                    If oApp.User.NetOnly Then
                        strCodice = oMenu.CambioDitta(Nothing, DittaCorrente, "BN__MENU", "", 0, 0, 0, 0, 0, 0, False, False)
                    Else
                        strCodice = oMenu.oCld.CambioDitta()
                    End If

                    If strCodice = oApp.Ditta Then Exit Sub
					If strCodice <> "" Then

						Me.Cursor = Cursors.WaitCursor
						oApp.SetDittaCorrente(strCodice)
                        Me.Text = oApp.NomeProcedura & " - " & oApp.Db.Nome & "/" & oApp.Ditta & " [" & oApp.User.Nome & "]"
						If (oMenu.ModuliDittaDitt(strCodice) And 128) <> 0 And (oMenu.ModuliSupDittaDitt(strCodice) And 128) <> 0 Then
							oApp.MsgBoxErr(oApp.Tr(Me, 129236520485498047, "ATTENZIONE: non possono essere attivi contemporaneamente i moduli 'Contabilità analitica' e 'Contabilità analitica duplice contabile'; entrare in anagrafica ditta -> servizi abilitati e disabilitare uno dei due moduli il prima possibile, quindi uscire e rientrare dal programma"))
						End If
						'recupero le preferenze di gestione del registro controllo di memoria
						oMenu.LeggiOpzioniRegistroGlobali()

						Me.Cursor = Cursors.Default 'Arrow
					End If

				Case "proprietà"
					oMenu.oCld.Visualizzaproprietà()

				Case "Guida"
                    oMenu.RunChild("SytaVan", "FRM__HELP", "Help", oApp.Ditta, "", "BN__HELP", Nothing, strParam2, False, True, nNum)

				Case Else
                    ' Strings are padded before Substring so that short names compare instead of
                    ' throwing. Example: "PASSAA:|BSVEBOLL|X|5" splits into four pieces and calls
                    ' PassaA("BSVEBOLL", "X", 5). The first piece is ignored. With fewer than four
                    ' pieces nothing runs.
                    If strName.PadRight(7).Substring(0, 7).ToUpper = "PASSAA:" Then
                        narrayParamSplit = strName.Split("|"c)
                        If narrayParamSplit.Length > 3 Then
                            oMenu.PassaA(narrayParamSplit(1), narrayParamSplit(2), NTSCInt(narrayParamSplit(3)))
                        End If

                    ElseIf strName.PadRight(4).Substring(0, 4).ToUpper = "SUBM" Or strName.PadRight(5).Substring(0, 5).ToUpper = "§SUBM" Then
						'pressione su un sottomenu

					Else
						strProgramma = strName
						Dim bIsSocial As Boolean = False
						bDesktop = False

						' A leading "§", or holding Ctrl while choosing, sets bDesktop. In the BS
						' branches this puts "§" in front of the module name passed to RunChild.
						If strProgramma.PadRight(1).Substring(0, 1) = "§" Then
							bIsSocial = True
							strProgramma = strProgramma.Substring(1)
							bDesktop = True
						End If
						If (System.Windows.Forms.Control.ModifierKeys And System.Windows.Forms.Keys.Control) <> 0 Then
							bDesktop = True
							bIsSocial = True
						End If

						' "BS" names run their own module. Other names that start with B run a
						' child of SytaVan. Anything else, or any name containing ".EXE", runs as
						' its own program.
						If strProgramma.PadRight(2).Substring(0, 2).ToUpper = "BS" Then
							Cursor.Current = Cursors.WaitCursor
							If strProgramma.IndexOf(".") > -1 Then
								' Example: "BSVEBOLL.CLSVEBOLL:X" gives module BSVEBOLL, child
								' CLSVEBOLL and strParam2 "X". Case is kept, and strParam stays
								' empty.
								strModulo = IIf(bDesktop, "§", "").ToString + strProgramma.Substring(0, strProgramma.IndexOf(".")).ToString
								strChild = strProgramma.Substring(strProgramma.IndexOf(".") + 1).ToString
								strParam = ""
								If strChild.IndexOf(":") > -1 Then
									strParam2 = strChild.Substring(strChild.IndexOf(":") + 1)
									strChild = strChild.Substring(0, strChild.IndexOf(":"))
								End If

								oMenu.RunChild(strModulo, strChild, strRitorno, oApp.Ditta, "", strParam, Nothing, strParam2, False, False, nNum)
								AggRecent()
							Else
								' With no dot the child name is derived: "BSVEBOLL" gives module
								' BSVEBOLL and child CLSVEBOLL. A ":" parameter stays off the module.
								strModulo = IIf(bDesktop, "§", "").ToString + strProgramma.Split(":"c)(0)
								strChild = "CLS" + strProgramma.Substring(2)
								strParam = ""
								If strChild.IndexOf(":") > -1 Then
									strParam2 = strChild.Substring(strChild.IndexOf(":") + 1)
									strChild = strChild.Substring(0, strChild.IndexOf(":"))
								End If
								oMenu.RunChild(strModulo, strChild, strRitorno, oApp.Ditta, "", strParam, Nothing, strParam2, False, False, nNum)
								AggRecent()
							End If

						Else
							Cursor.Current = Cursors.WaitCursor
							' The name is passed both as the module and, uppercased, as the
							' parameter. A blank name runs nothing but still reaches AggRecent.
							If strProgramma.ToUpper().IndexOf(".EXE") > -1 Or strProgramma.PadRight(1).Substring(0, 1).ToUpper <> "B" Then
								If strProgramma.Trim() <> "" Then oMenu.RunChild(strProgramma, "", strRitorno, oApp.Ditta, "", strProgramma.ToUpper(), Nothing, "", False, False, nNum)
							Else
								If strProgramma.IndexOf(".") > -1 Then
									strModulo = "SytaVan"
									' The child is uppercased before the ":" split, so in this
									' branch strParam2 also comes out uppercased, unlike in the BS
									' branches.
									strChild = strProgramma.Substring(strProgramma.IndexOf(".") + 1).ToString.ToUpper
									If strChild.IndexOf(":") > -1 Then
										strParam2 = strChild.Substring(strChild.IndexOf(":") + 1)
										strChild = strChild.Substring(0, strChild.IndexOf(":"))
									End If

									' Here the code before the dot is passed as the parameter. The
									' module is always SytaVan.
									oMenu.RunChild(strModulo, strChild, strRitorno, oApp.Ditta, "", strProgramma.Substring(0, strProgramma.IndexOf(".")).ToString.ToUpper(), Nothing, strParam2, False, False, nNum)
								Else
									strModulo = "SytaVan"
									' Example: "BNVEBOLL" gives child FRMVEBOLL. The full
									' uppercased string, including any ":" part, goes as the
									' parameter.
									strChild = "FRM" + strProgramma.Substring(2).ToUpper()
									If strChild.IndexOf(":") > -1 Then
										strParam2 = strChild.Substring(strChild.IndexOf(":") + 1)
										strChild = strChild.Substring(0, strChild.IndexOf(":"))
									End If

									oMenu.RunChild(strModulo, strChild, strRitorno, oApp.Ditta, "", strProgramma.ToUpper(), Nothing, strParam2, False, False, nNum)
								End If
							End If
							AggRecent()
						End If
					End If
			End Select

		Catch ex As Exception
			Dim strRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
		Finally
			If Not Me.edEseguiProg Is Nothing Then Me.edEseguiProg.Text = ""
			Cursor.Current = Cursors.Default
		End Try

	End Sub

	''' <summary>
	''' Builds the accelerator prefix of a menu entry. Numbers 0–9 use the digit itself, and 10–31
	''' use the fixed letter table below. Any other number above 9, or a system that isn't "WIN",
	''' returns "".
	''' </summary>
	Private Function RitornaInimenu(ByVal nNum As Integer, ByVal bMenuNew As Boolean) As String
		Dim strLettera As String = ""
		If oApp.SO_TYPE <> "WIN" Then Return ""
		If nNum > 9 Then
			Select Case nNum
				Case 10
					strLettera = "&A - "
				Case 11
					strLettera = "&B - "
				Case 12
					strLettera = "&C - "
				Case 13
					strLettera = "&D - "
				Case 14
					strLettera = "&E - "
				Case 15
					strLettera = "&F - "
				Case 16
					strLettera = "&G - "
				Case 17
					strLettera = "&H - "
				Case 18
					strLettera = "&K - "
				Case 19
					strLettera = "&I - "
				Case 20
					strLettera = "&J - "
				Case 21
					strLettera = "&L - "
				Case 22
					strLettera = "&M - "
				Case 23
					strLettera = "&N - "
				Case 24
					strLettera = "&O - "
				Case 25
					strLettera = "&P - "
				Case 26
					strLettera = "&Q - "
				Case 27
					strLettera = "&R - "
				Case 28
					strLettera = "&S - "
				Case 29
					strLettera = "&T - "
				Case 30
					strLettera = "&U - "
				Case 31
					strLettera = "&V - "
			End Select
		Else
			strLettera = "&" & nNum & " - "
		End If

		' New-style menus drop the "&" and the " - " and use a "|" separator. Example: 3 gives "&3
		' - ", or "3|" for the new menu. 10 gives "&A - ", or "A|".
		If strLettera <> "" And bMenuNew Then strLettera = strLettera.Substring(1, 1) & "|"

		Return strLettera
	End Function

	''' <summary>
	''' Builds the command string that RunProgr later parses. Example: MnProgr "BSVEBOLL", MnParam
	''' "CLSVEBOLL" and MnCaption "X" give "BSVEBOLL.CLSVEBOLL:X". A parameter without a CLS or FRM
	''' prefix is joined with a space instead of a dot.
	''' </summary>
	Public Overridable Function CompilaNameMenu(ByVal dtrIn As DataRow) As String
		Try
			Dim result As String = ""
			result = dtrIn("MnProgr").ToString

			If NTSCStr(dtrIn("MnParam")) <> "" Then
                If NTSCStr(dtrIn("MnParam")).PadRight(3).Substring(0, 3).ToUpper = "CLS" Or _
                        NTSCStr(dtrIn("MnParam")).PadRight(3).Substring(0, 3).ToUpper = "FRM" Then
                    result &= "." & NTSCStr(dtrIn("MnParam"))
                Else
					result &= " " & NTSCStr(dtrIn("MnParam"))
				End If
			End If
			' A caption containing only spaces adds nothing. A non-blank caption is appended as
			' is, untrimmed.
			If NTSCStr(dtrIn("MnCaption")).Trim <> "" Then result &= ":" & NTSCStr(dtrIn("MnCaption"))

			Return result

		Catch ex As Exception
            Dim strRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
			Return ""

		End Try
	End Function

	Public Overridable Function CaricaIconaMenuPers(ByVal strImgName As String) As Image
		Try
			' The extension is cut only when the dot is past the first character. Example:
			' "BNVEBOLL.exe" is tried as BNVEBOLL.gif, then BSVEBOLL.gif, then BSVE.gif, then
			' child.gif.
			If strImgName.IndexOf(".") > 0.1 Then strImgName = strImgName.Substring(0, strImgName.IndexOf("."))
			If File.Exists(oApp.ChildImageDir & "\" & strImgName & ".gif") Then
				Return Image.FromFile(oApp.ChildImageDir & "\" & strImgName & ".gif")
			ElseIf File.Exists(oApp.ChildImageDir & "\BS" & strImgName.Substring(2) & ".gif") Then
				Return Image.FromFile(oApp.ChildImageDir & "\BS" & strImgName.Substring(2) & ".gif")
			ElseIf File.Exists(oApp.ChildImageDir & "\BS" & strImgName.Substring(2, 2) & ".gif") Then
				Return Image.FromFile(oApp.ChildImageDir & "\BS" & strImgName.Substring(2, 2) & ".gif")
			Else
				Return Image.FromFile(oApp.ChildImageDir & "/child.gif")
			End If

		Catch ex As Exception
            Dim strRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
		Return Nothing
	End Function

    ''' <summary>
    ''' Shows the FRM__SCOP dialog filled in with the current user's name and password, with the
    ''' user frame disabled. It returns the trimmed company chosen there. After an exception the
    ''' empty starting value is returned.
    ''' </summary>
    Public Overridable Function CambioAziendaNet() As String
		Dim strRit As String = ""
		Dim strRitorno As String = strRit
		Try

            Dim fConf As New FRM__SCOP
            fConf.Init(oMenu, Nothing, Nothing, Nothing)
			fConf.edNome.Text = oApp.User.Nome
			fConf.edPwd.Text = oApp.User.Pwd
			fConf.fmUser.Enabled = False
			fConf.cbCaratteri.Visible = False
			fConf.cmdBrowse.Visible = False
			fConf.ShowDialog()
			strRit = fConf.gstrAzienda.Trim
			fConf.Dispose()
			fConf = Nothing

			Return strRit

		Catch ex As Exception
            Dim strRit2 As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
		Return strRitorno
	End Function

#End Region

#Region " PROCEDURE MENU SOCIAL"

    Public Overridable Function InizializzaMenuSocial() As Boolean
        Dim dttTemp As DataTable = Nothing

        Try

            ' A guest user whose additional module mask lacks bit 262144 gets an error. Batch is
            ' set before RunProgr("Esci") is called, and the method returns False.
            If (CType(oApp, CLE__APP).User.SocialUser = "G" AndAlso (CType(oMenu, CLE__MENU).ModuliSupDittaDitt(DittaCorrente) And 262144) = 0) Then
                oApp.MsgBoxErr(oApp.Tr(Me, 130505975315609086, "Non si dispone dei moduli necessari per far accedere un utente Guest."))
                oApp.Batch = True
                RunProgr("Esci")
                Return False
            End If

            ' The relations are set up and the colours applied before the current operator is
            ' loaded.
            InizializzaRelazioni()

            GestioneColoriInterfacciaSocial()

            SocialCaricaOperatoreCorrente()

            ' Users that are not "I" lose the relation-type, trash and business-menu controls and
            ' the custom menu panel. Guests also lose relations and events. All of these users
            ' start on the news view.
            If oApp.User.SocialUser <> "I" Then
                Me.cmdRelazioniTipo.Visible = False
                Me.cmdTrashRelaz.Visible = False
                Me.cmdBusMenu.Visible = False
                Me.pnBusMenuTop.Visible = False
                Me.pnMenuPers.Visible = False


                If oApp.User.SocialUser = "G" Then
                    Me.cmdRelazioni.Visible = False
                    Me.cmdEventi.Visible = False
                End If
                Me.cmdNotizie_Click(Me.cmdNotizie, Nothing)
            End If

            Return True

        Catch ex As Exception
            Dim strRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Sub GestioneColoriInterfacciaSocial()
        'Questa procedura gestisce i Colori dell'interfaccia Social
        Try

            ' The colours are stored on oMenu rather than kept locally. The controls below then
            ' take their colours from those fields.
            Me.oMenu.oSocialColorButton = System.Drawing.Color.White

            ' FRIENDLY chooses between the two background shades. All the other colours are fixed.
            If FRIENDLY Then
                Me.oMenu.oSocialColorBack = System.Drawing.Color.FromArgb(255, 39, 77, 114)
            Else
                Me.oMenu.oSocialColorBack = System.Drawing.Color.FromArgb(255, 99, 127, 151)
            End If

            Me.oMenu.oSocialColorBackAlt = System.Drawing.Color.FromArgb(255, 79, 105, 127)

            Me.oMenu.oSocialColorText = System.Drawing.Color.White

            Me.oMenu.oSocialColorButtonOver = System.Drawing.Color.Azure

            Me.oMenu.oSocialColorButtonSelected = System.Drawing.Color.FromArgb(255, 228, 239, 245)

            Me.oMenu.oSocialColorTitle = System.Drawing.Color.FromArgb(255, 221, 221, 221)

            Me.cmdNotizie.Appearance.BackColor = Me.oMenu.oSocialColorButton
            Me.cmdEventi.Appearance.BackColor = Me.oMenu.oSocialColorButton
            Me.cmdRelazioni.Appearance.BackColor = Me.oMenu.oSocialColorButton
            Me.cmdMessaggi.Appearance.BackColor = Me.oMenu.oSocialColorButton
            Me.cmdBusMenu.Appearance.BackColor = Me.oMenu.oSocialColorButton

            lbBackRelaz1.BackColor = Me.oMenu.oSocialColorBack
            lbBackRelaz2.BackColor = Me.oMenu.oSocialColorBack
            lbBackRelaz3.BackColor = Me.oMenu.oSocialColorBack
            trMenu.BackColor = Me.oMenu.oSocialColorBack

            ' The title colour is shared by the header labels and the small action buttons of the
            ' relations, lists and messages panes.
            lbGrayRelaz1.BackColor = Me.oMenu.oSocialColorTitle
            lbGrayRelaz2.BackColor = Me.oMenu.oSocialColorTitle
            lbRelazioniDesc.BackColor = Me.oMenu.oSocialColorTitle
            lbMsgInfo.BackColor = Me.oMenu.oSocialColorTitle

            cmdNuovoMessaggio.Appearance.BackColor = Me.oMenu.oSocialColorTitle
            cmdMsgNuovo.Appearance.BackColor = Me.oMenu.oSocialColorTitle
            cmdRelazioniTipo.Appearance.BackColor = Me.oMenu.oSocialColorTitle
            cmdTrashRelaz.Appearance.BackColor = Me.oMenu.oSocialColorTitle
            cmdTrash.Appearance.BackColor = Me.oMenu.oSocialColorTitle
            cmdAddLista.Appearance.BackColor = Me.oMenu.oSocialColorTitle
            cmdRenameLista.Appearance.BackColor = Me.oMenu.oSocialColorTitle
            cmdRelazPrec.Appearance.BackColor = Me.oMenu.oSocialColorTitle
            cmdRelazNext.Appearance.BackColor = Me.oMenu.oSocialColorTitle
            cmdListeNext.Appearance.BackColor = Me.oMenu.oSocialColorTitle
            cmdListePrec.Appearance.BackColor = Me.oMenu.oSocialColorTitle

        Catch ex As Exception
            Dim strRit As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region


End Class

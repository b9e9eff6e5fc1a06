' Builds the menu form's navigation tree from the menu table that oMenu.InitVociMenu loads into
' dtMenu. It fills dttMenupop, the search table that NTSGetDataAutocompletamento hands out. It
' then appends fixed action nodes and, outside the nMenuOld = -3 mode, fills the custom-menu list
' and applies display settings. CreaMenuNew must run before NTSGetDataAutocompletamento, because
' only it fills dttMenupop. Both methods share dtMenu, dttMenupop, trMenu and the nMenuOld and
' IsBis switches. Clicking the tray icon brings the form to the front.
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__CLILIV
Imports SytaVan.CLE__APP
Imports System.Runtime.InteropServices

Partial Public Class FRMMENU
	Inherits FRM__CHIL

#Region " definizione strutture dati pubbliche form "

#End Region

#Region "Controls"

#End Region

#Region " Creazione menu dinamico (VS2005) "
	''' <summary>
	''' Rebuilds the tree in two passes over dtMenu: a sorted pass that fills dttMenupop and an
	''' unsorted pass that creates tree nodes. Fixed nodes and list settings follow. The form stays
	''' hidden and trMenu's layout stays suspended until the Finally block restores both, even after
	''' a caught exception.
	''' </summary>
	Public Overridable Sub CreaMenuNew()
		Dim strIni As String
		Dim i As Integer
		Dim j As Integer
		Dim l As Integer
		Dim strKey As String
		Dim strKeyTot As String = ""
		Dim dtTmedio As New DataTable
		Dim strInimenu As String = ""
		Dim nodeSubMenu As System.Windows.Forms.TreeNode = Nothing
		Dim Livello As String
		Try
			Me.Visible = False
			trMenu.SuspendLayout()
			' The recent, go-to and custom lists are cleared only outside nMenuOld = -3 mode; in
			' that mode they are never touched by this method.
			If Me.nMenuOld <> -3 Then

				Me.liRecent.Items.Clear()
				Me.liPassaa.Items.Clear()
				Me.liMnucustom.Items.Clear()
			End If

			trMenu.Nodes.Clear()

			If Me.nMenuOld = -3 Then
				Me.trMenu.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
				Me.trMenu.ForeColor = Color.FromArgb(255, 248, 248, 248)

				Me.bFirstNewsUpdate = True
			End If

			' Font settings apply in order, so the FRIENDLY setting below, coming last, overrides
			' both the -3 font and the bBigChar font.
			If Me.oApp.bBigChar Then
				If Me.nMenuOld <> -3 Then
					Me.trMenu.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
					Me.liRecent.Font = Me.trMenu.Font
					Me.liPassaa.Font = Me.trMenu.Font
					Me.liMnucustom.Font = Me.trMenu.Font

				Else
					Me.trMenu.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
				End If
			End If
			If FRIENDLY Then
				Me.trMenu.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			End If
			' The custom list was emptied just above, so the two grey placeholder lines go in
			' here; they stay unless the custom-menu load near the end finds rows.
			If Me.nMenuOld <> -3 Then
				If Me.liMnucustom.Items.Count = 0 Then
					Me.liMnucustom.Items.Add("Per aggiungere voci")
					Me.liMnucustom.Items.Add("vedi tooltip ...")
					Me.liMnucustom.ForeColor = Color.Silver
				Else
					Me.liMnucustom.ForeColor = Me.liRecent.ForeColor
				End If
				Me.liMnucustom.SelectedIndex = -1
				Me.liRecent.SelectedIndex = -1
				Me.liPassaa.SelectedIndex = -1
			End If
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
			' Any table from the previous run, already disposed in the Finally block, is cleared
			' and dropped; everything below reads dtMenu as InitVociMenu leaves it.
			If Not dtMenu Is Nothing Then
				dtMenu.Clear()
				dtMenu = Nothing
			End If

			Call Me.oMenu.InitVociMenu(dtMenu)
			' The search table's schema is rebuilt on every call: tb_cod holds the number prefix,
			' tb_desc the padded searchable text, tb_name the node key, tb_testo the plain
			' description and xx_where a copy of tb_desc.
			Me.dttMenupop.Clear()
			Me.dttMenupop.Columns.Clear()
			Me.dttMenupop.Columns.Add("tb_cod", GetType(String))
			Me.dttMenupop.Columns.Add("tb_desc", GetType(String))
			Me.dttMenupop.Columns.Add("tb_name", GetType(String))
			Me.dttMenupop.Columns.Add("tb_testo", GetType(String))
			Me.dttMenupop.Columns.Add("xx_where", GetType(String))
			' Rows whose mnprogr starts with SUBM are left out, so submenus never appear in the
			' search table; the sort by level and then liv1, liv2, liv3 fixes the row order.
			Dim dRows() As DataRow = Me.dtMenu.Select("not (mnprogr like 'SUBM%')", "mnlivello, mnliv1, mnliv2, mnliv3")

			For i = 0 To dRows.Length - 1
				Dim dRow As DataRow
				dRow = dRows(i)
				' The prefix joins the RitornaInimenu pieces for each nonzero level with "-", e.g.
				' MnLiv1=3, MnLiv2=0, MnLiv3=0 uses one piece only; every "|" is then stripped, so
				' the only "|" left in tb_desc is the " |" before the key.
				strInimenu = Me.RitornaInimenu(Val(dRow("MnLiv1")), True)
				If NTSCInt(dRow("mnliv2")) <> 0 Then
					strInimenu &= "-" & Me.RitornaInimenu(Val(dRow("MnLiv2")), True)
				End If
				If NTSCInt(dRow("mnliv3")) <> 0 Then
					strInimenu &= "-" & Me.RitornaInimenu(Val(dRow("MnLiv3")), True)
				End If
				strInimenu = strInimenu.Replace("|", "")
				strKey = Me.CompilaNameMenu(dRow)
				' tb_desc is the description, 80 spaces, then "(prefix |key)", so a search on
				' tb_desc also matches the prefix and the key.
				strIni = "(" & strInimenu & " |" & strKey & ")"
				Dttmenupop.Rows.Add(New Object() { _
					strInimenu, _
					NTSCStr(dRow("mndescr")) & Space(80) & strIni, _
					strKey, _
					NTSCStr(dRow("mndescr")), _
					"" _
				})
				Me.Dttmenupop.Rows(Me.Dttmenupop.Rows.Count - 1).Item("xx_where") = Me.Dttmenupop.Rows(Me.Dttmenupop.Rows.Count - 1).Item("tb_desc")
			Next

			' AcceptChanges leaves every row Unchanged, so the copies made by
			' NTSGetDataAutocompletamento start with no pending changes.
			Me.Dttmenupop.AcceptChanges()
			Me.trMenu.ShowLines = True
			Me.trMenu.ShowRootLines = True
			Me.trMenu.ShowPlusMinus = True
			' Image index 0 is the folder picture and 1 the program picture, matching the
			' ImageIndex values set below; outside IsBis and -3 mode the tree keeps whatever
			' ImageList it already had.
			If IsBis() Then
				Me.trMenu.ImageList = New ImageList()
				Me.trMenu.ImageList.ImageSize = New System.Drawing.Size(16, 16)
				Me.trMenu.ImageList.Images.Add("DIR", Image.FromFile(Me.oApp.ChildImageDir & "/semi_closed.gif"))
				Me.trMenu.ImageList.Images.Add("PRG", Image.FromFile(Me.oApp.ChildImageDir & "/materia_prima.gif"))
			Else
				If Me.nMenuOld = -3 Then
					Me.trMenu.ImageList = New ImageList()
					Me.trMenu.ImageList.ImageSize = New System.Drawing.Size(20, 20)
					Me.trMenu.ImageList.Images.Add("DIR", Image.FromFile(Me.oApp.ChildImageDir & "/Apri.png"))
					Me.trMenu.ImageList.Images.Add("PRG", Image.FromFile(Me.oApp.ChildImageDir & "/rotella_bianca.png"))
				End If
			End If
			' This pass walks dtMenu in stored order, SUBM rows included, and only rows whose
			' MnProgr is longer than three characters and doesn't start with "---" become nodes.
			If Me.dtMenu.Rows().Count > 0 Then
				For i = 0 To Me.dtMenu.Rows().Count - 1
					If Me.dtMenu.Rows(i).Item("MnProgr").ToString().Length > 3 Then
						If Me.dtMenu.Rows(i).Item("MnProgr").ToString().Substring(0, 3) <> "---" Then
							Livello = Me.dtMenu.Rows(i).Item("MnLivello").ToString
							Select Case Livello
								' Level-1 rows become roots tagged with MnLiv1; a name containing
								' SUBM marks a folder, which gets image 0 and a colour chosen by
								' FRIENDLY and nMenuOld.
								Case "1"
									strInimenu = Me.RitornaInimenu(Val(Me.dtMenu.Rows(i).Item("MnLiv1").ToString), True)
									nodeSubMenu = New System.Windows.Forms.TreeNode()
									nodeSubMenu.Text = strInimenu & Me.dtMenu.Rows(i).Item("MnDescr").ToString
									nodeSubMenu.Name = Me.CompilaNameMenu(Me.dtMenu.Rows(i))
									nodeSubMenu.Tag = Me.dtMenu.Rows(i).Item("MnLiv1").ToString
									If nodeSubMenu.Name.ToUpper.IndexOf("SUBM") > -1 Then
										nodeSubMenu.ImageIndex = 0
										nodeSubMenu.SelectedImageIndex = 0
										If FRIENDLY Then
											nodeSubMenu.ForeColor = Color.FromArgb(255, 0, 157, 224)
										Else
											If nMenuOld = -3 Then
												nodeSubMenu.ForeColor = Color.FromArgb(255, 135, 255, 149)
											Else
												nodeSubMenu.ForeColor = Color.DarkBlue
											End If
										End If
									Else
										nodeSubMenu.ImageIndex = 1
										nodeSubMenu.SelectedImageIndex = 1
									End If
									trMenu.Nodes.Add(nodeSubMenu)
								' A level-2 row attaches to the first root whose Tag equals its
								' MnLiv1. With no such root the row is dropped, so the parent row
								' must come earlier in dtMenu's order. Under IsBis, levels 2 and 3
								' are skipped and the tree stays flat.
								Case "2"
									If IsBis() Then
										Continue For
									End If
									For j = 0 To Me.trMenu.Nodes.Count - 1
										If Me.trMenu.Nodes(j).Tag.ToString = Me.dtMenu.Rows(i).Item("MnLiv1").ToString Then
											strInimenu = Me.RitornaInimenu(Val(Me.dtMenu.Rows(i).Item("MnLiv2").ToString), True)
											nodeSubMenu = New System.Windows.Forms.TreeNode()
											nodeSubMenu.Text = strInimenu & Me.dtMenu.Rows(i).Item("MnDescr").ToString
											nodeSubMenu.Name = Me.CompilaNameMenu(Me.dtMenu.Rows(i))
											nodeSubMenu.Tag = Me.dtMenu.Rows(i).Item("MnLiv1").ToString & "-" & Me.dtMenu.Rows(i).Item("MnLiv2").ToString
											If nodeSubMenu.Name.ToUpper.IndexOf("SUBM") > -1 Then
												nodeSubMenu.ImageIndex = 0
												nodeSubMenu.SelectedImageIndex = 0
												If FRIENDLY Then
													nodeSubMenu.ForeColor = Color.FromArgb(255, 135, 255, 149)
												Else
													If nMenuOld = -3 Then
														nodeSubMenu.ForeColor = Color.FromArgb(255, 255, 226, 149)
													Else
														nodeSubMenu.ForeColor = Color.DarkRed
													End If
												End If
											Else
												nodeSubMenu.ImageIndex = 1
												nodeSubMenu.SelectedImageIndex = 1
											End If
											Me.trMenu.Nodes(j).Nodes.Add(nodeSubMenu)
											Exit For
										End If
									Next
								' A level-3 row goes under the second-level node tagged
								' "liv1-liv2", e.g. MnLiv1=4, MnLiv2=2 matches "4-2". Exit For
								' leaves only the inner loop, and level-3 nodes always get the
								' program image.
								Case "3"
									If IsBis() Then
										Continue For
									End If
									For j = 0 To Me.trMenu.Nodes.Count - 1
										For l = 0 To Me.trMenu.Nodes(j).Nodes.Count - 1
											If Me.trMenu.Nodes(j).Nodes(l).Tag.ToString = Me.dtMenu.Rows(i).Item("MnLiv1").ToString & "-" & Me.dtMenu.Rows(i).Item("MnLiv2").ToString Then
												strInimenu = Me.RitornaInimenu(Val(Me.dtMenu.Rows(i).Item("MnLiv3").ToString), True)
												nodeSubMenu = New System.Windows.Forms.TreeNode()
												nodeSubMenu.Text = strInimenu & Me.dtMenu.Rows(i).Item("MnDescr").ToString
												nodeSubMenu.Name = Me.CompilaNameMenu(Me.dtMenu.Rows(i))
												nodeSubMenu.Tag = Me.dtMenu.Rows(i).Item("MnLiv1").ToString & "-" & Me.dtMenu.Rows(i).Item("MnLiv2").ToString & "-" & Me.dtMenu.Rows(i).Item("MnLiv3").ToString
												Me.trMenu.Nodes(j).Nodes(l).Nodes.Add(nodeSubMenu)
												nodeSubMenu.ImageIndex = 1
												nodeSubMenu.SelectedImageIndex = 1
												Exit For
											End If
										Next
									Next
							End Select
						End If
					End If
				Next
			End If
			' Fixed action nodes are added after the data-driven ones and only outside IsBis. In
			' -3 mode the full set is added; otherwise only the two update entries.
			If Not IsBis() Then
				If nMenuOld = -3 Then
					' The default "-1" makes CBool return True, so the entry shows unless the
					' stored setting reads as false or zero; a value CBool can't convert throws
					' and ends the build in the Catch.
					If CBool(Me.oMenu.GetSettingBus( _
					 "BS--MENU", "OPZIONI", ".", "VisCambioAz", "-1", " ", "-1")) = True Then
						nodeSubMenu = New System.Windows.Forms.TreeNode()
						nodeSubMenu.Text = Me.oApp.Tr(Me, 129949383792849774, "Cambio azienda")
						nodeSubMenu.Name = "Cambio_Azienda"
						nodeSubMenu.Tag = "Cambio_Azienda"
						nodeSubMenu.ImageIndex = 1
						nodeSubMenu.SelectedImageIndex = 1
						trMenu.Nodes.Add(nodeSubMenu)
					End If
					If Not FRIENDLY Then
						nodeSubMenu = New System.Windows.Forms.TreeNode()
						nodeSubMenu.Text = Me.oApp.Tr(Me, 129949383704208071, "Cambio ditta")
						nodeSubMenu.Name = "Cambio_Ditta"
						nodeSubMenu.Tag = "Cambio_Ditta"
						nodeSubMenu.ImageIndex = 1
						nodeSubMenu.SelectedImageIndex = 1
						trMenu.Nodes.Add(nodeSubMenu)
					End If
					If CBool(Me.oMenu.GetSettingBus( _
					 "BS--MENU", "OPZIONI", ".", "VisProprieta", "-1", " ", "-1")) = True And Not FRIENDLY Then
						nodeSubMenu = New System.Windows.Forms.TreeNode()
						nodeSubMenu.Text = Me.oApp.Tr(Me, 129949383636283635, "Proprietà")
						nodeSubMenu.Name = "Stile"
						nodeSubMenu.Tag = "Stile"
						nodeSubMenu.ImageIndex = 1
						nodeSubMenu.SelectedImageIndex = 1
						trMenu.Nodes.Add(nodeSubMenu)
					End If
					' Only a stored value of exactly "S" hides the local-update entry; the default
					' "N" shows it.
					If GetSettingReg("Business", Me.oApp.Profilo & "\Busagg", "BusAggNoManuale", "N") <> "S" Then
						nodeSubMenu = New System.Windows.Forms.TreeNode()
						nodeSubMenu.Text = Me.oApp.Tr(Me, 129993441621666921, "Verifica/installa aggiornamenti locali")
						nodeSubMenu.Name = "Busagg"
						nodeSubMenu.Tag = "Busagg"
						nodeSubMenu.ImageIndex = 1
						nodeSubMenu.SelectedImageIndex = 1
						Me.trMenu.Nodes.Add(nodeSubMenu)
					End If
					If Me.oMenu.CheckLiveUpdateAbilitato(True) Then
						nodeSubMenu = New System.Windows.Forms.TreeNode()
						nodeSubMenu.Text = Me.oApp.Tr(Me, 130401343434040613, "Verifica/installa aggiornamenti online")
						nodeSubMenu.Name = "Live"
						nodeSubMenu.Tag = "Live"
						nodeSubMenu.ImageIndex = 1
						nodeSubMenu.SelectedImageIndex = 1
						Me.trMenu.Nodes.Add(nodeSubMenu)
					End If
					nodeSubMenu = New System.Windows.Forms.TreeNode()
					nodeSubMenu.Text = Me.oApp.Tr(Me, 129949383916847796, "Guida")
					nodeSubMenu.Name = "Guida"
					nodeSubMenu.Tag = "Guida"
					nodeSubMenu.ImageIndex = 1
					nodeSubMenu.SelectedImageIndex = 1
					Me.trMenu.Nodes.Add(nodeSubMenu)
					nodeSubMenu = New System.Windows.Forms.TreeNode()
					nodeSubMenu.Text = Me.oApp.Tr(Me, 129949383902130532, "Info prodotto")
					nodeSubMenu.Name = "Prodotto"
					nodeSubMenu.Tag = "Prodotto"
					nodeSubMenu.ImageIndex = 1
					nodeSubMenu.SelectedImageIndex = 1
					Me.trMenu.Nodes.Add(nodeSubMenu)

					' The purchase and activation entries need a demo key of "S"; the key-check
					' entry is added in every FRIENDLY case.
					If FRIENDLY Then
						If Me.oApp.ActKey.Demo = "S" Then
							nodeSubMenu = New System.Windows.Forms.TreeNode()
							nodeSubMenu.Text = Me.oApp.Tr(Me, 130397209796370371, "Richiedi la versione completa")
							nodeSubMenu.Name = "Acquista"
							nodeSubMenu.Tag = "Acquista"
							nodeSubMenu.ImageIndex = 1
							nodeSubMenu.SelectedImageIndex = 1
							Me.trMenu.Nodes.Add(nodeSubMenu)
							nodeSubMenu = New System.Windows.Forms.TreeNode()
							nodeSubMenu.Text = Me.oApp.Tr(Me, 130397209754922333, "Attiva la versione completa")
							nodeSubMenu.Name = "Attiva"
							nodeSubMenu.Tag = "Attiva"
							nodeSubMenu.ImageIndex = 1
							nodeSubMenu.SelectedImageIndex = 1
							Me.trMenu.Nodes.Add(nodeSubMenu)
						End If
						nodeSubMenu = New System.Windows.Forms.TreeNode()
						nodeSubMenu.Text = Me.oApp.Tr(Me, 130397209687548433, "Verifica e aggiorna la chiave di attivazione del servizio")
						nodeSubMenu.Name = "Verifica"
						nodeSubMenu.Tag = "Verifica"
						nodeSubMenu.ImageIndex = 1
						nodeSubMenu.SelectedImageIndex = 1
						Me.trMenu.Nodes.Add(nodeSubMenu)
						If Me.oMenu.strDisdetto = "S" Then
							nodeSubMenu = New System.Windows.Forms.TreeNode()
							nodeSubMenu.Text = Me.oApp.Tr(Me, 130397210092063705, "Voglio essere contattato per riattivare il servizio")
							nodeSubMenu.Name = "RevocaDisd"
							nodeSubMenu.Tag = "RevocaDisd"
							nodeSubMenu.ImageIndex = 1
							nodeSubMenu.SelectedImageIndex = 1
							Me.trMenu.Nodes.Add(nodeSubMenu)
						End If
					End If
				Else
					If GetSettingReg("Business", Me.oApp.Profilo & "\Busagg", "BusAggNoManuale", "N") <> "S" Then
						nodeSubMenu = New System.Windows.Forms.TreeNode()
						nodeSubMenu.Text = Me.oApp.Tr(Me, 130397209578853208, "Verifica/installa aggiornamenti locali")
						nodeSubMenu.Name = "Busagg"
						nodeSubMenu.Tag = "Busagg"
						nodeSubMenu.ImageIndex = 1
						nodeSubMenu.SelectedImageIndex = 1
						Me.trMenu.Nodes.Add(nodeSubMenu)
					End If
					If Me.oMenu.CheckLiveUpdateAbilitato(True) Then
						nodeSubMenu = New System.Windows.Forms.TreeNode()
						nodeSubMenu.Text = Me.oApp.Tr(Me, 130401344176062869, "Verifica/installa aggiornamenti online")
						nodeSubMenu.Name = "Live"
						nodeSubMenu.Tag = "Live"
						nodeSubMenu.ImageIndex = 1
						nodeSubMenu.SelectedImageIndex = 1
						Me.trMenu.Nodes.Add(nodeSubMenu)
					End If
				End If
			End If
			' When GetMnuOperatCustom succeeds with rows, the placeholders are replaced by entries
			' formatted as description, 100 spaces, " |" and mnprogr, the same key-after-" |"
			' layout as tb_desc.
			If Me.nMenuOld <> -3 Then
				If Me.oMenu.GetMnuOperatCustom(Me.oApp.User.Nome, dtTmedio) Then
					If dtTmedio.Rows.Count <> 0 Then
						Me.liMnucustom.Items.Clear()
						Me.liMnucustom.ForeColor = Me.liRecent.ForeColor
						For i = 0 To dtTmedio.Rows.Count - 1
							Me.liMnucustom.Items.Add(dtTmedio.Rows(i).Item("mndescr").ToString & Space(100) & " |" & dtTmedio.Rows(i).Item("mnprogr").ToString)
						Next
					End If
				End If
				' When the run box is hidden, the tree grows by that box's height to fill the
				' space.
				If Not CBool(Me.oMenu.GetSettingBus("BS--MENU", "OPZIONI", ".", "VisEsegui", "-1", " ", "-1")) Then
					Me.edEsegui.Visible = False
					With Me.trMenu
						.Height += Me.edEsegui.Height
					End With
				End If
				If CBool(Me.oMenu.GetSettingBus( _
				   "BS--MENU", "OPZIONI", ".", "VisCambioAz", "-1", " ", "-1")) = False Then
					Me.lbCambioDB.Enabled = False
				End If
				If CBool(Me.oMenu.GetSettingBus("BS--MENU", "OPZIONI", ".", "VisProprieta", "-1", " ", "-1")) = False Then
					Me.lbProp.Enabled = False
				End If
			End If
		Catch ex As Exception
			' GestError reports and logs the exception; its returned text is not used, and the
			' Finally block still restores the form.
			Dim strErr As String
			strErr = GestError(ex, Me, "", Me.oApp.InfoError, Me.oApp.ErrorLogFile, True)
		Finally
			trMenu.ResumeLayout()
			' dtMenu is disposed but the field still refers to it. The next call clears it before
			' reloading. It is Nothing when the load failed.
			If Not dtMenu Is Nothing Then dtMenu.Dispose()
			Me.Cursor = System.Windows.Forms.Cursors.Default
			Me.Visible = True
		End Try
	End Sub
	''' <summary>
	''' Returns a fresh DataSet holding a copy of dttMenupop, so callers never edit the form's
	''' table. A Nothing dsOut throws on the Tables access, and the function then returns False
	''' through the Catch. Under IsBis, rows whose tb_desc doesn't contain strDescr are deleted and
	''' committed, e.g. "fat" keeps rows matching LIKE '%fat%'. Only that branch renames the copy to
	''' MENUPOP.
	''' </summary>
	Public Overrides Function NTSGetDataAutocompletamento(ByVal strTabName As String, _
										   ByVal strDescr As String, ByVal IsCrmUser As Boolean, ByRef dsOut As DataSet) As Boolean
		Dim rowsdel() As DataRow
		Dim l As Integer
		Try
			If IsBis() Then
				If dsOut.Tables.Count > 0 Then dsOut.Tables.Clear()
				dsOut = New DataSet
				dsOut.Tables.Add(dttMenupop.Copy)
				dsOut.Tables(0).TableName = "MENUPOP"
				rowsdel = dsOut.Tables("MENUPOP").Select("NOT (tb_desc like " & CStrSQL("%" & strDescr & "%") & ")")
				For l = 0 To rowsdel.Length - 1
					rowsdel(l).Delete()
				Next
				dsOut.AcceptChanges()
			Else
				If dsOut.Tables.Count > 0 Then dsOut.Tables.Clear()
				dsOut = New DataSet
				dsOut.Tables.Add(dttMenupop.Copy)
			End If
			NTSGetDataAutocompletamento = True
		Catch ex As Exception
			Dim strErr As String
			strErr = GestError(ex, Me, "", Me.oApp.InfoError, Me.oApp.ErrorLogFile, True)
		End Try

	End Function
#End Region

	''' <summary>
	''' Setting TopMost and clearing it at once lifts the window above other windows, then lets it
	''' return to normal stacking.
	''' </summary>
	Public Overridable Sub NotifyIcon1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NotifyIcon1.Click
		Me.BringToFront()
		Me.TopMost = True
		Me.TopMost = False
	End Sub

End Class

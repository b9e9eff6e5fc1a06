' Rebuilds the popup menu mnuPop from menu-definition rows, then adds a fixed tail of commands. It
' clears the current items and reloads dtMenu through oMenu.InitVociMenu. In friendly mode with
' nMenuOld = -2 it also fills dttMenupop, a flat table of launchable entries. Each row becomes an
' item up to three levels deep, and a child finds its parent by matching Tag paths among items
' already built, so parent rows must come before their children. nMenuOld picks the event wiring:
' MouseDown to mnuClick for -2 or -3, otherwise Click to mnuClick1.
Imports System.Resources
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports SytaVan.CLN__STD

Partial Public Class FRMMENU
    Inherits SytaVan.FRM__CHIL

   


    ''' <summary>
    ''' Overridable, so a derived form can replace the whole build; the Try wraps every step, so a
    ''' failure part-way leaves mnuPop with only the items added before it.
    ''' </summary>
    Public Overridable Sub CreaMenu()
        Try

            Dim nItem As Integer
            Dim nItem1 As Integer
            Dim nItem0 As Integer
            Dim nSubItem As Integer
            Dim cStringa As String


            ' Emptied first so a repeated call does not stack a second copy of every item; the
            ' stored indices lMenuRecent and lMenuPassaA are recomputed further down for the same
            ' reason.
            Me.mnuPop.Items.Clear()
            'Provvisorio
            If Me.nMenuOld = -2 Then
                ' Only when nMenuOld is -2 is the child control "liDesktopPassaa" inside lbMenu
                ' emptied and hidden before the rebuild.
                CType(Me.lbMenu.Controls("liDesktopPassaa"), DevExpress.XtraEditors.ListBoxControl).Items.Clear()
                Me.lbMenu.Controls("liDesktopPassaa").Visible = False
            End If
            ' The old table is cleared and released, so InitVociMenu starts from Nothing;
            ' everything below reads dtMenu as that call leaves it.
            If Not Me.dtMenu Is Nothing Then
                Me.dtMenu.Clear()
                Me.dtMenu = Nothing
            End If
            oMenu.InitVociMenu(Me.dtMenu)
            ' The schema is dropped and re-added every time, so dttMenupop always has these five
            ' string columns in this order, whatever it held before.
            If CLN__STD.FRIENDLY And Me.nMenuOld = -2 Then
                Me.dttMenupop.Clear()
                Me.dttMenupop.Columns.Clear()
                Me.dttMenupop.Columns.Add("tb_cod", GetType(System.String))
                Me.dttMenupop.Columns.Add("tb_desc", GetType(System.String))
                Me.dttMenupop.Columns.Add("tb_name", GetType(System.String))
                Me.dttMenupop.Columns.Add("tb_testo", GetType(System.String))
                Me.dttMenupop.Columns.Add("xx_where", GetType(System.String))
                For nItem0 = 0 To Me.dtMenu.Rows.Count - 1
                    ' Rows whose MnProgr contains "SUBM" in any letter case are left out of the
                    ' lookup table; every other row gets one entry.
                    If CLN__STD.NTSCStr(Me.dtMenu.Rows(nItem0)("MnProgr")).ToUpper.IndexOf("SUBM") = -1 Then
                        ' Example: MnDescr "Orders", MnProgr "PRG1", MnParam "X" give tb_cod " ",
                        ' tb_desc "Orders" + 80 spaces + "(.|PRG1.X)", tb_name "PRG1.X", tb_testo
                        ' "Orders" and an empty xx_where.
                        Me.dttMenupop.Rows.Add(New Object() {" ", Me.dtMenu.Rows(nItem0)("MnDescr").ToString + Space(80) & "(.|" & CLN__STD.NTSCStr(Me.dtMenu.Rows(nItem0)("MnProgr")) & "." & CLN__STD.NTSCStr(Me.dtMenu.Rows(nItem0)("MnParam")) & ")", CLN__STD.NTSCStr(Me.dtMenu.Rows(nItem0)("MnProgr")) & "." & CLN__STD.NTSCStr(Me.dtMenu.Rows(nItem0)("MnParam")), Me.dtMenu.Rows(nItem0)("MnDescr").ToString, ""})
                        ' xx_where is then set to a copy of the finished tb_desc of the row just
                        ' added.
                        Me.dttMenupop.Rows(Me.dttMenupop.Rows.Count - 1)("xx_where") = Me.dttMenupop.Rows(Me.dttMenupop.Rows.Count - 1)("tb_desc")
                    End If
                Next
                ' Marks the freshly added rows as unchanged, so the table holds no pending
                ' additions.
                Me.dttMenupop.AcceptChanges()
            End If
            If Me.dtMenu.Rows.Count > 0 Then
                For nItem1 = 0 To Me.dtMenu.Rows.Count - 1
                    ' A row produces no item when MnProgr has three characters or fewer, or when
                    ' it starts with "---".
                    If Me.dtMenu.Rows(nItem1)("MnProgr").ToString.Length > 3 Then
                        If Me.dtMenu.Rows(nItem1)("MnProgr").ToString.Substring(0, 3) <> "---" Then
                            ' MnLivello selects the depth; any value other than "1", "2" or "3"
                            ' adds nothing.
                            Select Case Me.dtMenu.Rows(nItem1)("MnLivello").ToString

                                Case "1"
                                    ' The text is whatever RitornaInimenu returns for the numeric
                                    ' MnLiv1, followed by the description; Val turns a non-numeric
                                    ' MnLiv1 into 0.
                                    cStringa = Me.RitornaInimenu(Val(Me.dtMenu.Rows(nItem1)("MnLiv1").ToString), False)
                                    nSubItem = Me.mnuPop.Items.Add(New System.Windows.Forms.ToolStripMenuItem)

                                    Me.mnuPop.Items(nSubItem).Text = cStringa + Me.dtMenu.Rows(nItem1)("MnDescr").ToString
                                    ' When IsBis is set, only top-level captions are upper-cased;
                                    ' level 2 and 3 captions keep their case.
                                    If CLN__STD.IsBis Then
                                        Me.mnuPop.Items(nSubItem).Text = Me.mnuPop.Items(nSubItem).Text.ToUpper()
                                    End If
                                    Me.mnuPop.Items(nSubItem).Name = Me.CompilaNameMenu(Me.dtMenu.Rows(nItem1))
                                    ' The Tag is the lookup key for children. Example: MnLiv1 "3"
                                    ' gives Tag "3", a level-2 row with MnLiv1 "3" and MnLiv2 "5"
                                    ' gets "3-5", and a level-3 row adding MnLiv3 "2" gets
                                    ' "3-5-2". Tags are compared as strings, so "03" does not
                                    ' match "3".
                                    Me.mnuPop.Items(nSubItem).Tag = Me.dtMenu.Rows(nItem1)("MnLiv1").ToString
                                    ' Modes -2 and -3 react on MouseDown through mnuClick; every
                                    ' other mode reacts on Click through mnuClick1. Levels 2 and 3
                                    ' repeat this choice.
                                    If nMenuOld = -2 Or nMenuOld = -3 Then
                                        AddHandler Me.mnuPop.Items(nSubItem).MouseDown, AddressOf mnuClick
                                    Else
                                        AddHandler Me.mnuPop.Items(nSubItem).Click, AddressOf mnuClick1
                                    End If
                                Case "2"
                                    ' Linear scan of the top level. The first item whose Tag
                                    ' equals MnLiv1 receives the child, and Exit For stops there.
                                    ' If no item matches, the row is dropped without notice. Every
                                    ' top item has a Tag at this point, because the fixed commands
                                    ' and separators are only added after this loop.
                                    For nItem = 0 To Me.mnuPop.Items.Count - 1
                                        If Me.mnuPop.Items(nItem).Tag.ToString = Me.dtMenu.Rows(nItem1)("MnLiv1").ToString Then
                                            cStringa = Me.RitornaInimenu(Val(Me.dtMenu.Rows(nItem1)("MnLiv2").ToString), False)

                                            nSubItem = DirectCast(Me.mnuPop.Items(nItem), System.Windows.Forms.ToolStripMenuItem).DropDownItems.Add(New System.Windows.Forms.ToolStripMenuItem)
                                            DirectCast(Me.mnuPop.Items(nItem), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nSubItem).Text = cStringa + Me.dtMenu.Rows(nItem1)("MnDescr").ToString
                                            DirectCast(Me.mnuPop.Items(nItem), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nSubItem).Name = Me.CompilaNameMenu(Me.dtMenu.Rows(nItem1))
                                            DirectCast(Me.mnuPop.Items(nItem), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nSubItem).Tag = Me.dtMenu.Rows(nItem1)("MnLiv1").ToString + "-" + Me.dtMenu.Rows(nItem1)("MnLiv2").ToString
                                            If nMenuOld = -2 Or nMenuOld = -3 Then
                                                AddHandler DirectCast(Me.mnuPop.Items(nItem), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nSubItem).MouseDown, AddressOf mnuClick
                                            Else
                                                AddHandler DirectCast(Me.mnuPop.Items(nItem), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nSubItem).Click, AddressOf mnuClick1
                                            End If
                                            Exit For
                                        End If
                                    Next nItem
                                Case "3"
                                    For nItem = 0 To Me.mnuPop.Items.Count - 1
                                        ' Each top item is cast to ToolStripMenuItem, which holds
                                        ' here because no separator exists yet. A match needs the
                                        ' full "MnLiv1-MnLiv2" Tag of a level-2 item.
                                        For nItem0 = 0 To DirectCast(Me.mnuPop.Items(nItem), System.Windows.Forms.ToolStripMenuItem).DropDownItems.Count - 1
                                            If DirectCast(Me.mnuPop.Items(nItem), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nItem0).Tag.ToString = Me.dtMenu.Rows(nItem1)("MnLiv1").ToString + "-" + Me.dtMenu.Rows(nItem1)("MnLiv2").ToString Then
                                                cStringa = Me.RitornaInimenu(Val(Me.dtMenu.Rows(nItem1)("MnLiv3").ToString), False)

                                                nSubItem = DirectCast(DirectCast(Me.mnuPop.Items(nItem), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nItem0), System.Windows.Forms.ToolStripMenuItem).DropDownItems.Add(New System.Windows.Forms.ToolStripMenuItem)
                                                DirectCast(DirectCast(Me.mnuPop.Items(nItem), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nItem0), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nSubItem).Text = cStringa + Me.dtMenu.Rows(nItem1)("MnDescr").ToString
                                                DirectCast(DirectCast(Me.mnuPop.Items(nItem), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nItem0), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nSubItem).Name = Me.CompilaNameMenu(Me.dtMenu.Rows(nItem1))
                                                DirectCast(DirectCast(Me.mnuPop.Items(nItem), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nItem0), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nSubItem).Tag = Me.dtMenu.Rows(nItem1)("MnLiv1").ToString + "-" + Me.dtMenu.Rows(nItem1)("MnLiv2").ToString + "-" + Me.dtMenu.Rows(nItem1)("MnLiv3").ToString
                                                If nMenuOld = -2 Or nMenuOld = -3 Then
                                                    AddHandler DirectCast(DirectCast(Me.mnuPop.Items(nItem), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nItem0), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nSubItem).MouseDown, AddressOf mnuClick
                                                Else
                                                    AddHandler DirectCast(DirectCast(Me.mnuPop.Items(nItem), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nItem0), System.Windows.Forms.ToolStripMenuItem).DropDownItems(nSubItem).Click, AddressOf mnuClick1
                                                End If
                                                ' This leaves only the inner loop; the outer loop
                                                ' keeps scanning the other top items, which cannot
                                                ' match unless two level-1 items share the same Tag.
                                                Exit For
                                            End If
                                        Next nItem0
                                    Next nItem
                            End Select
                        End If
                    End If
                Next nItem1
            End If

            'Separatore
            nSubItem = Me.mnuPop.Items.Add(New System.Windows.Forms.ToolStripSeparator)
            ' A separator divides the data-driven items from the fixed commands added below.
            Me.mnuPop.Items(nSubItem).Text = "-"
            'Esegui
            If CLN__STD.FRIENDLY = False Then
                ' "Esegui" appears only outside friendly mode, and only when the VisEsegui option
                ' under BS--MENU/OPZIONI evaluates true.
                If Me.oMenu.GetSettingBus("BS--MENU", "OPZIONI", ".", "VisEsegui", "-1", Chr(32), "-1") Then
                    nSubItem = Me.mnuPop.Items.Add(New System.Windows.Forms.ToolStripMenuItem)
                    ' Captions go through oApp.Tr with a fixed numeric key and default text; the
                    ' Name set next is the stable identifier, not the translated text.
                    Me.mnuPop.Items(nSubItem).Text = Me.oApp.Tr(Me, 130160362262561000, "Esegui")
                    Me.mnuPop.Items(nSubItem).Name = "Esegui_"
                    AddHandler Me.mnuPop.Items(nSubItem).Click, AddressOf mnuClick1
                End If
            End If
            'Programmi Recenti
            Me.lMenuRecent = Me.mnuPop.Items.Add(New System.Windows.Forms.ToolStripMenuItem)
            Me.mnuPop.Items(Me.lMenuRecent).Text = Me.oApp.Tr(Me, 130160362465377394, "Programmi recenti")
            Me.mnuPop.Items(Me.lMenuRecent).Name = "Recenti"
            'Passa A
            Me.lMenuPassaA = Me.mnuPop.Items.Add(New System.Windows.Forms.ToolStripMenuItem)
            ' lMenuPassaA works the same way; the item starts disabled and has no handler, so it
            ' does nothing until enabled.
            Me.mnuPop.Items(Me.lMenuPassaA).Text = Me.oApp.Tr(Me, 130160362573504470, "Passa a")
            Me.mnuPop.Items(Me.lMenuPassaA).Name = "Passa_A"
            Me.mnuPop.Items(Me.lMenuPassaA).Enabled = False
            'Cambio Azienda
            If Me.oMenu.GetSettingBus("BS--MENU", "OPZIONI", ".", "VisCambioAz", "-1", Chr(32), "-1") Then
                nSubItem = Me.mnuPop.Items.Add(New System.Windows.Forms.ToolStripMenuItem)
                Me.mnuPop.Items(nSubItem).Text = Me.oApp.Tr(Me, 130160362673662643, "Cambio Azienda")
                Me.mnuPop.Items(nSubItem).Name = "Cambio_Azienda"
                AddHandler Me.mnuPop.Items(nSubItem).Click, AddressOf mnuClick1
            End If
            'Cambio Ditta
            If CLN__STD.FRIENDLY = False Then
                ' "Cambio Ditta" is always present outside friendly mode, while "Proprietà", named
                ' "Stile", also needs VisProprieta to be true.
                nSubItem = Me.mnuPop.Items.Add(New System.Windows.Forms.ToolStripMenuItem)
                Me.mnuPop.Items(nSubItem).Text = Me.oApp.Tr(Me, 130160362816790391, "Cambio Ditta")
                Me.mnuPop.Items(nSubItem).Name = "Cambio_Ditta"
                AddHandler Me.mnuPop.Items(nSubItem).Click, AddressOf mnuClick1
                If Me.oMenu.GetSettingBus("BS--MENU", "OPZIONI", ".", "VisProprieta", "-1", Chr(32), "-1") Then
                    nSubItem = Me.mnuPop.Items.Add(New System.Windows.Forms.ToolStripMenuItem)
                    Me.mnuPop.Items(nSubItem).Text = Me.oApp.Tr(Me, 130160362896479421, "Proprietà")
                    Me.mnuPop.Items(nSubItem).Name = "Stile"
                    AddHandler Me.mnuPop.Items(nSubItem).Click, AddressOf mnuClick1
                End If
            End If
            ' Reads BusAggNoManuale under the current profile's Busagg key, defaulting to "N"; any
            ' value other than exactly "S" shows the local-update command.
            If CLN__STD.GetSettingReg("Business", Me.oApp.Profilo + "\Busagg", "BusAggNoManuale", "N") <> "S" Then
                nSubItem = Me.mnuPop.Items.Add(New System.Windows.Forms.ToolStripMenuItem)
                Me.mnuPop.Items(nSubItem).Text = Me.oApp.Tr(Me, 130160377754420938, "Verifica/installa aggiornamenti locali")
                Me.mnuPop.Items(nSubItem).Name = "Busagg"
                AddHandler Me.mnuPop.Items(nSubItem).Click, AddressOf mnuClick1
            End If
            'LIVE UPDATE
            If Me.oMenu.CheckLiveUpdateAbilitato(True) Then
                nSubItem = Me.mnuPop.Items.Add(New System.Windows.Forms.ToolStripMenuItem)
                Me.mnuPop.Items(nSubItem).Text = Me.oApp.Tr(Me, 130622518724615327, "Verifica/installa aggiornamenti online")
                Me.mnuPop.Items(nSubItem).Name = "Live"
                AddHandler Me.mnuPop.Items(nSubItem).Click, AddressOf mnuClick1
            End If
            'Separatore
            nSubItem = Me.mnuPop.Items.Add(New System.Windows.Forms.ToolStripSeparator)
            Me.mnuPop.Items(nSubItem).Text = "-"
            'Guida
            nSubItem = Me.mnuPop.Items.Add(New System.Windows.Forms.ToolStripMenuItem)
            Me.mnuPop.Items(nSubItem).Text = Me.oApp.Tr(Me, 130160363107733477, "Guida")
            Me.mnuPop.Items(nSubItem).Name = "Guida"
            AddHandler Me.mnuPop.Items(nSubItem).Click, AddressOf mnuClick1
            'Info Prodotto
            nSubItem = Me.mnuPop.Items.Add(New System.Windows.Forms.ToolStripMenuItem)
            Me.mnuPop.Items(nSubItem).Text = Me.oApp.Tr(Me, 130160363199610241, "Inf. prodotto")
            Me.mnuPop.Items(nSubItem).Name = "Prodotto"
            AddHandler Me.mnuPop.Items(nSubItem).Click, AddressOf mnuClick1
            'Separatore
            nSubItem = Me.mnuPop.Items.Add(New System.Windows.Forms.ToolStripSeparator)
            Me.mnuPop.Items(nSubItem).Text = "-"
            'Esci
            nSubItem = Me.mnuPop.Items.Add(New System.Windows.Forms.ToolStripMenuItem)
            Me.mnuPop.Items(nSubItem).Text = Me.oApp.Tr(Me, 130160363282580584, "Esci")
            Me.mnuPop.Items(nSubItem).Name = "Esci"
            AddHandler Me.mnuPop.Items(nSubItem).Click, AddressOf mnuClick1
        Catch ex As Exception
            ' Any exception from the steps above ends up here; GestError receives the exception,
            ' the form and the application's error settings, and its returned text is kept in
            ' cMessage.
            Dim cMessage As String
            cMessage = CLN__STD.GestError(ex, Me, "", Me.oApp.InfoError, Me.oApp.ErrorLogFile, True)
        End Try
    End Sub
End Class

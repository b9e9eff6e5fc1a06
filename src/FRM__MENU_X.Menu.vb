' Builds and runs the main menu form. On load it reads menu settings and fills the personal
' shortcut buttons, sets up the social panel and agenda for social users, and builds the top level
' of the menu tree. CreaMenuNew fills dttMenupop, a flat list of runnable entries that
' NTSGetDataAutocompletamento filters for autocompletion. The tree's level 2 and 3 nodes are added
' from dttMenu only when a node is clicked. cmdRun_Click passes RunProgr either the program typed
' in edEseguiProg (which the recent-programs combo also fills) or the selected tree node.
Imports System.IO

Imports SytaVan.CLN__STD

Partial Public Class FRM__MENU_X
    Inherits FRM__CHIL

    Public Overrides Sub GestisciEventiEntity(ByVal sender As System.Object, ByRef e As NTSEventArgs)

        ' "ADDPASSAA" reloads the recent-programs combo. Because the next If is separate, this
        ' event also falls into the Else branch and can reach the base handler.
        If e.TipoEvento = "ADDPASSAA" Then
            AggRecent()
        End If

        If e.TipoEvento = "ThreadProcess" Then
            ' PadRight(7) keeps Substring from failing on messages shorter than seven characters,
            ' and the prefix is compared case-insensitively. Everything after the seventh
            ' character is a file path; for example, "*msg*: a.txt" reads and deletes "a.txt".
            If e.Message.PadRight(7).Substring(0, 7).ToUpper = "*MSG*: " Then
                Dim srTest As StreamReader
                Dim myMsg As String

                ' The reader is closed before File.Delete, because deleting a file that is still
                ' open would throw.
                srTest = New StreamReader(e.Message.Substring(7))
                myMsg = srTest.ReadToEnd
                srTest.Close()
                srTest.Dispose()
                File.Delete(e.Message.Substring(7))

                '---- INSERIRE IL MESSAGGIO RICEVUTO NELLA MAIL DELLA CHAT APERTA, SE PRESENTE
                oMenu.strIS_MsgChat &= vbCrLf & myMsg.Replace("Messaggio da Business NET:", "Messaggio da SBS (" & Date.Now.ToString("dd/MM/yy HH:mm:ss") & "):")

            End If
        Else
            ' Every event except "ThreadProcess" is forwarded to the base class, but only when
            ' IsMyThrowRemoteEvent returns True. ThreadProcess events never reach the base.
            If Not IsMyThrowRemoteEvent() Then Exit Sub

            MyBase.GestisciEventiEntity(sender, e)
        End If

    End Sub

    Public Overridable Sub FRM__MENU_X_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Inserisco controlli x campi liberi
        Try

            InitControls()

            ' The setting defaults to "0", which converts to False. When it is set, the top panel
            ' and the tree are hidden and the personal button panel fills the form.
            Dim bDisabilitaMenuComp As Boolean = oMenu.GetSettingBus("BS--MENU", "OPZIONIUT", ".", "DisabilitaMenuCompleto", "0", " ", "0")

            If bDisabilitaMenuComp Then
                pnBusMenuTop.Visible = False
                trMenu.Visible = False
                pnMenuPers.Dock = DockStyle.Fill
            End If

            CaricaMenuPers()

            ' SocialUser "N" hides the left panel. Any other value hooks the planner events before
            ' the social menu and the agenda are initialised.
            If oApp.User.SocialUser = "N" Then
                pnMenuLeft.Visible = False
            Else
                AddHandler cePlanIS.NTSRequestData, AddressOf Me.cePlan_NTSRequestData
                AddHandler cePlanIS.NTSEditAppointmentFormShow, AddressOf Me.cePlan_NTSEditAppointmentFormShow

                InizializzaMenuSocial()
                InizializzaAgenda()
            End If

            ' CreaMenuNew returns at once unless SocialUser is "N" or "I".
            CreaMenuNew()

            ' This inner Try keeps a missing or unreadable logo from aborting the load; the
            ' picture box is simply hidden instead.
            Try
                'carico logo riv
                pcLogoriv.Image = Image.FromFile(oApp.ChildImageDir & "/sbs_logoriv.png")

                ' The logo is placed at the bottom edge of pnMenuPers and anchored there, so it
                ' stays bottom-right when the form is resized.
                pcLogoriv.Top = pnMenuPers.Height - pcLogoriv.Height
                pcLogoriv.Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
            Catch ex As Exception
                pcLogoriv.Visible = False
            End Try


        Catch ex As Exception
            Dim strIdProc As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub FRM__MENU_X_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ActivatedFirst

        Try

            pnAgenda.Visible = False
            ' The news panel is hidden only when pnBusMenuBase is visible.
            If pnBusMenuBase.Visible Then pnNotizie.Visible = False
            pnMessaggio.Visible = False
            pnRelazioni.Visible = False


        Catch ex As Exception
            Dim strIdProc As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub FRM__MENU_X_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

        Catch ex As Exception
            Dim strIdProc As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub


    Public Overridable Sub CreaMenuNew()

        Dim strIniMenu As String
        Dim i As Integer
        Dim strDescr As String = ""
        Dim dtTable As New DataTable
        Dim strHashPrg As String = ""
        Dim objNodo As TreeNode = Nothing

        Try
            If oApp.User.SocialUser = "N" OrElse oApp.User.SocialUser = "I" Then
            Else
                Exit Sub
            End If

            ' The form is hidden and tree layout is suspended while the nodes are rebuilt. The
            ' Finally block restores both even when an error occurs.
            Me.Visible = False
            trMenu.SuspendLayout()
            trMenu.Nodes.Clear()

            If oApp.bBigChar Then
                trMenu.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            End If

            If FRIENDLY Then
                trMenu.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            End If

            Cursor.Current = Cursors.WaitCursor

            ' InitVociMenu fills dttMenu. Both the popup list below and the click handler query
            ' that table.
            Call oMenu.InitVociMenu(dttMenu)

            ' The columns are dropped and added again on each call, so calling CreaMenuNew again
            ' does not fail on duplicate column names.
            dttMenupop.Clear()
            dttMenupop.Columns.Clear()
            dttMenupop.Columns.Add("tb_cod", GetType(System.String))
            dttMenupop.Columns.Add("tb_desc", GetType(System.String))
            dttMenupop.Columns.Add("tb_name", GetType(System.String))
            dttMenupop.Columns.Add("tb_testo", GetType(System.String))
            dttMenupop.Columns.Add("xx_where", GetType(System.String))
            ' Rows whose mnprogr starts with "SUBM" are left out, so the popup list holds only
            ' entries that can be run. Rows are sorted by level, then by position.
            Dim aRowMenuOrd As DataRow() = dttMenu.Select("not (mnprogr like 'SUBM%')", "mnlivello, mnliv1, mnliv2, mnliv3")

            For Each rowM As DataRow In aRowMenuOrd
                ' The code joins the RitornaInimenu text of each non-zero level with "-". For
                ' example, liv1=2, liv2=5, liv3=0 gives code(2) & "-" & code(5). Any "|" is then
                ' stripped, because "|" separates the code from the name in strIniMenu.
                strHashPrg = RitornaInimenu(Val(rowM("MnLiv1")), True)

                If CLN__STD.NTSCInt(rowM("mnliv2")) <> 0 Then
                    strHashPrg = strHashPrg & "-" & RitornaInimenu(Val(rowM("MnLiv2")), True)
                End If

                If CLN__STD.NTSCInt(rowM("mnliv3")) <> 0 Then
                    strHashPrg = strHashPrg & "-" & RitornaInimenu(Val(rowM("MnLiv3")), True)
                End If

                strHashPrg = strHashPrg.Replace("|", "")
                strDescr = Me.CompilaNameMenu(rowM)
                strIniMenu = "(" & strHashPrg & " |" & strDescr & ")"

                ' tb_desc holds the description, then 80 spaces, then "(code |name)", so a search
                ' matches either the description or the code. xx_where is then set to a copy of
                ' tb_desc.
                dttMenupop.Rows.Add(strHashPrg, CLN__STD.NTSCStr(rowM("mndescr")) + Space(80) + strIniMenu, strDescr, CLN__STD.NTSCStr(rowM("mndescr")), "")
                dttMenupop.Rows(dttMenupop.Rows.Count - 1)("xx_where") = dttMenupop.Rows(dttMenupop.Rows.Count - 1)("tb_desc")
            Next

            dttMenupop.AcceptChanges()

            trMenu.ShowLines = True
            trMenu.ShowRootLines = True
            trMenu.ShowPlusMinus = True

            ' Only level-1 rows become nodes here. Rows whose MnProgr is three characters or
            ' shorter, or starts with "---", are skipped.
            If dttMenu.Rows.Count > 0 Then
                For i = 0 To dttMenu.Rows.Count - 1
                    If Not dttMenu.Rows(i).Item("MnProgr").ToString.Length > 3 Then Continue For

                    If dttMenu.Rows(i).Item("MnProgr").ToString.Substring(0, 3) = "---" Then
                        Continue For
                    End If

                    Select Case dttMenu.Rows(i).Item("MnLivello").ToString
                        Case "1"

                            strIniMenu = RitornaInimenu(Val(dttMenu.Rows(i).Item("MnLiv1").ToString), True)
                            objNodo = New TreeNode
                            objNodo.Text = strIniMenu & dttMenu.Rows(i).Item("MnDescr").ToString
                            objNodo.Text = objNodo.Text.ToUpper

                            objNodo.Name = CompilaNameMenu(dttMenu.Rows(i))
                            ' The Tag holds just MnLiv1. The click handler reads it as a level-1
                            ' node and loads its level-2 children.
                            objNodo.Tag = dttMenu.Rows(i).Item("MnLiv1").ToString

                            ' Submenu nodes get image 0 and a colour that depends on FRIENDLY;
                            ' runnable entries get image 1.
                            If objNodo.Name.ToUpper.IndexOf("SUBM") > -1 Then
                                objNodo.ImageIndex = 0
                                objNodo.SelectedImageIndex = 0
                                If FRIENDLY Then
                                    objNodo.ForeColor = System.Drawing.Color.FromArgb(255, 0, 157, 224)
                                Else
                                    objNodo.ForeColor = System.Drawing.Color.FromArgb(255, 135, 255, 149)
                                End If
                            Else
                                objNodo.ImageIndex = 1
                                objNodo.SelectedImageIndex = 1
                            End If

                            trMenu.Nodes.Add(objNodo)


                    End Select
                Next

            End If

        Catch ex As Exception
            Dim strIdProc As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        Finally

            trMenu.ResumeLayout()
            Me.Visible = True

            dttMenu.Dispose()
        End Try

    End Sub

    Public Overridable Sub cmdRun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRun.Click

        Dim MyProg As String = ""
        Dim strIniMenu As String = ""
        Dim strMenu As String = ""
        Dim strDescr As String = ""
        Dim i As Integer = 0

        Try

            ' Typed text takes priority over the tree selection, with "-" replaced by "_".
            ' Selected submenu nodes (names starting "SUBM") run nothing.
            If edEseguiProg.Text.Trim <> "" Then
                MyProg = edEseguiProg.Text.Replace("-", "_")

            Else
                If Not trMenu.SelectedNode Is Nothing Then
                    MyProg = trMenu.SelectedNode.Name
                    If MyProg.StartsWith("SUBM") Then
                        MyProg = ""
                    End If
                End If
            End If

            If MyProg <> "" Then

                RunProgr(MyProg)

                ' The box is cleared only when RunProgr returns without throwing.
                edEseguiProg.Text = ""
            End If

        Catch ex As Exception
            Dim strIdProc As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub trMenu_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trMenu.NodeMouseClick

        Dim strMenuSplit() As String = Nothing
        Dim strLiv As String = ""
        Dim strIniMenu As String = ""
        Dim objNodo As TreeNode = Nothing

        If e.Node IsNot Nothing Then

            ' Children are loaded only into a node that has none. After its first click a node has
            ' children, so later clicks do not add them again. Tags are "a" for level 1, "a-b" for
            ' level 2 and "a-b-c" for level 3.
            If e.Node.Nodes.Count = 0 Then
                strLiv = e.Node.Tag.ToString

                ' These special tags run a program directly instead of expanding the node.
                If strLiv = "Cambio_Azienda" Or strLiv = "Cambio_Ditta" Or strLiv = "Prodotto" Or strLiv = "Stile" Then
                    RunProgr(strLiv)
                    Exit Sub
                ElseIf strLiv.Contains("-") Then
                    ' A two-part tag loads level-3 rows; a three-part tag adds nothing. For tag
                    ' "4-2" the filter becomes "mnlivello = 3 and mnliv1 = 4 and mnliv2 = 2".
                    If Not strLiv.Split("-").Length > 2 Then

                        Dim aRowLiv3 As DataRow() = dttMenu.Select("mnlivello = 3 and mnliv1 = " + strLiv.Split("-")(0) + " and mnliv2 = " + strLiv.Split("-")(1), "mnliv3")

                        For Each rowM As DataRow In aRowLiv3

                            strIniMenu = RitornaInimenu(Val(rowM("MnLiv3").ToString), True)
                            objNodo = New TreeNode
                            objNodo.Text = strIniMenu & rowM("MnDescr").ToString

                            objNodo.Name = CompilaNameMenu(rowM)
                            objNodo.Tag = rowM("MnLiv1").ToString & "-" & rowM("MnLiv2").ToString & "-" & rowM("MnLiv3").ToString

                            objNodo.ImageIndex = 1
                            objNodo.SelectedImageIndex = 1

                            e.Node.Nodes.Add(objNodo)
                        Next

                        ' The node is selected again after its children are added, so cmdRun_Click
                        ' sees it.
                        trMenu.SelectedNode = e.Node
                    End If

                Else

                    'Livello 2
                    Dim aRowLiv2 As DataRow() = dttMenu.Select("mnlivello = 2 and mnliv1 = " + strLiv, "mnliv2")

                    For Each rowM As DataRow In aRowLiv2

                        strIniMenu = RitornaInimenu(Val(rowM("MnLiv2").ToString), True)
                        objNodo = New TreeNode
                        objNodo.Text = strIniMenu & rowM("MnDescr").ToString
                        objNodo.Name = CompilaNameMenu(rowM)
                        objNodo.Tag = rowM("MnLiv1").ToString & "-" & rowM("MnLiv2").ToString

                        If objNodo.Name.ToUpper.IndexOf("SUBM") > -1 Then
                            objNodo.ImageIndex = 0
                            objNodo.SelectedImageIndex = 0
                        Else
                            objNodo.ImageIndex = 1
                            objNodo.SelectedImageIndex = 1
                        End If

                        e.Node.Nodes.Add(objNodo)
                    Next

                    trMenu.SelectedNode = e.Node

                End If

            End If

        End If

        ' A click more than 325 pixels from the left still loads children, but it skips clearing
        ' the box and the collapse/expand step below.
        If e.X > 325 Then
            Exit Sub
        End If

        If edEseguiProg IsNot Nothing Then
            edEseguiProg.Text = ""
        End If

        ' Every branch is collapsed before the clicked node is expanded, so only one branch stays
        ' open at a time.
        If e.Node.Nodes.Count > 0 Then
            e.Node.TreeView.CollapseAll()
            e.Node.EnsureVisible()
            e.Node.Expand()
        End If


    End Sub

    Public Overridable Sub cbRecentPrg_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRecentPrg.SelectedValueChanged

        Try

            ' An empty value, such as the blank first row or the reset below, does nothing.
            If NTSCStr(cbRecentPrg.SelectedValue) = "" Then Exit Sub

            ' The box is first set to "." so that choosing the same program twice still changes
            ' its text.
            edEseguiProg.Text = "."
            edEseguiProg.Text = cbRecentPrg.SelectedValue.ToString

            'Inizializzo la combo
            cbRecentPrg.SelectedValue = ""

        Catch ex As Exception
            Dim strIdProc As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' The shortcut count limit is 8, or 10 when IsBis returns True. Labels are cut to 20
    ''' characters, and each button's Tag holds the program that its click runs.
    ''' </summary>
    Public Overridable Sub CaricaMenuPers()

        Dim dtTable As New DataTable
        Dim i As Integer
        Dim nmaxIcon As Integer = 8
        Dim cmdPulsante As NTSButton
        Dim cmdPulsantePersonale As NTSButton
        Dim str As String
        Dim iconToks() As String


        Try

            'Inizializzo uno ad uno
            For i = 1 To 10
                ' All ten cmdPrg buttons are hidden first, so a slot left without data stays
                ' hidden.
                pnMenuPers.Controls("cmdPrg" & i).Visible = False
            Next

            If IsBis() Then nmaxIcon = 10

            If oApp.User.SocialUser = "N" Then
                ' For SocialUser "N", the buttons come from the operator's custom menu rows,
                ' filled in order until the limit is reached.
                If oMenu.GetMnuOperatCustom(oApp.User.Nome, dtTable) Then
                    For i = 0 To dtTable.Rows.Count - 1

                        If i >= nmaxIcon Then Exit For

                        cmdPulsantePersonale = DirectCast(pnMenuPers.Controls("cmdPrg" & i + 1), NTSButton)
                        cmdPulsantePersonale.Text = NTSCStr(dtTable.Rows(i).Item("mnDescr"))
                        If cmdPulsantePersonale.Text.Length > 20 Then
                            cmdPulsantePersonale.Text = cmdPulsantePersonale.Text.Substring(0, 20)
                        End If

                        cmdPulsantePersonale.Tag = NTSCStr(dtTable.Rows(i).Item("mnProgr"))
                        cmdPulsantePersonale.Image = CaricaIconaMenuPers(NTSCStr(dtTable.Rows(i).Item("mnProgr")))
                        cmdPulsantePersonale.Visible = True
                    Next
                End If
            Else

                i = 1

                Dim arrPrgNoDoppi As New ArrayList

                ' Otherwise, the MenuIcons setting is split on "§". Each entry is split on "|":
                ' token 0 is the program and token 3 is the label.
                For Each str In oMenu.GetSettingBus("WinStyle", ".", ".", "MenuIcons", "", " ", "").Split(New String() {"§"}, StringSplitOptions.RemoveEmptyEntries)
                    If i > nmaxIcon Then Exit For
                    iconToks = str.Split("|")
                    ' A repeated program is skipped without using a slot, because i grows only
                    ' when a button is filled. For example, entries A, A, B fill cmdPrg1 with A
                    ' and cmdPrg2 with B.
                    If arrPrgNoDoppi.Contains(iconToks(0)) Then Continue For

                    cmdPulsante = DirectCast(pnMenuPers.Controls("cmdPrg" & i), NTSButton)
                    cmdPulsante.Text = iconToks(3)
                    If cmdPulsante.Text.Length > 20 Then
                        cmdPulsante.Text = cmdPulsante.Text.Substring(0, 20)
                    End If
                    cmdPulsante.Tag = iconToks(0)
                    cmdPulsante.Image = CaricaIconaMenuPers(iconToks(0))
                    cmdPulsante.Visible = True

                    arrPrgNoDoppi.Add(iconToks(0))

                    i += 1

                Next

            End If

        Catch ex As Exception
            Dim strIdProc As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overrides Function NTSGetDataAutocompletamento(ByVal strTabName As String, ByVal strDescr As String, ByVal IsCrmUser As Boolean, ByRef dsOut As System.Data.DataSet) As Boolean
        Try

            ' The caller's DataSet is replaced by a new one holding a copy of dttMenupop, so the
            ' autocomplete filtering never changes the source list.
            If dsOut.Tables.Count > 0 Then dsOut.Tables.Clear()
            dsOut = New DataSet
            dsOut.Tables.Add(dttMenupop.Copy)
            dsOut.Tables(0).TableName = "MENUPOP"

            ' CStrSQL quotes the search text for the Select filter. Rows whose tb_desc does not
            ' contain strDescr are deleted, and AcceptChanges then removes them. If an exception
            ' occurs, the function returns its default of False.
            For Each xROW As DataRow In dsOut.Tables("MENUPOP").Select("NOT (tb_desc like " & CStrSQL("%" & strDescr & "%") & ")")
                xROW.Delete()
            Next
            dsOut.AcceptChanges()

            NTSGetDataAutocompletamento = True

        Catch ex As Exception
            Dim strIdProc As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Function AggRecent() As Boolean
        Dim strIdProc As String

        Dim arrPrg As New ArrayList

        Try
            ' A blank first row is added so the combo can return to the empty value that
            ' cbRecentPrg_SelectedValueChanged sets after each choice.
            dttRecentPrg.Clear()
            dttRecentPrg.Rows.Add("", "")

            ' The first GetRecent call (True) acts as a gate: if it fails, the list is left
            ' holding only the blank row. The second call (False) fills arrPrg.
            If Not oMenu.GetRecent(arrPrg, True) Then Return False

            If oMenu.GetRecent(arrPrg, False) Then
                For t As Integer = 0 To arrPrg.Count - 1

                    ' Entries for the menu program itself are skipped. Each remaining entry is
                    ' split on "|", and its two parts are added in reverse order as the row's two
                    ' columns.
                    If arrPrg(t).ToString.StartsWith("BN__MENU ") Then Continue For
                    dttRecentPrg.Rows.Add(arrPrg(t).ToString.Split("|")(1).Trim, arrPrg(t).ToString.Split("|")(0).Trim)

                Next
            End If

            dttRecentPrg.AcceptChanges()

            Return True

        Catch ex As Exception
            strIdProc = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

End Class

#Region "Imports"

Imports System.Data.OleDb

Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Imports SytaVan.CLN__STD
Imports SytaVan.CLS__STD
Imports SytaVan.CLS_CONNECTIONSTRING
Imports SytaVan.CLS__LOGIN
Imports SytaVan.CLS_MENU
Imports SytaVan.CLS_ERRBACKGR

#End Region

Partial Public Class FRMMENU
    Inherits FRM__CHIL

#Region "Dichiarazione Controls"

#End Region

    ''' <summary>
    ''' Clears the desktop pass-to list, then returns True at once unless nMenuOld is 0. In that
    ''' state it refills liRecent from oMenu.GetRecent and drops liPassaa entries whose child is no
    ''' longer open. It returns False only when an exception is caught, because the result is never
    ''' set on that path.
    ''' </summary>
    Public Function AggRecent() As Boolean
        Dim i As Integer = 0
        Dim aryDoc As New System.Collections.ArrayList
        Dim aryDati As String()


        Try
            liDesktopPassaa_Clear()

            ' The early exit comes after liDesktopPassaa_Clear, so that list is emptied in every
            ' menu state.
            If Me.nMenuOld <> 0 Then
                AggRecent = True
                Exit Function
            End If
            With Me.liRecent
                Me.liRecent.Items.Clear()
            End With
            If oMenu.GetRecent(aryDoc, False) Then
                For i = 0 To aryDoc.Count - 1
                    Me.liRecent.Items.Add(aryDoc(i))
                Next
            End If
            '*** Controllo i passa ad

            i = 0
            ' Entries use the form built by AddMenuPassaA, "text|server|class|instance", so fields
            ' 1 to 3 go to ChildIsOpen. After a RemoveAt, i is stepped back so the item shifted
            ' into slot i is checked next. For example, with 3 items where item 0 is closed, i
            ' goes to -1 and then 0, and the count becomes 2. Removing the last item makes i equal
            ' to Count, which ends the loop.
            If Me.liPassaa.Items.Count > 0 Then
                Do
                    aryDati = Me.liPassaa.Items(i).ToString.Split(New Char() {"|"c})
                    If Not oMenu.oCld.ChildIsOpen(aryDati(1), aryDati(2), NTSCInt(aryDati(3))) Then
                        Me.liPassaa.Items.RemoveAt(i)
                        i = i - 1
                    End If
                    i = i + 1
                Loop While i <> Me.liPassaa.Items.Count
            End If

            AggRecent = True
        Catch ex As Exception
            Dim StrErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function

    '*****************************************************************
    Private Sub timer1_tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim strPrg As String = ""
        Try
            Dim strErrore As String
            ' The pending name is cleared before RunProgr runs. If the launch throws, the
            ' exception is swallowed and the same program is not retried on the next tick.
            If strPrgTorun <> "" Then
                strPrg = strPrgTorun
                strPrgTorun = ""
                RunProgr(strPrg)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' In state -2, or in -3 while pnCenter is hidden, a drag starts from the item's owner strip.
    ''' It carries "name|text|x|y", with x and y as screen mouse coordinates. DoDragDrop blocks
    ''' until the drop ends, and if bAddIconDesktop is then True the program is not launched. The
    ''' flag is reset in Finally on every path.
    ''' </summary>
    Public Sub mnuClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            '*** 23/02/2010 aggiunto controllo su restrizioni di avvio **
            If (Me.nMenuOld = -2 OrElse (Me.nMenuOld = -3 AndAlso Not Me.pnCenter.Visible)) Then
                CType(sender, ToolStripMenuItem).Owner.DoDragDrop(CType(sender, ToolStripMenuItem).Name & "|" & CType(sender, ToolStripMenuItem).Text & "|" & MousePosition.X.ToString & "|" & MousePosition.Y.ToString, DragDropEffects.All)
                If Me.bAddIconDesktop Then Exit Sub

            End If
            Me.Refresh()
            RunProgr(CType(sender, ToolStripMenuItem).Name)
        Catch ex As Exception
            Dim StrErrore As String = GestError(ex, Me, "", Me.oApp.InfoError, Me.oApp.ErrorLogFile, True)
        Finally
            Me.bAddIconDesktop = False
        End Try

    End Sub

    ''' <summary>
    ''' Same as mnuClick for Click events, except that the drag starts from the menu item itself
    ''' rather than from its owner strip.
    ''' </summary>
    Public Sub mnuClick1(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            '*** 23/02/2010 aggiunto controllo su restrizioni di avvio **
            If (Me.nMenuOld = -2 OrElse (Me.nMenuOld = -3 AndAlso Not Me.pnCenter.Visible)) Then
                CType(sender, ToolStripMenuItem).DoDragDrop(CType(sender, ToolStripMenuItem).Name & "|" & CType(sender, ToolStripMenuItem).Text & "|" & MousePosition.X.ToString & "|" & MousePosition.Y.ToString, DragDropEffects.All)
                If Me.bAddIconDesktop Then Exit Sub
            End If
            Me.Refresh()
            RunProgr(CType(sender, ToolStripMenuItem).Name)
        Catch ex As Exception
            Dim StrErrore As String = GestError(ex, Me, "", Me.oApp.InfoError, Me.oApp.ErrorLogFile, True)
        Finally
            Me.bAddIconDesktop = False
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing in state -3 or on a restricted start. An instance of 0 counts as 1, and
    ''' instances above 1 are appended to the caption, so "Clienti" with nInst 2 becomes "Clienti
    ''' (2)". Any "§" is removed from the server name.
    ''' </summary>
    Public Sub AddMenuPassaA(ByVal strText As String, ByVal strServer As String, ByVal strClasse As String, ByVal strName As String, ByVal nInst As Integer)
        Dim nNext As Integer
        Try
            If Me.nMenuOld = -3 Then Exit Sub
            If oApp.AvvioRestrict Then Exit Sub
            If nInst = 0 Then nInst = 1
            strText = strText & IIf(nInst > 1, " (" & nInst.ToString & ")", "").ToString
            strServer = strServer.Replace("§", "")
            If Me.nMenuOld <> 0 Then

                ' For nonzero states, a submenu item goes under mnuPop item lMenuPassaA. Its Tag
                ' "server|class|instance" is read back by mnuPassaAClick.
                Me.mnuPop.Items(Me.lMenuPassaA).Enabled = True
                ' Add returns the index of the new item, and that index is used to set its
                ' properties.
                nNext = DirectCast(Me.mnuPop.Items(Me.lMenuPassaA), ToolStripMenuItem).DropDownItems.Add(New ToolStripMenuItem)
                DirectCast(Me.mnuPop.Items(Me.lMenuPassaA), ToolStripMenuItem).DropDownItems(nNext).Text = strText
                DirectCast(Me.mnuPop.Items(Me.lMenuPassaA), ToolStripMenuItem).DropDownItems(nNext).Name = strName
                DirectCast(Me.mnuPop.Items(Me.lMenuPassaA), ToolStripMenuItem).DropDownItems(nNext).Tag = strServer & "|" & strClasse & "|" & nInst.ToString
                AddHandler DirectCast(Me.mnuPop.Items(Me.lMenuPassaA), ToolStripMenuItem).DropDownItems(nNext).Click, AddressOf mnuPassaAClick
                ' State -2 also lists the entry in the desktop pass-to list, skipping exact
                ' duplicates, and recalculates that list's position.
                If Me.nMenuOld = -2 Then
                    With CType(Me.lbMenu.Controls("liDesktopPassaa"), DevExpress.XtraEditors.ListBoxControl)
                        If Not .Items.Contains(strText & Space(100) & "|" & strServer & "|" & strClasse & "|" & nInst.ToString) Then
                            .Items.Add(strText & Space(100) & "|" & strServer & "|" & strClasse & "|" & nInst.ToString)
                            .Visible = True

                            Me.DesktopCalcolaTopDesktopPassaa()
                        End If
                    End With
                End If
            Else
                ' In state 0, only liPassaa gets the entry, with no duplicates allowed. AggRecent
                ' later prunes it by splitting on "|".
                If Not Me.liPassaa.Items.Contains(strText & Space(100) & "|" & strServer & "|" & strClasse & "|" & nInst.ToString) Then
                    Me.liPassaa.Items.Add(strText & Space(100) & "|" & strServer & "|" & strClasse & "|" & nInst.ToString)
                End If
                If Me.bMinimizza Then
                    Me.WindowState = FormWindowState.Minimized
                End If
            End If

            Me.VisRam()
        Catch ex As Exception
            Dim StrErrore As String = GestError(ex, Me, "", Me.oApp.InfoError, Me.oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Sub mnuPassaAClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The Tag fields are server, class and instance, in the order AddMenuPassaA wrote them.
        Dim strDati() As String = CType(sender, ToolStripMenuItem).Tag.ToString.Split(New Char() {"|"c})
        oMenu.PassaA(strDati(0), strDati(1), NTSCInt(strDati(2)))
    End Sub

    ''' <summary>
    ''' Builds a keyboard accelerator prefix from a position number. Values up to 9 give a digit, so
    ''' 3 gives "&amp;3 - ". Values 10 to 31 give a letter from the table. Anything above 31 returns
    ''' "", and so does IsBis on a non-"WIN" system.
    ''' </summary>
    Private Function RitornaInimenu(ByVal nNum As Integer, ByVal bMenuNew As Boolean) As String

        RitornaInimenu = ""
        If IsBis() AndAlso oApp.SO_TYPE <> "WIN" Then Return ""
        If nNum > 9 Then
            Select Case nNum
                Case 10
                    RitornaInimenu = "&A - "
                Case 11
                    RitornaInimenu = "&B - "
                Case 12
                    RitornaInimenu = "&C - "
                Case 13
                    RitornaInimenu = "&D - "
                Case 14
                    RitornaInimenu = "&E - "
                Case 15
                    RitornaInimenu = "&F - "
                Case 16
                    RitornaInimenu = "&G - "
                Case 17
                    RitornaInimenu = "&H - "
                Case 18
                    RitornaInimenu = "&K - "
                Case 19
                    RitornaInimenu = "&I - "
                Case 20
                    RitornaInimenu = "&J - "
                Case 21
                    RitornaInimenu = "&L - "
                Case 22
                    RitornaInimenu = "&M - "
                Case 23
                    RitornaInimenu = "&N - "
                Case 24
                    RitornaInimenu = "&O - "
                Case 25
                    RitornaInimenu = "&P - "
                Case 26
                    RitornaInimenu = "&Q - "
                Case 27
                    RitornaInimenu = "&R - "
                Case 28
                    RitornaInimenu = "&S - "
                Case 29
                    RitornaInimenu = "&T - "
                Case 30
                    RitornaInimenu = "&U - "
                Case 31
                    RitornaInimenu = "&V - "
            End Select
        Else
            RitornaInimenu = "&" & nNum & " - "
        End If

        ' For the new menu, only the character after "&" is kept, followed by a pipe. For example,
        ' "&A - " becomes "A|" and "&3 - " becomes "3|".
        If RitornaInimenu <> "" And bMenuNew Then
            RitornaInimenu = RitornaInimenu.Substring(1, 1) & "|"
        End If

    End Function

    ''' <summary>
    ''' Builds the launch string that RunProgr parses. A leading "§" is added when mncodstringa is
    ''' "S" and IsBis is false, and RunProgr treats it as Ctrl held. MnProgr follows. MnParam is
    ''' joined with "." when it starts with CLS or FRM in any case, and with a space otherwise. A
    ''' non-blank MnCaption is added after ":". For example, MnProgr "BNXYZ", MnParam "frmabc" and
    ''' caption "Test" give "BNXYZ.frmabc:Test".
    ''' </summary>
    Public Function CompilaNameMenu(ByVal dtrIn As DataRow) As String
        Try
            CompilaNameMenu = ""
            CompilaNameMenu = IIf(dtrIn("mncodstringa").ToString = "S" And Not IsBis, "§", "").ToString & dtrIn("MnProgr").ToString
            If NTSCStr(dtrIn("MnParam")) <> "" Then
                ' PadRight(3) lets parameters shorter than three characters be compared without
                ' Substring throwing.
                If NTSCStr(dtrIn("MnParam")).PadRight(3).Substring(0, 3).ToUpper = "CLS" Or NTSCStr(dtrIn("MnParam")).PadRight(3).Substring(0, 3).ToUpper = "FRM" Then
                    CompilaNameMenu &= "." & NTSCStr(dtrIn("MnParam"))
                Else
                    CompilaNameMenu &= " " & NTSCStr(dtrIn("MnParam"))
                End If
            End If
            If NTSCStr(dtrIn("MnCaption")).Trim <> "" Then CompilaNameMenu &= ":" & NTSCStr(dtrIn("MnCaption"))
        Catch ex As Exception
            Dim StrErrore As String = GestError(ex, Me, "", Me.oApp.InfoError, Me.oApp.ErrorLogFile, True)
            ' On any error the error is reported and an empty name is returned.
            CompilaNameMenu = ""
        End Try
    End Function
End Class

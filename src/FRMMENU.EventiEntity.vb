' Handles the menu form's entity events, dispatched by the text in e.TipoEvento, and reads the
' Windows user name. Some events end handling early; others update the open-program lists, launch
' a chat process, open a hidden report preview or start an update. The shared field nMenuOld
' decides which list view an add or refresh touches, and liPassaa holds one pipe-separated entry
' per open child. After the dispatch VisRam runs, and the base handler only runs when
' IsMyThrowRemoteEvent accepts the event.
Imports System.Text
Imports System.Runtime.InteropServices
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Card
Imports CrystalDecisions.CrystalReports.Engine
Imports DevExpress.XtraBars

Imports NTSFcCrgChi.ModPopUpChi
Imports CrystalDecisions.Shared

Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid

Partial Public Class FRMMENU
    Inherits FRM__CHIL

    Public WithEvents lbMenuBack As NTSLabel
    Public WithEvents lbGray4 As NTSLabel
    Public WithEvents pnMenuBarraSep As NTSPanel

    Public WithEvents lbDarkGray1 As NTSLabel
    Public WithEvents lbGray7 As NTSLabel


    Public WithEvents lbAmmiBack As NTSLabel
    Public WithEvents lbAmmiBack2 As NTSLabel

    Public WithEvents lbDatiOperSocial As NTSLabel
    Public WithEvents lbOperSocial As NTSLabel
    Public WithEvents GridColumn13 As NTSGridColumn
    Public WithEvents opnome As NTSGridColumn

    Public WithEvents lbBackNotizieScroll As NTSLabel
    Public WithEvents lbBackNotizie As NTSLabel
    Public WithEvents lbBorderMenu1 As NTSLabel
    Public WithEvents lbMenuBorder3 As NTSLabel
    Public WithEvents lbMenuBorder2 As NTSLabel

    Public WithEvents lbBackRicerca As NTSLabel
    Public WithEvents pnRicercaStart As NTSPanel
    Public WithEvents edCerca As NTSTextBoxStr
    Public WithEvents lbCerca As NTSLabel
    Public WithEvents cmdCerca As NTSButton

    Public WithEvents lbWhite2 As NTSLabel
    Public WithEvents SolnonexPictureBox2 As NTSPictureBox
    Public WithEvents pbBusinessVersion As NTSPictureBox

    Public WithEvents cmdBusMenu As NTSButton
    Public WithEvents pnBusMenu As NTSPanel
    Public WithEvents pnBusMenuBase As NTSPanel
    Public WithEvents pnBusMenuTop As NTSPanel

    Public WithEvents cmdFiltri As NTSButton
    Public WithEvents lbCognome As NTSLabel
    Public WithEvents lbNome As NTSLabel
    Public WithEvents cmdPassaANext As NTSButton
    Public WithEvents cmdPassaAPrev As NTSButton
    Public WithEvents lbLockedIcon As NTSLabel

    Public WithEvents cmdConsole As NTSButton

    Public WithEvents imgFriendly As NTSPictureBox
    Public WithEvents wbLogo As NTSWebBrowser

    Public WithEvents cmdRun As NTSButton
    Public WithEvents edEseguiProg As NTSTextBoxStr
    Public WithEvents cbRecentPrg As NTSComboBox

    Public WithEvents cmdRenameLista As NTSButton

    Public WithEvents cmdRelazRefresh As NTSButton

    Public WithEvents cmdApriNotizia As NTSButton
    Public WithEvents cmdMsgResp As NTSButton
    Public WithEvents SolnonexGridColumn6 As NTSGridColumn

    Public WithEvents cmdMsgMore As NTSButton


    Public WithEvents cmdAmmiConfig As NTSButton




    Public Overrides Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
        If e.TipoEvento = "RUNCHILDVB6" Then
            ' The message goes to the window handle held by oMenu, and the Return skips VisRam and
            ' the base handler.
            SendMessage(oMenu.hwndBnMenu, 274, 1021, Nothing)
            Return
        ElseIf e.TipoEvento = "SHOWMENU" Then
            If Me.WindowState = FormWindowState.Minimized Then
                Me.WindowState = FormWindowState.Normal
            End If
            Me.BringToFront()
            Return 'Se non faccio il return mi prende il VISRAM in questo modo restituisco False all'isMyThrow
        End If

        If e.TipoEvento = "ADDPASSAA" Then
            ' The message must hold at least five pipe-separated fields, since this code is
            ' outside the Try and fewer fields throw. For example, "a|b|c|d|7" gives 7 as the last
            ' argument after NTSCInt.
            Dim sInfo() As String = e.Message.Split("|"c)

            ' When nMenuOld is -3 the entry goes to the social menu as well, and the main list
            ' gets it in every case.
            If nMenuOld = -3 Then
                AddMenuPassaASocial(sInfo(0), sInfo(1), sInfo(2), sInfo(3), NTSCInt(sInfo(4)))
            End If

            AddMenuPassaA(sInfo(0), sInfo(1), sInfo(2), sInfo(3), NTSCInt(sInfo(4)))
        End If

        If e.TipoEvento = "ThreadProcess" Then

            ' PadRight(7) lets Substring(0, 7) work on messages shorter than seven characters, and
            ' ToUpper makes the prefix match ignore case, so "*msg*: hi" starts buschat.exe with
            ' "hi" as its argument.
            If e.Message.PadRight(7).Substring(0, 7).ToUpper = "*MSG*: " Then
                Dim MyProcess As New Process
                MyProcess.StartInfo.FileName = System.Windows.Forms.Application.StartupPath & "\buschat.exe"
                ' The rest of the message is wrapped in double quotes so that text with spaces
                ' reaches the process as one argument.
                MyProcess.StartInfo.Arguments = """" & e.Message.Substring(7) & """"
                MyProcess.StartInfo.CreateNoWindow = False
                MyProcess.Start()
            Else
                oApp.MsgBoxErr(e.Message)
            End If
            Return
        End If

        If e.TipoEvento = "CRPEPREVIEW" Then
            Dim frmCrpe As New FRMCRPE()
            ' Expects three §-separated fields: the value passed to Init, a window handle and a
            ' job number, both converted with NTSCInt.
            Dim sParam() As String = e.Message.Split("§"c)
            ' Zero opacity keeps the preview form invisible when Show is called.
            frmCrpe.Opacity = 0.0
            frmCrpe.Init(oMenu, Nothing, sParam(0), Nothing)
            frmCrpe.lHprev = CType(NTSCInt(sParam(1)), IntPtr)
            frmCrpe.nPjob = NTSCInt(sParam(2))

            ' Once the list has an entry, the new handle replaces the last one instead of adding
            ' another, so the list length stays the same.
            If oMenu.lReportsForm.Count > 0 Then oMenu.lReportsForm.RemoveAt(oMenu.lReportsForm.Count - 1)
            oMenu.lReportsForm.Add(frmCrpe.Handle.ToInt32)
            frmCrpe.Show()
        End If

        If e.TipoEvento = "BUSAGGLIVE" Then
            AvviaBusAgg(True)
        End If

        ' Any exception here, including one from VisRam, is swallowed and handling goes on to the
        ' remote-event check.
        Try
            If e.TipoEvento = "AGGPASSAA" And nMenuOld = 0 Then
                Dim i As Integer = 0
                If liPassaa.Items.Count > 0 Then
                    ' Entries whose child is no longer open are removed. After a removal, i is
                    ' decremented, so the item that moved into that index is checked next. For
                    ' example, with [A, B] and A closed, B is then checked at index 0.
                    Do
                        Dim sInfo() As String = liPassaa.Items(i).ToString.Split("|"c)
                        If oMenu.oCld.ChildIsOpen(sInfo(1), sInfo(2), NTSCInt(sInfo(3))) = False Then
                            liPassaa.Items.RemoveAt(i)
                            i = i - 1
                        End If
                        i = i + 1
                    Loop While i <> liPassaa.Items.Count
                End If
            End If
            If e.TipoEvento = "AGGPASSAA" And nMenuOld = -2 Then
                ' Any other nMenuOld value gets no list refresh here, only VisRam.
                liDesktopPassaa_Clear()
            End If
            If e.TipoEvento = "AGGPASSAA" And nMenuOld = -3 Then
                RemoveMenuPassaASocial()
            End If
            VisRam()
            If e.TipoEvento = "AGGPASSAA" And oApp.AvvioRestrict And oMenu.oCld.GetNChildOpen = 0 Then
                ' A restricted start shows only its program: when that closes, the hidden menu ends too.
                RunProgr("Esci")
                Return
            End If
        Catch ex As Exception

        End Try


        ' Only events that IsMyThrowRemoteEvent accepts reach the base class.
        If Not IsMyThrowRemoteEvent() Then
            Exit Sub
        End If
        MyBase.GestisciEventiEntity(sender, e)
    End Sub

    Function GetUser() As String
        Dim ret As String = ""
        ' GetUserName fills a 25-character buffer, and the name is cut at its first space, so "ab
        ' cd" returns "ab".
        Dim d As New StringBuilder(25)
        Dim i As Long
        i = GetUserName(d, 25)
        ret = d.ToString
        If ret.IndexOf(" ") > -1 Then
            ret = ret.Substring(0, ret.IndexOf(" ")).Trim
        End If
        Return ret
    End Function

End Class

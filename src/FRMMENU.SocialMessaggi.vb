' Drives the social messages panel on the main menu form. VerificaNuoviMessaggi asks oMenu for the
' latest messages and decides whether the panel must be redrawn, and GetMessaggi rebuilds one page
' of message controls from that table. The paging, "more" and new-message buttons, and the events
' raised by each message control, all go back through VerificaNuoviMessaggi. The state they share
' is nPagMess, nMessaggiVisibili, dttLastMsg and bFirstMessaggiUpdate. Each handler sends its
' exceptions to GestError, and a function that fails this way returns False.
Option Strict Off
Option Explicit On

Imports DevExpress.XtraBars
Imports BN__STD

Partial Public Class FRMMENU
    Inherits FRM__CHIL

#Region " Dichiarazioni API "
    Structure RECT
        Dim left As Integer
        Dim top As Integer
        Dim right As Integer
        Dim bottom As Integer
    End Structure

    ''' <summary>
    ''' Field layout of the Win32 shell APPBARDATA structure used with SHAppBarMessage, with rc
    ''' holding the bar's screen rectangle.
    ''' </summary>
    Structure APPBARDATA
        Dim cbSize As Integer
        Dim hWnd As IntPtr
        Dim uCallbackMessage As Integer
        Dim uEdge As Integer
        Dim rc As RECT
        Dim lParam As IntPtr
    End Structure

    ''' <summary>
    ''' Values of the ABM_ messages sent to the shell app-bar API.
    ''' </summary>
    Enum ABMsg
        ABM_NEW = &H0
        ABM_REMOVE = &H1
        ABM_QUERYPOS = &H2
        ABM_SETPOS = &H3
        ABM_GETSTATE = &H4
        ABM_GETTASKBARPOS = &H5
        ABM_ACTIVATE = &H6
        ABM_GETAUTOHIDEBAR = &H7
        ABM_SETAUTOHIDEBAR = &H8
        ABM_WINDOWPOSCHANGED = &H9
        ABM_SETSTATE = &HA
    End Enum

    Enum ABNotify
        ABN_STATECHANGE = &H0
        ABN_POSCHANGED = &H1
        ABN_FULLSCREENAPP = &H2
        ABN_WINDOWARRANGE = &H3
    End Enum

    Enum ABEdge
        ABE_LEFT = 0
        ABE_TOP = 1
        ABE_RIGHT = 2
        ABE_BOTTOM = 3
    End Enum

#End Region

#Region " Dichiarazioni "
    Public Delegate Sub DelegateAddItemToControl(ByVal oPadre As System.Windows.Forms.Control, ByVal oFiglio As System.Windows.Forms.Control)
    Public Delegate Sub DelegateAttivaPulsanteCorrettoRicerca(ByVal cmdControl As NTSButton)
    Public Delegate Sub DelegateControlResumeLayout(ByVal oControl As System.Windows.Forms.Control)
    Public Delegate Sub DelegateControlSetHeight(ByVal oControl As System.Windows.Forms.Control, ByVal lHeight As Integer)
    Public Delegate Sub DelegateCreateGest(ByVal oControl As System.Windows.Forms.Control, ByVal oPar As CLE__CLDP, ByVal nTop As Integer, ByVal nLeft As Integer, ByVal i As Integer)
    Public Delegate Sub DelegateFocusRicerca()
    Public Delegate Sub DelegateSetControlText(ByVal oControl As System.Windows.Forms.Control, ByVal strText As String)
    Public Delegate Sub DelegateSetControlVisible(ByVal oControl As System.Windows.Forms.Control, ByVal bVisible As Boolean)
    Public Delegate Sub DelegateSetFoundNumber(ByVal oControl As System.Windows.Forms.Control, ByVal nRecord As Integer)
#End Region

    Private Sub wbBanner5_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles wbBanner5.Navigating
        Try
            ' Navigation is allowed only to the one banner page. Any other address is cancelled in
            ' the control, and http or https links are passed to the shell to open outside the
            ' form.
            If e.Url.ToString <> "http://banner.example/busforpeople.html" Then
                e.Cancel = True
                If e.Url.Scheme = Uri.UriSchemeHttp OrElse e.Url.Scheme = Uri.UriSchemeHttps Then
                    Process.Start(e.Url.AbsoluteUri)
                End If
            End If

            ' This runs for every navigation event, including cancelled ones, so the banner is
            ' placed and shown again each time.
            Me.wbBanner5.BringToFront()
            Me.wbBanner5.Location = New System.Drawing.Point(2, 454)
            Me.wbBanner5.Size = New System.Drawing.Size(190, 110)
            Me.wbBanner5.Visible = True
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    ''' <summary>
    ''' Checks only the text after the last dot, without regard to case, so "foto.PNG" gives True. A
    ''' name with no dot is checked as a whole, so "gif" alone also gives True.
    ''' </summary>
    Public Overridable Function IsImage(ByVal strFile As String) As Boolean
        Try
            Dim fileNameBits() As String = strFile.Split(".".ToCharArray())
            If fileNameBits.Length = 0 Then Return False

            Select Case fileNameBits(fileNameBits.Length - 1).ToLower
                Case "jpg", "jpeg", "gif", "png", "bmp"
                    Return True
            End Select

            Return False
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Function
    ''' <summary>
    ''' bPagePrecSuc is True when a page or count change forces a redraw. In that case the check for
    ''' unchanged data is skipped.
    ''' </summary>
    Public Overridable Function VerificaNuoviMessaggi(ByVal bPagePrecSuc As Boolean) As Boolean
        Dim dttMsg As DataTable = Nothing
        Dim dttButtons As DataTable = Nothing
        Dim bBtnRed As Boolean = False

        Try
            ' SocialGetMessaggi fills dttMsg and is limited by nMessaggiVisibili. If it returns
            ' False, the panel is left as it is.
            If Not Me.oMenu.SocialGetMessaggi(dttMsg, Me.nMessaggiVisibili, dttButtons, bBtnRed) Then Return False

            ' On the first update, with the messages tab already selected, the panel is drawn
            ' without comparing against the earlier data.
            If Me.bFirstMessaggiUpdate And cmdMessaggi.Appearance.BackColor = Me.oMenu.oSocialColorButtonSelected Then
                Me.GetMessaggi(dttMsg)
                Return True
            End If

            If dttMsg.Rows.Count > 0 Then
                If Not bPagePrecSuc Then
                    ' The data counts as unchanged when the row count matches and the first row
                    ' has the same ID and LAST_UPDATE. dttLastMsg must already hold a table here.
                    If dttMsg.Rows.Count = Me.dttLastMsg.Rows.Count Then
                        If NTSCInt(dttMsg.Rows(0)("ID")) = NTSCInt(Me.dttLastMsg.Rows(0)("ID")) And _
                            NTSCDate(dttMsg.Rows(0)("LAST_UPDATE")) = NTSCDate(Me.dttLastMsg.Rows(0)("LAST_UPDATE")) Then
                            Return True
                        End If

                    ElseIf Me.dttLastMsg.Rows.Count = 0 Then
                        ' If nothing has been drawn yet, the first row is compared with the
                        ' LastCheckMsg setting, whose default is 1 Jan 1900. Messages not newer
                        ' than the last check cause no redraw.
                        If NTSCDate(dttMsg.Rows(0)("LAST_UPDATE")) <= NTSCDate(Me.oMenu.GetSettingBus("RECENT", ".", ".", "LastCheckMsg", New Date(1900, 1, 1).ToString, ".", New Date(1900, 1, 1).ToString)) Then
                            Return True
                        End If
                    End If
                End If

                If cmdMessaggi.Appearance.BackColor = Me.oMenu.oSocialColorButtonSelected Then
                    Call GetMessaggi(dttMsg)
                Else
                    Try
                        Me.cmdMessaggi.Image = Image.FromFile(Me.oApp.ChildImageDir & "/penna.png")
                        Me.cmdMessaggi.ImageAlignment = DevExpress.Utils.HorzAlignment.Far
                    Catch ex As Exception
                    End Try
                End If
            Else
                ' An empty result still redraws, so the messages from earlier are cleared.
                Call GetMessaggi(dttMsg)
            End If

            Return True
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Function
    Public Overridable Function GetMessaggi(ByRef dttMsg As DataTable) As Boolean
        Try
            ' Each message takes about 73 pixels, and one slot is held back. A 365-pixel panel
            ' gives 5 - 1 = 4 messages per page.
            Dim nPulTot As Integer = NTSCInt(Math.Floor(Me.pnMessaggiFill.Height / 73)) - 1
            ' The loop goes backwards because disposing a control takes it out of the Controls
            ' collection. Controls tagged "NO_CANCEL" stay.
            For iii As Integer = Me.pnMessaggiFill.Controls.Count - 1 To 0 Step -1
                If NTSCStr(Me.pnMessaggiFill.Controls(iii).Tag) <> "NO_CANCEL" Then
                    Me.pnMessaggiFill.Controls(iii).Dispose()
                End If
            Next
            Dim nInizio As Integer
            ' On the last page, start from the final row and hide Next. Otherwise the page ends
            ' just before (nPagMess + 1) * nPulTot, where the next page starts.
            If dttMsg.Rows.Count <= (Me.nPagMess + 1) * nPulTot Then
                nInizio = dttMsg.Rows.Count - 1
                Me.cmdMessaggiNext.Visible = False
            Else
                ' Example with nPulTot = 4 and 10 rows. On page 1, 10 is more than 8, so nInizio
                ' is 7 and rows 7 to 4 are shown. On page 2, 10 is at most 12, so nInizio is 9,
                ' rows 9 and 8 are shown and Next is hidden.
                nInizio = (Me.nPagMess + 1) * nPulTot - 1
                Me.cmdMessaggiNext.Visible = True
            End If
            ' Both ends are inclusive, so a full page shows nPulTot rows. With nPulTot = 4,
            ' page 0 shows rows 3 down to 0. With no rows, nInizio is -1 and the loop does not
            ' run.
            For iii As Integer = nInizio To Me.nPagMess * nPulTot Step -1
                Dim oMessaggio As New NTSXXMSGI
                Dim oParMsg As New CLE__CLDP

                ' Each control gets only the message ID and loads its own content through
                ' NTSSetParam.
                oParMsg.dPar1 = NTSCInt(dttMsg.Rows(iii)("ID"))
                oParMsg.bPar1 = False

                oMessaggio.Dock = DockStyle.Top

                Me.pnMessaggiFill.Controls.Add(oMessaggio)
                oMessaggio.NTSSetParam(Me.oMenu, "", "BN__MENU", oParMsg)

                ' The handlers are attached to each new control. The old controls were disposed
                ' above, so each redraw creates a fresh set.
                AddHandler oMessaggio.MessaggioCancellato, AddressOf MESSAGGI_MessaggioCancellato
                AddHandler oMessaggio.CambioFocus, AddressOf MESSAGGI_CambioFocus
            Next
            If Me.nPagMess = 0 Then
                Me.cmdMessaggiPrev.Visible = False
            Else
                Me.cmdMessaggiPrev.Visible = True
            End If

            ' 10 rows at 4 per page give Ceiling(2.5) = 3 pages. An empty table still shows one
            ' page.
            Dim nPagineTot As Integer = NTSCInt(Math.Ceiling(dttMsg.Rows.Count / nPulTot))
            If nPagineTot = 0 Then nPagineTot = 1
            Me.lbMessaggiPagina.Text = oApp.Tr(Me, 129912185832597810, "Pagina |" & Me.nPagMess + 1 & "| di |" & nPagineTot & "|")

            ' These three assignments are what VerificaNuoviMessaggi compares against later: the
            ' last table drawn, the time of the check, and the end of the first update.
            Me.dttLastMsg = dttMsg
            Me.oMenu.SaveSettingBus("RECENT", ".", ".", "LastCheckMsg", Now.ToString, ".", "S..", "...", "...")
            Me.bFirstMessaggiUpdate = False
            Return True
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Function
    Public Overridable Sub cmdMsgNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMsgNuovo.Click
        Try
            Me.oMenu.RunChild("SytaVan", "FRMSUMESS", oApp.Tr(Me, 129907094179419272, "Nuovo messaggio"), Me.DittaCorrente, "", "BNSUMESS", Nothing, "", True, True)
            ' Passing True makes the panel redraw after the child form closes, even if the first
            ' message looks unchanged.
            Call Me.VerificaNuoviMessaggi(True)
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub
    Public Overridable Sub cmdMessaggiNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMessaggiNext.Click
        Try
            ' There is no upper limit here. GetMessaggi hides Next on the last page.
            Me.nPagMess += 1
            Call Me.VerificaNuoviMessaggi(True)
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub cmdMessaggiPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMessaggiPrev.Click
        Try
            ' The page number never drops below zero.
            If Me.nPagMess > 0 Then Me.nPagMess -= 1
            Call Me.VerificaNuoviMessaggi(True)
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub
    Public Overridable Sub MESSAGGI_CambioFocus(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try
            Me.edCerca.Focus()
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub MESSAGGI_MessaggioCancellato(ByVal sender As Object, ByRef e As NTSEventArgs)
        Try
            ' Passing False keeps the unchanged check. After a deletion the row count normally
            ' changes, so the panel is redrawn.
            Call Me.VerificaNuoviMessaggi(False)
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub
    Public Overridable Sub cmdMsgMore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMsgMore.Click
        Try
            ' The request limit passed to SocialGetMessaggi grows by five on each click.
            Me.nMessaggiVisibili += 5
            Call Me.VerificaNuoviMessaggi(True)
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub

    Public Overridable Sub cmdAmmiConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAmmiConfig.Click
        Try
            Me.oMenu.RunChild("SytaVan", "FRMXXCANC", "", Me.DittaCorrente, "", "BNXXSOCI", Nothing, "", True, True)
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub
    Public Overridable Sub cmdRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRun.Click
        Dim strProg As String = ""

        Try
            ' Text typed in the box takes priority over the tree selection. Tree nodes whose name
            ' starts with "SUBM" are not run.
            If Me.edEseguiProg.Text.Trim <> "" Then
                strProg = Me.edEseguiProg.Text
            ElseIf Me.trMenu.SelectedNode IsNot Nothing Then
                strProg = Me.trMenu.SelectedNode.Name
                If strProg.StartsWith("SUBM") Then strProg = ""
            End If
            If strProg <> "" Then Me.RunProgr(strProg)
            ' The box is cleared whether or not a program was started, unless an exception occurs
            ' first.
            Me.edEseguiProg.Text = ""
        Catch ex As Exception
            Dim strErrore As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile)
        End Try
    End Sub
End Class

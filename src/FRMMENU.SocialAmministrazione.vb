' Runs the administration page of the Social features in the main menu form, plus the logo and
' banner area on its right side. Focusing a row in the user grid fills the detail panel: it loads
' the picture and the user's relations, which feed the relations grid. Edits to the detail fields
' are saved through oMenu at once, and the bLockAmmi flag, toggled by a button, makes those fields
' read-only. AssegnaBanner reads the logo and banner settings, and it stores each control's target
' in its Tag. wbBannerX_Navigating then uses that Tag to send any other navigation to the external
' browser.
Imports System.IO.Path
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports System.Diagnostics
Imports System.Resources
Imports System.Threading

Partial Public Class FRMMENU
    Inherits FRM__CHIL


#Region " Codice generato dalla Progettazione Windows Form "

    ''' <summary>
    ''' Grid that shows the relations of the focused user, bound to dcRelaz over dttRelaz with
    ''' columns renamed to the op2 prefix.
    ''' </summary>
    Public WithEvents grRelaz As SytaVan.NTSGrid
    ''' <summary>
    ''' Shows the focused user's picture, and right-clicking it opens the tlbAmmi menu.
    ''' </summary>
    Public WithEvents imgOpSuImage As SytaVan.NTSPictureBox
    ''' <summary>
    ''' Detail panel, enabled only while the user grid has a focused row.
    ''' </summary>
    Public WithEvents pnAmmiFill As SytaVan.NTSPanel
    ''' <summary>
    ''' Toggles bLockAmmi, and its image shows whether edits are enabled or disabled.
    ''' </summary>
    Public WithEvents cmdAmmiAbilitaMod As SytaVan.NTSButton
    ''' <summary>
    ''' Context menu shown on right-click of the user picture; it holds tlbAmmiSelezImg.
    ''' </summary>
    Public WithEvents tlbAmmi As SytaVan.NTSBarSubItem
#End Region

    ''' <summary>
    ''' Refreshes the detail panel for the focused user, and other handlers also call it directly
    ''' with a Nothing argument to force a reload after changes.
    ''' </summary>
    Public Overridable Sub grvUser_NTSFocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvUser.NTSFocusedRowChanged
        Try
            ' Skipped while bInCaricaDatiAmmi is set, so a bulk load does not trigger a reload for
            ' every row.
            If bInCaricaDatiAmmi Then Exit Sub
            If grvUser.NTSGetCurrentDataRow Is Nothing Then
                ' The fields are cleared only when the grid is empty, and each clear is wrapped on
                ' its own so one failing editor does not stop the others.
                If grvUser.RowCount = 0 Then
                    pnAmmiFill.Enabled = False
                    Try : edOpDescont.Text = "" : Catch ex As Exception : End Try
                    Try : edOpDescont2.Text = "" : Catch ex As Exception : End Try
                    Try : edOpPasswd.Text = "" : Catch ex As Exception : End Try
                    Try : edOpSumail.Text = "" : Catch ex As Exception : End Try
                    grRelaz.DataSource = New BindingSource()
                End If
                Exit Sub
            Else
                pnAmmiFill.Enabled = True
            End If
            If NTSCStr(grvUser.NTSGetCurrentDataRow()("opSuImage")).Trim <> "" Then
                Try
                    ' If the stored picture cannot be loaded, the generic user.gif is shown
                    ' instead of raising an error.
                    imgOpSuImage.Image = New System.Drawing.Bitmap(oMenu.getImagesDir() & "\" & NTSCStr(grvUser.NTSGetCurrentDataRow()("opSuImage")))
                Catch ex As Exception
                    imgOpSuImage.Image = New System.Drawing.Bitmap(oApp.ChildImageDir & "/user.gif")
                End Try
            Else
                imgOpSuImage.Image = New System.Drawing.Bitmap(oApp.ChildImageDir & "/user.gif")
            End If
            ' If loading the relations fails, the grid keeps its previous data source.
            If oMenu.SocialCaricaUserRelaz(NTSCStr(grvUser.NTSGetCurrentDataRow()("opNome")), dttRelaz) = False Then Exit Sub
            ' Every "op" in each column name becomes "op2", so "opNome" becomes "op2Nome" and
            ' "opDescont" becomes "op2Descont", which are the names cmdAmmiCancRelaz_Click reads
            ' from the relations grid.
            For c As Integer = 0 To dttRelaz.Columns.Count - 1
                dttRelaz.Columns(c).ColumnName = dttRelaz.Columns(c).ColumnName.Replace("op", "op2")
            Next c
            dcRelaz.DataSource = dttRelaz
            grRelaz.DataSource = dcRelaz
        Catch ex As Exception
            Dim sMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Blocks the row from committing when saving through oMenu fails, so the grid keeps the row in
    ''' edit state instead of accepting values that were not stored.
    ''' </summary>
    Public Overridable Sub grvUser_NTSBeforeRowUpdate(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvUser.NTSBeforeRowUpdate
        Try
            If oMenu.SocialSalvaUser(grvUser.NTSGetCurrentDataRow) = False Then
                e.Allow = False
            End If
        Catch ex As Exception
            Dim sMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the focused user's row as soon as any of the four detail editors is validated with a
    ''' changed value; the result of the save is not checked here.
    ''' </summary>
    Public Overridable Sub DATIUSER_ValidatedAndChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edOpDescont.ValidatedAndChanged, _
                                                                                                        edOpDescont2.ValidatedAndChanged, _
                                                                                                        edOpSumail.ValidatedAndChanged, _
                                                                                                        edOpPasswd.ValidatedAndChanged
        Try
            If bInCaricaDatiAmmi Then Exit Sub
            oMenu.SocialSalvaUser(grvUser.NTSGetCurrentDataRow)
        Catch ex As Exception
            Dim sMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' The editors are already read-only while locked (see LockAmmi), so this only shows the notice
    ''' label when the user tries to type.
    ''' </summary>
    Public Overridable Sub DATIUSER_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edOpDescont.KeyDown, edOpDescont2.KeyDown, edOpSumail.KeyDown, edOpPasswd.KeyDown
        Try
            If bLockAmmi Then
                lbAmmiModDisabilitate.Visible = True
                ' The timer is created and started only once, while tmLock is Nothing; later key
                ' presses while locked only set the label visible again.
                If tmLock Is Nothing Then
                    tmLock = New System.Windows.Forms.Timer()
                    tmLock.Interval = 5000
                    AddHandler tmLock.Tick, AddressOf tmLock_Tick
                    tmLock.Start()
                End If
                Exit Sub
            End If
        Catch ex As Exception
            Dim sMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdAmmiAbilitaMod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAmmiAbilitaMod.Click
        Try
            ' Flips the lock state and then applies it, so the editors and button image always
            ' follow the new value of bLockAmmi.
            bLockAmmi = Not bLockAmmi
            LockAmmi()
        Catch ex As Exception
            Dim sMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Applies bLockAmmi to the four detail editors and to the toggle button's image, returning
    ''' True on success and the default False if an exception is logged.
    ''' </summary>
    Public Overridable Function LockAmmi() As Boolean
        Try
            If bLockAmmi Then
                edOpDescont.Properties.ReadOnly = True
                edOpDescont2.Properties.ReadOnly = True
                edOpSumail.Properties.ReadOnly = True
                edOpPasswd.Properties.ReadOnly = True
                Try
                    ' A missing or unreadable icon file is ignored, and the editors keep the
                    ' read-only state just set.
                    cmdAmmiAbilitaMod.Image = Bitmap.FromFile(oApp.ChildImageDir & "/Modifiche_disabilitate.png")
                Catch Ex As Exception
                End Try
            Else
                edOpDescont.Properties.ReadOnly = False
                edOpDescont2.Properties.ReadOnly = False
                edOpSumail.Properties.ReadOnly = False
                edOpPasswd.Properties.ReadOnly = False
                Try
                    cmdAmmiAbilitaMod.Image = Bitmap.FromFile(oApp.ChildImageDir & "/Modifiche_abilitate.png")
                Catch Ex As Exception
                End Try
            End If
            LockAmmi = True
        Catch ex As Exception
            Dim sMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Sub cmdAmmiCancRelaz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAmmiCancRelaz.Click
        Try
            ' Both a focused user and a focused relation are required; Or evaluates both sides,
            ' and each only reads the current row.
            If grvUser.NTSGetCurrentDataRow Is Nothing Or grvRelaz.NTSGetCurrentDataRow Is Nothing Then Exit Sub
            ' The confirmation defaults to No, and the message is built from the two users'
            ' description fields.
            If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 129854520588228217, "Sei sicuro di voler interrompere la relazione tra " & NTSCStr(grvUser.NTSGetCurrentDataRow()("opDescont")) & " " & NTSCStr(grvUser.NTSGetCurrentDataRow()("opDescont2")) & " e " & NTSCStr(grvRelaz.NTSGetCurrentDataRow()("op2Descont")) & " " & NTSCStr(grvRelaz.NTSGetCurrentDataRow()("op2Descont2")) & "?")) = System.Windows.Forms.DialogResult.Yes Then
                oMenu.SocialCancellaRelaz(NTSCStr(grvUser.NTSGetCurrentDataRow()("opNome")), NTSCStr(grvRelaz.NTSGetCurrentDataRow()("op2Nome")))
                ' Reloads the relations grid so the removed relation disappears.
                grvUser_NTSFocusedRowChanged(Me, Nothing)
            End If
        Catch ex As Exception
            Dim sMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdCancellaUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancellaUser.Click
        Try
            If grvUser.NTSGetCurrentDataRow Is Nothing Then Exit Sub
            ' Users of type "I" have their Social features blocked through SocialScollegaUser,
            ' while every other type is deleted through SocialCancellaUser; both paths then
            ' rebuild the user grid the same way.
            If NTSCStr(grvUser.NTSGetCurrentDataRow()("opSutipouser")) = "I" Then
                If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 129853709021547780, "Sei sicuro di voler bloccare le funzionalità Social a |" & NTSCStr(grvUser.NTSGetCurrentDataRow()("opDescont")) & " " & NTSCStr(grvUser.NTSGetCurrentDataRow()("opDescont2")) & "|?")) = System.Windows.Forms.DialogResult.Yes Then
                    oMenu.SocialScollegaUser(NTSCStr(grvUser.NTSGetCurrentDataRow()("opNome")))
                    ' Rereads OPERAT and rebinds the grid to a new BindingSource with the same
                    ' filter, which hides users of type 'N' and users whose opAbil is 'N'.
                    oMenu.LeggiTabellaSemplice("", "OPERAT", dsOperat)
                    ' The before-update handler is detached while the grid is rebound, so the
                    ' rebinding cannot trigger SocialSalvaUser, and it is attached again
                    ' afterwards.
                    RemoveHandler grvUser.NTSBeforeRowUpdate, AddressOf grvUser_NTSBeforeRowUpdate
                    Dim nOldPos As Integer = dcOperat.Position
                    dcOperat = New BindingSource()
                    dcOperat.DataSource = dsOperat.Tables("OPERAT")
                    dcOperat.Filter = "OpSuTipoUser <> 'N' AND opAbil <> 'N'"
                    grUser.DataSource = dcOperat
                    ' Focus moves to the row before the old one, for example from position 3 to 2;
                    ' an error in setting the position is ignored.
                    Try : dcOperat.Position = nOldPos - 1 : Catch ex As Exception : End Try
                    AddHandler grvUser.NTSBeforeRowUpdate, AddressOf grvUser_NTSBeforeRowUpdate
                End If
            Else
                If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 129854451437175842, "Sei sicuro di voler cancellare l'utente |" & NTSCStr(grvUser.NTSGetCurrentDataRow()("opDescont")) & " " & NTSCStr(grvUser.NTSGetCurrentDataRow()("opDescont2")) & "|?")) = System.Windows.Forms.DialogResult.Yes Then
                    oMenu.SocialCancellaUser(NTSCStr(grvUser.NTSGetCurrentDataRow()("opNome")))
                    oMenu.LeggiTabellaSemplice("", "OPERAT", dsOperat)
                    RemoveHandler grvUser.NTSBeforeRowUpdate, AddressOf grvUser_NTSBeforeRowUpdate
                    Dim nOldPos As Integer = dcOperat.Position
                    dcOperat = New BindingSource()
                    dcOperat.DataSource = dsOperat.Tables("OPERAT")
                    dcOperat.Filter = "OpSuTipoUser <> 'N' AND opAbil <> 'N'"
                    grUser.DataSource = dcOperat
                    Try : dcOperat.Position = nOldPos - 1 : Catch ex As Exception : End Try
                    AddHandler grvUser.NTSBeforeRowUpdate, AddressOf grvUser_NTSBeforeRowUpdate
                End If
            End If
            ' Runs after either branch, even when the user answered No, so the detail panel
            ' matches the row now focused.
            grvUser_NTSFocusedRowChanged(Me, Nothing)
        Catch ex As Exception
            Dim sMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a new picture for the focused user, or only shows the locked notice while
    ''' edits are disabled.
    ''' </summary>
    Public Overridable Sub tlbAmmiSelezImg_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbAmmiSelezImg.ItemClick
        Dim sNomeFile As String = ""
        Try
            If bLockAmmi Then
                lbAmmiModDisabilitate.Visible = True
                If tmLock Is Nothing Then
                    tmLock = New System.Windows.Forms.Timer()
                    tmLock.Interval = 5000
                    AddHandler tmLock.Tick, AddressOf tmLock_Tick
                    tmLock.Start()
                End If
            Else
                If grvUser.NTSGetCurrentDataRow Is Nothing Then Exit Sub
                ' SelezionaImgUser returns the chosen file name through sNomeFile, and a False
                ' result leaves the row untouched.
                If SelezionaImgUser(NTSCStr(grvUser.NTSGetCurrentDataRow()("opNome")), sNomeFile) = False Then Exit Sub
                grvUser.NTSGetCurrentDataRow()("opSuImage") = sNomeFile
                grvUser_NTSFocusedRowChanged(Me, Nothing)
                ' AcceptChanges marks every row of dsOperat as unchanged after the new file name
                ' is written to the row, so that change is not left pending in the dataset.
                dsOperat.AcceptChanges()
            End If
        Catch ex As Exception
            Dim sMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub imgOpSuImage_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgOpSuImage.MouseClick
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                NTSShowContextMenuFile(tlbAmmi)
            End If
        Catch ex As Exception
            Dim sMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the new-user child form through oMenu.RunChild and reloads the administration data
    ''' once the call returns.
    ''' </summary>
    Public Overridable Sub cmdNuovoUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuovoUser.Click
        Try
            oMenu.RunChild("SytaVan", "FRMXXNEWU", "", DittaCorrente, "", "BNXXSOCI", Nothing, "", True, True)
            CaricaDatiAmministrazione()
        Catch ex As Exception
            Dim sMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the logo control, banners 1 to 3 and the partner banner in wbBanner4 from settings.
    ''' For each setting, an empty value shows a default image, "0" hides the control and shifts the
    ''' controls below it up, and any other value is displayed.
    ''' </summary>
    Public Overridable Sub AssegnaBanner()
        Dim nNumBanner, nI, nLastBanner As Integer
        Dim sLinkBanner As String = ""
        nLastBanner = 3
        Try
            ' The Tags are cleared first because wbBannerX_Navigating only intercepts a control
            ' whose Tag holds a target.
            wbLogo.Tag = ""
            wbBanner1.Tag = ""
            wbBanner2.Tag = ""
            wbBanner3.Tag = ""
            wbBanner4.Tag = ""
            wbBanner5.Tag = ""
            sLinkBanner = oMenu.GetSettingBus("OPZIONI", ".", ".", "LinkLogo", "", ".", "")
            If sLinkBanner.Trim <> "" Then
                If sLinkBanner <> "0" Then
                    sLinkBanner = sLinkBanner.Replace("[IMAGE_DIR]", oMenu.getImagesDir)
                    sLinkBanner = sLinkBanner.Replace("[ASC_DIR]", oApp.AscDir)
                    If sLinkBanner.StartsWith("\\") OrElse sLinkBanner.IndexOf(":\") <> -1 OrElse sLinkBanner.IndexOf(":/") <> -1 Then
                        'L'opzione non contiene un nome di dominio: la sola immagine sul disco: associo http:// anche se la stiamo andando a prendere da disco
                    Else
                        sLinkBanner = "http://" & sLinkBanner
                    End If
                    ' Removes mixed separators that come from joining a placeholder directory with
                    ' a path.
                    sLinkBanner = sLinkBanner.Replace("\/", "\").Replace("/\", "\")
                    ' Image targets are wrapped in a small white page with no margins, and any
                    ' other target is loaded directly as a page.
                    If IsImage(sLinkBanner) Then
                        wbLogo.DocumentText = "<body style=""background-color:white;margin:0;padding:0;""><img src=""" & sLinkBanner & """></body>"
                    Else
                        wbLogo.Url = New Uri(sLinkBanner)
                    End If
                    ' Stores the final target so it can be compared with later navigations.
                    wbLogo.Tag = sLinkBanner
                Else
                    wbLogo.Visible = False
                End If
            Else
                wbLogo.DocumentText = "<body style=""background-color:white;margin:0;padding:0;""><img src=""" & oApp.ChildImageDir & "/Company_name.png""></body>"
            End If
            ' nLastBanner is 3, so this loop reads LinkBanner1 to LinkBanner3 and finds each
            ' control by name in pnMenuRight.
            For nNumBanner = 0 To nLastBanner - 1
                sLinkBanner = oMenu.GetSettingBus("OPZIONI", ".", ".", "LinkBanner" & CStr(nNumBanner + 1), "", ".", "")
                If sLinkBanner.Trim <> "" Then
                    If sLinkBanner <> "0" Then
                        sLinkBanner = sLinkBanner.Replace("[IMAGE_DIR]", oMenu.getImagesDir)
                        sLinkBanner = sLinkBanner.Replace("[ASC_DIR]", oApp.AscDir)
                        If sLinkBanner.StartsWith("\\") OrElse sLinkBanner.IndexOf(":\") <> -1 OrElse sLinkBanner.IndexOf(":/") <> -1 Then
                            'L'opzione non contiene un nome di dominio: la sola immagine sul disco: associo http:// anche se la stiamo andando a prendere da disco
                        Else
                            sLinkBanner = "http://" & sLinkBanner
                        End If
                        sLinkBanner = sLinkBanner.Replace("\/", "\").Replace("/\", "\")
                        If IsImage(sLinkBanner) Then
                            CType(pnMenuRight.Controls("wbBanner" & CStr(nNumBanner + 1)), WebBrowser).DocumentText = "<body style=""background-color:white;margin:0;padding:0;""><img src=""" & sLinkBanner & """></body>"
                            ' After an image banner is written, the code pauses briefly and
                            ' processes pending messages before the next control is handled.
                            Thread.Sleep(10)
                            Application.DoEvents()
                        Else
                            CType(pnMenuRight.Controls("wbBanner" & CStr(nNumBanner + 1)), WebBrowser).Url = New Uri(sLinkBanner)
                        End If
                        pnMenuRight.Controls("wbBanner" & CStr(nNumBanner + 1)).Tag = sLinkBanner
                    Else
                        pnMenuRight.Controls("wbBanner" & CStr(nNumBanner + 1)).Visible = False
                        ' Hiding a banner moves every later banner up to wbBanner5 by one banner
                        ' height plus 3 pixels; for example, LinkBanner2 = "0" raises wbBanner3,
                        ' wbBanner4 and wbBanner5.
                        For nI = nNumBanner + 2 To 5
                            With pnMenuRight.Controls("wbBanner" & CStr(nI))
                                .Top = .Top - (wbBanner1.Height + 3)
                            End With
                        Next
                    End If
                Else
                    With CType(pnMenuRight.Controls("wbBanner" & CStr(nNumBanner + 1)), WebBrowser)
                        ' The default image file name ends with the banner number, for example
                        ' "Pubblicit 2.png" for the second banner.
                        .DocumentText = "<body style=""background-color:white;margin:0;padding:0;""><img src=""" & oApp.ChildImageDir & "\Pubblicit " & CStr(nNumBanner + 1) & ".png""></body>"
                    End With
                End If
            Next

            ' The partner banner is read from the BS--SOCI section and always goes into wbBanner4.
            ' Here the placeholders get a trailing backslash, so with an images directory of
            ' C:\img the value "[IMAGE_DIR]/p.png" first becomes "C:\img\/p.png" and then
            ' "C:\img\p.png" after the separator cleanup.
            sLinkBanner = oMenu.GetSettingBus("BS--SOCI", "OPZIONI", ".", "LinkBannerPartner", "", ".", "")
            If sLinkBanner.Trim <> "" Then
                If sLinkBanner <> "0" Then
                    sLinkBanner = sLinkBanner.Replace("[IMAGE_DIR]", oMenu.getImagesDir & "\")
                    sLinkBanner = sLinkBanner.Replace("[ASC_DIR]", oApp.AscDir & "\")
                    If sLinkBanner.StartsWith("\\") OrElse sLinkBanner.IndexOf(":\") <> -1 OrElse sLinkBanner.IndexOf(":/") <> -1 Then
                        'L'opzione non contiene un nome di dominio: la sola immagine sul disco: associo http:// anche se la stiamo andando a prendere da disco
                    Else
                        sLinkBanner = "http://" & sLinkBanner
                    End If
                    sLinkBanner = sLinkBanner.Replace("\/", "\").Replace("/\", "\")
                    If IsImage(sLinkBanner) Then
                        wbBanner4.DocumentText = "<body style=""background-color:white;margin:0;padding:0;""><img src=""" & sLinkBanner & """></body>"
                    Else
                        wbBanner4.Url = New Uri(sLinkBanner)
                    End If
                    wbBanner4.Tag = sLinkBanner
                Else
                    ' Only wbBanner5 sits below the partner banner, so only it is moved up.
                    wbBanner4.Visible = False
                    With wbBanner5
                        .Top = .Top - (wbBanner4.Height + 3)
                    End With
                End If
            Else
                wbBanner4.DocumentText = "<body style=""background-color:white;margin:0;padding:0;""><img src=""" & oApp.ChildImageDir & "/Partner_name.png""></body>"
            End If
        Catch ex As Exception
            Dim sMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Covers banners 1 to 4 but not the logo or wbBanner5. Navigation to the target stored in Tag,
    ''' compared without case, is let through. Any other navigation is cancelled when a Tag is set,
    ''' and only http or https targets are then opened with the system's default handler, so links
    ''' clicked in a banner open outside the form.
    ''' </summary>
    Public Sub wbBannerX_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles wbBanner1.Navigating, wbBanner2.Navigating, wbBanner3.Navigating, wbBanner4.Navigating
        Try
            If NTSCStr(CType(sender, WebBrowser).Tag).Trim <> "" AndAlso e.Url.ToString.ToLower <> New Uri(NTSCStr(CType(sender, WebBrowser).Tag)).ToString.ToLower Then
                e.Cancel = True
                ' about:blank and non-web schemes are cancelled without opening anything.
                If e.Url.ToString <> "about:blank" AndAlso (e.Url.Scheme = Uri.UriSchemeHttp OrElse e.Url.Scheme = Uri.UriSchemeHttps) Then
                    Process.Start(e.Url.ToString)
                End If
            End If
        Catch ex As Exception
            Dim sMessErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class

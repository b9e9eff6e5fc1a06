' Keeps the menu's social news feed in sync with the posts returned by oMenu. GetNotizie fetches
' the posts and keeps one NTSXXMESS control per post id inside pnNotizieScroll, then resizes that
' panel and sets up vScrollNotizie. The scroll and mouse-wheel handlers move the panel's Top in
' 5-pixel units. State shared across calls is bFirstNewsUpdate, the stored LastCheckNotizie
' setting and the panel's control collection. The timer tick checks messages periodically and,
' whenever the clock minute changes, reloads news, upcoming activities and the date; post controls
' raise events that trigger a height recalculation or a forced reload.
Imports System.Data.SqlClient

Imports SytaVan.CLN__STD
Imports SytaVan.CLE__STD
Imports SytaVan.CLN__GPER
Imports SytaVan.CLE__GPER
Imports SytaVan.CLApplication
Imports SytaVan.CLSerializza
Imports SytaVan.CLSutil
Imports SytaVan.CLSUtiutv

Partial Public Class FRMMENU
    Inherits FRM__CHIL

    'pannello principale notizie

    'pannello nuovo messaggio

    'pannello top news

    'pannello che tiene la scrollbar

    'pannello esterno che diventa scrollabile

    'scrollbar che compare quando necessario

    'pannello sinistro a seconda se tendina si o no
    Public WithEvents pnLeftFill As SytaVan.NTSPanel

    'bottone per tornare in elenco notizie in modalità messaggi

    Public Overridable Function GetNotizie(ByVal bDaFiltri As Boolean) As Boolean

        ' Returns True when the feed was judged current or was rebuilt, and False when the fetch
        ' fails; on an exception the error is logged and the function ends with no Return, so it
        ' yields the default False.
        Dim dttNotizie As Data.DataTable = Nothing
        Dim dttTempNoti As Data.DataTable = Nothing
        Dim I As Integer
        Dim T As Integer
        Dim k As Integer

        'Elemento che serve per aggiornamento dati nei form Apri/Modifica 
        'posti nella collezione oAuxColl del menu
        Dim oPar As New CLE__CLDP

        Dim dSpostam As Integer = 0
        Dim sStr As String = ""

        Try

            If oMenu.SocialGetNotizie(lNotizie, dttFiltri, dttNotizie) = False Then
                Return False
            End If

            ' The copy is trimmed to the posts that still need a control, while dttNotizie keeps
            ' the full result for ordering and refresh.
            dttTempNoti = dttNotizie.Copy

            'La select va fatta solamente se non è la prima chiamata
            'e se non c'è stato il filtro
            If dttNotizie.Rows.Count > 0 And bFirstNewsUpdate = False And bDaFiltri = False Then

                For I = 0 To dttNotizie.Rows.Count - 1

                    If NTSCStr(dttNotizie.Rows(I)("spt_opnome")) = oApp.User.Nome AndAlso Date.Compare(NTSCDate(dttNotizie.Rows(I)("spt_dtorpost")), NTSCDate(dttNotizie.Rows(I)("spt_ultagg"))) = 0 Then
                        k = 0
                    Else
                        k = 1
                    End If

                    If k <> 0 Then
                        Exit For
                    End If
                Next

                If I < dttNotizie.Rows.Count Then

                    Dim dNotizie As Date = NTSCDate(oMenu.GetSettingBus("RECENT", ".", ".", "LastCheckNotizie", New Date(1900, 1, 1).ToString, ".", New Date(1900, 1, 1).ToString))

                    ' Example: with a last check of 10:00, a found row updated at 9:58 and a first
                    ' row updated at 9:55, the feed is left as it is; if the first row were
                    ' updated at 10:02, the code falls through to the rebuild.
                    If Date.Compare(NTSCDate(dttNotizie.Rows(I)("spt_ultagg")), dNotizie) < 0 Then

                        If Date.Compare(NTSCDate(dttNotizie.Rows(0)("spt_ultagg")), dNotizie) < 0 Then
                            Return True
                        End If

                    Else

                        'Lo controllo del colore, lo faccio solamente se il messaggio non è l'ultimo
                        If cmdNotizie.Appearance.BackColor <> oMenu.oSocialColorButtonSelected Then

                            Try
                                cmdNotizie.Image = Drawing.Image.FromFile(oApp.ChildImageDir & "/penna.png")
                                cmdNotizie.ImageAlignment = DevExpress.Utils.HorzAlignment.Far
                            Catch ex As Exception

                            End Try

                            Return True
                        End If


                    End If

                End If
            End If

            pnNotizieScroll.SuspendLayout()

            'Se si tratta di un filtro cancello tutto a prescindere
            If bDaFiltri = True Or bFirstNewsUpdate = True Then
                ' Stops at Count-2 so the last control in the collection survives; it runs
                ' backwards because each Dispose takes the control out of the collection and
                ' shifts the later indexes.
                For T = pnNotizieScroll.Controls.Count - 2 To 0 Step -1
                    pnNotizieScroll.Controls(T).Dispose()
                Next

                pnNotizieScroll.Height = 0
                pnNotizieScroll.Top = 0

            End If

            'Cancello le righe del DataTable già presenti nel pannello
            If pnNotizieScroll.Controls.Count > 0 Then

                For I = 0 To dttTempNoti.Rows.Count - 1

                    ' Only indexes up to Count-2 are cast to NTSXXMESS, so the last control is
                    ' never compared.
                    For T = 0 To pnNotizieScroll.Controls.Count - 2
                        If NTSCInt(dttTempNoti.Rows(I)("spt_postid")) = CType(pnNotizieScroll.Controls(T), NTSXXMESS).lPostId Then
                            dttTempNoti.Rows(I).Delete()
                            Exit For
                        End If
                    Next

                Next

                ' Commits the deletions so the rows disappear; reading a field of a row only
                ' marked Deleted would throw in the loop below.
                dttTempNoti.AcceptChanges()

            End If


            For I = 0 To dttTempNoti.Rows.Count - 1

                Dim objPost As New NTSXXMESS
                objPost.SuspendLayout()

                pnNotizieScroll.Controls.Add(objPost)

                ' The post id reaches the new control through oPar.dPar1 when NTSSetParam is
                ' called.
                oPar.dPar1 = NTSCInt(dttTempNoti.Rows(I)("spt_postid"))

                objPost.NTSSetParam(oMenu, "", "BN__MENU", oPar)

                AddHandler objPost.AggiornamentoInterfaccia, AddressOf Me.POST_AggiornamentoInterfaccia
                AddHandler objPost.ForzaAggiornamentoPost, AddressOf Me.POST_ForzaAggPost

                objPost.BringToFront()
                objPost.ResumeLayout()
            Next

            'Ho creato la collezione di controlli del pannello, ora se ci sono righe che avanzano dalla select (vecchie) 
            'le elimino dalla collezione.

            Dim bMessageCheck As Boolean = False

            ' Posts that already had a control are refreshed with AggiornaPost(False); each
            ' matching control is brought to front in row order, so the last row's control ends
            ' frontmost.
            For I = 0 To dttNotizie.Rows.Count - 1

                For T = 0 To pnNotizieScroll.Controls.Count - 1

                    ' The empty branch skips any control whose type name lacks "XXMESS" before the
                    ' cast.
                    If pnNotizieScroll.Controls(T).GetType.ToString.IndexOf("XXMESS") = -1 Then

                    ElseIf NTSCInt(dttNotizie.Rows(I)("spt_postid")) = CType(pnNotizieScroll.Controls(T), NTSXXMESS).lPostId Then

                        If dttTempNoti.Select("spt_postid = " & NTSCInt(dttNotizie.Rows(I)("spt_postid"))).Length = 0 Then
                            CType(pnNotizieScroll.Controls(T), NTSXXMESS).AggiornaPost(False)
                        End If
                        pnNotizieScroll.Controls(T).BringToFront()
                    End If

                Next

            Next

            'Qua ora sto controllando se c'è qualcuno che non entra nella collezione
            'lo ricordo che non sono entrato nella collezione perchè è un post nuovo arrivato.

            For T = 0 To pnNotizieScroll.Controls.Count - 2


                ' Controls whose post id is missing from the current result are brought in front
                ' of all the others.
                bMessageCheck = False

                For I = 0 To dttNotizie.Rows.Count - 1

                    If NTSCInt(dttNotizie.Rows(I)("spt_postid")) = CType(pnNotizieScroll.Controls(T), NTSXXMESS).lPostId Then
                        bMessageCheck = True
                    End If
                Next

                If bMessageCheck = False Then
                    pnNotizieScroll.Controls(T).BringToFront()
                End If

            Next

            lbBackMessaggi.SendToBack()

            pnNotizieScroll.ResumeLayout()

            Dim _nHeightPannello As Integer = 0

            ' Only post controls count toward the height, so the scrollable panel is exactly as
            ' tall as the stacked posts.
            For T = 0 To pnNotizieScroll.Controls.Count - 1

                If pnNotizieScroll.Controls(T).GetType.ToString.IndexOf("XXMESS") > -1 Then
                    _nHeightPannello = _nHeightPannello + pnNotizieScroll.Controls(T).Height
                End If

            Next

            pnNotizieScroll.Height = _nHeightPannello

            If pnNotizieScroll.Height > pnNotizieFill.Height Then
                If pnNotizieScroll.Width >= pnNotizieFill.Width Then
                    pnNotizieScroll.Width = pnNotizieFill.Width - vScrollNotizie.Width
                End If

                ' One scrollbar unit is 5 pixels. Example: a 1000-pixel panel in a 600-pixel
                ' viewport gives ceil(400/5)+9 = 89; the reachable value is Maximum-LargeChange+1,
                ' so a LargeChange of 10 scrolls exactly 400 pixels.
                vScrollNotizie.Maximum = NTSCInt(Math.Ceiling(((pnNotizieScroll.Height - pnNotizieFill.Height) / 5)) + 9)
                vScrollNotizie.Visible = True
            Else
                ' When the posts fit, the panel fills the viewport and the scrollbar width is
                ' given back.
                pnNotizieScroll.Width = pnNotizieFill.Width
                pnNotizieScroll.Height = pnNotizieFill.Height

                vScrollNotizie.Visible = False
            End If


            ' The next call compares post update times against this moment to decide whether
            ' anything is new.
            oMenu.SaveSettingBus("RECENT", ".", ".", "LastCheckNotizie", Now.ToString, ".", "S..", "...", "...")

            bFirstNewsUpdate = False

            Return True
        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try


    End Function

    ''' <summary>
    ''' Fills up to three event controls from the upcoming activities; slots without a row are
    ''' hidden.
    ''' </summary>
    Public Overridable Sub GetProssimeAttivit()


        Dim dttProssimeAttivit As Data.DataTable = Nothing


        Try

            If oMenu.GetProssimeAttivit(dttProssimeAttivit) = False Then
                Exit Sub
            End If

            ' Row 2-I maps to control ceEvent(I+1): row 0 goes to ceEvent3 and row 2 to ceEvent1,
            ' so with two rows ceEvent1 is hidden.
            For I As Integer = 2 To 0 Step -1

                If dttProssimeAttivit.Rows.Count > 2 - I Then

                    Dim c As NTSXXAGEN = CType(pnLeftFill.Controls("ceEvent" & (I + 1)), NTSXXAGEN)
                    c.InizializzaEvento(NTSCStr(dttProssimeAttivit.Rows(2 - I)("xx_riga1")), NTSCStr(dttProssimeAttivit.Rows(2 - I)("xx_riga2")), NTSCStr(dttProssimeAttivit.Rows(2 - I)("xx_descr")), NTSCStr(dttProssimeAttivit.Rows(2 - I)("codditt")), NTSCInt(dttProssimeAttivit.Rows(2 - I)("ca_codcrac")))

                    c.Visible = True

                Else

                    pnLeftFill.Controls("ceEvent" & (I + 1)).Visible = False

                End If

            Next


        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try


    End Sub

    ''' <summary>
    ''' Leaves new-message mode: reloads the feed, then shows the news panels in place of the
    ''' editor.
    ''' </summary>
    Public Overridable Sub AnnullaNuovoTopic(ByVal sender As Object, ByRef e As NTSEventArgs)

        Try

            GetNotizie(False)

            pnNuovoMessaggio.Visible = False
            pnTopNotizie.Visible = True

            pnNotizieFill.Visible = True
            pnNotizie.BringToFront()

            ' The panel width leaves room for the scrollbar only when GetNotizie has just shown
            ' it.
            pnNotizieScroll.Width = pnNotizie.Width - NTSCInt(IIf(vScrollNotizie.Visible = True, vScrollNotizie.Width, 0))

        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub vScroll_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vScrollNotizie.Scroll

        Try
            ' Top is minus five times the value and never positive: a value of 12 gives Top = -60,
            ' and a negative value gives 0.
            pnNotizieScroll.Top = NTSCInt(IIf(vScrollNotizie.Value * (-1) > 0, 0, (vScrollNotizie.Value * (-1)))) * 5
            Me.Refresh()

        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' A pending forced refresh checks messages at once and restarts the count; otherwise messages
    ''' are checked on every 61st tick.
    ''' </summary>
    Public Overridable Sub tmUpdateSocial_Tick(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If oMenu.bSocialforzaRefreshMessaggi = True Then
                nSocialCheckMsg = 0
                oMenu.bSocialforzaRefreshMessaggi = False
                VerificaNuoviMessaggi(False)
            Else
                If nSocialCheckMsg < 60 Then
                    nSocialCheckMsg = nSocialCheckMsg + 1

                Else
                    nSocialCheckMsg = 0
                    VerificaNuoviMessaggi(False)

                End If
            End If


            ' Runs at most once per clock minute, on the first tick after the minute changes.
            If Now.Minute <> nCurrentMinute Then
                nCurrentMinute = Now.Minute
                GetNotizie(False)
                GetProssimeAttivit()
                AggDataOggi()
            End If

        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub FRM__SOCI_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


        Try

            If pnNotizie.Visible = True Then

                If vScrollNotizie.Visible = True Then
                    ' One wheel notch (Delta 120) moves the value by 12 units, i.e. 60 pixels, kept
                    ' within the range the scrollbar itself can reach.
                    vScrollNotizie.Value = Math.Max(vScrollNotizie.Minimum, Math.Min(vScrollNotizie.Maximum - vScrollNotizie.LargeChange + 1, vScrollNotizie.Value - NTSCInt(e.Delta / 10)))
                    ' Uses the same value-to-Top mapping as vScroll_Scroll, so wheel and scrollbar
                    ' keep the panel in the same place.
                    pnNotizieScroll.Top = NTSCInt(IIf(vScrollNotizie.Value * (-1) > 0, 0, (vScrollNotizie.Value * (-1)))) * 5
                    Me.Refresh()
                End If

            End If

        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try


    End Sub

    ''' <summary>
    ''' A post changed size: recomputes the panel height and scrollbar range with the same rules as
    ''' the end of GetNotizie, without saving the check time.
    ''' </summary>
    Public Overridable Sub POST_AggiornamentoInterfaccia(ByVal sender As Object, ByRef e As NTSEventArgs)

        Try

            Dim _nHeightPannello As Integer = 0

            For I As Integer = 0 To pnNotizieScroll.Controls.Count - 1

                If pnNotizieScroll.Controls(I).GetType.ToString.IndexOf("XXMESS") > -1 Then
                    _nHeightPannello = _nHeightPannello + pnNotizieScroll.Controls(I).Height
                End If

            Next

            pnNotizieScroll.Height = _nHeightPannello

            If pnNotizieScroll.Height > pnNotizieFill.Height Then

                ' The empty branch leaves a panel already narrower than the viewport as it is.
                If pnNotizieScroll.Width < pnNotizieFill.Width Then

                Else

                    pnNotizieScroll.Width = pnNotizieFill.Width - vScrollNotizie.Width

                End If

                vScrollNotizie.Maximum = NTSCInt(Math.Ceiling(((pnNotizieScroll.Height - pnNotizieFill.Height) / 5)) + 9)
                vScrollNotizie.Visible = True
            Else
                pnNotizieScroll.Width = pnNotizieFill.Width
                pnNotizieScroll.Height = pnNotizieFill.Height

                vScrollNotizie.Visible = False
            End If

        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub POST_ForzaAggPost(ByVal sender As Object, ByRef e As NTSEventArgs)

        Try

            ' Resetting the stored check time to 1900 means no row can fall before it, so
            ' GetNotizie cannot take its "nothing new" exit; it still stops at the pen-icon branch
            ' unless the news button shows the selected colour.
            oMenu.SaveSettingBus("RECENT", ".", ".", "LastCheckNotizie", New Date(1900, 1, 1).ToString, ".", "S..", "...", "...")

            GetNotizie(False)
        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try


    End Sub


End Class

' Fills the social agenda planner (cePlan) and the administration panel of the menu form. When the
' planner asks for data, the handler loads activities for a widened date range and rebuilds each
' row into the planner's own columns: a key, subject, status, colour index and start/stop times.
' The key written there is split again when an appointment is opened, which routes to the activity
' form (VisCract) or the call form (VisChiamata). VisCract reloads the planner after its form
' call. The administration part binds the operator list to a read-only grid and to edit boxes,
' guarded by the bInCaricaDatiAmmi flag while loading.
Imports System
Imports System.Data
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports SytaVan.CLN__STD

Partial Public Class FRMMENU
    Inherits FRM__CHIL

#Region " GESTIONE DESKTOP OPERATOR "

    ''' <summary>
    ''' Answers the planner's GETDATA request with a table holding one row per activity. Any
    ''' exception is logged by GestError, and the planner table is left as it was.
    ''' </summary>
    Public Overridable Sub cePlan_NTSRequestData(ByVal sender As Object, ByRef e As SytaVan.NTSEventArgs) Handles cePlan.NTSRequestData

        Dim oTable As New DataTable
        Dim sMinDate As String = ""
        Dim sMaxDate As String = ""
        Dim dtStart As DateTime
        Dim decTime As Decimal = 0
        Dim decSchedHH As Decimal = 0
        Dim decSchedDurata As Decimal = 0
        Dim sOggetto As String = ""
        Dim bAppuntamenti As Boolean = True
        Dim bChiamate As Boolean = True
        Dim bAttivita As Boolean = True
        Dim sOperat As String = oApp.User.Nome

        Try

            ' When the agenda panel is hidden, nothing is loaded.
            If Not pnAgenda.Visible Then Exit Sub

            If e.TipoEvento <> "GETDATA" Then Exit Sub

            ' The message is expected as "min;max;appointments;calls;activities;operator". Fewer
            ' than six parts throws, and the catch handles it.
            sMinDate = e.Message.Split(";"c)(0)
            sMaxDate = e.Message.Split(";"c)(1)
            bAppuntamenti = CBool(e.Message.Split(";"c)(2))
            bChiamate = CBool(e.Message.Split(";"c)(3))
            bAttivita = CBool(e.Message.Split(";"c)(4))
            sOperat = e.Message.Split(";"c)(5)

            ' The range is widened by a month on each side, so the planner can move around without
            ' an immediate reload. For example, 01/03 to 31/03 becomes 01/02 to 30/04, because
            ' AddMonths clamps the 31st to the month's last day.
            sMinDate = NTSCDate(sMinDate).AddMonths(-1).ToShortDateString
            sMaxDate = NTSCDate(sMaxDate).AddMonths(1).ToShortDateString

            If Not oMenu.SocialGetDataAgenda(DittaCorrente, sMinDate, sMaxDate, sOperat, bAppuntamenti, bChiamate, bAttivita, oTable) Then
                Exit Sub
            End If

            ' These display columns are added after the query has filled the table. If the result
            ' already had a column with one of these names, Add would throw.
            oTable.Columns.Add("KEY", GetType(System.String))
            oTable.Columns.Add("OGGETTO", GetType(System.String))
            oTable.Columns.Add("DESCRIZIONE", GetType(System.String))
            oTable.Columns.Add("STATUS", GetType(System.Int32))
            oTable.Columns.Add("COLOR", GetType(System.String))
            oTable.Columns.Add("LUOGO", GetType(System.String))
            oTable.Columns.Add("DATAORASTART", GetType(System.DateTime))
            oTable.Columns.Add("DATAORASTOP", GetType(System.DateTime))
            oTable.Columns.Add("UTENTE", GetType(System.String))

            For Each oRow As DataRow In oTable.Rows

                sOggetto = NTSCStr(oRow("ca_oggetto"))

                ' Lead details in brackets are added only for activities linked to a lead
                ' (le_codlead not 0). An example subject is "Visit (Lead name - street - city -
                ' TEL number)".
                If NTSCInt(oRow("le_codlead")) <> 0 Then

                    sOggetto &= " (" & NTSCStr(oRow("le_descr1"))

                    ' Address and contact fields appear only when the requested operator matches
                    ' the activity's assigned operator, ignoring case. Other operators see just
                    ' the lead name.
                    If sOperat.ToUpper = NTSCStr(oRow("ca_opnomeinc")).ToUpper Then

                        If NTSCStr(oRow("le_indir")).Trim <> "" Then sOggetto &= " - " & NTSCStr(oRow("le_indir"))
                        If NTSCStr(oRow("le_citta")).Trim <> "" Then sOggetto &= " - " & NTSCStr(oRow("le_citta"))

                        If NTSCStr(oRow("le_telef")).Trim <> "" Then sOggetto &= " - " & oApp.Tr(Me, 129078489686181640, "TEL") & " " & NTSCStr(oRow("le_telef"))
                        If NTSCStr(oRow("le_faxtlx")).Trim <> "" Then sOggetto &= " - " & oApp.Tr(Me, 129078492084414062, "FAX") & " " & NTSCStr(oRow("le_faxtlx"))
                        If NTSCStr(oRow("le_cell")).Trim <> "" Then sOggetto &= " - " & oApp.Tr(Me, 129078492069248047, "CEL") & " " & NTSCStr(oRow("le_cell"))
                        If NTSCStr(oRow("le_email")).Trim <> "" Then sOggetto &= " - " & oApp.Tr(Me, 129078492336132812, "E-MAIL") & " " & NTSCStr(oRow("le_email"))

                    End If

                    sOggetto &= ")"

                End If

                ' The key is split on ';' by cePlan_NTSEditAppointmentFormShow: company, activity
                ' code, call code. A call code of 0 there means a plain activity.
                oRow("KEY") = NTSCStr(oRow("codditt")) & ";" & NTSCStr(oRow("ca_codcrac")) & ";" & NTSCStr(oRow("op_codchia"))
                oRow("OGGETTO") = sOggetto
                oRow("DESCRIZIONE") = NTSCStr(oRow("ca_note"))
                oRow("LUOGO") = NTSCStr(oRow("ca_luogo"))

                oRow("UTENTE") = NTSCStr(oRow("xx_operat")).Trim.ToUpper

                ' Any other status code leaves STATUS as DBNull.
                Select Case NTSCStr(oRow("cap_status"))
                    Case "D" 'Da svolgere - scadute 
                        oRow("STATUS") = 0
                    Case "E" 'Effettuata 
                        oRow("STATUS") = 1
                    Case "A" 'Attesa esito 
                        oRow("STATUS") = 2
                End Select

                ' The stored colour integer is mapped to a palette index from 0 to 11. A colour
                ' not in the list leaves COLOR as DBNull.
                Select Case NTSCInt(oRow("tb_color"))
                    Case 16777215 ' RGB(255, 255, 255)
                        oRow("COLOR") = 0
                    Case 33023 ' RGB(255, 128, 0)
                        oRow("COLOR") = 1
                    Case 16776960 ' RGB(0, 255, 255)
                        oRow("COLOR") = 2
                    Case 16711680 ' RGB(0, 0, 255)
                        oRow("COLOR") = 3
                    Case 16711935 ' RGB(255, 0, 255)
                        oRow("COLOR") = 4
                    Case 65535 ' RGB(255, 255, 0)
                        oRow("COLOR") = 5
                    Case 16761024 ' RGB(192, 192, 255)
                        oRow("COLOR") = 6
                    Case 12632319 ' RGB(255, 192, 192)
                        oRow("COLOR") = 7
                    Case 255 ' RGB(255, 0, 0)
                        oRow("COLOR") = 8
                    Case 65280 ' RGB(0, 255, 0)
                        oRow("COLOR") = 9
                    Case 12632256 ' RGB(192, 192, 192)
                        oRow("COLOR") = 10
                    Case 0 ' RGB(0, 0, 0)
                        oRow("COLOR") = 11
                End Select

                ' Items not yet done use the planned date, time and duration. Done items ("E") use
                ' the actual ones.
                If NTSCStr(oRow("cap_status")) <> "E" Then

                    ' The converted value is read as hours in the integer part and minutes in the
                    ' first two decimals. For example, 9.30 gives 09:30. A planned duration of
                    ' 1.45 then adds 1 hour and 45 minutes, so the stop time is 11:15.
                    decTime = ConvOra100Ora60(NTSCDec(oRow("ca_oraprev")))
                    Dim d As DateTime = NTSCDate(oRow("ca_dataprev"))
                    dtStart = New DateTime(d.Year, d.Month, NTSCDate(oRow("ca_dataprev")).Day, NTSCInt(Math.Truncate(decTime)), NTSCInt((decTime - NTSCInt(Math.Truncate(decTime))) * 100), 0)
                    oRow("DATAORASTART") = dtStart

                    decSchedHH = ConvOra100Ora60(NTSCDec(oRow("ca_temppr")))
                    dtStart = dtStart.AddHours(NTSCInt(Math.Truncate(decSchedHH)))
                    dtStart = dtStart.AddMinutes((decSchedHH - NTSCInt(Math.Truncate(decSchedHH))) * 100)
                    oRow("DATAORASTOP") = dtStart

                Else

                    decTime = ConvOra100Ora60(NTSCDec(oRow("cap_oraes")))
                    dtStart = New DateTime(NTSCDate(oRow("cap_dataes")).Year, NTSCDate(oRow("cap_dataes")).Month, NTSCDate(oRow("cap_dataes")).Day, NTSCInt(Math.Truncate(decTime)), NTSCInt((decTime - NTSCInt(Math.Truncate(decTime))) * 100), 0)
                    oRow("DATAORASTART") = dtStart

                    decTime = ConvOra100Ora60(NTSCDec(oRow("cap_tempes")))
                    dtStart = dtStart.AddHours(NTSCInt(Math.Truncate(decTime)))
                    dtStart = dtStart.AddMinutes((decTime - NTSCInt(Math.Truncate(decTime))) * 100)
                    oRow("DATAORASTOP") = dtStart

                End If

            Next

            ' AcceptChanges marks the rows built above as unchanged, so the planner does not see
            ' them as pending edits.
            cePlan.PlaningTable = oTable
            cePlan.PlaningTable.AcceptChanges()

            GetProssimeAttivit()

        Catch ex As Exception

            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    ''' <summary>
    ''' Opens the form behind a planner appointment, or a new-activity form when e.TipoEvento is
    ''' "NEW".
    ''' </summary>
    Public Overridable Sub cePlan_NTSEditAppointmentFormShow(ByVal sender As Object, ByRef e As SytaVan.NTSEventArgs) Handles cePlan.NTSEditAppointmentFormShow

        Try

            Dim sDitta As String = ""
            Dim lCodCract As Integer = 0
            Dim lCodChia As Integer = 0
            Dim sOpNome As String

            If e.TipoEvento = "NEW" Then

                ' For a new item the message is "date|duration|operator". The operator part is
                ' optional and defaults to "".
                Dim aP() As String = e.Message.Split("|"c)
                If aP.Length > 2 Then sOpNome = aP(2) Else sOpNome = ""
                VisCract(0, 0, 0, DittaCorrente, NTSCDate(aP(0)), NTSCDec(aP(1)), sOpNome)
                Exit Sub

            End If

            ' Otherwise the message is the KEY built in cePlan_NTSRequestData.
            Dim aRet() As String = e.Message.Split(";"c)
            sDitta = aRet(0)
            lCodCract = NTSCInt(aRet(1))
            lCodChia = NTSCInt(aRet(2))

            If lCodChia = 0 Then
                ' Passing Nothing as a DateTime gives DateTime.MinValue. VisCract treats that as
                ' no start, so the defaults 01011900 and 0000 are kept.
                VisCract(lCodCract, 0, 0, sDitta, Nothing, 0)
            Else
                VisChiamata(sDitta, 0, lCodCract, lCodChia)
            End If

        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Overload for callers with no operator name. It passes "" on.
    ''' </summary>
    Public Overridable Function VisCract(ByVal lCodCract As Integer, ByVal lLead As Integer, ByVal lOpportun As Integer, ByVal strDitta As String, ByVal dtDataOraStart As DateTime, ByVal dDurata As Decimal) As Boolean

        Return VisCract(lCodCract, lLead, lOpportun, strDitta, dtDataOraStart, dDurata, "")

    End Function

    ''' <summary>
    ''' Opens the activity form for a code, or for a new activity when the code is 0 or -1, then
    ''' reloads the planner. It returns False only when an exception is caught, since a Boolean
    ''' function with no Return yields False.
    ''' </summary>
    Public Overridable Function VisCract(ByVal lCodCract As Integer, ByVal lLead As Integer, ByVal lOpportun As Integer, ByVal strDitta As String, ByVal dtDataOraStart As DateTime, ByVal dDurata As Decimal, ByVal strOpNome As String) As Boolean

        Dim oCR As New CLE__CLDP
        Dim sDataIns As String = "01011900"
        Dim sTimeIns As String = "0000"

        Try

            Dim oOut As Object = Nothing
            Dim oIn As New ArrayList(New Object() {lCodCract, lLead, lOpportun, strDitta, dtDataOraStart, dDurata, strOpNome})
            ' A custom override, if one is registered for this method, takes over completely, and
            ' its output becomes the result.
            If CheckInvokeCustomFunction(CustomClass, Me, System.Reflection.MethodBase.GetCurrentMethod(), oIn, oOut) Then Return CBool(oOut)

            If strDitta = "" Then strDitta = DittaCorrente
            If dtDataOraStart <> Nothing Then
                sDataIns = dtDataOraStart.ToString("ddMMyyyy")
                sTimeIns = dtDataOraStart.ToString("HHmm")
            End If

            oCR.dPar1 = 0

            If lCodCract = -1 Then lCodCract = 0
            ' Only users whose SocialUser is "I" may create activities. Others get True without
            ' any form being opened.
            If lCodCract = 0 AndAlso oApp.User.SocialUser <> "I" Then Return True

            ' The parameter string looks like
            ' "000000042;000000000;000000000;ddMMyyyy;HHmm;BN__MENU;duration". The codes are
            ' zero-padded to 9 digits, and the duration uses the decimal's default string form.
            oCR.strParam = lCodCract.ToString("000000000") & ";" & lLead.ToString.PadLeft(9, "0"c) & ";" & lOpportun.ToString.PadLeft(9, "0"c) & ";" & sDataIns & ";" & sTimeIns & ";BN__MENU;" & dDurata
            oCR.strPar2 = strOpNome

            oMenu.RunChild("SytaVan", "FRMCRCRA2", oApp.Tr(Me, 128910251869275205, "Gestione Attività"), strDitta, "", "BNCRCRAC", oCR, "", True, True)
            ' The planner is reloaded so that edits made in the activity form show up.
            cePlan.GetData()

            Return True

        Catch ex As Exception

            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Function

    ''' <summary>
    ''' Opens the call form for a call code linked to an activity.
    ''' </summary>
    Public Overridable Function VisChiamata(ByVal strDitta As String, ByVal lCodlead As Integer, ByVal lAttivita As Integer, ByVal lCodchia As Integer) As Boolean

        Dim oCL As New CLE__CLDP

        Try

            ' Strings.Right keeps the last 9 characters of the zero-padded number, so call 57
            ' becomes 000000057. A longer number would lose its leading digits.
            oCL.strParam = "APAP;" & "".PadLeft(9, "0"c) & ";" & Strings.Right("".PadLeft(9, "0"c) & lCodchia.ToString, 9) & ";" & Strings.Right("".PadLeft(9, "0"c) & lAttivita.ToString, 9) & ";"

            oMenu.RunChild("SytaVan", "FRMCSGCHI", oApp.Tr(Me, 129743057616568092, "Gestione Chiamate"), strDitta, "", "BNCSGCHI", oCL, "", True, False)

            Return True

        Catch ex As Exception

            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Function

    ''' <summary>
    ''' After the planner changes data, the upcoming-activities list is refreshed.
    ''' </summary>
    Public Overridable Sub cePlan_NTSModifiedData(ByVal sender As Object, ByRef e As SytaVan.NTSEventArgs) Handles cePlan.NTSModifiedData

        Try
            GetProssimeAttivit()
        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Sets up the planner with the user's agenda table, passed through ctlPar1, and titles it with
    ''' the user's name. It returns False if an exception is caught.
    ''' </summary>
    Public Overridable Function InizializzaAgenda() As Boolean

        Dim oTable As DataTable = Nothing

        Try

            ' Layout is suspended while the planner is set up, so the panel does not redraw
            ' partway through.
            pnAgenda.SuspendLayout()

            oMenu.SocialGetUserAgenda(oApp.Ditta, oTable)

            Dim oCL As New CLE__CLDP
            oCL.ctlPar1 = oTable

            ' The planner is set up only if the control exists. The upcoming list is refreshed
            ' either way.
            If Not cePlan Is Nothing Then cePlan.NTSSetParam(oMenu, oApp.Tr(Me, 130397207819542632, "Agenda di | " & oApp.User.Nome & "|"), oApp.User.Nome, "BN__SOCI", True, oCL)

            pnAgenda.ResumeLayout()
            GetProssimeAttivit()

            Return True

        Catch ex As Exception

            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Function

#End Region

#Region " GESTIONE AMMINISTRAZIONE "

    ''' <summary>
    ''' Loads operators into a read-only grid and binds the edit boxes to the same DataView, so they
    ''' follow the focused row.
    ''' </summary>
    Public Overridable Function CaricaDatiAmministrazione() As Boolean

        Dim oTable As DataTable

        Try

            ' The flag stays True during loading and is cleared in Finally, on success or failure.
            bInCaricaDatiAmmi = True

            oMenu.LeggiTabellaSemplice("", "OPERAT", dsOperat)

            dcOperat.DataSource = dsOperat.Tables("OPERAT")
            grUser.DataSource = dcOperat

            ' Operators with social type 'N' or with opAbil 'N' are hidden.
            dcOperat.Filter = "OpSuTipoUser <> 'N' AND opAbil <> 'N'"

            grvUser.NTSAllowDelete = False
            grvUser.NTSAllowUpdate = False
            grvUser.NTSAllowInsert = False
            grvUser.Enabled = False

            grvRelaz.NTSAllowDelete = False
            grvRelaz.NTSAllowUpdate = False
            grvRelaz.NTSAllowInsert = False
            grvRelaz.Enabled = False

            ' Lookup table for the user-type codes, shared by both grid combo columns.
            oTable = New DataTable
            oTable.Columns.Add("cod", GetType(String))
            oTable.Columns.Add("val", GetType(String))

            oTable.Rows.Add(New Object() {"I", "Interno"})
            oTable.Rows.Add(New Object() {"E", "Esterno"})
            oTable.Rows.Add(New Object() {"G", "Guest"})
            oTable.Rows.Add(New Object() {"N", "No social"})

            grvUser.NTSSetParam(oMenu, oApp.Tr(Me, 129852840845107072, "Utenti Social"))

            opnome.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129920864635924769, "Operatore"), 0)
            opdescont.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129852841638506552, "Cognome"), 0)
            opdescont2.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129852841812960729, "Nome"), 0)
            opsutipouser.NTSSetParamCMB(oMenu, oApp.Tr(Me, 129852843804783550, "Interno"), oTable, "val", "cod")

            grvRelaz.NTSSetParam(oMenu, oApp.Tr(Me, 129854484288301961, "Relazioni"))
            op2descont.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129854484303142291, "Cognome"), 0)
            op2descont2.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129854484295019163, "Nome"), 0)
            op2sutipouser.NTSSetParamCMB(oMenu, oApp.Tr(Me, 129854484311734061, "Interno"), oTable, "val", "cod")

            ' The number given to each edit box is its maximum text length.
            edOpDescont.NTSSetParam(oMenu, oApp.Tr(Me, 129852845861360635, "Cognome"), 30)
            edOpDescont2.NTSSetParam(oMenu, oApp.Tr(Me, 129852846354237890, "Nome"), 20)
            edOpSumail.NTSSetParam(oMenu, oApp.Tr(Me, 129852846629499292, "Email"), 255)
            edOpPasswd.NTSSetParam(oMenu, oApp.Tr(Me, 129852846740728644, "Password"), 14)

            ' Old bindings are cleared before binding the fields to dcOperat, so no box stays tied
            ' to an earlier source.
            NTSFormClearDataBinding(Me)
            edOpDescont.NTSDbField = "OPERAT.OpDescont"
            edOpDescont2.NTSDbField = "OPERAT.OpDescont2"
            edOpSumail.NTSDbField = "OPERAT.OpSumail"
            edOpPasswd.NTSDbField = "OPERAT.OpPasswd"

            NTSFormAddDataBinding(dcOperat, Me)
            LockAmmi()

            Me.Refresh()

            Return True

        Catch ex As Exception

            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        Finally

            bInCaricaDatiAmmi = False
            ' Called with the flag already cleared, so the detail area syncs to whatever row is
            ' focused after loading.
            grvUser_NTSFocusedRowChanged(Me, Nothing)

        End Try

    End Function

    ''' <summary>
    ''' Keeps the left administration panel at half of the panel's width.
    ''' </summary>
    Public Overridable Sub pnAmministra_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnAmministra.Resize

        Try
            pnAmmiLeft.Width = NTSCInt(pnAmministra.Width / 2)
        Catch ex As Exception
            Dim sErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

#End Region

End Class

#Region " PROTOTIPO FORMMENU "

Partial Public Class FRMMENU

#Region " DECLARATIONS "

#Region " CONTROLS "

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in this class can attach to their events.
    ''' </summary>
    Public WithEvents grUser As SytaVan.NTSGrid
    Public WithEvents grvUser As SytaVan.NTSGridView
    Public WithEvents grvRelaz As SytaVan.NTSGridView
    Public WithEvents edOpPasswd As SytaVan.NTSTextBoxStr
    Public WithEvents edOpSumail As SytaVan.NTSTextBoxStr
    Public WithEvents edOpDescont2 As SytaVan.NTSTextBoxStr
    Public WithEvents edOpDescont As SytaVan.NTSTextBoxStr
    Public WithEvents pnAmmiLeft As SytaVan.NTSPanel

#End Region

#Region " COLUMNS "

    ''' <summary>
    ''' Columns opdescont, opdescont2 and opsutipouser belong to the user grid. The op2 columns
    ''' belong to the relations grid and reuse the same type lookup.
    ''' </summary>
    Public WithEvents opdescont As SytaVan.NTSGridColumn
    Public WithEvents opdescont2 As SytaVan.NTSGridColumn
    Public WithEvents opsutipouser As SytaVan.NTSGridColumn
    Public WithEvents op2descont As SytaVan.NTSGridColumn
    Public WithEvents op2descont2 As SytaVan.NTSGridColumn
    Public WithEvents op2sutipouser As SytaVan.NTSGridColumn

#End Region

#End Region

End Class

#End Region

' Feeds a planning calendar control (cePlanIS) with activities and opens the matching editor when
' an entry is created or opened. cePlan_NTSRequestData answers GETDATA requests: it loads
' activities over a widened date range, then fills the display columns the calendar reads,
' including a KEY of company;activity;call. cePlan_NTSEditAppointmentFormShow parses that KEY, or
' a NEW message, and hands off to VisCract or VisChiamata. Those two build fixed-layout parameter
' strings for child forms through oMenu.RunChild, and VisCract then calls cePlanIS.GetData to
' reload the calendar. Each method reports exceptions through GestError instead of letting them
' propagate.
Imports SytaVan.CLN__STD
Imports SytaVan.CLN_DB
Imports System.Windows.Forms
Imports SytaVan.CLE__APP
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports SytaVan.CLE__CLN_INFO
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Skins
Imports SytaVan.CLE__CLN_SYS
Imports SytaVan.CLE__CLN_PB


Partial Public Class FRM__MENU_X
    Inherits FRM__CHIL

    Private Moduli_P As Integer = 1073741823, ModuliExt_P As Integer = 1073741823, ModuliSup_P As Integer = 0 _
            , ModuliSupExt_P As Integer = 0, ModuliPtn_P As Integer = 0, ModuliPtnExt_P As Integer = 0
    Public dttMenu As New DataTable, dttMenupop As New DataTable, dttRecentPrg As New DataTable
    Public dcNotizie As New BindingSource, dcMessaggi As New BindingSource
    Public dttUser As New DataTable
    Public strUser As String = "", lNotizie As Integer = 5
    Public nCeUserStdWidth As Integer = -1
    Private strVersion As String = "Versione xxxx"

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Child components are released only on an explicit Dispose call, when disposing is True,
        ' while the base class is always told to clean up.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'form CL caricamento dati planning
    Public Overridable Sub cePlan_NTSRequestData(ByVal sender As System.Object, ByRef e As NTSEventArgs)
        ' Loads the calendar's rows: it fetches activities, then rewrites each row into the KEY,
        ' OGGETTO, STATUS, COLOR and DATAORASTART/STOP columns the planning control displays.
        Dim dttRead As New DataTable
        Dim dtrDati As DataRow
        Dim strDaDati As String = "", strAData As String = ""
        Dim dDurata As Decimal = 0, dOraInizio As Decimal = 0
        Dim strOggetto As String = "", strValue As String
        Dim cUtente As String = ""

        Dim bAgendaCRM As Boolean, bAgendaCTR As Boolean, bIncludiAmministratori As Boolean
        Dim strParam As String(), dataPrev As Date
        Dim nColore As Integer, status As String

        bAgendaCTR = True
        bAgendaCRM = True
        bIncludiAmministratori = True
        cUtente = oApp.User.Nome

        Try
            ' Other event types are ignored. The message is start;end;CTR flag;CRM
            ' flag;include-administrators flag;user, split on ";", and a missing part throws into
            ' the Catch.
            If e.TipoEvento <> "GETDATA" Then Exit Sub
            strParam = e.Message.Split(";")
            ' Example: a range of 31/03 to 30/04 becomes 28/02 to 30/05 in a non-leap year,
            ' because AddMonths clamps the day to the target month's length.
            strDaDati = NTSCDate(strParam(0)).AddMonths(-1).ToShortDateString() 'Ricerco anche 1 mese prima e dopo per le attività non chiuse
            strAData = NTSCDate(strParam(1)).AddMonths(1).ToShortDateString()
            bAgendaCTR = NTSCBool(strParam(2))
            bAgendaCRM = NTSCBool(strParam(3))
            bIncludiAmministratori = NTSCBool(strParam(4))
            ' The user sent in the message replaces the logged-in name, and it is this value that
            ' decides below whether lead contact details are shown.
            cUtente = strParam(5)
            ' When the fetch reports failure, the method leaves the calendar's existing table
            ' untouched.
            If Not oMenu.SocialGetDataAgenda(DittaCorrente, strDaDati, strAData, cUtente, bAgendaCTR, bAgendaCRM, bIncludiAmministratori, dttRead) Then Exit Sub

            ' These columns start empty on the fetched table and are filled row by row in the loop
            ' below.
            dttRead.Columns.Add("KEY", GetType(String))
            dttRead.Columns.Add("OGGETTO", GetType(String))
            dttRead.Columns.Add("DESCRIZIONE", GetType(String))
            dttRead.Columns.Add("STATUS", GetType(Integer))
            dttRead.Columns.Add("COLOR", GetType(String))
            dttRead.Columns.Add("LUOGO", GetType(String))
            dttRead.Columns.Add("DATAORASTART", GetType(Date))
            dttRead.Columns.Add("DATAORASTOP", GetType(Date))
            dttRead.Columns.Add("UTENTE", GetType(String))

            For Each dtrDati In dttRead.Rows
                strOggetto = NTSCStr(dtrDati("ca_oggetto"))
                ' Rows with a lead get the lead description in parentheses. Contact details are
                ' added only when the assigned operator matches cUtente, ignoring case, e.g. "Call
                ' (Lead - Town - TEL 0123)".
                If NTSCInt(dtrDati("le_codlead")) <> 0 Then 'attivita social
                    strOggetto &= " (" & NTSCStr(dtrDati("le_descr1"))
                    If cUtente.ToUpper = NTSCStr(dtrDati("ca_opnomeinc")).ToUpper Then 'se le attivita social sono realmente del utente allora mostro anche le info aggiuntive
                        If NTSCStr(dtrDati("le_indir")).Trim <> "" Then strOggetto &= " - " & NTSCStr(dtrDati("le_indir"))
                        If NTSCStr(dtrDati("le_citta")).Trim <> "" Then strOggetto &= " - " & NTSCStr(dtrDati("le_citta"))
                        If NTSCStr(dtrDati("le_telef")).Trim <> "" Then strOggetto &= " - " & oApp.Tr(Me, 129078489686181640, "TEL") & " " & NTSCStr(dtrDati("le_telef"))
                        If NTSCStr(dtrDati("le_faxtlx")).Trim <> "" Then strOggetto &= " - " & oApp.Tr(Me, 129078492084414062, "FAX") & " " & NTSCStr(dtrDati("le_faxtlx"))
                        If NTSCStr(dtrDati("le_cell")).Trim <> "" Then strOggetto &= " - " & oApp.Tr(Me, 129078492069248047, "CEL") & " " & NTSCStr(dtrDati("le_cell"))
                        If NTSCStr(dtrDati("le_email")).Trim <> "" Then strOggetto &= " - " & oApp.Tr(Me, 129078492336132812, "E-MAIL") & " " & NTSCStr(dtrDati("le_email"))
                    End If
                    strOggetto &= ")"
                End If

                ' The edit handler later splits this KEY on ";" and uses the third part, the call
                ' code, to choose which editor to open.
                dtrDati("KEY") = NTSCStr(dtrDati("codditt")) & ";" & NTSCStr(dtrDati("ca_codcrac")) & ";" & NTSCStr(dtrDati("op_codchia"))
                dtrDati("OGGETTO") = strOggetto
                dtrDati("DESCRIZIONE") = NTSCStr(dtrDati("ca_note"))
                dtrDati("LUOGO") = NTSCStr(dtrDati("ca_luogo"))
                dtrDati("UTENTE") = NTSCStr(dtrDati("xx_operat")).Trim.ToUpper
                ' Only D, E and A are mapped, to 0, 1 and 2. Any other status leaves STATUS as
                ' DBNull.
                status = NTSCStr(dtrDati("cap_status"))
                If status = "D" Then
                    dtrDati("STATUS") = 0
                ElseIf status = "E" Then
                    dtrDati("STATUS") = 1
                ElseIf status = "A" Then
                    dtrDati("STATUS") = 2
                End If

                ' Twelve specific stored color values are mapped to indexes 0 to 11. Any other
                ' value leaves COLOR as DBNull.
                nColore = NTSCInt(dtrDati("tb_color"))
                If nColore = 16777215 Then
                    dtrDati("COLOR") = 0
                ElseIf nColore = 33023 Then
                    dtrDati("COLOR") = 1
                ElseIf nColore = 16776960 Then
                    dtrDati("COLOR") = 2
                ElseIf nColore = 16711680 Then
                    dtrDati("COLOR") = 3
                ElseIf nColore = 16711935 Then
                    dtrDati("COLOR") = 4
                ElseIf nColore = 65535 Then
                    dtrDati("COLOR") = 5
                ElseIf nColore = 16761024 Then
                    dtrDati("COLOR") = 6
                ElseIf nColore = 12632319 Then
                    dtrDati("COLOR") = 7
                ElseIf nColore = 255 Then
                    dtrDati("COLOR") = 8
                ElseIf nColore = 65280 Then
                    dtrDati("COLOR") = 9
                ElseIf nColore = 12632256 Then
                    dtrDati("COLOR") = 10
                ElseIf nColore = 0 Then
                    dtrDati("COLOR") = 11
                End If

                ' Activities not executed are placed by their planned date, time and duration.
                ' Executed ones ("E") use the recorded execution fields.
                If NTSCStr(dtrDati("cap_status")) <> "E" Then 'Se non è eseguita
                    ' The converted value is read as hours.minutes: the integer part is the hour
                    ' and the fraction times 100 is the minute, so 9.30 gives 09:30.
                    dDurata = ConvOra100Ora60(NTSCDec(dtrDati("ca_oraprev")))
                    dataPrev = NTSCDate(dtrDati("ca_dataprev"))
                    ' An hour of 24 or more or a minute of 60 or more makes the Date constructor
                    ' throw. The Catch then abandons the whole load, and the calendar keeps its
                    ' old table.
                    dtrDati("DATAORASTART") = New Date(dataPrev.Year, dataPrev.Month, NTSCDate(dtrDati("ca_dataprev")).Day, NTSCInt(Math.Truncate(dDurata)), NTSCInt((dDurata - NTSCInt(Math.Truncate(dDurata))) * 100), 0)
                    'Aggiungo le ore di durata dell'attività
                    dDurata = ConvOra100Ora60(NTSCDec(dtrDati("ca_temppr")))
                    ' The duration is added in two steps, hours and then minutes. Example: start
                    ' 09:30 with duration 1.45 gives 10:30 and then 11:15.
                    dtrDati("DATAORASTOP") = CType(dtrDati("DATAORASTART"), Date).AddHours(NTSCInt(Math.Truncate(dDurata)))
                    dtrDati("DATAORASTOP") = CType(dtrDati("DATAORASTOP"), Date).AddMinutes((dDurata - NTSCInt(Math.Truncate(dDurata))) * 100)
                Else
                    dDurata = ConvOra100Ora60(NTSCDec(dtrDati("cap_oraes")))
                    dtrDati("DATAORASTART") = New Date(NTSCDate(dtrDati("cap_dataes")).Year, NTSCDate(dtrDati("cap_dataes")).Month, NTSCDate(dtrDati("cap_dataes")).Day, NTSCInt(Math.Truncate(dDurata)), NTSCInt((dDurata - NTSCInt(Math.Truncate(dDurata))) * 100), 0)
                    'Aggiungo le ore di durata dell'attività
                    dDurata = ConvOra100Ora60(NTSCDec(dtrDati("cap_tempes")))
                    dtrDati("DATAORASTOP") = CType(dtrDati("DATAORASTART"), Date).AddHours(NTSCInt(Math.Truncate(dDurata)))
                    dtrDati("DATAORASTOP") = CType(dtrDati("DATAORASTOP"), Date).AddMinutes((dDurata - NTSCInt(Math.Truncate(dDurata))) * 100)
                End If
            Next

            ' AcceptChanges marks the rows filled above as unchanged once the table is handed to
            ' the control.
            cePlanIS.PlaningTable = dttRead
            cePlanIS.PlaningTable.AcceptChanges()
        Catch ex As Exception
            strValue = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cePlan_NTSEditAppointmentFormShow(ByVal sender As System.Object, ByRef e As NTSEventArgs)
        Dim strDitta As String = "", lCodCract As Integer = 0, lCodChia As Integer = 0, strValue As String, strParam As String()
        Dim strOpNome As String = "", strTemp As String()
        Try
            ' NEW messages are split on "|" as date|duration|optional operator. All other messages
            ' are split on ";" as company;activity;call, the calendar row's KEY.
            If e.TipoEvento = "NEW" Then
                ' Example: "date|1.5|NAME" yields the start, the duration and the operator. With
                ' fewer than two parts, reading strTemp(1) throws into the Catch.
                strTemp = e.Message.Split("|")
                If strTemp.Length > 2 Then
                    strOpNome = strTemp(2)
                Else
                    strOpNome = ""
                End If
                ' Activity code 0 means VisCract opens the editor only when oApp.User.SocialUser
                ' is "I". Otherwise nothing opens.
                VisCract(0, 0, 0, DittaCorrente, NTSCDate(strTemp(0)), NTSCDec(strTemp(1)), strOpNome)
            Else
                strParam = e.Message.Split(";")
                strDitta = strParam(0)
                lCodCract = NTSCInt(strParam(1))
                lCodChia = NTSCInt(strParam(2))
                ' A call code of 0 opens the activity editor. Any other value opens the
                ' service-call screen.
                If lCodChia = 0 Then
                    ' If the company is empty, VisCract falls back to the current company.
                    VisCract(lCodCract, 0, 0, strDitta)
                Else
                    ' The lead code is passed as 0 here. VisChiamata formats only the call and
                    ' activity codes.
                    VisChiamata(strDitta, 0, lCodCract, lCodChia)
                End If

            End If
        Catch ex As Exception
            strValue = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the activity form with a ";"-separated parameter string and then reloads the calendar.
    ''' After an exception it returns the default False.
    ''' </summary>
    Public Overridable Function VisCract(ByVal lCodCract As Integer, ByVal lLead As Integer, ByVal lOpportun As Integer, ByVal strDitta As String _
                                         , Optional ByVal dtDataOraStart As Date = Nothing, Optional ByVal dDurata As Decimal = 0 _
                                         , Optional ByVal strOpNome As String = "") As Boolean
        Dim dPar As New CLE__CLDP, strDataPrev As String = "01011900", strOraPrev As String = "0000", strValue As String

        Try
            If strDitta = "" Then strDitta = DittaCorrente
            ' Without a start date, the defaults "01011900" and "0000" are sent, so the form gets
            ' a placeholder date and time.
            If dtDataOraStart <> Nothing Then
                strDataPrev = dtDataOraStart.ToString("ddMMyyyy")
                strOraPrev = dtDataOraStart.ToString("HHmm")
            End If

            dPar.dPar1 = 0
            If lCodCract = -1 Then lCodCract = 0 'Le attività predefinite nel sistema non siamo riusciti a identificarle in modo univoco, quindi li azzeriamo per non creare repliche
            'Nel caso di social lead 
            If lCodCract = 0 AndAlso oApp.User.SocialUser <> "I" Then
                Return True
            End If
            ' Layout: activity padded to nine digits, lead, opportunity, ddMMyyyy date, HHmm time,
            ' caller tag, duration. Example: activity 42 with no date gives
            ' "000000042;000000000;000000000;01011900;0000;BN__MENU;0".
            dPar.strParam = lCodCract.ToString("000000000") & ";" & lLead.ToString.PadLeft(9, "0"c) & ";" & lOpportun.ToString.PadLeft(9, "0"c) & ";" & strDataPrev & ";" & strOraPrev & ";" & "BN__MENU" & ";" & dDurata
            dPar.strPar2 = strOpNome
            oMenu.RunChild("SytaVan", "FRMCRCRA2", oApp.Tr(Me, 128910251869275205, "Gestione Attività"), strDitta, "", "BNCRCRAC", dPar, "", True, True)
            ' Reloading here lets the calendar show any changes made in the activity form.
            Call cePlanIS.GetData()
            Return True
        Catch ex As Exception
            strValue = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Function VisChiamata(ByVal strDitta As String, ByVal lCodlead As Integer, ByVal lAttivita As Integer, ByVal lCodchia As Integer) As Boolean
        Dim dPar As New CLE__CLDP, strValue As String
        Try
            ' Each code is zero-padded and cut to its last nine characters. Example: call 123 and
            ' activity 42 give "APAP;000000000;000000123;000000042;". lCodlead is not part of the
            ' string.
            dPar.strParam = "APAP;" & "".PadLeft(9, "0"c) & ";" & Strings.Right("".PadLeft(9, "0"c) & lCodchia.ToString(), 9) & ";" & Strings.Right("".PadLeft(9, "0"c) & lAttivita.ToString(), 9) & ";"
            ' When RunChild throws, control goes to the Catch and the function returns the default
            ' False.
            oMenu.RunChild("SytaVan", "FRMCSGCHI", oApp.Tr(Me, 129743057616568092, "Gestione Chiamate"), strDitta, "", "BNCSGCHI", dPar, "", True, False)
            Return True
        Catch ex As Exception
            strValue = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

End Class

''' <summary>
''' Serves the menu as its back end. Init reads the command line into the shared CLE__APP and opens
''' the administrative database DbAp. TestMenuAvviabile and InitEx then verify the operator through
''' CheckOperatore and open the company database Db with a current firm. CheckOperatore leaves the
''' operator's row in dttOperat, which the start-up steps read right after, so it must run first.
''' Data methods query DbAp for operators, settings, menus, recents and social tables, and Db for
''' firms, activities, articles and accounts. RunChild creates child forms, records them in oCld and
''' subscribes them to RemoteEvent.
''' </summary>
Public Class CLE__MENU
    ''' <summary>
    ''' Declared with ByRef e, so handlers receive the raiser's variable rather than a copy of the
    ''' reference.
    ''' </summary>
    Public Event RemoteEvent(ByVal sender As Object, ByRef e As NTSEventArgs)

    ''' <summary>
    ''' Set only by Init; every data method reads it, so Init must run before any of them.
    ''' </summary>
    Private oApp As CLE__APP = Nothing
    Private oEvnt As CLE__EVNT = Nothing
    ''' <summary>
    ''' Result of the latest CheckOperatore, replaced on every call, even when no operator matched.
    ''' </summary>
    Private dttOperat As DataTable = Nothing
    Private strDittaFormuleStd As String = ""

    Public frmBusnet As Form = Nothing
    Public frmBnMenu As Form = Nothing
    Public hwndBusnet As IntPtr = IntPtr.Zero
    Public hwndBnMenu As IntPtr = IntPtr.Zero

    Public ReadOnly Property App() As CLE__APP
        Get
            Return oApp
        End Get
    End Property

    ''' <summary>
    ''' Sender of the event being raised; it is Nothing outside ThrowRemoteEvent or when no sender
    ''' was given.
    ''' </summary>
    Public oMittenteRemoteEvent As Object = Nothing

    ''' <summary>oMittente: the form that raises the event; while it is handed round, that form's IsMyThrowRemoteEvent is True.</summary>
    Public Sub ThrowRemoteEvent(ByVal e As NTSEventArgs, Optional ByVal oMittente As Object = Nothing)
        ' The previous sender is kept so that a handler which raises a further event gets the
        ' outer sender back afterwards; Finally restores it even when a handler throws.
        Dim oMittentePrec As Object = oMittenteRemoteEvent
        oMittenteRemoteEvent = oMittente
        Try
            RaiseEvent RemoteEvent(Me, e)
        Finally
            oMittenteRemoteEvent = oMittentePrec
        End Try
    End Sub

    Private Sub Progresso(ByVal strMsg As String)
        ' Does nothing until Init has stored the event helper.
        If Not oEvnt Is Nothing Then oEvnt.ShowSharedMessage(strMsg)
    End Sub

#Region "Avvio e chiusura"
    ''' <summary>
    ''' Command line: /U:operator /P:password /A:company /PR:profile /R:program (with /RESTRICT the menu
    ''' stays hidden) /RP:program parameters /BATCH. Values with blanks go in double quotes.
    ''' </summary>
    Public Function Init(ByVal strParam As String, ByRef App As CLE__APP, ByRef Evnt As CLE__EVNT, ByRef strErr As String) As Boolean
        Try
            ' App and Evnt are ByRef, so objects created here go back to the caller, and caller
            ' and menu share the same instances.
            If App Is Nothing Then App = New CLE__APP
            If Evnt Is Nothing Then Evnt = New CLE__EVNT
            oApp = App
            oEvnt = Evnt

            ' Switch names match in any case, and a repeated switch keeps its last value.
            Dim hPar As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            ' Each match is '/' plus a word, optionally followed by ':' and a double-quoted or
            ' blank-free value. Example: '/U:op1 /A:"Ditta Uno" /BATCH' gives U = op1, A = Ditta
            ' Uno without the quotes, and BATCH = "".
            For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(strParam, "/(\w+)(?::(""[^""]*""|\S*))?")
                hPar(m.Groups(1).Value) = m.Groups(2).Value.Trim(""""c)
            Next
            Dim strVal As String = ""
            ' /RESTRICT and /BATCH count as set whenever present, whatever value follows; a
            ' missing /PR keeps the current Profilo.
            oApp.InitParametri(If(hPar.TryGetValue("U", strVal), strVal, ""), If(hPar.TryGetValue("P", strVal), strVal, ""), _
                               If(hPar.TryGetValue("A", strVal), strVal, ""), If(hPar.TryGetValue("PR", strVal), strVal, oApp.Profilo), _
                               If(hPar.TryGetValue("R", strVal), strVal, ""), hPar.ContainsKey("RESTRICT"), _
                               If(hPar.TryGetValue("RP", strVal), strVal, ""), hPar.ContainsKey("BATCH"))

            oApp.Dir = CLN__STD.dir
            oApp.NetDir = CLN__STD.dir
            oApp.ChildImageDir = System.IO.Path.Combine(CLN__STD.dir, "Images")
            ' Temporary SytaVan folder; CreateDirectory does nothing when it already exists.
            oApp.AscDir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "SytaVan")
            System.IO.Directory.CreateDirectory(oApp.AscDir)
            oApp.ErrorLogFile = System.IO.Path.Combine(oApp.AscDir, "errori.log")

            ' Must follow InitParametri, since /PR may change the profile that names these
            ' registry keys.
            oApp.ActKey.Demo = CLN__STD.GetSettingReg("Business", oApp.Profilo & "\ActKey", "Demo", "S")
            oApp.ActKey.Matricola = CLN__STD.GetSettingReg("Business", oApp.Profilo & "\ActKey", "Matricola", "0")
            oApp.ActKey.bRive = CLN__STD.GetSettingReg("Business", oApp.Profilo & "\ActKey", "Rive", "N")
            oApp.ActKey.Utenti = CLN__STD.NTSCInt(CLN__STD.GetSettingReg("Business", oApp.Profilo & "\ActKey", "Utenti", "0"))
            oApp.ActKey.MultiKey = CLN__STD.GetSettingReg("Business", oApp.Profilo & "\ActKey", "MultiKey", "N")

            ' The administrative database name comes from the cfg key DbAdmin; Apri only tests
            ' that a connection opens.
            oApp.DbAp = New CLA__DBAS(CLA__DBAS.LeggiCfg("DbAdmin"))
            If Not oApp.DbAp.Apri() Then
                strErr = "Impossibile aprire il database " & oApp.DbAp.Nome & vbCrLf & oApp.DbAp.UltimoErrore
                Return False
            End If
            ' Read with the operator name from /U, which is not yet checked, so an
            ' operator-specific Skin row applies if one exists.
            oApp.Style = GetSettingBus("BS--MENU", "OPZIONI", ".", "Skin", "", " ", "")
            Return True
        Catch ex As Exception
            strErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The parameters are not used; the check runs on the operator and password already in
    ''' oApp.User.
    ''' </summary>
    Public Function TestMenuAvviabile(ByVal strUser As String, ByVal strPwd As String, ByVal nTipo As Integer) As Boolean
        ' oApp.User.Nome is passed ByRef as the output name, so it takes the spelling stored in
        ' operat once the password matches.
        Dim nCheck As Integer = CheckOperatore(oApp.User.Nome, oApp.User.Pwd, oApp.User.Nome)
        ' Codes 0 and 2 let the menu start. For any other code the name becomes '..' plus the
        ' code, for example '..-2' for a disabled operator, so User.Nome carries the reason.
        If nCheck = -1 Or nCheck = -2 Or nCheck = 1 Or nCheck = 3 Then
            oApp.User.Nome = ".." & nCheck.ToString
            Return False
        End If
        ' Without /A the company is the operator's opazdefault, else the lowest company code
        ' linked in operazi. CheckOperatore has already returned 3 if the operator has no link at
        ' all.
        If oApp.Db.Nome = "" Then
            oApp.Db.Nome = NTSCStr(dttOperat.Rows(0)!opazdefault)
            If oApp.Db.Nome = "" Then oApp.Db.Nome = NTSCStr(oApp.DbAp.ExecuteScalar("SELECT MIN(oacodaz) FROM operazi WHERE oaopnome = @p0", oApp.User.Nome))
        End If
        Return True
    End Function

    Public Function InitEx(ByRef strErr As String, ByRef oMenu6 As Object) As Boolean
        Try
            Progresso("Identificazione operatore")
            If Not TestMenuAvviabile("", "", 0) Then Return False
            ' Checked again because the company may have just been chosen above; this call also
            ' refreshes dttOperat.
            Dim nCheck As Integer = CheckOperatore(oApp.User.Nome, oApp.User.Pwd, oApp.User.Nome)
            Dim dr As DataRow = dttOperat.Rows(0)
            oApp.User.NetOnly = True
            ' Profile details come from the operator row left in dttOperat by CheckOperatore.
            oApp.User.SocialUser = NTSCStr(dr!opsutipouser)
            oApp.User.CodGruppo = NTSCStr(dr!opgruppo)
            oApp.User.Gruppo = NTSCStr(dr!opgruppo)

            Progresso("Apertura database " & oApp.Db.Nome)
            ' A fresh object with the same name replaces the one from InitParametri, so no cached
            ' release carries over.
            oApp.Db = New CLA__DBAS(oApp.Db.Nome)
            If Not oApp.Db.Apri() Then
                strErr = "Impossibile aprire il database " & oApp.Db.Nome
                Return False
            End If
            ' A firm set earlier is kept; otherwise the lowest code is taken, and none when the
            ' table is empty.
            Dim dttDitte As DataTable = oApp.Db.OpenRecordset("SELECT codditt FROM tabanaz ORDER BY codditt")
            If oApp.Ditta = "" And dttDitte.Rows.Count > 0 Then oApp.SetDittaCorrente(NTSCStr(dttDitte.Rows(0)!codditt))
            ' A password about to expire is flagged by prefixing '..2' to the name, for example
            ' '..2ADMIN'. This is done last, after the name has served the queries above.
            If nCheck = 2 Then oApp.User.Nome = "..2" & oApp.User.Nome
            Return True
        Catch ex As Exception
            strErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Always succeeds, with no question to ask.
    ''' </summary>
    Public Function Start(ByRef strQuestion As String) As Boolean
        Progresso("Avvio")
        strQuestion = ""
        Return True
    End Function

    ''' <summary>
    ''' bAsk is not used: only the connection pools of both databases are cleared, and nothing
    ''' happens before Init.
    ''' </summary>
    Public Sub Fine(ByVal bAsk As Boolean)
        If oApp Is Nothing Then Return
        If Not oApp.Db Is Nothing Then oApp.Db.Chiudi()
        If Not oApp.DbAp Is Nothing Then oApp.DbAp.Chiudi()
    End Sub
#End Region

    Public Function CpuGetPcName() As String
        Return Environment.MachineName
    End Function

    Public Sub SetDittaformuleStd(ByVal strDitta As String)
        strDittaFormuleStd = strDitta
    End Sub

#Region "Operatori"
    ''' <summary>
    ''' 0 = ok, 2 = password about to expire, -1 = unknown operator or wrong password, -2 = not enabled,
    ''' 1 = password expired, 3 = not enabled on the current database or no database.
    ''' </summary>
    Public Function CheckOperatore(ByVal strNome As String, ByVal strPwd As String, Optional ByRef strNomeOut As String = "") As Integer
        Dim strPwdDb As String = ""
        ' The name match ignores case; the password comparison below does not.
        dttOperat = oApp.DbAp.OpenRecordset("SELECT * FROM operat WHERE lower(opnome) = lower(@p0)", strNome)
        If dttOperat.Rows.Count = 0 Then Return -1
        Dim dr As DataRow = dttOperat.Rows(0)
        ' A stored password that fails to decrypt counts as a wrong one.
        If Not PwdDeCript(NTSCStr(dr!oppasswd), strPwdDb) OrElse strPwdDb <> strPwd Then Return -1
        ' Set only after the password matches, so callers who pass their own name ByRef get the
        ' stored spelling.
        strNomeOut = NTSCStr(dr!opnome)
        If NTSCStr(dr!opabil) <> "S" Then Return -2
        ' Days left = last change + validity days - today. Example: a change 25 days ago with 30
        ' days of validity gives 5.
        Dim nGgResidui As Integer = CDate(dr!opdtpwd).AddDays(NTSCInt(dr!opggpwd)).Subtract(Date.Today).Days
        ' A validity of 0 or less disables expiry. With validity 30 and a change 31 days ago, days
        ' left is -1, so the result is 1.
        If NTSCInt(dr!opggpwd) > 0 And nGgResidui < 0 Then Return 1
        Dim strDb As String = ""
        If Not oApp.Db Is Nothing Then strDb = oApp.Db.Nome
        ' With no current company the operator needs any operazi link; with one, the operator
        ' needs a link to that company, in any case.
        If strDb = "" Then
            If oApp.DbAp.OpenRecordset("SELECT oacodaz FROM operazi WHERE oaopnome = @p0", strNomeOut).Rows.Count = 0 Then Return 3
        ElseIf oApp.DbAp.OpenRecordset("SELECT oacodaz FROM operazi WHERE oaopnome = @p0 AND lower(oacodaz) = lower(@p1)", strNomeOut, strDb).Rows.Count = 0 Then
            Return 3
        End If
        ' Checked after the company test, so 3 wins over 2; in the 5-day example this returns 2.
        If NTSCInt(dr!opggpwd) > 0 And nGgResidui <= 7 Then Return 2
        Return 0
    End Function

    Public Function CheckSaveNewPwd(ByVal strUser As String, ByVal strOldPwd As String, ByVal strNewPwd As String, ByRef strErr As String) As Boolean
        Dim nCheck As Integer = CheckOperatore(strUser, strOldPwd, strUser)
        ' Expired (1) or wrong-company (3) operators may still change the password; only unknown,
        ' wrong-password or disabled ones are refused. strUser also takes the stored spelling of
        ' the name here.
        If nCheck = -1 Or nCheck = -2 Then
            strErr = "Operatore inesistente o Password non corretta"
            Return False
        End If
        ' Compared in clear text, with case.
        If strNewPwd = strOldPwd Then
            strErr = "La nuova Password deve essere diversa da quella attuale"
            Return False
        End If
        Dim strCript As String = ""
        PwdCript(strNewPwd, strCript)
        ' opdtpwd is reset to today, so the expiry count starts again.
        oApp.DbAp.Execute("UPDATE operat SET oppasswd = @p0, opdtpwd = CURRENT_DATE WHERE opnome = @p1", strCript, strUser)
        Return True
    End Function

    Public Function LeggiAziendeOperatore(ByRef ds As DataSet, ByVal strNome As String, ByVal strPwd As String) As Boolean
        ' Any previous AZIENDE table is dropped first, so Add does not clash with an existing
        ' table name.
        If ds.Tables.Contains("AZIENDE") Then ds.Tables.Remove("AZIENDE")
        ' strNome takes the stored spelling when the password matches.
        Dim nCheck As Integer = CheckOperatore(strNome, strPwd, strNome)
        ' With -1 or -2 the filter uses an empty operator name instead of strNome; xxserver
        ' repeats the cfg DbServer value on every row.
        Dim dtt As DataTable = oApp.DbAp.OpenRecordset("SELECT a.azcodaz AS ""AzCodaz"", a.azdescr AS ""AzDescr"", @p1 AS ""xxserver"", o.opazdefault AS ""AzDefault"" " & _
            "FROM operazi z JOIN aziende a ON a.azcodaz = z.oacodaz JOIN operat o ON o.opnome = z.oaopnome " & _
            "WHERE z.oaopnome = @p0 ORDER BY a.azcodaz", IIf(nCheck = -1 Or nCheck = -2, "", strNome), CLA__DBAS.LeggiCfg("DbServer", "127.0.0.1"))
        dtt.TableName = "AZIENDE"
        ds.Tables.Add(dtt)
        Return dtt.Rows.Count > 0
    End Function

    Public Function ValCodiceDb(ByVal strCodice As String, ByVal strDitta As String, ByVal strTabella As String, ByVal strTipo As String, ByVal strDescr As String, _
                                ByRef dttOut As DataTable, ByVal s7 As String, ByVal s8 As String, ByVal s9 As String) As Boolean
        ' Only these three tables are handled; any other returns False and leaves dttOut as it
        ' was. OPERAT and AZIENDE ignore case, TABANAZ does not.
        Select Case strTabella.ToUpper
            Case "OPERAT"
                dttOut = oApp.DbAp.OpenRecordset("SELECT * FROM operat WHERE lower(opnome) = lower(@p0)", strCodice)
            Case "AZIENDE"
                dttOut = oApp.DbAp.OpenRecordset("SELECT * FROM aziende WHERE lower(azcodaz) = lower(@p0)", strCodice)
            Case "TABANAZ"
                dttOut = oApp.Db.OpenRecordset("SELECT * FROM tabanaz WHERE codditt = @p0", strCodice)
            Case Else
                Return False
        End Select
        Return dttOut.Rows.Count > 0
    End Function

    Public Function GetUserPalmari(ByRef dtt As DataTable) As Boolean
        ' Code and value are both the operator name, for enabled operators only.
        dtt = oApp.DbAp.OpenRecordset("SELECT opnome AS cod, opnome AS val FROM operat WHERE opabil = 'S' ORDER BY opnome")
        Return True
    End Function

    Public Function GetTabling(ByRef dtt As DataTable) As Boolean
        ' Clear and Merge refill the caller's own table, so dtt must already exist and keeps its
        ' instance.
        dtt.Clear()
        dtt.Merge(oApp.DbAp.OpenRecordset("SELECT tb_codling AS cod, tb_desling AS val, tb_vbname FROM tabling ORDER BY tb_codling"))
        Return True
    End Function
#End Region

#Region "Impostazioni"
    Public Function GetSettingBus(ByVal strProgr As String, ByVal strSez As String, ByVal strSottoSez As String, ByVal strChiave As String, _
                                  ByVal strDefault As String, ByVal strTipo As String, ByVal strDefault2 As String) As String
        ' The operator's own row comes before the global one: rgopnome is the operator or '', and
        ' DESC puts the non-empty name first. strTipo and strDefault2 are not used.
        Dim dtt As DataTable = oApp.DbAp.OpenRecordset("SELECT rgvalore FROM registro WHERE rgprogr = @p0 AND rgsez = @p1 AND rgsottosez = @p2 AND rgchiave = @p3 " & _
                                                       "AND rgopnome IN (@p4, '') ORDER BY rgopnome DESC", strProgr, strSez, strSottoSez, strChiave, oApp.User.Nome)
        If dtt.Rows.Count = 0 Then Return strDefault
        Return NTSCStr(dtt.Rows(0)!rgvalore)
    End Function

    ''' <summary>The first character of strMask1 "S" keeps the value for the current operator only.</summary>
    Public Sub SaveSettingBus(ByVal strProgr As String, ByVal strSez As String, ByVal strSottoSez As String, ByVal strChiave As String, ByVal strValore As String, _
                              ByVal strTipo As String, ByVal strMask1 As String, ByVal strMask2 As String, ByVal strMask3 As String)
        ' Example: strMask1 'SSS' stores the value under the operator, while 'NNN' stores it under
        ' '' for everyone; strTipo and the other masks are not used.
        Dim strOper As String = IIf(strMask1.StartsWith("S"), oApp.User.Nome, "").ToString
        ' Upserts on the five key columns, which PostgreSQL accepts only when registro has a
        ' unique constraint on exactly them.
        oApp.DbAp.Execute("INSERT INTO registro (rgprogr, rgsez, rgsottosez, rgchiave, rgopnome, rgvalore) VALUES (@p0, @p1, @p2, @p3, @p4, @p5) " & _
                          "ON CONFLICT (rgprogr, rgsez, rgsottosez, rgchiave, rgopnome) DO UPDATE SET rgvalore = @p5", strProgr, strSez, strSottoSez, strChiave, strOper, strValore)
    End Sub
#End Region

#Region "Social"
    Public oSocialColorButton As Color
    Public oSocialColorTitle As Color
    Public oSocialColorBack As Color
    Public oSocialColorBackAlt As Color
    Public oSocialColorButtonSelected As Color
    Public oSocialColorButtonOver As Color
    Public oSocialColorText As Color

    ''' <summary>
    ''' Replaced as a whole by SocialGetData.
    ''' </summary>
    Public dsSocial As New DataSet
    ''' <summary>
    ''' Cache for SocialGetDitte; the timer handler and SetAziendaDitta set it to Nothing to force a
    ''' new read.
    ''' </summary>
    Public dttSocialDitte As DataTable = Nothing
    Public bSocialforzaRefreshMessaggi As Boolean = False
    Public oCleComm As Object = Nothing

    Public Function getImagesDir() As String
        ' Always ends with the separator, so a file name can be appended directly.
        Return oApp.ChildImageDir & System.IO.Path.DirectorySeparatorChar
    End Function

    Public Sub timerDSCache_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' Only drops the cache; the next SocialGetDitte reads the firms again.
        dttSocialDitte = Nothing
        oApp.dtDSSharedDate = Now
    End Sub

    Public Sub LeggiOpzioniRegistroGlobali()
        oApp.Style = GetSettingBus("BS--MENU", "OPZIONI", ".", "Skin", "", " ", "")
        ' CBool of the stored text: '-1', the default, gives True and '0' gives False, while text
        ' such as 'S' throws.
        oApp.bSuonoMsgBox = CBool(GetSettingBus("OPZIONI", ".", ".", "BeepSuMessaggio", "-1", ".", "-1"))
    End Sub

    Public Function ModuliDittaDitt(ByVal strDitta As String) As Integer
        ' No row makes ExecuteScalar return Nothing, which is handed to NTSCInt.
        Return NTSCInt(oApp.Db.ExecuteScalar("SELECT tb_azmoduli FROM tabanaz WHERE codditt = @p0", strDitta))
    End Function

    Public Function ModuliSupDittaDitt(ByVal strDitta As String) As Integer
        Return NTSCInt(oApp.Db.ExecuteScalar("SELECT tb_azmodsup FROM tabanaz WHERE codditt = @p0", strDitta))
    End Function

    ''' <summary>strDitta = "": table of the administrative database; otherwise the rows of that firm in the company database.</summary>
    Public Function LeggiTabellaSemplice(ByVal strDitta As String, ByVal strTabella As String, ByRef ds As DataSet) As Boolean
        ' Table names cannot be parameters, so the name is limited to letters, digits and
        ' underscores before it goes into the SQL text. It is lowercased to match PostgreSQL's
        ' folding of unquoted names.
        If Not System.Text.RegularExpressions.Regex.IsMatch(strTabella, "^\w+$") Then Return False
        If ds Is Nothing Then ds = New DataSet
        If ds.Tables.Contains(strTabella) Then ds.Tables.Remove(strTabella)
        Dim dtt As DataTable
        If strDitta = "" Then
            dtt = oApp.DbAp.OpenRecordset("SELECT * FROM " & strTabella.ToLower & " ORDER BY 1")
        Else
            ' The firm variant needs a codditt column in that table; ORDER BY 1 sorts on the first
            ' column.
            dtt = oApp.Db.OpenRecordset("SELECT * FROM " & strTabella.ToLower & " WHERE codditt = @p0 ORDER BY 1", strDitta)
        End If
        dtt.TableName = strTabella
        ds.Tables.Add(dtt)
        Return True
    End Function

    Public Sub SocialGetData()
        Dim ds As New DataSet
        Dim dtt As DataTable = oApp.DbAp.OpenRecordset("SELECT opnome AS ""opNome"", opdescont AS ""opDescont"", opdescont2 AS ""opDescont2"", opsuimage AS ""opSuImage"", " & _
                                                       "opsutipouser AS ""opSutipouser"", opsumail AS ""opSumail"" FROM operat WHERE opnome = @p0", oApp.User.Nome)
        dtt.TableName = "OPERAT"
        ds.Tables.Add(dtt)
        dtt = oApp.Db.OpenRecordset("SELECT codditt, tb_azrags1 FROM tabanaz WHERE codditt = @p0", oApp.Ditta)
        dtt.TableName = "TABANAZ"
        ds.Tables.Add(dtt)
        ' Replaces the whole set, so code that still holds the old dsSocial keeps the old data.
        dsSocial = ds
    End Sub

    Public Function SocialGetDitte() As DataTable
        ' Read once and kept until the cache is cleared.
        If dttSocialDitte Is Nothing Then dttSocialDitte = oApp.Db.OpenRecordset("SELECT codditt, tb_azrags1 FROM tabanaz ORDER BY codditt")
        Return dttSocialDitte
    End Function

    Public Sub SocialSaveUserImage(ByVal strUser As String, ByVal strFileName As String)
        oApp.DbAp.Execute("UPDATE operat SET opsuimage = @p0 WHERE opnome = @p1", strFileName, strUser)
    End Sub

    ''' <summary>A password other than the one stored (encrypted) is taken as a new one in clear and encrypted.</summary>
    Public Function SocialSalvaUser(ByVal dr As DataRow) As Boolean
        If dr Is Nothing Then Return False
        Try
            Dim strPwd As String = NTSCStr(dr!oppasswd)
            ' If the row's password equals the stored encrypted text, it is written back as is;
            ' otherwise it is taken as new clear text and encrypted in place.
            If strPwd <> NTSCStr(oApp.DbAp.ExecuteScalar("SELECT oppasswd FROM operat WHERE opnome = @p0", NTSCStr(dr!opnome))) Then PwdCript(strPwd, strPwd)
            ' True only when an operat row was updated.
            Return oApp.DbAp.Execute("UPDATE operat SET opdescont = @p0, opdescont2 = @p1, opsumail = @p2, oppasswd = @p3, opsutipouser = @p4, opsuimage = @p5 WHERE opnome = @p6", _
                                     NTSCStr(dr!opdescont), NTSCStr(dr!opdescont2), NTSCStr(dr!opsumail), strPwd, NTSCStr(dr!opsutipouser), NTSCStr(dr!opsuimage), NTSCStr(dr!opnome)) > 0
        Catch ex As Exception
            CLN__STD.GestError(ex, Nothing, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function

    Public Sub SocialScollegaUser(ByVal strOpNome As String)
        oApp.DbAp.Execute("UPDATE operat SET opsutipouser = 'N' WHERE opnome = @p0", strOpNome)
    End Sub

    Public Sub SocialCancellaUser(ByVal strOpNome As String)
        ' Operators of type 'I' are kept, and so are rows with a NULL type, since NULL <> 'I' is
        ' not true.
        oApp.DbAp.Execute("DELETE FROM operat WHERE opnome = @p0 AND opsutipouser <> 'I'", strOpNome)
    End Sub

    Public Sub SocialCancellaRelaz(ByVal strUser1 As String, ByVal strUser2 As String)
        ' Deletes the relation in both directions.
        oApp.DbAp.Execute("DELETE FROM surelaz WHERE (sr_opnome = @p0 AND sr_opnome2 = @p1) OR (sr_opnome = @p1 AND sr_opnome2 = @p0)", strUser1, strUser2)
    End Sub

    Public Function SocialCaricaUserRelaz(ByVal strOpNome As String, ByRef dtt As DataTable) As Boolean
        ' Lists only relations the operator started (sr_opnome), not those that point at him.
        dtt = oApp.DbAp.OpenRecordset("SELECT o.opnome AS ""opNome"", o.opdescont AS ""opDescont"", o.opdescont2 AS ""opDescont2"", o.opsutipouser AS ""opSutipouser"" " & _
                                      "FROM surelaz r JOIN operat o ON o.opnome = r.sr_opnome2 WHERE r.sr_opnome = @p0 ORDER BY o.opdescont, o.opdescont2, o.opnome", strOpNome)
        Return True
    End Function

    ''' <summary>Default notification settings of the operator: rows chiave, valore.</summary>
    Public Sub SocialLeggiDefault(ByRef dtt As DataTable)
        dtt = oApp.DbAp.OpenRecordset("SELECT rgchiave AS chiave, rgvalore AS valore FROM registro WHERE rgprogr = @p0 AND rgsez = @p1 AND rgsottosez = '.' AND rgopnome = @p2 ORDER BY rgchiave", _
                                      "BS--SOCI", "PERMESSI", oApp.User.Nome)
    End Sub

    Public Sub SocialSalvaDefault(ByVal dtt As DataTable)
        If dtt Is Nothing Then Return
        For Each dr As DataRow In dtt.Rows
            If dr.RowState = DataRowState.Deleted Then Continue For
            ' Mask 'SSS' stores each value under the current operator, which matches the rgopnome
            ' filter of SocialLeggiDefault. Deleted rows are skipped because their fields cannot
            ' be read, so they stay in registro.
            SaveSettingBus("BS--SOCI", "PERMESSI", ".", NTSCStr(dr!chiave), NTSCStr(dr!valore), " ", "SSS", "NNN", "NNN")
        Next
    End Sub

    Public Sub SocialRicercaArticoli(ByVal strTesto As String, ByRef dtt As DataTable)
        ' ILIKE makes the substring match ignore case, and a '%' or '_' typed in strTesto acts as
        ' a wildcard; all firms of the database are searched.
        dtt = oApp.Db.OpenRecordset("SELECT codditt, ar_codart, ar_descr FROM artico WHERE ar_codart ILIKE '%' || @p0 || '%' OR ar_descr ILIKE '%' || @p0 || '%' " & _
                                    "ORDER BY codditt, ar_codart", strTesto.Trim)
    End Sub

    Public Sub SocialRicercaConti(ByVal strTesto As String, ByRef dtt As DataTable)
        ' The account code is cast to text so that typed digits match anywhere in it.
        dtt = oApp.Db.OpenRecordset("SELECT codditt, an_conto, an_tipo, an_descr1 FROM anagra WHERE an_descr1 ILIKE '%' || @p0 || '%' OR an_conto::text LIKE '%' || @p0 || '%' " & _
                                    "ORDER BY codditt, an_conto", strTesto.Trim)
    End Sub

    ''' <summary>The company database holds no documents: always an empty table with the columns callers read.</summary>
    Public Sub SocialRicercaDocumenti(ByVal strTesto As String, ByRef dtt As DataTable)
        dtt = New DataTable
        dtt.Columns.Add("codditt", GetType(String))
        dtt.Columns.Add("ar_codart", GetType(String))
    End Sub

    Public Sub SocialCercaListe(ByRef dtt As DataTable)
        dtt = oApp.DbAp.OpenRecordset("SELECT tb_codsuli, tb_dessuli FROM tabsuli WHERE tb_opnome = @p0 ORDER BY tb_codsuli", oApp.User.Nome)
    End Sub

    Public Sub SocialCreaNuovaLista()
        ' Each new list starts with the description 'Nuova lista' and belongs to the current
        ' operator.
        oApp.DbAp.Execute("INSERT INTO tabsuli (tb_dessuli, tb_opnome) VALUES (@p0, @p1)", "Nuova lista", oApp.User.Nome)
    End Sub

    Public Sub SocialRinominaLista(ByVal lLista As Integer, ByVal strNome As String)
        ' The operator filter limits renaming to the operator's own lists.
        oApp.DbAp.Execute("UPDATE tabsuli SET tb_dessuli = @p0 WHERE tb_codsuli = @p1 AND tb_opnome = @p2", strNome, lLista, oApp.User.Nome)
    End Sub

    ''' <summary>The list's relations stay, with no list.</summary>
    Public Sub SocialCancellaLista(ByVal lLista As Integer)
        ' Relations move to list 0 before the list row is deleted; 0 is also the value
        ' SocialCercaRelazioni treats as no list.
        oApp.DbAp.Execute("UPDATE surelaz SET sr_codsuli = 0 WHERE sr_opnome = @p0 AND sr_codsuli = @p1", oApp.User.Nome, lLista)
        oApp.DbAp.Execute("DELETE FROM tabsuli WHERE tb_codsuli = @p0 AND tb_opnome = @p1", lLista, oApp.User.Nome)
    End Sub

    ''' <summary>
    ''' bNuove = False: the operator's relations (of list lLista when > 0); True: the other social users not yet related.
    ''' Both filtered by strTesto on name and description.
    ''' </summary>
    Public Sub SocialCercaRelazioni(ByVal strTesto As String, ByVal bNuove As Boolean, ByVal lLista As Integer, ByRef dttUser As DataTable)
        Dim strSql As String = "SELECT o.opnome AS ""opNome"", o.opdescont AS ""opDescont"", o.opdescont2 AS ""opDescont2"", o.opsutipouser AS ""opSutipouser"", o.opsuimage AS ""opSuImage"" "
        If bNuove Then
            ' Candidates are enabled, are not the operator, have a social type other than 'N', and
            ' are not yet related by him.
            strSql &= "FROM operat o WHERE o.opnome <> @p0 AND o.opsutipouser <> 'N' AND o.opabil = 'S' " & _
                      "AND NOT EXISTS (SELECT 1 FROM surelaz r WHERE r.sr_opnome = @p0 AND r.sr_opnome2 = o.opnome) "
        Else
            ' An @p1 of 0 or less keeps every relation; otherwise only those in that list are
            ' kept.
            strSql &= "FROM surelaz r JOIN operat o ON o.opnome = r.sr_opnome2 WHERE r.sr_opnome = @p0 AND (@p1 <= 0 OR r.sr_codsuli = @p1) "
        End If
        ' Empty text keeps all rows. Otherwise the text may match the name or the two descriptions
        ' in either order: 'A B' matches descont 'A' with descont2 'B', and also descont 'B' with
        ' descont2 'A'. A NULL description part makes that concatenation NULL, so only the name
        ' can match.
        strSql &= "AND (@p2 = '' OR o.opnome ILIKE '%' || @p2 || '%' OR (o.opdescont || ' ' || o.opdescont2) ILIKE '%' || @p2 || '%' " & _
                  "OR (o.opdescont2 || ' ' || o.opdescont) ILIKE '%' || @p2 || '%') ORDER BY o.opdescont, o.opdescont2, o.opnome"
        ' lLista is always sent as @p1, though only the relations query reads it.
        dttUser = oApp.DbAp.OpenRecordset(strSql, oApp.User.Nome, lLista, strTesto.Trim)
    End Sub

    ''' <summary>The last lNum posts of the operator and of the users related to him, latest update first, each with its latest comment (spc_*, NULL when none); dttFiltri (column spt_opnome) keeps only those authors.</summary>
    Public Function SocialGetNotizie(ByVal lNum As Integer, ByVal dttFiltri As DataTable, ByRef dtt As DataTable) As Boolean
        ' The LATERAL subquery picks each post's newest comment, with ties broken by the higher
        ' comment id; LEFT JOIN ... ON true keeps posts that have no comments.
        Dim strSql As String = "SELECT spt_postid, spt_opnome, spt_dtorpost, spt_ultagg, spt_testo, c.spc_dtorcomm, c.spc_opnome, c.spc_testo FROM supost " & _
                               "LEFT JOIN LATERAL (SELECT spc_dtorcomm, spc_opnome, spc_testo FROM sucomm WHERE spc_postid = spt_postid ORDER BY spc_dtorcomm DESC, spc_commid DESC LIMIT 1) c ON true " & _
                               "WHERE (spt_opnome = @p0 OR spt_opnome IN (SELECT sr_opnome2 FROM surelaz WHERE sr_opnome = @p0)) "
        Dim lAutori As New List(Of String)
        If Not dttFiltri Is Nothing AndAlso dttFiltri.Columns.Contains("spt_opnome") Then
            For Each dr As DataRow In dttFiltri.Rows
                ' Deleted filter rows are skipped.
                If dr.RowState <> DataRowState.Deleted Then lAutori.Add(NTSCStr(dr!spt_opnome))
            Next
        End If
        ' The author filter narrows the operator-and-relations set and never adds other authors.
        If lAutori.Count > 0 Then strSql &= "AND spt_opnome = ANY(@p2) "
        strSql &= "ORDER BY spt_ultagg DESC, spt_postid DESC LIMIT @p1"
        ' @p2 is always sent, as an empty array when there is no filter.
        dtt = oApp.DbAp.OpenRecordset(strSql, oApp.User.Nome, lNum, lAutori.ToArray)
        Return True
    End Function

    ''' <summary>The last nVisibili messages sent or received by the operator, latest first, with their recipients.</summary>
    Public Function SocialGetMessaggi(ByRef dttMsg As DataTable, ByVal nVisibili As Integer, ByRef dttButtons As DataTable, ByRef bBtnRed As Boolean) As Boolean
        ' dttButtons and bBtnRed are not touched. xx_msgdestin joins the recipients alphabetically
        ' with ', ', and is NULL when there are none.
        dttMsg = oApp.DbAp.OpenRecordset("SELECT m.id AS ""ID"", m.last_update AS ""LAST_UPDATE"", m.em_opnome, m.em_dtorsent, m.em_testomsg, " & _
                                         "(SELECT string_agg(d.em_opdest, ', ' ORDER BY d.em_opdest) FROM sumessd d WHERE d.id = m.id) AS xx_msgdestin FROM sumess m " & _
                                         "WHERE m.em_opnome = @p0 OR EXISTS (SELECT 1 FROM sumessd d WHERE d.id = m.id AND d.em_opdest = @p0) " & _
                                         "ORDER BY m.last_update DESC, m.id DESC LIMIT @p1", oApp.User.Nome, nVisibili)
        Return True
    End Function

    Public Function SocialGetMessaggio(ByVal lId As Integer, ByRef dtt As DataTable) As Boolean
        ' Does not check that the operator sent or received the message.
        dtt = oApp.DbAp.OpenRecordset("SELECT id, em_opnome, em_dtorsent, em_testomsg FROM sumess WHERE id = @p0", lId)
        Return dtt.Rows.Count > 0
    End Function

    ''' <summary>A post and its comments, oldest comment first.</summary>
    Public Function SocialGetPost(ByVal lPostId As Integer, ByRef dttPost As DataTable, ByRef dttComm As DataTable) As Boolean
        dttPost = oApp.DbAp.OpenRecordset("SELECT spt_postid, spt_opnome, spt_dtorpost, spt_ultagg, spt_testo FROM supost WHERE spt_postid = @p0", lPostId)
        dttComm = oApp.DbAp.OpenRecordset("SELECT spc_opnome, spc_dtorcomm, spc_testo FROM sucomm WHERE spc_postid = @p0 ORDER BY spc_dtorcomm, spc_commid", lPostId)
        ' True when the post exists, whether or not it has comments.
        Return dttPost.Rows.Count > 0
    End Function

    Public Sub SocialNuovoPost(ByVal strTesto As String)
        oApp.DbAp.Execute("INSERT INTO supost (spt_opnome, spt_testo) VALUES (@p0, @p1)", oApp.User.Nome, strTesto)
    End Sub

    ''' <summary>Enabled operators of the current company, whose agenda can be shown.</summary>
    Public Sub SocialGetUserAgenda(ByVal strDitta As String, ByRef dtt As DataTable)
        ' strDitta is not used; the operators come from their links to the current company
        ' database name.
        dtt = oApp.DbAp.OpenRecordset("SELECT o.opnome AS ""opNome"", o.opdescont AS ""opDescont"", o.opdescont2 AS ""opDescont2"" FROM operat o " & _
                                      "JOIN operazi z ON z.oaopnome = o.opnome WHERE lower(z.oacodaz) = lower(@p0) AND o.opabil = 'S' ORDER BY o.opnome", oApp.Db.Nome)
    End Sub

    ''' <summary>
    ''' Activities of the firm between the two dates (actual date when done), of strOperat ("" = all):
    ''' those linked to a call when bChiamate, the others when bAppuntamenti or bAttivita.
    ''' </summary>
    Public Function SocialGetDataAgenda(ByVal strDitta As String, ByVal strDaData As String, ByVal strAData As String, ByVal strOperat As String, _
                                        ByVal bAppuntamenti As Boolean, ByVal bChiamate As Boolean, ByVal bAttivita As Boolean, ByRef dtt As DataTable) As Boolean
        ' The date tested is the execution date when cap_status is 'E', else the planned date; an
        ' activity with no cractp row counts as status 'D'. @p4 (bAppuntamenti Or bAttivita) keeps
        ' activities with no call, and @p5 keeps those linked to one, so bChiamate alone returns
        ' only call-linked activities. Both bounds lose their time part before binding.
        dtt = oApp.Db.OpenRecordset("SELECT c.codditt, c.ca_codcrac, COALESCE(h.op_codchia, 0) AS op_codchia, c.ca_oggetto, c.ca_note, c.ca_luogo, c.ca_opnomeinc, " & _
            "c.ca_opnomeinc AS xx_operat, c.ca_dataprev, c.ca_oraprev, c.ca_temppr, COALESCE(p.cap_status, 'D') AS cap_status, p.cap_dataes, " & _
            "COALESCE(p.cap_oraes, 0) AS cap_oraes, COALESCE(p.cap_tempes, 0) AS cap_tempes, COALESCE(t.tb_color, 0) AS tb_color, " & _
            "COALESCE(l.le_codlead, 0) AS le_codlead, COALESCE(l.le_descr1, '') AS le_descr1, COALESCE(l.le_indir, '') AS le_indir, COALESCE(l.le_citta, '') AS le_citta, " & _
            "COALESCE(l.le_telef, '') AS le_telef, COALESCE(l.le_faxtlx, '') AS le_faxtlx, COALESCE(l.le_cell, '') AS le_cell, COALESCE(l.le_email, '') AS le_email " & _
            "FROM cracti c LEFT JOIN cractp p ON p.codditt = c.codditt AND p.cap_codcrac = c.ca_codcrac " & _
            "LEFT JOIN tabtpac t ON t.codditt = c.codditt AND t.tb_codtpac = c.ca_codtpac " & _
            "LEFT JOIN lead l ON l.codditt = c.codditt AND l.le_codlead = c.ca_codlead " & _
            "LEFT JOIN chiamate h ON h.codditt = c.codditt AND h.op_codcrac = c.ca_codcrac " & _
            "WHERE c.codditt = @p0 AND (CASE WHEN p.cap_status = 'E' THEN p.cap_dataes ELSE c.ca_dataprev END) BETWEEN @p1 AND @p2 " & _
            "AND (@p3 = '' OR lower(c.ca_opnomeinc) = lower(@p3)) AND ((h.op_codchia IS NULL AND @p4) OR (h.op_codchia IS NOT NULL AND @p5)) " & _
            "ORDER BY c.ca_dataprev, c.ca_oraprev, c.ca_codcrac", _
            strDitta, NTSCDate(strDaData).Date, NTSCDate(strAData).Date, strOperat.Trim, bAppuntamenti Or bAttivita, bChiamate)
        Return True
    End Function

    ''' <summary>Planned date, time and length (hours in hundredths, as read by the agenda) of an activity.</summary>
    Public Function SocialSalvaAttivita(ByVal strDitta As String, ByVal lCodcrac As Integer, ByVal dtInizio As Date, ByVal dtFine As Date) As Boolean
        ' Times go as decimal hours rounded to hundredths. Example: a 14:30 start gives 14.5, and
        ' a span from 14:30 to 16:15 gives 1.75. Returns True when a row was updated; an end
        ' before the start gives a negative length.
        Return oApp.Db.Execute("UPDATE cracti SET ca_dataprev = @p0, ca_oraprev = @p1, ca_temppr = @p2 WHERE codditt = @p3 AND ca_codcrac = @p4", dtInizio.Date, _
                               Math.Round(CDec(dtInizio.TimeOfDay.TotalHours), 2), Math.Round(CDec((dtFine - dtInizio).TotalHours), 2), strDitta, lCodcrac) > 0
    End Function

    ''' <summary>The operator's next three activities to do in the current firm, the time read as hours in hundredths.</summary>
    Public Function GetProssimeAttivit(ByRef dtt As DataTable) As Boolean
        ' ca_oraprev 9.25 becomes round(555) = 555 minutes, shown as 09:15. Only status D, or no
        ' cractp row, from today on counts; the comparison is by date, so earlier hours of today
        ' still show. At most 3 rows are returned.
        dtt = oApp.Db.OpenRecordset("SELECT c.codditt, c.ca_codcrac, to_char(c.ca_dataprev + round(c.ca_oraprev * 60) * interval '1 minute', 'DD/MM/YYYY HH24:MI') AS xx_riga1, " & _
            "c.ca_oggetto AS xx_riga2, c.ca_note AS xx_descr FROM cracti c LEFT JOIN cractp p ON p.codditt = c.codditt AND p.cap_codcrac = c.ca_codcrac " & _
            "WHERE c.codditt = @p0 AND lower(c.ca_opnomeinc) = lower(@p1) AND COALESCE(p.cap_status, 'D') = 'D' AND c.ca_dataprev >= CURRENT_DATE " & _
            "ORDER BY c.ca_dataprev, c.ca_oraprev, c.ca_codcrac LIMIT 3", oApp.Ditta, oApp.User.Nome)
        Return True
    End Function
#End Region


#Region "Programmi figli"
    Public oCld As New CLE__CLD
    Public lReportsForm As New List(Of Integer)
    Public oChildModal As New List(Of FRM__CHIL)
    Public oChildPreload As New List(Of FRM__CHIL)
    Public oChildPreloadModal As New List(Of FRM__CHIL)
    Public strDisdetto As String = "N"
    Public strFormActiveWhenAppLostFocus As String = ""
    Public bAvviaAggLiveAutomatico As Boolean = False
    Public strIS_MsgChat As String = ""

    ''' <summary>
    ''' Starts a child program: the form class strModulo.strClasse of this assembly when it is here,
    ''' else the class strClasse of strNomeProg.dll in the program folder, else the external program strModulo.
    ''' </summary>
    Public Function RunChild(ByVal strModulo As String, ByVal strClasse As String, Optional ByRef strTitolo As String = "", Optional ByVal strDitta As String = "", _
                             Optional ByVal strX As String = "", Optional ByVal strNomeProg As String = "", Optional ByVal oParam As CLE__CLDP = Nothing, _
                             Optional ByVal strParam As String = "", Optional ByVal bModale As Boolean = False, Optional ByVal bY As Boolean = False, _
                             Optional ByRef nProcess As Integer = 0) As Boolean
        Try
            ' '§' is stripped, matching the lookups in CLE__CLD.
            strModulo = strModulo.Replace("§", "")
            ' Anything from the first ':' on is dropped, for example 'ABPROG:2' becomes 'ABPROG'.
            If strNomeProg.IndexOf(":") > -1 Then strNomeProg = strNomeProg.Substring(0, strNomeProg.IndexOf(":"))
            If strDitta = "" Then strDitta = oApp.Ditta
            ' No class means an external program: strModulo is started with strParam, and nProcess
            ' stays 0 when Process.Start returns no process object.
            If strClasse = "" Then
                Dim oProc As Process = Process.Start(strModulo, strParam)
                If Not oProc Is Nothing Then nProcess = oProc.Id
                SalvaRecent(strModulo, strModulo)
                Return True
            End If

            ' Looks for namespace.class in this assembly, ignoring case and returning Nothing
            ' rather than throwing.
            Dim tipo As Type = Reflection.Assembly.GetExecutingAssembly.GetType(strModulo & "." & strClasse, False, True)
            Dim strDll As String = System.IO.Path.Combine(oApp.Dir, strNomeProg & ".dll")
            If tipo Is Nothing AndAlso strNomeProg <> "" AndAlso System.IO.File.Exists(strDll) Then
                ' Falls back to the named DLL in the program folder and takes the first type whose
                ' simple name matches in any case.
                tipo = Reflection.Assembly.LoadFrom(strDll).GetTypes.FirstOrDefault(Function(t) String.Compare(t.Name, strClasse, True) = 0)
            End If
            If tipo Is Nothing Then
                oApp.MsgBoxErr("Programma non trovato: " & strModulo & "." & strClasse)
                Return False
            End If

            ' A type that is not an FRM__CHIL makes CType throw; the Catch below reports it and
            ' returns False.
            Dim frmChild As FRM__CHIL = CType(Activator.CreateInstance(tipo), FRM__CHIL)
            ' Late bound, so that a form's own Init (which builds its controls) runs.
            CType(frmChild, Object).Init(Me, oParam, strDitta, Nothing)
            If strTitolo <> "" Then frmChild.Text = strTitolo
            ' The register key is the DLL program name when one is given, else the module.
            Dim strServer As String = IIf(strNomeProg <> "", strNomeProg, strModulo).ToString
            Dim nIstanza As Integer = oCld.AddChild(strServer, strClasse, frmChild)
            ' The recent key is 'server.class' unless the class equals 'FRM' plus the program name
            ' from its third character on. Example: program 'ABSTAN' with class 'FRMSTAN' stores
            ' 'ABSTAN', and with 'FRMOTHER' stores 'ABSTAN.FRMOTHER'. Math.Min keeps Substring in
            ' range for names shorter than two characters.
            SalvaRecent(IIf(strNomeProg <> "" And "FRM" & strNomeProg.Substring(Math.Min(2, strNomeProg.Length)) <> strClasse.ToUpper, strServer & "." & strClasse, strServer).ToString, frmChild.Text)
            ' Raised before the new child subscribes below, so the child does not receive its own
            ' ADDPASSAA; the text is title|server|class|form name|instance.
            ThrowRemoteEvent(New NTSEventArgs("ADDPASSAA", frmChild.Text & "|" & strServer & "|" & strClasse & "|" & frmChild.Name & "|" & nIstanza.ToString))
            AddHandler RemoteEvent, AddressOf frmChild.GestisciEventiEntity
            ' Unsubscribes on close so that a closed form gets no more events.
            AddHandler frmChild.FormClosed, Sub() RemoveHandler RemoteEvent, AddressOf frmChild.GestisciEventiEntity
            ' A modal child blocks here, sits in oChildModal while shown and is disposed
            ' afterwards; a modeless one stays open and is not tracked there.
            If bModale Then
                oChildModal.Add(frmChild)
                frmChild.ShowDialog()
                oChildModal.Remove(frmChild)
                frmChild.Dispose()
            Else
                frmChild.Show()
            End If
            Return True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function

    ' The description is the program's menu item, else the window title, else the program.
    Private Sub SalvaRecent(ByVal strProgr As String, ByVal strDescr As String)
        ' Matches the program alone or program.param, ignoring case, and the first menu match
        ' wins.
        Dim strVoce As String = NTSCStr(oApp.DbAp.ExecuteScalar("SELECT mndescr FROM menu WHERE upper(mnprogr) = upper(@p0) OR upper(mnprogr || '.' || mnparam) = upper(@p0) LIMIT 1", strProgr))
        If strVoce <> "" Then strDescr = strVoce
        If strDescr = "" Then strDescr = strProgr
        ' Keeps one row per operator and program: a repeat updates the description and the time of
        ' use, which needs a unique constraint on (rcopnome, rcprogr).
        oApp.DbAp.Execute("INSERT INTO recenti (rcopnome, rcprogr, rcdescr, rcdtuso) VALUES (@p0, @p1, @p2, now()) " & _
                          "ON CONFLICT (rcopnome, rcprogr) DO UPDATE SET rcdescr = @p2, rcdtuso = now()", oApp.User.Nome, strProgr, strDescr)
    End Sub

    Public Function GetRecent(ByRef ary As ArrayList, ByVal bTutti As Boolean) As Boolean
        ary = New ArrayList
        For Each dr As DataRow In oApp.DbAp.OpenRecordset("SELECT rcdescr, rcprogr FROM recenti WHERE rcopnome = @p0 ORDER BY rcdtuso DESC LIMIT 10", oApp.User.Nome).Rows
            ' Returns at most the 10 latest. Each entry is the description, 100 spaces, ' |' and
            ' then the program, so the program is the text after ' |'.
            ary.Add(NTSCStr(dr!rcdescr) & Space(100) & " |" & NTSCStr(dr!rcprogr))
        Next
        Return ary.Count > 0
    End Function

    Public Sub PassaA(ByVal strServer As String, ByVal strClasse As String, ByVal nIstanza As Integer)
        oCld.PassaA(strServer, strClasse, nIstanza)
    End Sub

    Public Sub ChildCacheDeleteAll()
        ' ToList copies both caches before disposing; then both lists are emptied.
        For Each frm As FRM__CHIL In oChildPreload.Concat(oChildPreloadModal).ToList
            frm.Dispose()
        Next
        oChildPreload.Clear()
        oChildPreloadModal.Clear()
    End Sub

    Public Sub ChildCacheDeleteUnused()
        ' Clears every cached form, used or not.
        ChildCacheDeleteAll()
    End Sub
#End Region

#Region "Menu"
    Public Sub InitVociMenu(ByRef dtMenu As DataTable)
        ' mnlivello is cast to text, and rows come ordered by level and then by the three position
        ' columns.
        dtMenu = oApp.DbAp.OpenRecordset("SELECT mnprogr AS ""MnProgr"", mndescr AS ""MnDescr"", mnparam AS ""MnParam"", mnlivello::text AS ""MnLivello"", " & _
                                         "mnliv1 AS ""MnLiv1"", mnliv2 AS ""MnLiv2"", mnliv3 AS ""MnLiv3"", mncodstringa, mncaption AS ""MnCaption"" " & _
                                         "FROM menu ORDER BY mnlivello, mnliv1, mnliv2, mnliv3")
    End Sub

    Public Function GetMnuOperatCustom(ByVal strUser As String, ByRef dtt As DataTable) As Boolean
        ' Returns only level-1 custom rows, ordered by position.
        dtt = oApp.DbAp.OpenRecordset("SELECT mnodescr AS mndescr, mnoprogr AS mnprogr FROM menuoper WHERE mnoopnome = @p0 AND mnolivellopr = 1 ORDER BY mnoliv1pr", strUser)
        Return True
    End Function

    Public Function SetMnuOperatCustom(ByVal strUser As String, ByVal tb As DataTable) As Boolean
        ' Every level-1 row of the operator is deleted and rebuilt from tb. tb must have the
        ' columns livellopr, liv1pr, liv2pr, descr, progr, livello, liv1, liv2 and liv3.
        oApp.DbAp.Execute("DELETE FROM menuoper WHERE mnoopnome = @p0 AND mnolivellopr = 1", strUser)
        For Each dr As DataRow In tb.Rows
            oApp.DbAp.Execute("INSERT INTO menuoper (mnoopnome, mnolivellopr, mnoliv1pr, mnoliv2pr, mnodescr, mnoprogr, mnolivello, mnoliv1, mnoliv2, mnoliv3) " & _
                              "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)", strUser, NTSCInt(dr!livellopr), NTSCInt(dr!liv1pr), NTSCInt(dr!liv2pr), _
                              NTSCStr(dr!descr), NTSCStr(dr!progr), NTSCInt(dr!livello), NTSCInt(dr!liv1), NTSCInt(dr!liv2), NTSCInt(dr!liv3))
        Next
        Return True
    End Function
#End Region

#Region "Aziende e ditte"
    Public Function ScegliDaElenco(ByVal strTitolo As String, ByVal dtt As DataTable, ByVal strCodice As String, ByVal strDescr As String, ByVal strAttuale As String) As String
        Using frm As New Form With {.Text = strTitolo, .Size = New Size(320, 300), .StartPosition = FormStartPosition.CenterScreen, .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False}
            Dim liElenco As New ListBox With {.Dock = DockStyle.Fill, .DataSource = dtt, .DisplayMember = strDescr, .ValueMember = strCodice}
            Dim cmdOk As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
            frm.Controls.Add(liElenco)
            frm.Controls.Add(cmdOk)
            frm.AcceptButton = cmdOk
            ' A double-click closes the dialog with OK, like the button.
            AddHandler liElenco.DoubleClick, Sub() frm.DialogResult = DialogResult.OK
            ' The current code is selected once the form is shown, when the list is bound to dtt.
            AddHandler frm.Shown, Sub() liElenco.SelectedValue = strAttuale
            ' Cancelling, closing the window or having no selection all return "".
            If frm.ShowDialog() <> DialogResult.OK OrElse liElenco.SelectedValue Is Nothing Then Return ""
            Return NTSCStr(liElenco.SelectedValue)
        End Using
    End Function

    Public Function CambioDitta(ByVal oPar As Object, ByVal strDittaCorrente As String, ByVal strProgramma As String, ByVal strX As String, _
                                ByVal n1 As Integer, ByVal n2 As Integer, ByVal n3 As Integer, ByVal n4 As Integer, ByVal n5 As Integer, ByVal n6 As Integer, _
                                ByVal b1 As Boolean, ByVal b2 As Boolean) As String
        ' Every parameter but strDittaCorrente is ignored; the choice covers all firms of the
        ' company database.
        Return ScegliDaElenco("Cambio ditta", oApp.Db.OpenRecordset("SELECT codditt, tb_azrags1 FROM tabanaz ORDER BY codditt"), "codditt", "tb_azrags1", strDittaCorrente)
    End Function

    Public Function IsDbMultiDitta(ByVal strDb As String) As Boolean
        ' True with more than one firm; it opens its own connection to strDb.
        Return NTSCInt(New CLA__DBAS(strDb).ExecuteScalar("SELECT COUNT(*) FROM tabanaz")) > 1
    End Function

    Public Function SetAziendaDitta(ByVal strAzienda As String, ByVal strDitta As String, ByRef strModuliNonAbilitati As String) As Boolean
        Dim oDb As New CLA__DBAS(strAzienda)
        ' On failure the connection error goes back in strModuliNonAbilitati and the current
        ' database is kept.
        If Not oDb.Apri() Then
            strModuliNonAbilitati = oDb.UltimoErrore
            Return False
        End If
        ' With no firm given, the lowest code is taken.
        If strDitta = "" Then strDitta = NTSCStr(oDb.ExecuteScalar("SELECT MIN(codditt) FROM tabanaz"))
        ' From here on, every Db query goes to the new company, and the social firm cache is
        ' dropped to match.
        oApp.Db = oDb
        oApp.SetDittaCorrente(strDitta)
        dttSocialDitte = Nothing
        Return True
    End Function

    Public Sub AddNewDitt(ByVal strServer As String, ByVal strUtente As String, ByVal strPwd As String, ByVal strDb As String, ByVal strDitta As String)
        ' A firm value of DELETE, in any case, removes the company. Otherwise the company is added
        ' or renamed with strDitta as its description and linked to the current operator, and an
        ' existing link is left as is. strServer, strUtente and strPwd are not used.
        If strDitta.ToUpper = "DELETE" Then
            oApp.DbAp.Execute("DELETE FROM aziende WHERE azcodaz = @p0", strDb)
        Else
            oApp.DbAp.Execute("INSERT INTO aziende (azcodaz, azdescr) VALUES (@p0, @p1) ON CONFLICT (azcodaz) DO UPDATE SET azdescr = @p1", strDb, strDitta)
            oApp.DbAp.Execute("INSERT INTO operazi (oaopnome, oacodaz) VALUES (@p0, @p1) ON CONFLICT DO NOTHING", oApp.User.Nome, strDb)
        End If
    End Sub
#End Region

#Region "Controlli di avvio"
    Public Function CheckDbFreeSpace(ByVal bDbAp As Boolean, ByRef dFree As Decimal) As String
        ' Free bytes on the drive that holds the temp folder; under 100,000,000 a warning is
        ' returned, else "".
        dFree = New System.IO.DriveInfo(System.IO.Path.GetPathRoot(System.IO.Path.GetTempPath())).AvailableFreeSpace
        If dFree < 100000000D Then Return "Attenzione: lo spazio libero per il database è inferiore a 100 MB"
        Return ""
    End Function

    Public Function CheckBackup(ByVal bDbAp As Boolean) As String
        Return ""
    End Function

    Public Function CheckVersDbNet2012(ByVal bDbAp As Boolean) As Boolean
        ' False only when the release text contains '2013 BETA', in any case; an empty release
        ' gives True.
        Return IIf(bDbAp, oApp.DbAp, oApp.Db).Release.ToUpper.IndexOf("2013 BETA") < 0
    End Function

    Public Sub CheckGPVDisconnesso()
    End Sub

    Public Function CheckLiveUpdateAbilitato(ByVal bMsg As Boolean) As Boolean
        ' Any stored value other than 'N' counts as enabled.
        Return GetSettingReg("Business", oApp.Profilo & "\Busagg", "BusAggLive", "N") <> "N"
    End Function

    Public Sub AvviaLiveUpdate(ByVal bInterattivo As Boolean)
        ' Only broadcasts BUSAGGLIVE to the RemoteEvent handlers.
        ThrowRemoteEvent(New NTSEventArgs("BUSAGGLIVE", ""))
    End Sub

    Public Function Remoting(ByVal strModulo As String, ByRef strServer As String, ByRef strPorta As String) As Boolean
        Return False
    End Function
#End Region

#Region "Proprieta'"
    Public Function GetLastBackupDate(ByVal strDb As String, ByVal bLog As Boolean, ByVal dtDefault As DateTime) As String
        Return ""
    End Function

    Public Sub GetVerArchivi(ByRef strVerAz As String, ByRef strVerProc As String, ByRef strVerModAz As String, ByRef strVerModProc As String)
        ' Returns the company and administrative releases; both module versions are the same
        ' constant.
        strVerAz = oApp.Db.Release
        strVerProc = oApp.DbAp.Release
        strVerModAz = oApp.BUSNET_SERVICERELEASE
        strVerModProc = oApp.BUSNET_SERVICERELEASE
    End Sub

    Public ReadOnly Property CheckInstallazionePersonalizzata() As Boolean
        Get
            ' CBool of the stored text, '0' by default, so False unless set.
            Return CBool(GetSettingBus("OPZIONI", ".", ".", "InstallazionePersonalizzata", "0", " ", "0"))
        End Get
    End Property

    Public Sub RitornaDatiNuovoOperatore(ByVal strNome As String, ByRef dtt As DataTable)
        dtt = oApp.DbAp.OpenRecordset("SELECT opcodling AS ""OpCodling"", opgruppo AS ""OpGruppo"", opruolo AS ""OpRuolo"" FROM operat WHERE lower(opnome) = lower(@p0)", strNome)
    End Sub

    Public Sub GetDitteAbilitate(ByVal str1 As String, ByVal str2 As String, ByVal strChild As String, ByVal n1 As Integer, ByVal n2 As Integer, ByVal n3 As Integer, _
                                 ByVal n4 As Integer, ByVal n5 As Integer, ByVal n6 As Integer, ByRef ds As DataSet)
        If ds.Tables.Contains("DITTE") Then ds.Tables.Remove("DITTE")
        ' Replaces DITTE with every firm of the company database; the other parameters are not
        ' used.
        Dim dtt As DataTable = oApp.Db.OpenRecordset("SELECT codditt AS tb_codice, tb_azrags1 FROM tabanaz ORDER BY codditt")
        dtt.TableName = "DITTE"
        ds.Tables.Add(dtt)
    End Sub
#End Region

#Region "Licenza e stampe"
    Public Function InitFriend_CallWebService(ByVal bInterattivo As Boolean, ByVal bAcquista As Boolean, ByVal bAttiva As Boolean, ByVal bRevocaDisdetta As Boolean, _
                                              ByVal strMatricola As String, ByVal strPIVA As String, ByVal strTel As String, ByVal strFax As String, ByVal strEmail As String, _
                                              ByVal strProv As String, ByVal strCap As String, ByVal strCitta As String, ByVal strIndirizzo As String, ByVal nUtenti As Integer, _
                                              ByVal strRagSocRiv As String, ByVal strLegaleRapp As String, ByVal strDesAttivita As String, ByVal strX As String) As Boolean
        ' Precedence is buy, then activate, then revoke cancellation, else verify; for example,
        ' bAcquista and bAttiva both True give ACQUISTO.
        Dim strAzione As String = IIf(bAcquista, "ACQUISTO", IIf(bAttiva, "ATTIVAZIONE", IIf(bRevocaDisdetta, "REVOCADISDETTA", "VERIFICA"))).ToString
        Dim hDati As New Dictionary(Of String, String) From {{"Matricola", strMatricola}, {"PartitaIva", strPIVA}, {"Tel", strTel}, {"Fax", strFax}, {"Email", strEmail}, _
            {"Provincia", strProv}, {"Cap", strCap}, {"Citta", strCitta}, {"Indirizzo", strIndirizzo}, {"Utenti", nUtenti.ToString}, {"Rivenditore", strRagSocRiv}, _
            {"LegaleRapp", strLegaleRapp}, {"Attivita", strDesAttivita}}
        Dim strRisposta As String = ""
        Dim bOk As Boolean = New ServizioLicenze.ServizioLicenze().Invia(strAzione, hDati, strRisposta)
        If bInterattivo Then
            ' The reply is shown only when interactive; bOk is returned either way.
            If bOk Then oApp.MsgBoxInfo(strRisposta) Else oApp.MsgBoxErr(strRisposta)
        End If
        Return bOk
    End Function

    Public Function GetProvince(ByRef dtt As DataTable) As Boolean
        dtt = oApp.DbAp.OpenRecordset("SELECT tb_codprov AS cod, tb_desprov AS val FROM tabprov ORDER BY tb_desprov")
        Return True
    End Function

    Public ReadOnly Property CrpeVersion() As String
        Get
            Return CrystalDecisions.CrystalReports.Engine.PrintJobs.Versione
        End Get
    End Property

    Public Sub ReportPECloseJob(ByVal nJob As Integer)
        CrystalDecisions.CrystalReports.Engine.PrintJobs.Close(nJob)
    End Sub

    Public Sub ReportPEExportPreviewToPdf(ByVal nJob As Integer, ByVal strFile As String)
        CrystalDecisions.CrystalReports.Engine.PrintJobs.Item(nJob).ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, strFile)
    End Sub
#End Region

#Region "Menu dock"
    Public Function GetVociMenuDock(ByRef dtt As DataTable) As Boolean
        ' Level-2 rows with item 0 are the dock menus themselves, one per mnoliv1pr; their items
        ' have mnoliv2pr above 0.
        dtt = oApp.DbAp.OpenRecordset("SELECT mnoliv1pr AS ""MnoLiv1pr"", mnodescr AS ""MnoDescr"" FROM menuoper WHERE mnoopnome = @p0 AND mnolivellopr = 2 AND mnoliv2pr = 0 ORDER BY mnoliv1pr", oApp.User.Nome)
        Return True
    End Function

    Private Function SelectVociDock(ByVal strCampi As String) As String
        ' Joins each dock item to its menu entry by the four position columns, so items with no
        ' matching menu row drop out.
        Return "SELECT " & strCampi & " FROM menuoper o JOIN menu m ON m.mnlivello = o.mnolivello AND m.mnliv1 = o.mnoliv1 AND m.mnliv2 = o.mnoliv2 AND m.mnliv3 = o.mnoliv3 " & _
               "WHERE o.mnoopnome = @p0 AND o.mnolivellopr = 2 AND o.mnoliv1pr = @p1 AND o.mnoliv2pr > 0 ORDER BY o.mnoliv2pr"
    End Function

    Public Function GetSubMenuDock(ByVal nMenu As Integer, ByRef dtt As DataTable) As Boolean
        dtt = oApp.DbAp.OpenRecordset(SelectVociDock("o.mnodescr AS ""MnDescr"", m.mnprogr AS ""MnProgr"", m.mnparam AS ""MnParam"""), oApp.User.Nome, nMenu)
        Return True
    End Function

    Public Function GetAvvioVeloceMenuDock(ByVal nMenu As Integer, ByRef dtt As DataTable) As Boolean
        ' Builds the same key shape as SalvaRecent: the program, or program.param when a parameter
        ' exists.
        dtt = oApp.DbAp.OpenRecordset(SelectVociDock("CASE WHEN m.mnparam = '' THEN m.mnprogr ELSE m.mnprogr || '.' || m.mnparam END AS mnprogr"), oApp.User.Nome, nMenu)
        Return True
    End Function

    Public Sub RenameMenuDock(ByVal nMenu As Integer, ByVal strNome As String)
        ' Upserts the dock header row (item 0) with the new name.
        oApp.DbAp.Execute("INSERT INTO menuoper (mnoopnome, mnolivellopr, mnoliv1pr, mnoliv2pr, mnodescr) VALUES (@p0, 2, @p1, 0, @p2) " & _
                          "ON CONFLICT (mnoopnome, mnolivellopr, mnoliv1pr, mnoliv2pr) DO UPDATE SET mnodescr = @p2", oApp.User.Nome, nMenu, strNome)
    End Sub

    Public Sub DeleteItemDock(ByVal nMenu As Integer, ByVal strDescr As String)
        ' Menu 0 means the recent list, where the description selects the rows to delete.
        If nMenu = 0 Then
            oApp.DbAp.Execute("DELETE FROM recenti WHERE rcopnome = @p0 AND rcdescr = @p1", oApp.User.Nome, strDescr)
            Return
        End If
        oApp.DbAp.Execute("DELETE FROM menuoper WHERE mnoopnome = @p0 AND mnolivellopr = 2 AND mnoliv1pr = @p1 AND mnoliv2pr > 0 AND mnodescr = @p2", oApp.User.Nome, nMenu, strDescr)
    End Sub

    Public Function GetNewItemDock(ByVal nMenu As Integer) As Integer
        ' Returns the highest item number in the dock menu, or 0 when it has none.
        Return NTSCInt(oApp.DbAp.ExecuteScalar("SELECT COALESCE(MAX(mnoliv2pr), 0) FROM menuoper WHERE mnoopnome = @p0 AND mnolivellopr = 2 AND mnoliv1pr = @p1", oApp.User.Nome, nMenu))
    End Function

    Public Sub DeleteRecordDock(ByVal nMenu As Integer)
        ' Deletes every item but keeps the header row.
        oApp.DbAp.Execute("DELETE FROM menuoper WHERE mnoopnome = @p0 AND mnolivellopr = 2 AND mnoliv1pr = @p1 AND mnoliv2pr > 0", oApp.User.Nome, nMenu)
    End Sub

    Public Function GetMenuitemFromNameDock(ByVal strLiv1 As String, ByVal strLiv2 As String, ByRef dtt As DataTable) As Boolean
        ' Both program and parameter must match, ignoring case.
        dtt = oApp.DbAp.OpenRecordset("SELECT mndescr AS ""MnDescr"", mnlivello AS ""MnLivello"", mnliv1 AS ""MnLiv1"", mnliv2 AS ""MnLiv2"", mnliv3 AS ""MnLiv3"" " & _
                                      "FROM menu WHERE upper(mnprogr) = upper(@p0) AND upper(mnparam) = upper(@p1)", strLiv1, strLiv2)
        Return True
    End Function

    Public Sub AddItemMenuDock(ByVal nMenu As Integer, ByVal nItem As Integer, ByVal strDescr As String, ByVal strLivello As String, _
                               ByVal strLiv1 As String, ByVal strLiv2 As String, ByVal strLiv3 As String)
        ' Level and positions arrive as text and are converted with NTSCInt before binding.
        oApp.DbAp.Execute("INSERT INTO menuoper (mnoopnome, mnolivellopr, mnoliv1pr, mnoliv2pr, mnodescr, mnolivello, mnoliv1, mnoliv2, mnoliv3) " & _
                          "VALUES (@p0, 2, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", oApp.User.Nome, nMenu, nItem, strDescr, NTSCInt(strLivello), NTSCInt(strLiv1), NTSCInt(strLiv2), NTSCInt(strLiv3))
    End Sub
#End Region
End Class

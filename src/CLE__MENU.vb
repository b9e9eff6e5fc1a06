Public Class CLE__MENU
    Public Event RemoteEvent(ByVal sender As Object, ByRef e As NTSEventArgs)

    Private oApp As CLE__APP = Nothing
    Private oEvnt As CLE__EVNT = Nothing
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

    Public Sub ThrowRemoteEvent(ByVal e As NTSEventArgs)
        RaiseEvent RemoteEvent(Me, e)
    End Sub

    Private Sub Progresso(ByVal strMsg As String)
        If Not oEvnt Is Nothing Then oEvnt.ShowSharedMessage(strMsg)
    End Sub

#Region "Avvio e chiusura"
    ''' <summary>
    ''' Command line: /U:operator /P:password /A:company /PR:profile /R:program (with /RESTRICT the menu
    ''' stays hidden) /RP:program parameters /BATCH. Values with blanks go in double quotes.
    ''' </summary>
    Public Function Init(ByVal strParam As String, ByRef App As CLE__APP, ByRef Evnt As CLE__EVNT, ByRef strErr As String) As Boolean
        Try
            If App Is Nothing Then App = New CLE__APP
            If Evnt Is Nothing Then Evnt = New CLE__EVNT
            oApp = App
            oEvnt = Evnt

            Dim hPar As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(strParam, "/(\w+)(?::(""[^""]*""|\S*))?")
                hPar(m.Groups(1).Value) = m.Groups(2).Value.Trim(""""c)
            Next
            Dim strVal As String = ""
            oApp.InitParametri(If(hPar.TryGetValue("U", strVal), strVal, ""), If(hPar.TryGetValue("P", strVal), strVal, ""), _
                               If(hPar.TryGetValue("A", strVal), strVal, ""), If(hPar.TryGetValue("PR", strVal), strVal, oApp.Profilo), _
                               If(hPar.TryGetValue("R", strVal), strVal, ""), hPar.ContainsKey("RESTRICT"), _
                               If(hPar.TryGetValue("RP", strVal), strVal, ""), hPar.ContainsKey("BATCH"))

            oApp.Dir = CLN__STD.dir
            oApp.ChildImageDir = System.IO.Path.Combine(CLN__STD.dir, "Images")
            oApp.AscDir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "SytaVan")
            System.IO.Directory.CreateDirectory(oApp.AscDir)
            oApp.ErrorLogFile = System.IO.Path.Combine(oApp.AscDir, "errori.log")

            oApp.ActKey.Demo = CLN__STD.GetSettingReg("Business", oApp.Profilo & "\ActKey", "Demo", "S")
            oApp.ActKey.Matricola = CLN__STD.GetSettingReg("Business", oApp.Profilo & "\ActKey", "Matricola", "0")
            oApp.ActKey.bRive = CLN__STD.GetSettingReg("Business", oApp.Profilo & "\ActKey", "Rive", "N")
            oApp.ActKey.Utenti = CLN__STD.NTSCInt(CLN__STD.GetSettingReg("Business", oApp.Profilo & "\ActKey", "Utenti", "0"))
            oApp.ActKey.MultiKey = CLN__STD.GetSettingReg("Business", oApp.Profilo & "\ActKey", "MultiKey", "N")

            oApp.DbAp = New CLA__DBAS(CLA__DBAS.LeggiCfg("DbAdmin"))
            If Not oApp.DbAp.Apri() Then
                strErr = "Impossibile aprire il database " & oApp.DbAp.Nome & vbCrLf & oApp.DbAp.UltimoErrore
                Return False
            End If
            oApp.Style = GetSettingBus("BS--MENU", "OPZIONI", ".", "Skin", "", " ", "")
            Return True
        Catch ex As Exception
            strErr = ex.Message
            Return False
        End Try
    End Function

    Public Function TestMenuAvviabile(ByVal strUser As String, ByVal strPwd As String, ByVal nTipo As Integer) As Boolean
        Dim nCheck As Integer = CheckOperatore(oApp.User.Nome, oApp.User.Pwd, oApp.User.Nome)
        If nCheck = -1 Or nCheck = -2 Or nCheck = 1 Or nCheck = 3 Then
            oApp.User.Nome = ".." & nCheck.ToString
            Return False
        End If
        Return True
    End Function

    Public Function InitEx(ByRef strErr As String, ByRef oMenu6 As Object) As Boolean
        Try
            Progresso("Identificazione operatore")
            If Not TestMenuAvviabile("", "", 0) Then Return False
            Dim nCheck As Integer = CheckOperatore(oApp.User.Nome, oApp.User.Pwd, oApp.User.Nome)
            Dim dr As DataRow = dttOperat.Rows(0)
            oApp.User.NetOnly = NTSCStr(dr!opnetonly) = "S"
            oApp.User.SocialUser = NTSCStr(dr!opsocialuser)
            oApp.User.CodGruppo = NTSCStr(dr!opgruppo)
            oApp.User.Gruppo = NTSCStr(dr!opgruppo)

            Progresso("Apertura database " & oApp.Db.Nome)
            oApp.Db = New CLA__DBAS(oApp.Db.Nome)
            If Not oApp.Db.Apri() Then
                strErr = "Impossibile aprire il database " & oApp.Db.Nome
                Return False
            End If
            Dim dttDitte As DataTable = oApp.Db.OpenRecordset("SELECT tb_coditt FROM tabanaz ORDER BY tb_coditt")
            If oApp.Ditta = "" And dttDitte.Rows.Count > 0 Then oApp.SetDittaCorrente(NTSCStr(dttDitte.Rows(0)!tb_coditt))
            If nCheck = 2 Then oApp.User.Nome = "..2" & oApp.User.Nome
            Return True
        Catch ex As Exception
            strErr = ex.Message
            Return False
        End Try
    End Function

    Public Sub Start(ByRef strQuestion As String)
        Progresso("Avvio")
        strQuestion = ""
    End Sub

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
        dttOperat = oApp.DbAp.OpenRecordset("SELECT * FROM operat WHERE lower(opnome) = lower(@p0)", strNome)
        If dttOperat.Rows.Count = 0 Then Return -1
        Dim dr As DataRow = dttOperat.Rows(0)
        If Not PwdDeCript(NTSCStr(dr!oppasswd), strPwdDb) OrElse strPwdDb <> strPwd Then Return -1
        strNomeOut = NTSCStr(dr!opnome)
        If NTSCStr(dr!opabil) <> "S" Then Return -2
        Dim nGgResidui As Integer = CDate(dr!opdtpwd).AddDays(NTSCInt(dr!opggpwd)).Subtract(Date.Today).Days
        If NTSCInt(dr!opggpwd) > 0 And nGgResidui < 0 Then Return 1
        Dim strDb As String = ""
        If Not oApp.Db Is Nothing Then strDb = oApp.Db.Nome
        If strDb = "" Then
            If oApp.DbAp.OpenRecordset("SELECT oacodaz FROM operazi WHERE oaopnome = @p0", strNomeOut).Rows.Count = 0 Then Return 3
        ElseIf oApp.DbAp.OpenRecordset("SELECT oacodaz FROM operazi WHERE oaopnome = @p0 AND lower(oacodaz) = lower(@p1)", strNomeOut, strDb).Rows.Count = 0 Then
            Return 3
        End If
        If NTSCInt(dr!opggpwd) > 0 And nGgResidui <= 7 Then Return 2
        Return 0
    End Function

    Public Function CheckSaveNewPwd(ByVal strUser As String, ByVal strOldPwd As String, ByVal strNewPwd As String, ByRef strErr As String) As Boolean
        Dim nCheck As Integer = CheckOperatore(strUser, strOldPwd, strUser)
        If nCheck = -1 Or nCheck = -2 Then
            strErr = "Operatore inesistente o Password non corretta"
            Return False
        End If
        If strNewPwd = strOldPwd Then
            strErr = "La nuova Password deve essere diversa da quella attuale"
            Return False
        End If
        Dim strCript As String = ""
        PwdCript(strNewPwd, strCript)
        oApp.DbAp.Execute("UPDATE operat SET oppasswd = @p0, opdtpwd = CURRENT_DATE WHERE opnome = @p1", strCript, strUser)
        Return True
    End Function

    Public Function LeggiAziendeOperatore(ByRef ds As DataSet, ByVal strNome As String, ByVal strPwd As String) As Boolean
        If ds.Tables.Contains("AZIENDE") Then ds.Tables.Remove("AZIENDE")
        Dim nCheck As Integer = CheckOperatore(strNome, strPwd, strNome)
        Dim dtt As DataTable = oApp.DbAp.OpenRecordset("SELECT a.azcodaz AS ""AzCodaz"", a.azdescr AS ""AzDescr"", @p1 AS ""xxserver"", o.opazdefault AS ""AzDefault"" " & _
            "FROM operazi z JOIN aziende a ON a.azcodaz = z.oacodaz JOIN operat o ON o.opnome = z.oaopnome " & _
            "WHERE z.oaopnome = @p0 ORDER BY a.azcodaz", IIf(nCheck = -1 Or nCheck = -2, "", strNome), CLA__DBAS.LeggiCfg("DbServer", "127.0.0.1"))
        dtt.TableName = "AZIENDE"
        ds.Tables.Add(dtt)
        Return dtt.Rows.Count > 0
    End Function

    Public Function ValCodiceDb(ByVal strCodice As String, ByVal strDitta As String, ByVal strTabella As String, ByVal strTipo As String, ByVal strDescr As String, _
                                ByRef dttOut As DataTable, ByVal s7 As String, ByVal s8 As String, ByVal s9 As String) As Boolean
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
        dtt = oApp.DbAp.OpenRecordset("SELECT opnome AS cod, opnome AS val FROM operat WHERE opabil = 'S' ORDER BY opnome")
        Return True
    End Function

    Public Function GetTabling(ByRef dtt As DataTable) As Boolean
        dtt.Clear()
        dtt.Merge(oApp.DbAp.OpenRecordset("SELECT tb_codling AS cod, tb_desling AS val, tb_vbname FROM tabling ORDER BY tb_codling"))
        Return True
    End Function
#End Region

#Region "Impostazioni"
    Public Function GetSettingBus(ByVal strProgr As String, ByVal strSez As String, ByVal strSottoSez As String, ByVal strChiave As String, _
                                  ByVal strDefault As String, ByVal strTipo As String, ByVal strDefault2 As String) As String
        Dim dtt As DataTable = oApp.DbAp.OpenRecordset("SELECT rgvalore FROM registro WHERE rgprogr = @p0 AND rgsez = @p1 AND rgsottosez = @p2 AND rgchiave = @p3 " & _
                                                       "AND rgopnome IN (@p4, '') ORDER BY rgopnome DESC", strProgr, strSez, strSottoSez, strChiave, oApp.User.Nome)
        If dtt.Rows.Count = 0 Then Return strDefault
        Return NTSCStr(dtt.Rows(0)!rgvalore)
    End Function

    ''' <summary>The first character of strMask1 "S" keeps the value for the current operator only.</summary>
    Public Sub SaveSettingBus(ByVal strProgr As String, ByVal strSez As String, ByVal strSottoSez As String, ByVal strChiave As String, ByVal strValore As String, _
                              ByVal strTipo As String, ByVal strMask1 As String, ByVal strMask2 As String, ByVal strMask3 As String)
        Dim strOper As String = IIf(strMask1.StartsWith("S"), oApp.User.Nome, "").ToString
        oApp.DbAp.Execute("INSERT INTO registro (rgprogr, rgsez, rgsottosez, rgchiave, rgopnome, rgvalore) VALUES (@p0, @p1, @p2, @p3, @p4, @p5) " & _
                          "ON CONFLICT (rgprogr, rgsez, rgsottosez, rgchiave, rgopnome) DO UPDATE SET rgvalore = @p5", strProgr, strSez, strSottoSez, strChiave, strOper, strValore)
    End Sub
#End Region

#Region "Social"
#End Region

#Region "Menu dock"
    Public Function GetNewItemDock(ByVal nMenu As Integer) As Integer
        Return NTSCInt(oApp.DbAp.ExecuteScalar("SELECT COALESCE(MAX(mnoliv2pr), 0) FROM menuoper WHERE mnoopnome = @p0 AND mnolivellopr = 2 AND mnoliv1pr = @p1", oApp.User.Nome, nMenu))
    End Function

    Public Sub DeleteRecordDock(ByVal nMenu As Integer)
        oApp.DbAp.Execute("DELETE FROM menuoper WHERE mnoopnome = @p0 AND mnolivellopr = 2 AND mnoliv1pr = @p1 AND mnoliv2pr > 0", oApp.User.Nome, nMenu)
    End Sub

    Public Function GetMenuitemFromNameDock(ByVal strLiv1 As String, ByVal strLiv2 As String, ByRef dtt As DataTable) As Boolean
        dtt = oApp.DbAp.OpenRecordset("SELECT mndescr AS ""MnDescr"", mnlivello AS ""MnLivello"", mnliv1 AS ""MnLiv1"", mnliv2 AS ""MnLiv2"", mnliv3 AS ""MnLiv3"" " & _
                                      "FROM menu WHERE upper(mnprogr) = upper(@p0) AND upper(mnparam) = upper(@p1)", strLiv1, strLiv2)
        Return True
    End Function

    Public Sub AddItemMenuDock(ByVal nMenu As Integer, ByVal nItem As Integer, ByVal strDescr As String, ByVal strLivello As String, _
                               ByVal strLiv1 As String, ByVal strLiv2 As String, ByVal strLiv3 As String)
        oApp.DbAp.Execute("INSERT INTO menuoper (mnoopnome, mnolivellopr, mnoliv1pr, mnoliv2pr, mnodescr, mnolivello, mnoliv1, mnoliv2, mnoliv3) " & _
                          "VALUES (@p0, 2, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", oApp.User.Nome, nMenu, nItem, strDescr, NTSCInt(strLivello), NTSCInt(strLiv1), NTSCInt(strLiv2), NTSCInt(strLiv3))
    End Sub
#End Region
End Class

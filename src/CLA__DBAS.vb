Public Class CLA__DBAS
    Public Nome As String = ""
    Public Tipo As String = "PostgreSQL"
    ''' <summary>
    ''' Set only by Apri: emptied at each call and filled with the exception message when the
    ''' connection fails.
    ''' </summary>
    Public UltimoErrore As String = ""

    ''' <summary>
    ''' Cache for Release, together with the database name it was read for; a change of Nome forces
    ''' a new read.
    ''' </summary>
    Private strRelease As String = Nothing
    Private strReleaseDb As String = Nothing

    ''' <summary>
    ''' Shared across instances; it stays Nothing until the first LeggiCfg call fills it.
    ''' </summary>
    Private Shared oCfg As Dictionary(Of String, String) = Nothing
    Private Shared oCfgLock As New Object

    Public Sub New()
    End Sub

    Public Sub New(ByVal strNome As String)
        Nome = strNome
    End Sub

    ' Legge una chiave di SytaVan.cfg (cartella CLN__STD.dir); il file e' letto una volta sola.
    Public Shared Function LeggiCfg(ByVal strChiave As String, Optional ByVal strDefault As String = "") As String
        SyncLock oCfgLock
            If oCfg Is Nothing Then
                Dim oTmp As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Dim strDir As String = CLN__STD.dir
                If strDir = "" Then strDir = AppDomain.CurrentDomain.BaseDirectory
                Dim strFile As String = System.IO.Path.Combine(strDir, "SytaVan.cfg")
                If System.IO.File.Exists(strFile) Then
                    For Each strLetta As String In System.IO.File.ReadAllLines(strFile)
                        Dim strRiga As String = strLetta.Trim
                        ' Skips blank lines, lines starting with '#', lines without '=' and lines
                        ' starting with '='.
                        If strRiga = "" OrElse strRiga.StartsWith("#") OrElse strRiga.IndexOf("=") < 1 Then Continue For
                        ' The key is the text before the first '=', so a value may itself contain
                        ' '='. Example: 'DbPort = 5433' gives key DbPort and value 5433. A
                        ' repeated key keeps its last value, and keys match in any case.
                        oTmp(strRiga.Substring(0, strRiga.IndexOf("=")).Trim) = strRiga.Substring(strRiga.IndexOf("=") + 1).Trim
                    Next
                End If
                ' Assigned only after the whole file is read, so if reading throws, oCfg stays
                ' Nothing and the next call tries again; once set, later edits to the file are not
                ' seen.
                oCfg = oTmp
            End If
            ' A key present with an empty value also yields strDefault.
            If oCfg.ContainsKey(strChiave) AndAlso oCfg(strChiave) <> "" Then Return oCfg(strChiave)
            Return strDefault
        End SyncLock
    End Function

    Private Function StringaConnessione() As String
        Dim oCsb As New Npgsql.NpgsqlConnectionStringBuilder
        ' Missing keys fall back to the local host and port 5432; user and password fall back to
        ' empty.
        oCsb.Host = LeggiCfg("DbServer", "127.0.0.1")
        oCsb.Port = NTSCInt(LeggiCfg("DbPort", "5432"))
        oCsb.Username = LeggiCfg("DbUser")
        oCsb.Password = LeggiCfg("DbPassword")
        ' The database is Nome, so instances with the same Nome build the same string and share
        ' one Npgsql pool.
        oCsb.Database = Nome
        Return oCsb.ConnectionString
    End Function

    Private Function NuovaConnessione() As Npgsql.NpgsqlConnection
        Dim oConn As New Npgsql.NpgsqlConnection(StringaConnessione())
        oConn.Open()
        Return oConn
    End Function

    Private Function NuovoComando(ByVal oConn As Npgsql.NpgsqlConnection, ByVal strSql As String, ByVal aParam() As Object) As Npgsql.NpgsqlCommand
        Dim oCmd As New Npgsql.NpgsqlCommand(strSql, oConn)
        ' Un solo argomento Nothing arriva come array Nothing: vale come @p0 = NULL.
        If aParam Is Nothing Then aParam = New Object() {Nothing}
        ' Parameters are named p0, p1 and so on by position, so the SQL must write @p0 for the
        ' first value, and a Nothing value goes as DBNull. Example: OpenRecordset("... WHERE a =
        ' @p0 AND b = @p1", "X", 5) binds p0 = "X" and p1 = 5.
        For i As Integer = 0 To aParam.Length - 1
            oCmd.Parameters.AddWithValue("p" & i.ToString, IIf(aParam(i) Is Nothing, DBNull.Value, aParam(i)))
        Next
        Return oCmd
    End Function

    ' Prova la connessione; False con il motivo in UltimoErrore.
    Public Function Apri() As Boolean
        Try
            UltimoErrore = ""
            ' The connection is opened and disposed at once; only a thrown exception matters here.
            Using oConn As Npgsql.NpgsqlConnection = NuovaConnessione()
            End Using
            Return True
        Catch ex As Exception
            UltimoErrore = ex.Message
            Return False
        End Try
    End Function

    Public Function OpenRecordset(ByVal strSql As String, ByVal ParamArray aParam() As Object) As DataTable
        Dim dttOut As New DataTable
        ' Connection, command and adapter are disposed even when Fill throws, and the exception
        ' reaches the caller.
        Using oConn As Npgsql.NpgsqlConnection = NuovaConnessione()
            Using oCmd As Npgsql.NpgsqlCommand = NuovoComando(oConn, strSql, aParam)
                Using oDa As New Npgsql.NpgsqlDataAdapter(oCmd)
                    oDa.Fill(dttOut)
                End Using
            End Using
        End Using
        Return dttOut
    End Function

    Public Function Execute(ByVal strSql As String, ByVal ParamArray aParam() As Object) As Integer
        Using oConn As Npgsql.NpgsqlConnection = NuovaConnessione()
            Using oCmd As Npgsql.NpgsqlCommand = NuovoComando(oConn, strSql, aParam)
                ' Returns the affected row count.
                Return oCmd.ExecuteNonQuery()
            End Using
        End Using
    End Function

    Public Function ExecuteScalar(ByVal strSql As String, ByVal ParamArray aParam() As Object) As Object
        Using oConn As Npgsql.NpgsqlConnection = NuovaConnessione()
            Using oCmd As Npgsql.NpgsqlCommand = NuovoComando(oConn, strSql, aParam)
                ' Returns the first column of the first row, or Nothing when no row comes back.
                Return oCmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ' Chiude le connessioni di questo database; la prossima chiamata ne apre una nuova.
    Public Sub Chiudi()
        Try
            ' A new connection object with the same string names the pool, and ClearPool releases
            ' that pool's idle connections; any error is ignored.
            Using oConn As New Npgsql.NpgsqlConnection(StringaConnessione())
                Npgsql.NpgsqlConnection.ClearPool(oConn)
            End Using
        Catch
        End Try
    End Sub

    Public ReadOnly Property Release() As String
        Get
            If strRelease Is Nothing OrElse strReleaseDb <> Nome Then
                Try
                    strReleaseDb = Nome
                    ' to_regclass gives NULL when no table versione exists, so such a database
                    ' reports an empty release instead of failing on the next query.
                    If NTSCStr(ExecuteScalar("SELECT to_regclass('versione')::text")) = "" Then
                        strRelease = ""
                    Else
                        strRelease = NTSCStr(ExecuteScalar("SELECT vrrelease FROM versione LIMIT 1"))
                    End If
                Catch
                    ' On error the call returns "" and leaves strRelease as it was.
                    Return ""
                End Try
            End If
            Return strRelease
        End Get
    End Property
End Class

''' <summary>
''' Holds the session state shared by the menu and the child programs: the operator, the licence
''' flags, the administrative and company database handles, folders, style colours and the current
''' firm. CLE__MENU.Init fills it through InitParametri from the command line, then sets the folders
''' and licence values. Every message helper goes through MsgBox. MsgBox shows a dialog through the
''' overridable MostraMsgBox or, when Batch is set, logs the text and answers by itself.
''' </summary>
Public Class CLE__APP
    ''' <summary>
    ''' Operator identity and preferences: Nome and Pwd come from the command line, and the group
    ''' and social fields are set by CLE__MENU.InitEx from the operator row.
    ''' </summary>
    Public Class CLE__USER
        Public Nome As String = ""
        Public Pwd As String = ""
        ''' <summary>
        ''' Set True by CLE__MENU.InitEx once the operator passes the start-up checks.
        ''' </summary>
        Public NetOnly As Boolean = False
        Public SocialUser As String = "S"
        Public CodGruppo As String = ""
        Public Gruppo As String = ""
        Public Lingua As Integer = 0
        Public CodLingua As String = "it-IT"
    End Class

    Public Class CLE__ACTKEY
        ''' <summary>
        ''' Filled by CLE__MENU.Init from the registry under the profile; the registry default for
        ''' Demo there is S, not N.
        ''' </summary>
        Public Demo As String = "N"
        Public Matricola As String = "0"
        Public bRive As String = "N"
        Public Utenti As Integer = 0
        Public MultiKey As String = "N"
    End Class

    Public User As New CLE__USER
    Public ActKey As New CLE__ACTKEY
    ''' <summary>
    ''' Company database; InitEx and SetAziendaDitta replace it with a new object.
    ''' </summary>
    Public Db As CLA__DBAS = Nothing
    ''' <summary>
    ''' Administrative database of operators, registry, menus and social tables, named by the cfg
    ''' key DbAdmin.
    ''' </summary>
    Public DbAp As CLA__DBAS = Nothing

    Public NomeProcedura As String = "SytaVan"
    Public BUSNET_SERVICERELEASE As String = "1.0"
    Public Profilo As String = "SytaVan"
    Public Ditta As String = ""
    Public Dir As String = ""
    Public Property ChildImageDir As String = ""
    Public AscDir As String = ""
    Public NetDir As String = ""
    Public ServerDir As String = ""
    Public RptDir As String = ""
    Public PrcDir As String = ""
    Public OfficeDir As String = ""
    Public CmbDir As String = ""
    Public AvvioProgramma As String = ""
    Public AvvioProgrammaParametri As String = ""
    Public AvvioRestrict As Boolean = False
    Public Batch As Boolean = False
    Public InputMode As String = "STD"
    Public bBigChar As Boolean = False
    Public BigCharResizeFactor As Decimal = 1
    Public InfoError As Integer = 0
    ''' <summary>
    ''' Set by CLE__MENU.Init to errori.log in the temporary SytaVan folder; MsgBox appends batch
    ''' messages here.
    ''' </summary>
    Public Property ErrorLogFile As String = ""
    Public bSuonoMsgBox As Boolean = False
    Public SO_TYPE As String = "WIN"
    ''' <summary>
    ''' Stamped again when the social cache timer handler runs.
    ''' </summary>
    Public dtDSSharedDate As Date = Now
    Public Style As String = ""
    ''' <summary>
    ''' Colours are kept as 'R,G,B' text.
    ''' </summary>
    Public StyleRgbReadOnly As String = "235,235,235"
    Public StyleRgbRichiesto As String = "227,245,225"
    Public StyleRgbCampoCorrente As String = "255,250,192"
    Public StyleRgbRigaCorrente As String = "72,107,171"
    Public StyleVisButtonZoom As String = "S"
    Public StyleVisComboList As String = "S"
    Public StyleAutocompleteRecent As String = "S"
    Public styleVisAutocomplete As Integer = 1

    Public Sub InitParametri(ByVal strUser As String, ByVal strPwd As String, ByVal strAzienda As String, ByVal strProfilo As String, _
                             ByVal strAvvioProgramma As String, ByVal bAvvioRestrict As Boolean, ByVal strAvvioParametri As String, ByVal bBatch As Boolean)
        User.Nome = strUser
        User.Pwd = strPwd
        ' Reuses an existing database object and only renames it; InitEx later builds a fresh one
        ' with this name.
        If Db Is Nothing Then Db = New CLA__DBAS
        Db.Nome = strAzienda
        Profilo = strProfilo
        AvvioProgramma = strAvvioProgramma
        AvvioRestrict = bAvvioRestrict
        AvvioProgrammaParametri = strAvvioParametri
        Batch = bBatch
    End Sub

    Public Sub SetDittaCorrente(ByVal strDitta As String)
        Ditta = strDitta
    End Sub

    Public Function Tr(ByVal oForm As Object, ByVal nId As Long, ByVal strTesto As String) As String
        ' Ignores the form and the id and only strips every '|' from the text, for example
        ' 'Sa|lva' becomes 'Salva'.
        Return strTesto.Replace("|", "")
    End Function

    ' A batch start has no user: the message goes to the error log and its default button answers.
    Public Function MsgBox(ByVal strMsg As String, ByVal nButtons As MessageBoxButtons, ByVal nIcon As MessageBoxIcon, ByVal nDefault As MessageBoxDefaultButton) As DialogResult
        If Not Batch Then Return MostraMsgBox(strMsg, nButtons, nIcon, nDefault)
        ' Logs only when ErrorLogFile is set, each line prefixed with the current time.
        If ErrorLogFile <> "" Then System.IO.File.AppendAllText(ErrorLogFile, Now.ToString & " " & strMsg & vbCrLf)
        Dim aRisposte() As DialogResult = {DialogResult.OK}
        ' OK, and any other button set such as RetryCancel, answer from {OK}.
        Select Case nButtons
            Case MessageBoxButtons.OKCancel : aRisposte = {DialogResult.OK, DialogResult.Cancel}
            Case MessageBoxButtons.YesNo : aRisposte = {DialogResult.Yes, DialogResult.No}
            Case MessageBoxButtons.YesNoCancel : aRisposte = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
        End Select
        ' MessageBoxDefaultButton values are 0, 256 and 512, so dividing by 256 gives the button
        ' index, capped at the last button. Example: YesNo with Button2 gives 256 \ 256 = 1, so
        ' No. OK with Button3 gives Min(2, 0) = 0, so OK.
        Return aRisposte(Math.Min(nDefault \ 256, aRisposte.Length - 1))
    End Function

    ''' <summary>
    ''' Overridable so a subclass can replace the dialog; the caption is always NomeProcedura.
    ''' </summary>
    Public Overridable Function MostraMsgBox(ByVal strMsg As String, ByVal nButtons As MessageBoxButtons, ByVal nIcon As MessageBoxIcon, ByVal nDefault As MessageBoxDefaultButton) As DialogResult
        If bSuonoMsgBox Then Beep()
        Return MessageBox.Show(strMsg, NomeProcedura, nButtons, nIcon, nDefault)
    End Function

    Public Sub MsgBoxErr(ByVal strMsg As String)
        MsgBox(strMsg, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
    End Sub

    Public Sub MsgBoxInfo(ByVal strMsg As String)
        MsgBox(strMsg, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    Public Function MsgBoxInfoYesNo_DefNo(ByVal strMsg As String) As DialogResult
        ' The default matters in batch mode, where Button2 makes this return No without asking.
        Return MsgBox(strMsg, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
    End Function

    Public Function MsgBoxInfoYesNo_DefYes(ByVal strMsg As String) As DialogResult
        Return MsgBox(strMsg, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
    End Function

    Public Function MsgBoxInfoOkCancel_DefOk(ByVal strMsg As String) As DialogResult
        Return MsgBox(strMsg, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
    End Function

    Public Function MsgBoxInfoYesNoCancel_DefCancel(ByVal strMsg As String) As DialogResult
        Return MsgBox(strMsg, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
    End Function

    ''' <summary>
    ''' Has no batch path: the input box is always shown.
    ''' </summary>
    Public Overridable Function InputBoxNew(ByVal strPrompt As String, ByVal strDefault As String) As String
        Return InputBox(strPrompt, NomeProcedura, strDefault)
    End Function
End Class

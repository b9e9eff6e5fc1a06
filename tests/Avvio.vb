' The program's own start path up to the signed-on entity, with the message boxes recorded instead of shown.
Public Class AppProva
    Inherits CLE__APP
    Public lMessaggi As New List(Of String)
    Public nRisposta As DialogResult = DialogResult.Yes

    Public Overrides Function MsgBox(ByVal strMsg As String, ByVal nButtons As MessageBoxButtons, ByVal nIcon As MessageBoxIcon, ByVal nDefault As MessageBoxDefaultButton) As DialogResult
        lMessaggi.Add(strMsg)
        Return nRisposta
    End Function
End Class

Public Module Avvio
    Public Function ApriMenu(ByVal strParam As String, ByRef oApp As AppProva) As CLE__MENU
        CLN__STD.dir = Ui.ProgramDir
        Dim oMenu As New CLE__MENU
        Dim oEvnt As CLE__EVNT = Nothing
        Dim strErr As String = ""
        oApp = New AppProva
        Assert.True(oMenu.Init(strParam, oApp, oEvnt, strErr), strErr)
        Return oMenu
    End Function

    Public Function Entra(ByVal strUser As String, ByRef oApp As AppProva) As CLE__MENU
        Dim oMenu As CLE__MENU = ApriMenu("/U:" & strUser & " /P:" & strUser, oApp)
        Dim strErr As String = ""
        Assert.True(oMenu.InitEx(strErr, Nothing), strErr & oApp.User.Nome)
        Return oMenu
    End Function
End Module

' The program's own start path up to the signed-on entity, with the message boxes recorded instead of shown.
Public Class AppProva
    Inherits CLE__APP
    ''' <summary>
    ''' Keeps every message box text and input prompt in the order shown, for the test to check.
    ''' </summary>
    Public lMessaggi As New List(Of String)
    Public nRisposta As DialogResult = DialogResult.Yes

    ''' <summary>
    ''' One answer per InputBoxNew prompt, in order; Dequeue on an empty queue throws
    ''' InvalidOperationException.
    ''' </summary>
    Public lRisposte As New Queue(Of String)

    Public Overrides Function MostraMsgBox(ByVal strMsg As String, ByVal nButtons As MessageBoxButtons, ByVal nIcon As MessageBoxIcon, ByVal nDefault As MessageBoxDefaultButton) As DialogResult
        lMessaggi.Add(strMsg)
        Return nRisposta
    End Function

    Public Overrides Function InputBoxNew(ByVal strPrompt As String, ByVal strDefault As String) As String
        lMessaggi.Add(strPrompt)
        Return lRisposte.Dequeue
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

    ''' <summary>
    ''' The user name serves as both the /U: and the /P: value, e.g. ADMIN gives "/U:ADMIN
    ''' /P:ADMIN"; InitEx runs only after Init has passed its assertion.
    ''' </summary>
    Public Function Entra(ByVal strUser As String, ByRef oApp As AppProva) As CLE__MENU
        Dim oMenu As CLE__MENU = ApriMenu("/U:" & strUser & " /P:" & strUser, oApp)
        Dim strErr As String = ""
        Assert.True(oMenu.InitEx(strErr, Nothing), strErr & oApp.User.Nome)
        Return oMenu
    End Function
End Module

''' <summary>Works the dialogs a test opens as a user would: each form of a given type, once shown, gets its action.</summary>
Public Class Dialoghi
    Implements IDisposable
    ''' <summary>
    ''' A WinForms timer ticks only while the test pumps messages, as a modal dialog's loop or
    ''' DoEvents does.
    ''' </summary>
    Private WithEvents tmrDialoghi As New Timer With {.Interval = 50}
    Private hAzioni As New Dictionary(Of Type, Action(Of Form))
    Public lAperti As New List(Of Form)

    Public Sub New()
        Su(Of FRMINFO)(Sub(f) f.Close())
        tmrDialoghi.Start()
    End Sub

    ''' <summary>
    ''' A later call for the same T replaces the action; lookup uses the form's exact type, so
    ''' subclasses of T don't match.
    ''' </summary>
    Public Sub Su(Of T As Form)(ByVal oAzione As Action(Of T))
        hAzioni(GetType(T)) = Sub(f) oAzione(CType(f, T))
    End Sub

    ''' <summary>
    ''' OpenForms is copied first because an action may close or open forms; lAperti makes each form
    ''' get its action once.
    ''' </summary>
    Private Sub tmrDialoghi_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrDialoghi.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            If frm.Visible AndAlso Not lAperti.Contains(frm) AndAlso hAzioni.ContainsKey(frm.GetType) Then
                lAperti.Add(frm)
                hAzioni(frm.GetType)(frm)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrDialoghi.Dispose()
    End Sub
End Class

Public Module Menu
    ''' <summary>Sub Main's start with the host window, up to the menu on screen.</summary>
    Public Function AvviaMenu(ByVal strParam As String, ByRef oApp As AppProva, ByRef fmBusExe As Form, Optional ByVal bAtteso As Boolean = True) As FRMMENU
        CLN__STD.dir = Ui.ProgramDir
        fmBusExe = New Form
        Dim frmMenu As New FRMMENU
        oApp = New AppProva
        frmMenu.oApp = oApp
        ' When bAtteso is False the start must fail, and the menu is then neither shown nor
        ' pumped.
        Assert.Equal(bAtteso, frmMenu.InitMenu(strParam, Ui.ProgramDir, fmBusExe, Nothing, Ui.ProgramDir))
        If bAtteso Then
            frmMenu.Show()
            Application.DoEvents()
        End If
        Return frmMenu
    End Function

    Public Sub Clicca(ByVal ctrl As Control)
        ' Raises Click through the protected OnClick by reflection, for any control type.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctrl, New Object() {EventArgs.Empty})
    End Sub
End Module

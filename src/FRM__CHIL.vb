Public Class FRM__CHIL
    Inherits DevExpress.XtraEditors.XtraForm

    Public oApp As CLE__APP = Nothing
    Public oMenu As CLE__MENU = Nothing
    Public oCallParams As CLE__CLDP = Nothing
    Public DittaCorrente As String = ""
    Public frmAuto As New DevExpress.XtraEditors.PanelControl
    Public frmPopup As New DevExpress.XtraEditors.PanelControl
    Public dttSmartArt As New DataTable

    Public Event ActivatedFirst As EventHandler
    Private bActivatedFirst As Boolean = False

    Public Sub New()
        MyBase.New()
        Me.KeyPreview = True
    End Sub

    Public Overloads Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        Return Init(oMenu.App, Param, Ditta, SharedControls)
    End Function

    Public Overloads Function Init(ByRef App As CLE__APP, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oApp = App
        oCallParams = Param
        If Ditta <> "" Then DittaCorrente = Ditta Else DittaCorrente = oApp.Ditta
        Return True
    End Function

    Protected Overrides Sub OnActivated(ByVal e As EventArgs)
        MyBase.OnActivated(e)
        OnActivatedFirst(e)
    End Sub

    ' Where the window system activates no window (no window manager), the first showing counts.
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        OnActivatedFirst(e)
    End Sub

    Private Sub OnActivatedFirst(ByVal e As EventArgs)
        If bActivatedFirst Then Return
        bActivatedFirst = True
        RaiseEvent ActivatedFirst(Me, e)
    End Sub

    Public NTSLastControlFocussed As Control = Nothing
    Public IsPalmare As Boolean = False
    Private bF1Abilitato As Boolean = True

    Public Sub InitControlsBeginEndInit(ByVal ctrl As Control, ByVal bEnd As Boolean)
        If bEnd Then ctrl.ResumeLayout() Else ctrl.SuspendLayout()
        For Each ctrlFiglio As Control In ctrl.Controls
            InitControlsBeginEndInit(ctrlFiglio, bEnd)
        Next
    End Sub

    Public Sub NTSKeyUpF1Disable()
        bF1Abilitato = False
    End Sub

    Public Function NTSScriptExec(ByVal strEvento As String, ByVal oForm As Object, ByVal oArgs As Object) As Object
        Return Nothing
    End Function

    Public Sub ValidaLastControl()
        Me.Validate()
    End Sub

    Public Function IsMyThrowRemoteEvent() As Boolean
        Return False
    End Function

    Public Overridable Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
    End Sub

    Public Overridable Function NTSGetDataAutocompletamento(ByVal strTabName As String, ByVal strDescr As String, ByVal IsCrmUser As Boolean, ByRef dsOut As DataSet) As Boolean
        Return False
    End Function
End Class

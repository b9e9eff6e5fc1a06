''' <summary>
''' Base window for child forms. Init stores the application object, call parameters and company,
''' and the menu overload takes the application object from the menu first. OnActivated and OnShown
''' both pass through a guard that raises ActivatedFirst once per instance. AutocompleteShow gets
''' rows from NTSGetDataAutocompletamento, filters them into a list box on the frmAuto panel, and a
''' click writes AutocompleteScelta into the target control. Recursive helpers walk the control tree
''' to suspend or resume layout and to clear or add data bindings.
''' </summary>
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
        ' With KeyPreview on, the form receives key events before the focused control does.
        Me.KeyPreview = True
    End Sub

    Public Overloads Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        ' Menu must not be Nothing, because its App is read here before the other overload runs.
        Return Init(oMenu.App, Param, Ditta, SharedControls)
    End Function

    Public Overloads Function Init(ByRef App As CLE__APP, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oApp = App
        oCallParams = Param
        ' An empty Ditta falls back to the application's current company.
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
        ' Both OnActivated and OnShown call this, so only the first of them raises the event.
        If bActivatedFirst Then Return
        bActivatedFirst = True
        RaiseEvent ActivatedFirst(Me, e)
        ' The flag is set after the handlers return, so handlers still see False.
        NTSActiveFirstOccured = True
    End Sub

    Public NTSLastControlFocussed As Control = Nothing
    Public IsPalmare As Boolean = False
    Private bF1Abilitato As Boolean = True

    Public Sub InitControlsBeginEndInit(ByVal ctrl As Control, ByVal bEnd As Boolean)
        ' Both passes visit the parent before its children, recursing through every nested
        ' control.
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

    Public NTSActiveFirstOccured As Boolean = False
    Public NTSScript As Object = Nothing
    Public CustomClass As Object = Nothing
    Public Manager As DevExpress.XtraBars.BarManager = Nothing
    Public bRemoting As Boolean = False
    Public strRemoteServer As String = ""
    Public strRemotePort As String = ""
    Private WithEvents liAuto As ListBox = Nothing
    Private ctrlAuto As Control = Nothing

    ''' <summary>Shows under ctrl the rows of the form's autocomplete data whose xx_where holds strTesto; a pick writes AutocompleteScelta into ctrl.</summary>
    Public Sub AutocompleteShow(ByVal ctrl As Control, ByVal strTabName As String, ByVal strTesto As String, ByVal nLeft As Integer, ByVal nTop As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer)
        Dim ds As New DataSet
        ' The base NTSGetDataAutocompletamento returns False, so nothing is shown unless a derived
        ' form overrides it.
        If Not NTSGetDataAutocompletamento(strTabName, strTesto, False, ds) OrElse ds.Tables.Count = 0 Then Return
        ' The list box is created on first use and reused afterwards.
        If liAuto Is Nothing Then
            liAuto = New ListBox With {.Dock = DockStyle.Fill, .DisplayMember = "tb_desc", .ValueMember = "tb_name"}
            frmAuto.Controls.Add(liAuto)
        End If
        If frmAuto.Parent Is Nothing Then Me.Controls.Add(frmAuto)
        ctrlAuto = ctrl
        ' Wrapping [, % and * in brackets makes them match literally in the LIKE filter. For
        ' example, typing 5% gives the pattern %5[%]%.
        liAuto.DataSource = New DataView(ds.Tables(0), "xx_where LIKE " & CStrSQL("%" & strTesto.Replace("[", "[[]").Replace("%", "[%]").Replace("*", "[*]") & "%"), "", DataViewRowState.CurrentRows)
        ' The panel sits just below the control and is at least 300 wide. A control 200 wide at
        ' top 40 and height 20 gives a panel 300 wide at top 60.
        frmAuto.SetBounds(nLeft, nTop + nHeight, Math.Max(nWidth, 300), 150)
        ' The panel stays hidden when no row matches.
        frmAuto.Visible = liAuto.Items.Count > 0
        frmAuto.BringToFront()
    End Sub

    Private Sub liAuto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles liAuto.Click
        ' A click that selects no row changes nothing.
        If liAuto.SelectedValue Is Nothing Then Return
        ' The items are DataRowViews because the DataSource is a DataView.
        ctrlAuto.Text = AutocompleteScelta(ctrlAuto, CType(liAuto.SelectedItem, DataRowView).Row)
        frmAuto.Hide()
        ctrlAuto.Focus()
    End Sub

    ''' <summary>The text that a pick of the row dr writes into ctrl: its tb_name.</summary>
    Public Overridable Function AutocompleteScelta(ByVal ctrl As Control, ByVal dr As DataRow) As String
        Return NTSCStr(dr!tb_name)
    End Function

    Public Function CheckInvokeCustomFunction(ByVal oCustom As Object, ByVal oForm As Object, ByVal oMetodo As Reflection.MethodBase, ByVal oIn As Object, ByRef oOut As Object) As Boolean
        Return False
    End Function

    Public Sub NTSFormClearDataBinding(ByVal ctrl As Control)
        ctrl.DataBindings.Clear()
        For Each ctrlFiglio As Control In ctrl.Controls
            NTSFormClearDataBinding(ctrlFiglio)
        Next
    End Sub

    ''' <summary>Binds the Text of each control whose NTSDbField is "TABLE.Column" to that column of dc.</summary>
    Public Sub NTSFormAddDataBinding(ByVal dc As BindingSource, ByVal ctrl As Control)
        Dim oProp As Reflection.PropertyInfo = ctrl.GetType.GetProperty("NTSDbField")
        ' Only values containing "." are bound, and the part after the first dot is the column.
        ' For example, "ARTICO.ar_codart" binds to ar_codart.
        If Not oProp Is Nothing AndAlso NTSCStr(oProp.GetValue(ctrl, Nothing)).Contains(".") Then
            ctrl.DataBindings.Add("Text", dc, NTSCStr(oProp.GetValue(ctrl, Nothing)).Split("."c)(1))
        End If
        For Each ctrlFiglio As Control In ctrl.Controls
            NTSFormAddDataBinding(dc, ctrlFiglio)
        Next
    End Sub

    Public Sub ValidaLastControl()
        Me.Validate()
    End Sub

    Public Function IsMyThrowRemoteEvent() As Boolean
        ' Returns True only when a menu is set and this form is its oMittenteRemoteEvent.
        Return Not oMenu Is Nothing AndAlso oMenu.oMittenteRemoteEvent Is Me
    End Function

    Public Overridable Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
    End Sub

    Public Overridable Function NTSGetDataAutocompletamento(ByVal strTabName As String, ByVal strDescr As String, ByVal IsCrmUser As Boolean, ByRef dsOut As DataSet) As Boolean
        Return False
    End Function
End Class

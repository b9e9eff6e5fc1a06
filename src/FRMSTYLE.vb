' Designer half of a child form: it declares the form's controls (a style combo box, buttons,
' three color editors, labels, a four-page tab control with panels, a group box and a text box)
' plus three public flags. The constructor builds the controls, and Dispose frees the designer's
' component container before the base form cleans up.
Partial Class FRMSTYLE
    Inherits FRM__CHIL

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new control to a
    ''' field moves those handlers to it.
    ''' </summary>
    Public WithEvents cbStyle As SytaVan.NTSComboBox
    Public WithEvents cmdApplica As SytaVan.NTSButton
    Public WithEvents cmdReset As SytaVan.NTSButton
    Public WithEvents cmdEsci As SytaVan.NTSButton
    Public WithEvents NtsLabel2 As SytaVan.NTSLabel
    Public WithEvents colorReadOnly As DevExpress.XtraEditors.ColorEdit
    Public WithEvents NtsLabel3 As SytaVan.NTSLabel
    Public WithEvents colorRequired As DevExpress.XtraEditors.ColorEdit
    Public WithEvents NtsLabel4 As SytaVan.NTSLabel
    Public WithEvents colorFocus As DevExpress.XtraEditors.ColorEdit
    Public WithEvents NtsLabel1 As SytaVan.NTSLabel
    Public WithEvents NtsLabel5 As SytaVan.NTSLabel
    Public WithEvents tsProp As NTSTabControl
    Public WithEvents NtsTabPage1 As NTSTabPage
    Public WithEvents NtsTabPage2 As NTSTabPage
    Public WithEvents NtsTabPage3 As NTSTabPage
    Public WithEvents pnStile As NTSPanel
    Public WithEvents pnDue As NTSPanel
    Public WithEvents pnTre As NTSPanel
    Public WithEvents lbTipoinst As SytaVan.NTSLabel
    Public WithEvents cmdInstMacchina As SytaVan.NTSButton
    Public WithEvents cmdInstUtente As SytaVan.NTSButton
    Public WithEvents cmdSysInfo As SytaVan.NTSButton
    Public WithEvents lbAggdir As SytaVan.NTSLabel
    Public WithEvents NtsTabPage4 As NTSTabPage
    Public WithEvents fmAggiornamenti As SytaVan.NTSGroupBox
    Public WithEvents lbBustmp As SytaVan.NTSLabel
    Public WithEvents edBustmp As SytaVan.NTSTextBoxStr

    ''' <summary>
    ''' The three public flags start as True, False, False on each instance, set before the
    ''' constructor body runs.
    ''' </summary>
    Public bAgg As Boolean = True
    Public bCambioUtente As Boolean = False
    Public bRubBusagg As Boolean = False

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed parts are released only on an explicit Dispose, and components may be Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always reached, so the base form releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class

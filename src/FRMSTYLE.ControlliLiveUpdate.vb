' Declares FRMSTYLE controls as public WithEvents fields: number boxes, combo boxes, labels, a
' check box and the fmLiveUpdate group box. WithEvents lets FRMSTYLE methods bind to their events
' through Handles clauses, and Public makes them reachable from outside the form.
Partial Class FRMSTYLE
    Inherits FRM__CHIL
    Public WithEvents edDimensioniInterfaccia As NTSTextBoxNum
    Public WithEvents lbPerc As NTSLabel
    Public WithEvents lbMoltiplicatoreInterfaccia As NTSLabel
    Public WithEvents fmLiveUpdate As NTSGroupBox
    Public WithEvents lbBusAggLiveSched As NTSLabel
    Public WithEvents lbBusAggLive As NTSLabel
    Public WithEvents lbBusAggLiveTipo As NTSLabel
    Public WithEvents lbBusAggLiveLastCheck As NTSLabel
    Public WithEvents edBusAggLiveSched As NTSTextBoxNum
    Public WithEvents cbBusAggLiveTipo As NTSComboBox
    Public WithEvents cbBusAggLive As NTSComboBox
    Public WithEvents lbDataBusAggLiveLastCheck As NTSLabel
    Public WithEvents ckBusAggLiveOpz As NTSCheckBox
    Public WithEvents lbDataProssimaVerifica As NTSLabel
    Public WithEvents lbProssimaVerifica As NTSLabel
End Class

Partial Class FRMSTYLE
    Inherits FRM__CHIL
    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events; assigning
    ''' another instance to a field moves those handlers to the new control.
    ''' </summary>
    Public WithEvents edDimensioniInterfaccia As SOLNONEXTextBoxNum
    Public WithEvents lbPerc As SOLNONEXLabel
    Public WithEvents lbMoltiplicatoreInterfaccia As SOLNONEXLabel
    Public WithEvents fmLiveUpdate As SOLNONEXGroupBox
    Public WithEvents lbBusAggLiveSched As SOLNONEXLabel
    Public WithEvents lbBusAggLive As SOLNONEXLabel
    Public WithEvents lbBusAggLiveTipo As SOLNONEXLabel
    Public WithEvents lbBusAggLiveLastCheck As SOLNONEXLabel
    Public WithEvents edBusAggLiveSched As SOLNONEXTextBoxNum
    Public WithEvents cbBusAggLiveTipo As SOLNONEXComboBox
    Public WithEvents cbBusAggLive As SOLNONEXComboBox
    Public WithEvents lbDataBusAggLiveLastCheck As SOLNONEXLabel
    Public WithEvents ckBusAggLiveOpz As SOLNONEXCheckBox
    Public WithEvents lbDataProssimaVerifica As SOLNONEXLabel
    Public WithEvents lbProssimaVerifica As SOLNONEXLabel
End Class

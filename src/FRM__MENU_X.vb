Imports SytaVan.CLN__STD
Imports SytaVan.CLE__CLDP

Partial Public Class FRM__MENU_X
  Inherits FRM__CHIL

  ''' <summary>
  ''' Each property returns its backing field as it is, with no check, so callers see whatever value
  ''' was last assigned inside this class.
  ''' </summary>
  Public ReadOnly Property Moduli() As Integer
    Get
      ' Being ReadOnly, the property has no setter, so code outside the class can only read the
      ' value; the six properties below follow the same pattern.
      Return Moduli_P
    End Get
  End Property

  ''' <summary>
  ''' Each Ext property reads its own field, separate from the field behind its base property, so
  ''' the two values of a pair can differ.
  ''' </summary>
  Public ReadOnly Property ModuliExt() As Integer
    Get
      Return ModuliExt_P
    End Get
  End Property

  ''' <summary>
  ''' The Sup pair works like the base pair, with one field per property.
  ''' </summary>
  Public ReadOnly Property ModuliSup() As Integer
    Get
      Return ModuliSup_P
    End Get
  End Property

  Public ReadOnly Property ModuliSupExt() As Integer
    Get
      Return ModuliSupExt_P
    End Get
  End Property

  ''' <summary>
  ''' The Ptn pair follows the same one-field-per-property layout.
  ''' </summary>
  Public ReadOnly Property ModuliPtn() As Integer
    Get
      Return ModuliPtn_P
    End Get
  End Property

  Public ReadOnly Property ModuliPtnExt() As Integer
    Get
      Return ModuliPtnExt_P
    End Get
  End Property

  Public dsGmen As DataSet 'solo per compatibilita con il ce_master

  ''' <summary>
  ''' As a public field with no property wrapper, oCallParams can be read or replaced by any code
  ''' holding the form, and it is Nothing until something assigns it.
  ''' </summary>
  Public oCallParams As CLE__CLDP

  ''' <summary>
  ''' dttFiltri is Nothing until assigned, so code that reads it earlier gets Nothing instead of a
  ''' table.
  ''' </summary>
  Public dttFiltri As DataTable


  ''' <summary>
  ''' A Boolean field starts as False until it is set.
  ''' </summary>
  Public bNuoveRelazioni As Boolean

  ''' <summary>
  ''' lLista starts at 0 until it is set.
  ''' </summary>
  Public lLista As Integer

  ''' <summary>
  ''' The two page counters are independent fields that both start at 0, and changing one does not
  ''' change the other.
  ''' </summary>
  Public nCurrentPageUser As Integer
  Public nCurrentPage As Integer

#Region " Codice di form generato dal Progettista Windows "

  'Richiesto da Progettazione Windows Form
  Private components As System.ComponentModel.IContainer
  ''' <summary>
  ''' WithEvents keeps handlers declared with Handles attached when a new control is assigned to the
  ''' field; assigning Nothing detaches them.
  ''' </summary>
  Public WithEvents pnBusMenuBase As SytaVan.NTSPanel
  Public WithEvents pnBusMenu As SytaVan.NTSPanel
  Public WithEvents trMenu As SytaVan.NTSTreeView
  Public WithEvents pnBusMenuTop As SytaVan.NTSPanel
  Public WithEvents cbRecentPrg As SytaVan.NTSComboBox
  Public WithEvents edEseguiProg As SytaVan.NTSTextBoxStr
  Public WithEvents cmdRun As SytaVan.NTSButton
  Public WithEvents lbGrayMenuTop As SytaVan.NTSLabel
  Public WithEvents pnGmen As SytaVan.NTSPanel
  Public WithEvents pnMenuLeft As SytaVan.NTSPanel
  Public WithEvents cmdBusMenu As SytaVan.NTSButton
  Public WithEvents pnMe As SytaVan.NTSPanel
  Public WithEvents lbNomeUtente As SytaVan.NTSLabel
  Public WithEvents imgUser As SytaVan.NTSPictureBox
  Public WithEvents lbWhite3 As SytaVan.NTSLabel
  Public WithEvents cmdRelazioni As SytaVan.NTSButton
  Public WithEvents cmdNotizie As SytaVan.NTSButton
  Public WithEvents cmdEventi As SytaVan.NTSButton
  Public WithEvents cmdMessaggi As SytaVan.NTSButton
  Public WithEvents lbWhite4 As SytaVan.NTSLabel
  Public WithEvents pnNotizie As SytaVan.NTSPanel
  Public WithEvents pnNotizieFill As SytaVan.NTSPanel
  Public WithEvents grNotizie As SytaVan.NTSGrid
  Public WithEvents grvNotizie As SytaVan.NTSGridView
  ''' <summary>
  ''' The spt_ and spc_ columns form two sets of three, each in the same order: dt, opnome, testo.
  ''' </summary>
  Public WithEvents spt_dtorpost As SytaVan.NTSGridColumn
  Public WithEvents spt_opnome As SytaVan.NTSGridColumn
  Public WithEvents spt_testo As SytaVan.NTSGridColumn
  Public WithEvents spc_dtorcomm As SytaVan.NTSGridColumn
  Public WithEvents spc_opnome As SytaVan.NTSGridColumn
  Public WithEvents spc_testo As SytaVan.NTSGridColumn
  Public WithEvents pnTopNotizie As SytaVan.NTSPanel
  Public WithEvents cmdApriNotizia As SytaVan.NTSButton
  Public WithEvents cmdFiltri As SytaVan.NTSButton
  Public WithEvents cmdNuovoMessaggio As SytaVan.NTSButton
  Public WithEvents pnMessaggio As SytaVan.NTSPanel
  Public WithEvents pnMessaggiFill As SytaVan.NTSPanel
  Public WithEvents grMessaggi As SytaVan.NTSGrid
  Public WithEvents grvMessaggi As SytaVan.NTSGridView
  ''' <summary>
  ''' em_dtorsent is the only column field declared for the messages grid view.
  ''' </summary>
  Public WithEvents em_dtorsent As SytaVan.NTSGridColumn
  ''' <summary>
  ''' Declared Friend rather than Public, so pnMenuPers can be reached only from code in the same
  ''' assembly, unlike the other controls here.
  ''' </summary>
  Friend WithEvents pnMenuPers As SytaVan.NTSPanel

#End Region

End Class

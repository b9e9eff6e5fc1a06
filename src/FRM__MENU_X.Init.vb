' Sets up the menu form in two stages. Init stores the menu object, its application and the call
' parameters, picks the current Ditta, builds the controls and fixes the minimum size.
' InitControls then configures those controls and relies on oMenu and oApp, which Init assigns, so
' Init must run first. The recent-programs combo is bound to an in-memory table, and the tree gets
' two icons keyed DIR and PRG. The news and messages grids are made display-only.
Imports SytaVan.CLN__STD

Partial Public Class FRM__MENU_X
    Inherits SytaVan.FRM__CHIL

    ''' <summary>
    ''' WithEvents lets other parts of this partial class attach handlers to these controls through
    ''' Handles clauses.
    ''' </summary>
    Public WithEvents em_testomsg As NTSGridColumn
    Public WithEvents xx_msgdestin As NTSGridColumn
    Public WithEvents pnMessaggiTop As NTSPanel
    Public WithEvents cmdMsgResp As NTSButton
    Public WithEvents cmdMsgNuovo As NTSButton
    Public WithEvents lbMsgInfo As NTSLabel
    Public WithEvents pnAgenda As NTSPanel
    Public WithEvents pnRelazioni As NTSPanel
    Public WithEvents pnRelazioniFill As NTSPanel
    Public WithEvents lbBackRelaz1 As NTSLabel
    Public WithEvents pnRelazioniUser As NTSPanel
    Public WithEvents cmdTrashRelaz As NTSButton
    Public WithEvents cmdRelazPrec As NTSButton
    Public WithEvents cmdRelazNext As NTSButton
    Public WithEvents lbGrayRelaz1 As NTSLabel
    Public WithEvents pnRelazioniBottom As NTSPanel
    Public WithEvents lbBackRelaz3 As NTSLabel
    Public WithEvents pnRelazioniTop As NTSPanel
    Public WithEvents cmdRelazRefresh As NTSButton
    Public WithEvents edCercaUtenti As NTSTextBoxStr
    Public WithEvents lbBackRelaz2 As NTSLabel
    Public WithEvents pnRelazioniTipo As NTSPanel
    Public WithEvents cmdRelazioniTipo As NTSButton
    Public WithEvents lbRelazioniDesc As NTSLabel
    Public WithEvents pnRelazioniListe As NTSPanel
    Public WithEvents cmdRenameLista As NTSButton
    Public WithEvents lbMenuBorder2 As NTSLabel
    Public WithEvents cmdTrash As NTSButton
    Public WithEvents cmdAddLista As NTSButton
    Public WithEvents cmdListePrec As NTSButton
    Public WithEvents cmdListeNext As NTSButton
    Public WithEvents lbGrayRelaz2 As NTSLabel
    Public WithEvents lbDitta As NTSLabel
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents cmdPrg8 As NTSButton
    Public WithEvents cmdPrg4 As NTSButton
    Public WithEvents cmdPrg6 As NTSButton
    Public WithEvents cmdPrg2 As NTSButton
    Public WithEvents cmdPrg7 As NTSButton
    Public WithEvents cmdPrg3 As NTSButton
    Public WithEvents cmdPrg5 As NTSButton
    Public WithEvents cmdPrg1 As NTSButton
    Public WithEvents cmdPrg10 As NTSButton
    Public WithEvents cmdPrg9 As NTSButton
    Public WithEvents pcLogoriv As NTSPictureBox
    Public WithEvents cePlanIS As NTSXXPLAN

    ''' <summary>
    ''' Always returns True. Menu and Param are ByRef but are only read here.
    ''' </summary>
    Function Init(ByRef Menu As CLE__MENU, _
                  ByRef Param As CLE__CLDP, _
                  Optional ByVal Ditta As String = "", _
                  Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean


        oMenu = Menu
        oApp = oMenu.App

        ' IIf returns Object, so ToString turns the bitness tag into a string before it is
        ' appended to the procedure name.
        strVersion = oApp.NomeProcedura & " 2016 Alfa  " & IIf(IsWin64Bit(), "(64bit)", "(32bit)").ToString

        oCallParams = Param

        ' An empty Ditta, which includes the default, means none was passed, so the application's
        ' own Ditta is used.
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        InitializeComponent()

        ' Set after InitializeComponent, so Size is the designed size and the form can grow but
        ' never shrink below it.
        MinimumSize = Size

        Return True
    End Function

    Overridable Sub InitControls()
        ' Pairs with the True call at the end, which sits outside the Try, so the end step runs
        ' even after a caught exception.
        InitControlsBeginEndInit(Me, False)

        Try
            edEseguiProg.NTSSetParam(oMenu, "Run", 0, True)
            cbRecentPrg.NTSSetParam("")

            ' Columns are added only when the table has none, so a second InitControls call does
            ' not hit duplicate column names.
            If dttRecentPrg.Columns.Count = 0 Then
                dttRecentPrg.Columns.Add("cod", GetType(String))
                dttRecentPrg.Columns.Add("val", GetType(String))
            End If
            dttRecentPrg.AcceptChanges()

            cbRecentPrg.DataSource = dttRecentPrg
            cbRecentPrg.ValueMember = "cod"
            cbRecentPrg.DisplayMember = "val"
            ImageList1.ImageSize = New Drawing.Size(20, 20)
            ' Image.FromFile throws if a file is missing under ChildImageDir. The Catch then skips
            ' every remaining step of the setup.
            ImageList1.Images.Add("DIR", Image.FromFile(oApp.ChildImageDir & "/sbc_menu.png"))
            ImageList1.Images.Add("PRG", Image.FromFile(oApp.ChildImageDir & "/sbc_child.png"))
            trMenu.ImageList = ImageList1
            grvNotizie.NTSSetParam(oMenu, "")
            spt_dtorpost.NTSSetParamDATA(oMenu, "", True, "X", IntSetDate("01/01/1900"), IntSetDate("31/12/2099"))
            spt_opnome.NTSSetParamSTR(oMenu, "", 0, True)
            spt_testo.NTSSetParamSTR(oMenu, "", 0, True, True)
            spc_dtorcomm.NTSSetParamDATA(oMenu, "", True, "X", IntSetDate("01/01/1900"), IntSetDate("31/12/2099"))
            spc_opnome.NTSSetParamSTR(oMenu, "", 0, True)
            spc_testo.NTSSetParamSTR(oMenu, "", 0, True, True)

            'sposto la griglia dentro al container
            grNotizie.Parent = pnNotizieFill
            ' Both grids below get the same treatment: no insert, delete or update, and disabled,
            ' so they show data but take no input.
            grvNotizie.MinRowHeight = 40
            grvNotizie.NTSAllowInsert = False
            grvNotizie.NTSAllowDelete = False
            grvNotizie.NTSAllowUpdate = False
            grvNotizie.Enabled = False
            grNotizie.Dock = DockStyle.Fill

            grvMessaggi.NTSSetParam(oMenu, "")
            em_dtorsent.NTSSetParamDATA(oMenu, "", True, "X", #1/1/1900#, #12/31/2099#)
            em_testomsg.NTSSetParamSTR(oMenu, "", 0, True, True)
            xx_msgdestin.NTSSetParamSTR(oMenu, "", 0, True)
            grvMessaggi.MinRowHeight = 40
            grvMessaggi.NTSAllowInsert = False
            grvMessaggi.NTSAllowDelete = False
            grvMessaggi.NTSAllowUpdate = False
            grvMessaggi.Enabled = False
            grMessaggi.Dock = DockStyle.Fill
            ' Keeps the messages grid above any sibling that shares its container.
            grMessaggi.BringToFront()

            ' The script hook runs after the built-in setup, so scripts see controls that are
            ' already configured.
            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            ' The error is passed to GestError with the application's error settings and is not
            ' rethrown.
            Dim oRes As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        InitControlsBeginEndInit(Me, True)
    End Sub

End Class

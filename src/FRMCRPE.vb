' Hosts an external report preview window inside this form through user32 calls, and adds a button
' that publishes the previewed report as a PDF. The caller sets lHprev to the preview window
' handle and nPjob to its print job, and calls Init, before the form loads. Load then strips the
' preview's caption and borders, makes it a child of the form and moves cmdPubblica onto it.
' Resize keeps the embedded window sized to the form. The button exports the job to a PDF under
' oApp.AscDir and passes its path to another program, and closing the form closes the job through
' oMenu.
Imports System.Runtime.InteropServices

Partial Public Class FRMCRPE
    '
    ' definizione delle routine per l'inserimento dentro il form MDI
    '
    Declare Auto Function SetParent Lib "user32.dll" Alias "SetParent" (ByVal hWndChild As IntPtr, ByVal hWndNewParent As Int32) As IntPtr
    <DllImport("user32.dll", EntryPoint:="SetWindowPos", SetLastError:=True)> _
    Public Shared Function SetWindowPos(ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Int32, ByVal Y As Int32, ByVal cx As Int32, ByVal cy As Int32, ByVal uFlags As Int32) As Boolean
    End Function
    Private Declare Auto Function ShowWindow Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal nCmdShow As Int32) As Boolean
    <DllImport("user32.dll", EntryPoint:="GetWindowLong")> _
    Private Shared Function GetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Int32) As Int32
    End Function
    <DllImport("user32.dll", EntryPoint:="SetWindowLong")> _
    Private Shared Function SetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Int32, ByVal dwNewLong As Int32) As Int32
    End Function
    <DllImport("user32.dll", EntryPoint:="GetWindowText", CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function GetWindowText(ByVal hwnd As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal lpString As System.Text.StringBuilder, ByVal cch As Int32) As Int32
    End Function
    <DllImport("user32.dll", EntryPoint:="MoveWindow")> _
    Public Shared Function MoveWindow(ByVal hWnd As IntPtr, ByVal x As Int32, ByVal y As Int32, ByVal nWidth As Int32, ByVal nHeight As Int32, ByVal bRepaint As Boolean) As Boolean
    End Function
    <DllImport("user32.dll", EntryPoint:="SetForegroundWindow", CharSet:=CharSet.Unicode, SetLastError:=True, CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function SetForegroundWindow(ByVal handle As IntPtr) As Boolean
    End Function
    '
    Public lHprev As IntPtr = IntPtr.Zero
    ''' <summary>
    ''' Print job number of the previewed report, used for the PDF export and closed when the form
    ''' closes. lHprev must hold the preview window handle before Load runs, since Resize does
    ''' nothing while it is zero.
    ''' </summary>
    Public nPjob As Integer = 0
    '
    ' From project Disabling a Button in Form
    Private Declare Function RemoveMenu Lib "user32" (ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As IntPtr
    Private Declare Function GetSystemMenu Lib "user32" (ByVal hWnd As IntPtr, ByVal bRevert As Boolean) As IntPtr
    Private Declare Function GetMenuItemCount Lib "user32" (ByVal hMenu As IntPtr) As Integer
    Private Declare Function DrawMenuBar Lib "user32" (ByVal hwnd As IntPtr) As Boolean

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Param and SharedControls are not read here, and an empty Ditta falls back to the
    ''' application's Ditta. Because the constructor has already run InitializeComponent, setting
    ''' MinimumSize to the current size stops the user shrinking the form below its designed size.
    ''' </summary>
    Public Overloads Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        oApp = oMenu.App()
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If
        Me.MinimumSize = Me.Size
        Return True
    End Function
    '
    ' From project Disabling a Button in Form
    Public Overridable Sub DisableCloseButton(ByVal hwnd As IntPtr)
        ' Removes the last two entries of the window's system menu by position (cnt - 1, then cnt
        ' - 2, which is the new last entry), then redraws the menu bar so the change shows at
        ' once.
        Dim MF_BYPOSITION As Integer = &H400
        Dim MF_DISABLED As Integer
        Dim MF_REMOVE As Integer = &H1000
        MF_DISABLED = &H2
        Dim hSysMenu As IntPtr
        Dim cnt As Integer
        hSysMenu = GetSystemMenu(hwnd, False) 'get the system menu
        cnt = GetMenuItemCount(hSysMenu) ' Get item count
        ' these statement disable the close button
        RemoveMenu(hSysMenu, cnt - 1, MF_DISABLED Or MF_BYPOSITION)
        RemoveMenu(hSysMenu, cnt - 2, MF_DISABLED Or MF_BYPOSITION)
        DrawMenuBar(hwnd)

    End Sub

    Public Overridable Sub FRMCRPE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Const GWL_STYLE As Integer = (-16) 'The style 
        Dim nStyle As Integer
        Const WS_CAPTION As Integer = &HC00000
        Dim strErr As String
        Try
            ' Reads the preview window's title, up to the buffer's 255-character capacity, to
            ' build this form's caption as "CR <version> - <preview title>". cmdPubblica_Click
            ' later parses the report name back out of that caption.
            Dim sb As New System.Text.StringBuilder("", 255)
            GetWindowText(lHprev, sb, sb.Capacity)

            Me.Text = "CR " & oMenu.CrpeVersion & " - " & sb.ToString.Trim
            nStyle = GetWindowLong(lHprev, GWL_STYLE)
            Dim WS_BORDER As Integer = &H800000
            Dim WS_DLGFRAME As Integer = &H400000
            Dim WS_THICKFRAME As Integer = &H40000
            ' Clears the caption, border, dialog-frame and thick-frame style bits so the embedded
            ' window shows no title bar or sizing border of its own.
            nStyle = nStyle And Not WS_CAPTION
            ' eliminate Titlebar and borders
            nStyle = nStyle And Not WS_BORDER And Not WS_THICKFRAME And Not WS_DLGFRAME
            SetWindowLong(lHprev, GWL_STYLE, nStyle)

            ' Makes the preview a child of this form and shows it, so from here on its position is
            ' relative to the form's client area.
            SetParent(lHprev, Me.Handle.ToInt32)
            ShowWindow(lHprev, 1)

            SetForegroundWindow(lHprev)
            ' Clearing the form's controls detaches cmdPubblica from the form so the next steps
            ' can move it onto the preview window, in its top-left corner.
            Me.Controls.Clear()
            cmdPubblica.Top = 1
            cmdPubblica.Left = 0
            cmdPubblica.Width = 40
            cmdPubblica.Height = 30
            SetParent(cmdPubblica.Handle().ToInt32, lHprev.ToInt32)
            SetWindowPos(cmdPubblica.Handle().ToInt32, lHprev, -10, -10, Me.Width, Me.Height, 23)
            ' Runs the resize logic once so the preview fills the form immediately instead of
            ' waiting for the first Resize event.
            FRMCRPE_Resize(Me, Nothing)
        Catch ex As Exception
            strErr = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile(), True)
        End Try
    End Sub

    Public Overridable Sub FRMCRPE_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ActivatedFirst
        Try
            ' WinForms clamps Opacity to the range 0 to 1, so 100.0 makes the form fully opaque on
            ' its first activation.
            Opacity = 100.0
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile(), True)
        End Try
    End Sub
    Public Overridable Sub FRMCRPE_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' No preview window yet (the designer sizes the form before Init): nothing to move.
        If lHprev = IntPtr.Zero Then Exit Sub
        ' Places the preview at the client origin, 15 pixels narrower and 40 pixels shorter than
        ' the form's outer size; an 800x600 form gives a 785x560 preview.
        Try
            'Cambio la dimensione della form
            MoveWindow(lHprev, 0, 0, Me.Width - 15, Me.Height - 40, True)
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile(), True)
        End Try
    End Sub
    Public Overridable Sub FRMCRPE_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Closes the print job through oMenu before Dispose releases the form.
            oMenu.ReportPECloseJob(nPjob)
            Dispose()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile(), True)
        End Try
    End Sub

    Public Overridable Sub cmdPubblica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPubblica.Click
        Dim n1 As Integer = 0
        Dim n2 As Integer = 0
        Dim cldp As CLE__CLDP
        Dim strReportFileName As String = ""
        cldp = New CLE__CLDP
        Try
            ' Takes the report name from the caption, between the first "-" and the first "[". For
            ' "CR 9 - Fatture.rpt [x]" it yields "Fatturerpt", because slashes become underscores
            ' and dots are dropped. With no "[" the length goes negative, Substring throws, and
            ' the error goes to GestError.
            n1 = Me.Text.IndexOf("[")
            n2 = Me.Text.IndexOf("-")
            strReportFileName = Me.Text.Substring(n2 + 1, n1 - (n2 + 1)).Trim.Replace("\", "_").Replace("/", "_").Replace(".", "")
            ' Exports the job to <AscDir>\<name>.pdf, then hands that same path to the FRMXXNEWP
            ' child program in strPar1.
            oMenu.ReportPEExportPreviewToPdf(nPjob, oApp.AscDir & "\" & strReportFileName & ".pdf")
            cldp.strPar1 = oApp.AscDir & "\" & strReportFileName & ".pdf"
            oMenu.RunChild("SytaVan", "FRMXXNEWP", "", DittaCorrente, "", "BNXXSOCI", cldp, "", False, True)
            Try
                ' Deleting right away can fail while the file is still open. The inner catch
                ' swallows that, so the outer handler does not report it as an error.
                System.IO.File.Delete(oApp.AscDir & "\" & strReportFileName & ".pdf")
            Catch ex As Exception
                'non faccio nulla.....il file è aperto...attendo il timer che li cancellerà
            End Try
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile(), True)
        End Try
    End Sub

End Class

' Declares the state of the FRMMENU form, derived from FRM__CHIL: flags, counters, data tables,
' binding sources, timers and thread references, plus Win32 entry points for window messages, the
' user name, app bars, system metrics and window placement. Only declarations appear here. Fields
' created with New, or given an initial value, are ready as soon as the form is constructed. All
' other reference fields start as Nothing, and numeric and Boolean fields start as zero and False,
' until code assigns them.
Imports System.Text
Imports System.Runtime.InteropServices

Imports Microsoft.VisualBasic

Imports System.Windows.Forms

Imports Microsoft.Win32

Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Imports System.ComponentModel

Imports System.Resources
Imports System.Threading


Partial Public Class FRMMENU
    Inherits FRM__CHIL

    'Dichiarazioni per il menu------------------------------------------------------------------------------------
    'Dichiarazioni per l'attivazione dell'icona agenda------------------------------------------------------------
    'Dichiarazioni per l'inserimento del menu in system tray------------------------------------------------------
    'Dichiarazioni per le nuove relazioni---------------------------------------------------------------------------
    'Dichiarazioni per l'invio dei messaggi---------------------------------------------------------------------------

    Private components As System.ComponentModel.IContainer

#Region "Variabili private"
    Private bMinimizza As Boolean
    Private strMinimizza As String
    Private lXpointMouse As Integer
    Private dtMenu As System.Data.DataTable
    Private frmMend As FRM__MEND
    Private oEvnt As CLE__EVNT
    Public fmBusExe As Windows.Forms.Form
    Private lMenuPassaA As Integer
    Private lMenuRecent As Integer
    Private strPrgTorun As String
    Private strLastMenuChild As String
    Private curPoint As System.Drawing.Point
    Public nMenuOld As Integer
    Public bAddIconDesktop As Boolean
    Public bMirto As Boolean
    ''' <summary>
    ''' Unlike tmUpdateSocial, this timer is not created with the form, so it is Nothing until
    ''' assigned.
    ''' </summary>
    Private timer1 As System.Windows.Forms.Timer
    Private strVersion As String
    ''' <summary>
    ''' Created with the instance, so items can be added without a null check; being an ArrayList,
    ''' it stores Object and needs casts on read.
    ''' </summary>
    Private liRam As New ArrayList
    Private bSocialNoInternet As Boolean
    Private bInChiusura As Boolean
    Private fBarRegistered As Boolean
    Private nCurPos As Integer

    Private nDesktopMouseDownX As Integer
    Private nDesktopMouseDownY As Integer
    Private nDesktopMouseDownXOrig As Integer
    Private nDesktopMouseDownYOrig As Integer
    Private ctrlDeskChildDrag As Control
    Public lMenuBusinessHeight As Integer

#End Region

#Region "Variabili di comunicazione"
    ''' <summary>
    ''' SendMessage waits until the target window has processed the message. Passing lParam ByRef
    ''' sends the address of the caller's IntPtr, not its value. SetLastError lets
    ''' Marshal.GetLastWin32Error read the failure code afterwards.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Auto, SetLastError:=True)> _
      Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, _
                                ByVal wParam As Integer, ByRef lParam As IntPtr) As IntPtr
    End Function
    ''' <summary>
    ''' PostMessage queues the message and returns without waiting; a zero return means the post
    ''' failed.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="PostMessage", CharSet:=CharSet.Auto, SetLastError:=True)> _
      Private Shared Function PostMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, _
                                ByVal wParam As Integer, ByRef lParam As IntPtr) As IntPtr

    End Function
#End Region

#Region "Variabili da cancellare"
    ''' <summary>
    ''' Both tables start empty with no columns, so columns must be defined before rows are added.
    ''' </summary>
    Public dttMenupop As New DataTable
    Public dttRecentPrg As New DataTable
#End Region

#Region "Variabili di Shell e AppBar"
    'Shell_NotifyIcon
    Private uCallBack As Integer
    ''' <summary>
    ''' Binds the ANSI entry point by its exact name. The StringBuilder needs enough capacity, and
    ''' nSize must give the buffer size on input; on success it receives the number of characters
    ''' copied.
    ''' </summary>
    <DllImport("advapi32.dll", EntryPoint:="GetUserNameA", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Private Shared Function GetUserName(ByVal lpBuffer As System.Text.StringBuilder, ByRef nSize As Long) As Long
    End Function

    'App bar
    <DllImport("SHELL32", CallingConvention:=CallingConvention.StdCall)> _
    Private Shared Function SHAppBarMessage(ByVal dwMessage As Integer, _
                                            ByRef pData As APPBARDATA) As UInt32
    End Function
    ''' <summary>
    ''' Index takes an SM_ constant; the function returns 0 when the metric is unknown or fails.
    ''' </summary>
    <DllImport("USER32")> _
    Private Shared Function GetSystemMetrics(ByVal Index As Integer) As Integer
    End Function
    ''' <summary>
    ''' cx and cy are width and height in pixels, not right and bottom; for top-level windows, x and
    ''' y are screen coordinates.
    ''' </summary>
    <DllImport("User32.dll", ExactSpelling:=True, CharSet:=CharSet.Auto)> _
           Private Shared Function MoveWindow(ByVal hWnd As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal repaint As Boolean) As Boolean
    End Function

    ''' <summary>
    ''' Within a session, the same string always yields the same message id, in the range 0xC000 to
    ''' 0xFFFF; 0 means failure.
    ''' </summary>
    <DllImport("User32.dll", CharSet:=CharSet.Auto)> _
      Private Shared Function RegisterWindowMessage(ByVal msg As String) As Integer
    End Function
#End Region

    Public lChildLeftStart As Integer
    Public lChildTopStart As Integer

    Public dttDistinct As DataTable

#Region "Declare for extern menu item"
    Public ptMenuClick As Point
#End Region

#Region "Dichiarazioni di variabili/costanti"
    Public tmLock As System.Windows.Forms.Timer

    Public nCurrentMinute As Integer
    Public lNotizie As Integer = 5
    Public nMaxDitte As Integer

    ''' <summary>
    ''' Created disabled with the default 100 ms interval; Tick runs on the UI thread, so handlers
    ''' may touch controls directly.
    ''' </summary>
    Public tmUpdateSocial As New System.Windows.Forms.Timer
    Public lbSplash As NTSLabel
    Public lPassaACorrente As Integer
    Public bInLoadResize As Boolean
    Public dcNotizie As BindingSource
    Public dcMessaggi As BindingSource
    Public nMessaggiVisibili As Integer = 15
    Public bInitCompleted As Boolean

#End Region

#Region "ThreadSocialRicerca"
    ''' <summary>
    ''' These stay Nothing until a thread is created. A Thread object cannot be started a second
    ''' time, so a new search needs a new instance.
    ''' </summary>
    Private oSocialThreadRicercaProgrammi As Threading.Thread
    Private oSocialThreadRicercaArticoli As Threading.Thread
    Private oSocialThreadRicercaClienti As Threading.Thread

#End Region

#Region "Variabili di progettazione"
    Public lpnMenuRecentiWidth As Integer
    Public lpnMenuBusinessWidth As Integer
    Public nFineRicerca As Integer
    Public nOldSelectionStart As Integer

#End Region

#Region "Notifiche Relazioni"
    Public bNuoveRelazioni As Boolean
#End Region

#Region "Variabili Relazioni"
    Public nCurrentPage As Integer
    Public nCurrentPageUser As Integer

    Public dttUser As DataTable
    Public strUser As String = ""
    Public lLista As Integer

    Public bFirstNewsUpdate As Boolean
    Public dttFiltri As DataTable


#End Region

#Region "Variabili Amministrazione"
    Public dsOperat As New DataSet
    Public dttRelaz As DataTable

    ''' <summary>
    ''' A BindingSource without a DataSource exposes no rows, so bound controls stay empty until one
    ''' is set.
    ''' </summary>
    Public dcOperat As New BindingSource
    Public dcRelaz As New BindingSource
    Public bLockAmmi As Boolean
    Public bInCaricaDatiAmmi As Boolean

#End Region

#Region "Variabili Messaggi"
    Public nPagMess As Integer

    Public dttLastMsg As New DataTable
    ''' <summary>
    ''' Starts True, while bFirstNewsUpdate starts False.
    ''' </summary>
    Public bFirstMessaggiUpdate As Boolean = True
    Public nSocialCheckMsg As Integer

#End Region

#Region "Velocità del Social"

#End Region

#Region "Social come Desktop Console"
    Public oDesktopConsole As FRM__CHIL

#End Region

#Region "Variabili condivise"
    Public bLock As Boolean
    Public mnuOption As New NTSPopupMenu

    Public arPrgOpenSocial As New ArrayList

    Public bBigMenu As Boolean


#End Region

#Region "Controls"
    Public strMnuCustom As String
    ''' <summary>
    ''' WithEvents lets methods attach to this column's events through Handles clauses.
    ''' </summary>
    Friend WithEvents NtsGridColumn6 As NTSGridColumn
#End Region

End Class

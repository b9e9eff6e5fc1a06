''' <summary>
''' Grid column that stores validation and display settings for string, date and combo columns. The
''' settings are read-only properties filled only through the three NTSSetParam methods. Each method
''' writes its own subset, leaves the rest at earlier values or defaults, and also keeps the given
''' menu reference.
''' </summary>
Public Class NTSGridColumn
    Inherits DevExpress.XtraGrid.Columns.GridColumn

    Private oMenu As CLE__MENU

    Public Property Enabled As Boolean = True
    Public Property NTSRepositoryComboBox As Object
    Public Property NTSRepositoryItemCheck As Object
    Public Property NTSRepositoryItemMemo As Object
    Public Property NTSRepositoryItemText As Object
    Public ReadOnly Property NTSDescription As String = ""
    Public ReadOnly Property NTSMaxLength As Integer
    Public ReadOnly Property NTSAllowEmpty As Boolean = True
    Public ReadOnly Property NTSFormat As String = ""
    Public ReadOnly Property NTSMinDate As Date
    Public ReadOnly Property NTSMaxDate As Date
    Public ReadOnly Property NTSComboData As DataTable
    Public ReadOnly Property NTSComboDisplayMember As String = ""
    Public ReadOnly Property NTSComboValueMember As String = ""

    Public Sub NTSSetParamSTR(ByRef Menu As CLE__MENU, ByVal strDescr As String, ByVal nMaxLen As Integer, Optional ByVal bAllowEmpty As Boolean = True, Optional ByVal bMemo As Boolean = False)
        oMenu = Menu
        ' Read-only auto-properties are written through their underscore backing fields.
        _NTSDescription = strDescr
        _NTSMaxLength = nMaxLen
        _NTSAllowEmpty = bAllowEmpty
    End Sub

    Public Sub NTSSetParamDATA(ByRef Menu As CLE__MENU, ByVal strDescr As String, ByVal bAllowEmpty As Boolean, ByVal strFormat As String, ByVal dMin As Date, ByVal dMax As Date)
        oMenu = Menu
        _NTSDescription = strDescr
        _NTSAllowEmpty = bAllowEmpty
        _NTSFormat = strFormat
        ' The date bounds are stored exactly as given; no ordering between them is enforced here.
        _NTSMinDate = dMin
        _NTSMaxDate = dMax
    End Sub

    Public Sub NTSSetParamCMB(ByRef Menu As CLE__MENU, ByVal strDescr As String, ByVal dtData As DataTable, ByVal strDisplayMember As String, ByVal strValueMember As String)
        oMenu = Menu
        _NTSDescription = strDescr
        ' The DataTable is kept by reference together with the display and value member names, so
        ' later changes to the table show through this property.
        _NTSComboData = dtData
        _NTSComboDisplayMember = strDisplayMember
        _NTSComboValueMember = strValueMember
    End Sub
End Class

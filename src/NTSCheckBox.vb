''' <summary>
''' Check editor that carries a description and the strings for its checked and unchecked states,
''' "S" and "N" by default; NTSSetParam sets all of them at once and keeps the menu reference.
''' </summary>
Public Class NTSCheckBox
    Inherits DevExpress.XtraEditors.CheckEdit

    Private oMenu As CLE__MENU

    Public Property NTSCheckValue As String = "S"
    Public Property NTSUnCheckValue As String = "N"
    Public ReadOnly Property NTSDescription As String = ""

    Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strDescr As String, ByVal strCheckValue As String, ByVal strUnCheckValue As String)
        oMenu = Menu
        _NTSDescription = strDescr
        NTSCheckValue = strCheckValue
        NTSUnCheckValue = strUnCheckValue
    End Sub
End Class

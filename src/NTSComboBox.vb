Public Class NTSComboBox
    Inherits DevExpress.XtraEditors.ComboBoxEdit

    Public Property NTSDbField As String = ""
    Public ReadOnly Property NTSDescription As String = ""

    Public Sub NTSSetParam(ByVal strDescr As String)
        _NTSDescription = strDescr
    End Sub
End Class

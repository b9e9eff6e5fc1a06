''' <summary>
''' WinForms list box with a read-only description set through NTSSetParam.
''' </summary>
Public Class NTSListBox
    Inherits ListBox

    Public ReadOnly Property NTSDescription As String = ""

    Public Sub NTSSetParam(ByVal strDescr As String)
        _NTSDescription = strDescr
    End Sub
End Class

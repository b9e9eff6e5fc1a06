''' <summary>
''' A plain VScrollBar subclass with no members of its own.
''' </summary>
Public Class NTSVScrollBarDvx
    Inherits VScrollBar
End Class

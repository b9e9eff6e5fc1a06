''' <summary>
''' A plain TreeView subclass with no members of its own.
''' </summary>
Public Class NTSTreeView
    Inherits TreeView
End Class

''' <summary>
''' Popup menu that can mirror a sub item: when NTSSubMenuItem is set, each ShowPopup replaces its
''' links with that sub item's links before showing.
''' </summary>
Public Class NTSPopupMenu
    Inherits DevExpress.XtraBars.PopupMenu

    Public Property NTSSubMenuItem As NTSBarSubItem

    Public Overrides Sub ShowPopup(ByVal pt As Point)
        If NTSSubMenuItem IsNot Nothing Then
            ClearLinks()
            For Each it As DevExpress.XtraBars.BarItem In NTSSubMenuItem.ItemLinks
                ItemLinks.Add(it)
            Next
        End If
        MyBase.ShowPopup(pt)
    End Sub
End Class

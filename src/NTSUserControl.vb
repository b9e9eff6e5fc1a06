''' <summary>
''' A base user control that stores the menu, title, program name and parameter object given to the
''' overridable NTSSetParam, so that subclasses can read them.
''' </summary>
Public Class NTSUserControl
    Inherits UserControl

    Protected oMenu As CLE__MENU
    Protected oPar As CLE__CLDP
    Protected strTitolo As String = ""
    Protected strNomeProgr As String = ""

    Public Overridable Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strTitle As String, ByVal strProgr As String, ByVal Par As CLE__CLDP)
        oMenu = Menu
        strTitolo = strTitle
        strNomeProgr = strProgr
        oPar = Par
    End Sub
End Class

' Stand-in for the DevExpress WinForms suite: each type derives from the WinForms control that does the work.
Namespace DevExpress.XtraEditors
    Public Class XtraForm
        Inherits Form
    End Class
End Namespace
Namespace DevExpress.XtraEditors
    Public Class PanelControl
        Inherits Panel
    End Class
End Namespace

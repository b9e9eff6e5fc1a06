' Stand-in forms of the suite's BNCSGCHI program (see FRMPROGRAMMA).
Public Class FRMCSGCHI
    Inherits FRMPROGRAMMA
End Class

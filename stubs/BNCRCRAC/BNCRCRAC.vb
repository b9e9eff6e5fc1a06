' Stand-in forms of the suite's BNCRCRAC program (see FRMPROGRAMMA).
Public Class FRMCRCRA2
    Inherits FRMPROGRAMMA
End Class

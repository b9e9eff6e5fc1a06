' Stand-in forms of the suite's BNDKKONS program (see FRMPROGRAMMA).
Public Class FRMDKKONS
    Inherits FRMPROGRAMMA
End Class

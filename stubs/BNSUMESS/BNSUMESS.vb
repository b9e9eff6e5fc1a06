' Stand-in forms of the suite's BNSUMESS program (see FRMPROGRAMMA).
Public Class FRMSUMESS
    Inherits FRMPROGRAMMA
End Class

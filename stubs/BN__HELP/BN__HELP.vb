' Stand-in forms of the suite's BN__HELP program (see FRMPROGRAMMA).
Public Class FRM__HELP
    Inherits FRMPROGRAMMA
End Class

' Stand-in forms of the suite's BNXXSOCI program (see FRMPROGRAMMA).
Public Class FRMXXNEWP
    Inherits FRMPROGRAMMA
End Class
Public Class FRMXXNEWU
    Inherits FRMPROGRAMMA
End Class
Public Class FRMXXCANC
    Inherits FRMPROGRAMMA
End Class
Public Class FRMXXPERM
    Inherits FRMPROGRAMMA
End Class
Public Class FRMXXFILT
    Inherits FRMPROGRAMMA
End Class
Public Class FRMXXCOMS
    Inherits FRMPROGRAMMA
End Class

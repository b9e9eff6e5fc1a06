''' <summary>
''' A planner control that inherits NTSXXPLA2 and adds nothing.
''' </summary>
Public Class NTSXXPLAN
    Inherits NTSXXPLA2
End Class

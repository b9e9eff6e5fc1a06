Public Class NTSXXNEWT
    Inherits NTSUserControl

    Private ReadOnly edTesto As New TextBox
    Private ReadOnly cmdAnnulla As New Button

    Public Event AnnullaTopic(ByVal sender As Object, ByRef e As NTSEventArgs)

    Public Sub New()
        edTesto.Multiline = True
        edTesto.Dock = DockStyle.Fill
        cmdAnnulla.Text = "Annulla"
        cmdAnnulla.Dock = DockStyle.Bottom
        Controls.Add(edTesto)
        Controls.Add(cmdAnnulla)
        Height = 120
        AddHandler cmdAnnulla.Click, AddressOf cmdAnnulla_Click
    End Sub

    Private Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs)
        edTesto.Text = ""
        Dim ea As New NTSEventArgs("ANNULLA", "")
        RaiseEvent AnnullaTopic(Me, ea)
    End Sub
End Class

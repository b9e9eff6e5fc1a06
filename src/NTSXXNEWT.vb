''' <summary>
''' An editor for a new post: a multiline box with Pubblica and Annulla buttons docked at the
''' bottom. Pubblica ignores blank text; otherwise it sends the trimmed text to the menu as a new
''' post, then runs the Annulla path, which clears the box and raises AnnullaTopic with "ANNULLA".
''' </summary>
Public Class NTSXXNEWT
    Inherits NTSUserControl

    Public ReadOnly edTesto As New TextBox
    Public ReadOnly cmdPubblica As New Button
    Private ReadOnly cmdAnnulla As New Button

    Public Event AnnullaTopic(ByVal sender As Object, ByRef e As NTSEventArgs)

    Public Sub New()
        edTesto.Multiline = True
        edTesto.Dock = DockStyle.Fill
        cmdPubblica.Text = "Pubblica"
        cmdPubblica.Dock = DockStyle.Bottom
        cmdAnnulla.Text = "Annulla"
        cmdAnnulla.Dock = DockStyle.Bottom
        Controls.Add(edTesto)
        Controls.Add(cmdPubblica)
        Controls.Add(cmdAnnulla)
        Height = 120
        AddHandler cmdPubblica.Click, AddressOf cmdPubblica_Click
        AddHandler cmdAnnulla.Click, AddressOf cmdAnnulla_Click
    End Sub

    Private Sub cmdPubblica_Click(ByVal sender As Object, ByVal e As EventArgs)
        If edTesto.Text.Trim = "" Then Return
        oMenu.SocialNuovoPost(edTesto.Text.Trim)
        cmdAnnulla_Click(sender, e)
    End Sub

    Private Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs)
        edTesto.Text = ""
        Dim ea As New NTSEventArgs("ANNULLA", "")
        RaiseEvent AnnullaTopic(Me, ea)
    End Sub
End Class

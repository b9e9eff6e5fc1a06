Public Class FRM__MENDTest
    Private Function Scegli(ByVal aVoci() As String, ByVal nIndice As Integer) As String
        Dim strOut As String = Nothing
        Ui.Run(Sub()
                   Dim frmMend As New FRM__MEND With {.nTipoMenu = 1}
                   frmMend.liPrg.Items.AddRange(aVoci)
                   frmMend.Show()
                   Dim oRiga As Rectangle = frmMend.liPrg.GetItemRectangle(nIndice)
                   GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                       .Invoke(frmMend.liPrg, New Object() {New MouseEventArgs(MouseButtons.Left, 1, oRiga.X + 2, oRiga.Y + 2, 0)})
                   strOut = frmMend.strProgOut
                   frmMend.Dispose()
               End Sub)
        Return strOut
    End Function

    <Fact>
    Public Sub LaSceltaRestituisceIlProgramma()
        Assert.Equal("BNXXSOCI|FRMXXSOCI", Scegli({"Social".PadRight(100) & "|BNXXSOCI|FRMXXSOCI."}, 0))
    End Sub

    <Fact>
    Public Sub UnaRigaCortaNonDaErrore()
        Assert.Equal("Stile", Scegli({"Stile", "---"}, 0))
        Assert.Equal("", Scegli({"Stile", "---"}, 1))
        Assert.Equal("a|b|c|d", Scegli({"a|b|c|d"}, 0))
    End Sub
End Class

''' <summary>
''' Tests the pop-up list FRM__MEND with nTipoMenu 1. Scegli fills the list, shows the form, clicks
''' one row and returns strProgOut, which is what the form chose. Clicca raises the list's protected
''' OnMouseDown at a point inside the row. Shift writes the Shift entry of the X11 keyboard state
''' table, so the form reads the key as held during the click. Clicca always calls Shift(False)
''' afterwards, so the held key cannot leak into later clicks.
''' </summary>
Public Class FRM__MENDTest
    ''' <summary>
    ''' strOut is assigned inside the lambda given to Ui.Run and read after that call returns.
    ''' </summary>
    Private Function Scegli(ByVal aVoci() As String, ByVal nIndice As Integer, Optional ByVal bShift As Boolean = False) As String
        Dim strOut As String = Nothing
        Ui.Run(Sub()
                   Dim frmMend As New FRM__MEND With {.nTipoMenu = 1}
                   frmMend.liPrg.Items.AddRange(aVoci)
                   frmMend.Show()
                   Clicca(frmMend, nIndice, bShift)
                   strOut = frmMend.strProgOut
                   frmMend.Dispose()
               End Sub)
        Return strOut
    End Function

    ''' <summary>A click on row nIndice of the pop-up, Shift held down as Mono's X11 keyboard state records it.</summary>
    Public Shared Sub Clicca(ByVal frmMend As FRM__MEND, ByVal nIndice As Integer, ByVal bShift As Boolean)
        ' The click lands 2 pixels inside the top-left corner of the row's rectangle, so it falls
        ' on row nIndice.
        Dim oRiga As Rectangle = frmMend.liPrg.GetItemRectangle(nIndice)
        Shift(bShift)
        ' OnMouseDown is protected on Control, so it is reached through reflection and invoked on
        ' the ListBox itself.
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(frmMend.liPrg, New Object() {New MouseEventArgs(MouseButtons.Left, 1, oRiga.X + 2, oRiga.Y + 2, 0)})
        Shift(False)
    End Sub

    Public Shared Sub Shift(ByVal bShift As Boolean)
        Dim tX11 As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11")
        ' Reads the private static Instance of XplatUIX11 and then its Keyboard field. If that
        ' type is absent, GetType returns Nothing and the next call throws.
        Dim oTastiera As Object = tX11.GetField("Keyboard", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance).GetValue(tX11.GetField("Instance", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)?.GetValue(Nothing))
        ' The array is the keyboard object's own table, so writing to aStato changes the state the
        ' form reads.
        Dim aStato() As Byte = CType(oTastiera.GetType.GetField("key_state_table", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(oTastiera), Byte())
        ' The high bit &H80 marks the key as down; 0 marks it as released.
        aStato(Keys.ShiftKey) = CByte(IIf(bShift, &H80, 0))
    End Sub

    <Fact>
    Public Sub LaSceltaRestituisceIlProgramma()
        ' The row is padded to 100 characters. The expected result keeps the two parts after the
        ' first pipe and drops the trailing dot: "...|BNXXSOCI|FRMXXSOCI." becomes
        ' "BNXXSOCI|FRMXXSOCI".
        Assert.Equal("BNXXSOCI|FRMXXSOCI", Scegli({"Social".PadRight(100) & "|BNXXSOCI|FRMXXSOCI."}, 0))
    End Sub

    <Fact>
    Public Sub UnaRigaCortaNonDaErrore()
        ' A row with no pipe returns its whole text, and the "---" row returns an empty string. A
        ' row with four pipe-separated parts comes back unchanged, without error.
        Assert.Equal("Stile", Scegli({"Stile", "---"}, 0))
        Assert.Equal("", Scegli({"Stile", "---"}, 1))
        Assert.Equal("a|b|c|d", Scegli({"a|b|c|d"}, 0))
    End Sub

    <Fact>
    Public Sub ShiftClickCancellaLaVoce()
        ' A Shift-click returns "DELETE:", then the row index (1), then the full text of that row,
        ' padding included.
        Assert.Equal("DELETE:1:Stile" & Space(100) & "|Stile", Scegli({"Prodotto" & Space(100) & "|Prodotto", "Stile" & Space(100) & "|Stile"}, 1, True))
    End Sub
End Class

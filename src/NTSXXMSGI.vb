''' <summary>
''' A tile for one message: NTSSetParam reads its number from dPar1, fetches it through the menu and
''' shows the sender and time above the text. A click on the text raises CambioFocus with "FOCUS"
''' and the number.
''' </summary>
Public Class NTSXXMSGI
    Inherits NTSUserControl

    Private ReadOnly lbMessaggio As New Label

    Public Event MessaggioCancellato(ByVal sender As Object, ByRef e As NTSEventArgs)
    Public Event CambioFocus(ByVal sender As Object, ByRef e As NTSEventArgs)

    Public lMessaggio As Integer

    Public Sub New()
        lbMessaggio.Dock = DockStyle.Fill
        Controls.Add(lbMessaggio)
        Height = 40
        AddHandler lbMessaggio.Click, AddressOf Messaggio_Click
    End Sub

    Public Overrides Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strTitle As String, ByVal strProgr As String, ByVal Par As CLE__CLDP)
        MyBase.NTSSetParam(Menu, strTitle, strProgr, Par)
        lMessaggio = CLN__STD.NTSCInt(Par.dPar1)
        Dim dtt As DataTable = Nothing
        ' If the fetch fails, the label keeps its previous text; on success, only the first row is
        ' read.
        If oMenu.SocialGetMessaggio(lMessaggio, dtt) Then
            lbMessaggio.Text = CLN__STD.NTSCStr(dtt.Rows(0)!em_opnome) & " - " & CLN__STD.NTSCDate(dtt.Rows(0)!em_dtorsent).ToString("g") & vbCrLf & CLN__STD.NTSCStr(dtt.Rows(0)!em_testomsg)
        End If
    End Sub

    Private Sub Messaggio_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim ea As New NTSEventArgs("FOCUS", lMessaggio.ToString)
        RaiseEvent CambioFocus(Me, ea)
    End Sub
End Class

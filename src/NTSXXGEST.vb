Public Class NTSXXGEST
    Inherits NTSUserControl

    Private ReadOnly lbDescr As New Label

    Public oIstanza As System.Threading.Thread

    Public Sub New()
        lbDescr.Dock = DockStyle.Fill
        lbDescr.TextAlign = ContentAlignment.MiddleLeft
        Controls.Add(lbDescr)
        Size = New Size(180, 40)
    End Sub

    Public Overrides Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strTitle As String, ByVal strProgr As String, ByVal Par As CLE__CLDP)
        MyBase.NTSSetParam(Menu, strTitle, strProgr, Par)
        oIstanza = New System.Threading.Thread(AddressOf CaricaDati)
        oIstanza.IsBackground = True
        oIstanza.Start()
    End Sub

    Private Sub CaricaDati()
        Dim strTesto As String
        If oPar Is Nothing Then Return
        If oPar.strPar1 = "A" Then
            strTesto = oPar.strPar3 & " (" & oPar.strPar2 & ")"
        Else
            strTesto = CLN__STD.NTSCInt(oPar.dPar1).ToString & " (" & oPar.strPar2 & ")"
        End If
        Try
            If IsHandleCreated Then
                BeginInvoke(New Action(Sub() lbDescr.Text = strTesto))
            Else
                lbDescr.Text = strTesto
            End If
        Catch
        End Try
    End Sub
End Class

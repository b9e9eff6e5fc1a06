''' <summary>
''' A label that describes an article or an account as "code - description (company)". NTSSetParam
''' starts a background thread that queries the menu for articles when strPar1 is "A" and for
''' accounts otherwise. The thread then takes the row matching the company in strPar2 and the code,
''' and passes the text to the UI thread.
''' </summary>
Public Class NTSXXGEST
    Inherits NTSUserControl

    Private ReadOnly lbDescr As New Label

    Public oIstanza As System.Threading.Thread

    Public Sub New()
        lbDescr.Dock = DockStyle.Fill
        lbDescr.TextAlign = ContentAlignment.MiddleLeft
        Controls.Add(lbDescr)
        Size = New Size(150, 40)
    End Sub

    Public Overrides Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strTitle As String, ByVal strProgr As String, ByVal Par As CLE__CLDP)
        MyBase.NTSSetParam(Menu, strTitle, strProgr, Par)
        oIstanza = New System.Threading.Thread(AddressOf CaricaDati)
        oIstanza.IsBackground = True
        oIstanza.Start()
    End Sub

    Private Sub CaricaDati()
        Dim strTesto As String
        Dim dtt As DataTable = Nothing
        If oPar Is Nothing Then Return
        If oPar.strPar1 = "A" Then
            oMenu.SocialRicercaArticoli(oPar.strPar3, dtt)
            ' Only a row whose company and code both match supplies the description: code X1 for
            ' company 01 with no match gives "X1 (01)".
            Dim dr As DataRow = dtt.Rows.Cast(Of DataRow).FirstOrDefault(Function(r) CLN__STD.NTSCStr(r!codditt) = oPar.strPar2 And CLN__STD.NTSCStr(r!ar_codart) = oPar.strPar3)
            strTesto = oPar.strPar3 & If(dr Is Nothing, "", " - " & CLN__STD.NTSCStr(dr!ar_descr)) & " (" & oPar.strPar2 & ")"
        Else
            oMenu.SocialRicercaConti(CLN__STD.NTSCInt(oPar.dPar1).ToString, dtt)
            Dim dr As DataRow = dtt.Rows.Cast(Of DataRow).FirstOrDefault(Function(r) CLN__STD.NTSCStr(r!codditt) = oPar.strPar2 And CLN__STD.NTSCInt(r!an_conto) = CLN__STD.NTSCInt(oPar.dPar1))
            strTesto = CLN__STD.NTSCInt(oPar.dPar1).ToString & If(dr Is Nothing, "", " - " & CLN__STD.NTSCStr(dr!an_descr1)) & " (" & oPar.strPar2 & ")"
        End If
        Try
            ' Once the handle exists, the label is set through BeginInvoke because this runs on
            ' the worker thread; before that it is set directly, and any exception is swallowed.
            If IsHandleCreated Then
                BeginInvoke(New Action(Sub() lbDescr.Text = strTesto))
            Else
                lbDescr.Text = strTesto
            End If
        Catch
        End Try
    End Sub
End Class

' Builds a purchase-request form that gathers a company's contact details and sends them through
' the menu's web-service call. Init stores the menu and application objects and picks the company
' code. It builds and labels the controls and then calls LoadDati. LoadDati prefills VAT number,
' name and city from the registry profile and fills the user-count and province lists. The buy
' button runs ValidaDati, which uses ValidaEmail, then asks for confirmation before calling
' InitFriend_CallWebService. The form closes only when that call returns True.
Imports BN__CHIL
Imports BE__MENU
Imports BE__FRWK

Partial Public Class FRM__ACQU
    Inherits FRM__CHIL

    ''' <summary>
    ''' Filled by LoadDati from the registry value "PartitaIva"; empty when the value is absent.
    ''' </summary>
    Private strPIVA As String = ""
    Private nMatricola As Integer = 0

    ''' <summary>
    ''' oMenu and oApp must be set before anything else, because every label below is translated
    ''' through oApp.Tr and LoadDati reads oApp.Profilo.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        oApp = oMenu.App
        ' An empty Ditta argument, which is the default, falls back to the application's current
        ' company.
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        Call InitializeComponent()

        ' Set after InitializeComponent so the form cannot be shrunk below its designed size.
        Me.MinimumSize = Me.Size

        edCap.NTSSetParam(oMenu, oApp.Tr(Me, 128958566479221001, "Cap"), 9)
        edCitta.NTSSetParam(oMenu, oApp.Tr(Me, 128958566479221002, "Città"), 100)
        edDesAttività.NTSSetParam(oMenu, oApp.Tr(Me, 128958566479221003, "Attività"), 150)
        edEmail.NTSSetParam(oMenu, oApp.Tr(Me, 128958566479221004, "Email"), 100)
        edFax.NTSSetParam(oMenu, oApp.Tr(Me, 128958566479221005, "Fax"), 18)
        edIndirizzo.NTSSetParam(oMenu, oApp.Tr(Me, 128958566479221006, "Indirizzo"), 70)
        edLegaleRapp.NTSSetParam(oMenu, oApp.Tr(Me, 128958566479221007, "Legale rappresentante"), 30)
        edRagSoc.NTSSetParam(oMenu, oApp.Tr(Me, 128958566479221008, "Rag Soc"), 100)
        edRagSocRiveNTS.NTSSetParam(oMenu, oApp.Tr(Me, 128958566479221009, "Rag Soc Rive"), 100)
        edTel.NTSSetParam(oMenu, oApp.Tr(Me, 128958566479221010, "Tel"), 18)
        edPIVA.NTSSetParam(oMenu, oApp.Tr(Me, 128958566479221011, "Piva"), 11)

        cbProv.NTSSetParam(oApp.Tr(Me, 129195141008889394, "Provincia"))
        cbUtenti.NTSSetParam(oApp.Tr(Me, 129195141008889395, "Utenti"))

        opConsensoNO.NTSSetParam(oMenu, oApp.Tr(Me, 128735523170922000, "NO Consenso"), "N")
        opConsensoSI.NTSSetParam(oMenu, oApp.Tr(Me, 128735523170922001, "SI Consenso"), "N")
        opSI.NTSSetParam(oMenu, oApp.Tr(Me, 128735523170922002, "SI"), "N")
        opNo.NTSSetParam(oMenu, oApp.Tr(Me, 128735523170922003, "NO"), "S")

        ' Runs last, once every control has been created and configured.
        Call LoadDati()

    End Function

    Public Overridable Sub LoadDati()
        Dim dt As New DataTable
        Dim dtp As New DataTable
        Try
            ' Registry values come from the "ActKey" subkey of the current profile; the serial
            ' falls back to "1", and the other values fall back to empty text.
            nMatricola = NTSCInt(GetSettingReg("Business", oApp.Profilo & "\ActKey", "Matricola", "1"))
            strPIVA = GetSettingReg("Business", oApp.Profilo & "\ActKey", "PartitaIva", "")
            edPIVA.Text = strPIVA
            edRagSoc.Text = GetSettingReg("Business", oApp.Profilo & "\ActKey", "NomeLic", "")
            edCitta.Text = GetSettingReg("Business", oApp.Profilo & "\ActKey", "CittaLic", "")

            ' The user-count list starts with an empty code labelled "Scegli". ValidaDati rejects
            ' that empty code, so a real choice of 1–3 is required.
            dt.Columns.Add("cod", GetType(String))
            dt.Columns.Add("val", GetType(String))
            dt.Rows.Add("", "Scegli")
            dt.Rows.Add("1", "1")
            dt.Rows.Add("2", "2")
            dt.Rows.Add("3", "3")
            dt.AcceptChanges()
            cbUtenti.DataSource = dt
            cbUtenti.ValueMember = "cod"
            cbUtenti.DisplayMember = "val"

            ' The province list is bound only when GetProvince reports success; otherwise cbProv
            ' stays unbound.
            If oMenu.GetProvince(dtp) Then
                dtp.AcceptChanges()
                cbProv.DataSource = dtp
                cbProv.ValueMember = "cod"
                cbProv.DisplayMember = "val"
                cbProv.SelectedValue = ""
            End If
        Catch ex As Exception
            ' Any load error is reported through GestError and the form stays open with whatever
            ' was filled so far.
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Exit Sub
        End Try

    End Sub

    Private Sub cmdAnnulla_Click(sender As Object, e As EventArgs) Handles cmdAnnulla.Click
        Me.Close()
    End Sub
    Private Sub cmdAcquista_Click(sender As Object, e As EventArgs) Handles cmdAcquista.Click
        Try
            If Not ValidaDati() Then Exit Sub

            If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 130240682000903247, "Verrà inviata una richiesta per essere contattati per procedere con l'acquisto: proseguire?")) = Windows.Forms.DialogResult.Yes Then

                ' The user count is converted to an integer here; ValidaDati has already ruled out
                ' the empty entry.
                If oMenu.InitFriend_CallWebService(True, True, False, False, "", "", edTel.Text, edFax.Text, edEmail.Text, cbProv.SelectedValue, edCap.Text, edCitta.Text, edIndirizzo.Text, NTSCInt(cbUtenti.SelectedValue), edRagSocRiveNTS.Text, edLegaleRapp.Text, edDesAttività.Text, "") Then
                    Me.Close()
                End If

            End If
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Exit Sub
        End Try

    End Sub
    Private Sub lklPrivacy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklPrivacy.LinkClicked
        Try
            Me.lklPrivacy.LinkVisited = True
            ' Opens the privacy page with the system's default handler for the address.
            System.Diagnostics.Process.Start("http://www.vendor.example/privacy/")
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Unchecking clears the partner name as well as disabling it, so a name typed earlier is not
    ''' sent with the request.
    ''' </summary>
    Private Sub opSI_CheckedChanged(sender As Object, e As EventArgs) Handles opSI.CheckedChanged
        If opSI.Checked Then
            edRagSocRiveNTS.Enabled = True
        Else
            edRagSocRiveNTS.Enabled = False
            edRagSocRiveNTS.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, showing one message each time. An
    ''' exception is logged and the function ends without setting a result, so it returns False.
    ''' </summary>
    Public Overridable Function ValidaDati() As Boolean

        Try

            If edEmail.Text.Trim() = "" Then
                oApp.MsgBoxInfo("Campo 'Indirizzo Mail' obbligatorio!")
                Return False
            End If

            If Not ValidaEmail(edEmail.Text) Then
                oApp.MsgBoxInfo("'Indirizzo Mail' non valido!")
                Return False
            End If

            If edTel.Text.Trim() = "" Then
                oApp.MsgBoxInfo("Campo 'Telefono' obbligatorio!")
                Return False
            End If

            If edIndirizzo.Text.Trim() = "" Then
                oApp.MsgBoxInfo("Campo 'Indirizzo' obbligatorio!")
                Return False
            End If

            If edCap.Text.Trim() = "" Then
                oApp.MsgBoxInfo("Campo 'CAP' obbligatorio!")
                Return False
            End If

            If edCitta.Text.Trim() = "" Then
                oApp.MsgBoxInfo("Campo 'Città' obbligatorio!")
                Return False
            End If

            If edLegaleRapp.Text.Trim() = "" Then
                oApp.MsgBoxInfo("Campo 'Legale rappresentante' obbligatorio!")
                Return False
            End If

            ' The partner name is required only when opSI is checked.
            If opSI.Checked And edRagSocRiveNTS.Text.Trim() = "" Then
                oApp.MsgBoxInfo("Campo 'Ragione Sociale partner Zentrix' obbligatorio!")
                Return False
            End If

            If cbUtenti.SelectedValue = "" Then
                oApp.MsgBoxInfo("Selezionare il 'Numero Utenti' della chiave!")
                Return False
            End If

            If cbProv.SelectedValue = "" Then
                oApp.MsgBoxInfo("Selezionare la 'Provincia'!")
                Return False
            End If

            ' Consent must be explicitly given; leaving both consent options unchecked also fails.
            If Not opConsensoSI.Checked Then
                oApp.MsgBoxInfo("Non è stato dato il consenso per il trattamento dei dati!")
                Return False
            End If

            Return True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Exit Function
        End Try
    End Function

    Public Overridable Function ValidaEmail(ByVal strMail As String) As Boolean
        Dim num1, num2 As Integer
        Try
            If Len(strMail) > 6 Then
                num2 = InStr(1, strMail, "@", vbBinaryCompare)
                If num2 >= Len(strMail) - 3 Then
                    ' The jumps land on the Errato label inside the Else branch, which shares the
                    ' False result with too-short input.
                    GoTo Errato
                ElseIf num2 < 2 Then
                    GoTo Errato
                End If

                num1 = InStr(num2 + 1, strMail, ".", vbBinaryCompare)
                If num1 > Len(strMail) - 2 Then
                    GoTo Errato
                ElseIf Len(Mid(strMail, num2 + 1)) < 5 Or num1 = 0 Then
                    GoTo Errato
                Else
                    Return True
                End If
            Else
Errato:
                Return False
            End If
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Exit Function
        End Try

    End Function

End Class

' Lets an operator change a password. Init receives the operator name and current password from
' the caller and sets up the two entry fields, and the change button saves the new password.
' Saving runs only after the two entries match and the user confirms. oMenu.CheckSaveNewPwd
' decides whether the new password is accepted and returns its error text when it is not.
Partial Public Class FRM__CHGQ

    Private strUser As String = ""
    Private strOldPwd As String = ""

    Public Overloads Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        oApp = oMenu.App()
        ' strPar1 carries the operator name and strPar2 the current password. Both are kept for
        ' the later CheckSaveNewPwd call.
        strUser = Param.strPar1
        strOldPwd = Param.strPar2
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If
        InitializeComponent()
        Me.MinimumSize = Me.Size

        edPwd.NTSSetParam(oMenu, oApp.Tr(Me, 128958566479221713, "Nuova Password"), 14)
        edPwd2.NTSSetParam(oMenu, oApp.Tr(Me, 128958568402083437, "Conferma Nuova Password"), 14)

        Return True
    End Function

    Private Sub cmdCambia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCambia.Click
        Dim strSaveErr As String = "", strErr As String
        Try
            If Not (edPwd.Text = edPwd2.Text) Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127791222145312500, "Attenzione!" & vbCrLf & "La Password digitata in 'Conferma nuova Password'" & vbCrLf & "NON coincide con la nuova Password indicata." & vbCrLf & "Ripetere l'inserimento."))
                edPwd2.Focus()
                Exit Sub
            End If
            If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 127791222145468750, "Confermare la nuova Password relativa all'operatore |'" & strUser & "'|?")) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' On failure CheckSaveNewPwd fills strSaveErr, which is passed by reference, with the
            ' message shown. Focus then returns to the first field so the user can type the
            ' password again.
            If oMenu.CheckSaveNewPwd(strUser, strOldPwd, edPwd.Text, strSaveErr) = False Then
                oApp.MsgBoxErr(strSaveErr)
                edPwd.Focus()
                Exit Sub
            End If

            oApp.MsgBoxInfo(oApp.Tr(Me, 127791222145781250, "La Password relativa all'operatore |'" & strUser & "'| è stata aggiornata"))
            Me.Close()

        Catch ex As Exception
            strErr = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile(), True)
        End Try
    End Sub

    Private Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Me.Close()
    End Sub

End Class

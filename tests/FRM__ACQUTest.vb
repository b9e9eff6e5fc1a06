''' <summary>
''' Drives the purchase request form through its validation chain and ends with a complete request
''' that the service refuses. Each mandatory field is filled in turn and the purchase button is
''' pressed after each one. Every press must give exactly one message, and that message names the
''' next missing field. Radio buttons and combos are then set to reach the consent check. The final
''' submission gives two messages, the second reporting the refused ACQUISTO request, and the form
''' stays open.
''' </summary>
Public Class FRM__ACQUTest
    <Fact>
    Public Sub RichiestaControllataEPoiRifiutataDalServizio()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   ' oApp is Nothing here but is read from below, so Entra must assign it through
                   ' its ByRef parameter.
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   Dim myForm As New FRM__ACQU()
                   myForm.Init(oMenu, Nothing, Nothing, Nothing)
                   myForm.oMenu = oMenu
                   myForm.Show()
                   Assert.Equal("", myForm.edRagSoc.Text)
                   ' The province combo is bound to a DataTable with val/cod columns; for example,
                   ' the row whose val is 'Milano' has cod 'MI'.
                   Assert.Equal("MI", CType(myForm.cbProv.DataSource, DataTable).Select("val = 'Milano'")(0)!cod)
                   For Each aPasso As String() In {New String() {"edEmail", "", "Campo 'Indirizzo Mail' obbligatorio!"},
                                                   New String() {"edEmail", "rossi@", "'Indirizzo Mail' non valido!"},
                                                   New String() {"edEmail", "rossi@ditta.it", "Campo 'Telefono' obbligatorio!"},
                                                   New String() {"edTel", "0351234", "Campo 'Indirizzo' obbligatorio!"},
                                                   New String() {"edIndirizzo", "Via Roma 1", "Campo 'CAP' obbligatorio!"},
                                                   New String() {"edCap", "24100", "Campo 'Città' obbligatorio!"},
                                                   New String() {"edCitta", "Bergamo", "Campo 'Legale rappresentante' obbligatorio!"},
                                                   New String() {"edLegaleRapp", "Mario Rossi", "Selezionare il 'Numero Utenti' della chiave!"}}
                       ' The list is cleared on each pass so Assert.Single proves that one click
                       ' raised exactly one message.
                       oApp.lMessaggi.Clear()
                       ' CallByName fetches the field by its name at run time, so every name in
                       ' the table must be a Control field of the form, or the cast fails.
                       CType(CallByName(myForm, aPasso(0), CallType.Get), Control).Text = aPasso(1)
                       myForm.cmdAcquista.PerformClick()
                       Assert.Equal(aPasso(2), Assert.Single(oApp.lMessaggi))
                   Next
                   ' opSI adds the partner company name as a requirement. The message list is not
                   ' cleared here, so only the last entry is checked.
                   myForm.opSI.Checked = True
                   myForm.cmdAcquista.PerformClick()
                   Assert.Equal("Campo 'Ragione Sociale partner Zentrix' obbligatorio!", oApp.lMessaggi.Last)
                   ' Going back to opNo drops the partner requirement, and two users fills the
                   ' last field from the table, so the next click stops at the province.
                   myForm.opNo.Checked = True
                   myForm.cbUtenti.SelectedValue = "2"
                   myForm.cmdAcquista.PerformClick()
                   Assert.Equal("Selezionare la 'Provincia'!", oApp.lMessaggi.Last)
                   myForm.cbProv.SelectedValue = "BG"
                   myForm.cmdAcquista.PerformClick()
                   Assert.Equal("Non è stato dato il consenso per il trattamento dei dati!", oApp.lMessaggi.Last)
                   myForm.opConsensoSI.Checked = True
                   ' The list is cleared again so that the count of 2 covers only the final, fully
                   ' valid submission.
                   oApp.lMessaggi.Clear()
                   myForm.cmdAcquista.PerformClick()
                   Assert.Equal(2, oApp.lMessaggi.Count)
                   ' Only the second message is checked; it must report that the service refused
                   ' the request.
                   Assert.Contains("rifiutato la richiesta (ACQUISTO)", oApp.lMessaggi(1))
                   Assert.True(myForm.Visible)
               End Sub)
    End Sub
End Class

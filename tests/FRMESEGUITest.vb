''' <summary>
''' Exercises the Run dialog against a signed-on menu. A helper builds the dialog with its combo
''' filled from the recent list, and each test then types or picks a program and presses a button.
''' Name checks compare the Programma it settles on and the messages collected by the test
''' application. Linking a recent program to the dock menu is checked directly in the menuoper table
''' and undone afterwards.
''' </summary>
Public Class FRMESEGUITest
    Private Function Apri(ByVal oMenu As CLE__MENU) As FRMESEGUI
        Dim aLis As ArrayList = Nothing
        Dim frmEsegui As New FRMESEGUI()
        frmEsegui.Init(oMenu.App, Nothing, "", Nothing)
        frmEsegui.InitEx(oMenu)
        frmEsegui.bDock = True
        frmEsegui.DittaCorrente = "*"
        frmEsegui.cbEsegui.Properties.Items.Clear()
        ' The combo is refilled from GetRecent, which fills aLis only when it returns True; later
        ' tests pick a recent entry by the program suffix after its last bar.
        If oMenu.GetRecent(aLis, False) Then
            For Each strRecent As String In aLis
                frmEsegui.cbEsegui.Properties.Items.Add(strRecent)
            Next
        End If
        frmEsegui.Show()
        Return frmEsegui
    End Function

    <Fact>
    Public Sub EseguiPerNomeConIControlliDelFormato()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   ' Each row gives typed text, expected Programma and expected message, where an
                   ' empty message means none at all. For example, 'pgsql' becomes NPGSQL
                   ' silently, the nine-letter BSABCDEFG gets an empty Programma and the format
                   ' message, and 'zzzz' leaves Programma Nothing with a not-found message.
                   For Each aProva As String() In {New String() {"BNXXSOCI", "BNXXSOCI", ""},
                                                   New String() {"bsabcdef.clsabcdef", "BSABCDEF.CLSABCDEF", ""},
                                                   New String() {"BSABCDEFG", "", "Formato consentito: 'BSxxxxxx.CLSxxxxxx' oppure 'BSxxxxxx'"},
                                                   New String() {"BN1234X", "", "Formato consentito: 'BNxxxxxx'"},
                                                   New String() {"pgsql", "NPGSQL", ""},
                                                   New String() {"zzzz", Nothing, "nessun programma che nel nome contiene il testo 'zzzz'"},
                                                   New String() {"", Nothing, ""}}
                       oApp.lMessaggi.Clear()
                       Dim frmEsegui As FRMESEGUI = Apri(oMenu)
                       frmEsegui.cbEsegui.Text = aProva(0)
                       frmEsegui.cmdEsegui.PerformClick()
                       Assert.Equal(aProva(1), frmEsegui.Programma)
                       If aProva(2) = "" Then Assert.Empty(oApp.lMessaggi) Else Assert.Contains(aProva(2), Assert.Single(oApp.lMessaggi))
                       frmEsegui.Dispose()
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub CollegaUnRecenteAlMenuDock()
        Ui.Run(Sub()
                   Dim oApp As AppProva = Nothing
                   Dim oMenu As CLE__MENU = Entra("admin", oApp)
                   Dim frmEsegui As FRMESEGUI = Apri(oMenu)
                   Try
                       frmEsegui.cbEsegui.Text = ""
                       ' With nothing typed, cmdMenu1 asks for a program to be selected first.
                       frmEsegui.cmdMenu1.PerformClick()
                       Assert.Contains("selezionare il programma", Assert.Single(oApp.lMessaggi))
                       ' Free text ending in |BNSUMESS adds no message and leaves
                       ' bRicaricaMenuDock False.
                       frmEsegui.cbEsegui.Text = "Nuovo messaggio" & Space(100) & " |BNSUMESS"
                       frmEsegui.cmdMenu1.PerformClick()
                       Assert.Single(oApp.lMessaggi)
                       Assert.False(frmEsegui.bRicaricaMenuDock)
                       frmEsegui.cbEsegui.SelectedIndex = frmEsegui.cbEsegui.Properties.Items.IndexOf(frmEsegui.cbEsegui.Properties.Items.Cast(Of Object).First(Function(o) o.ToString.EndsWith("|BNCRCRAC.FRMCRCRA2")))
                       ' cmdMenu1 and then cmdProg1, with the FRMCRCRA2 recent selected, complete
                       ' the link and flag the dock menu for reloading.
                       frmEsegui.cmdMenu1.PerformClick()
                       frmEsegui.cmdProg1.PerformClick()
                       Assert.Equal("Collegamento eseguito", oApp.lMessaggi.Last)
                       Assert.True(frmEsegui.bRicaricaMenuDock)
                       Dim dtt As DataTable = oApp.DbAp.OpenRecordset("SELECT mnoliv1pr, mnoliv2pr, mnodescr, mnoliv1, mnoliv2 FROM menuoper WHERE mnoopnome = 'admin' AND mnolivellopr = 2 ORDER BY mnoliv1pr")
                       Assert.Equal(2, dtt.Rows.Count)
                       ' The first level-2 row for admin sits at 1,1 with mnoliv1 3 and mnoliv2 1;
                       ' the second sits at 3,1.
                       Assert.Equal({1, 1, 3, 1}, {dtt.Rows(0)!mnoliv1pr, dtt.Rows(0)!mnoliv2pr, dtt.Rows(0)!mnoliv1, dtt.Rows(0)!mnoliv2})
                       Assert.Equal({3, 1}, {dtt.Rows(1)!mnoliv1pr, dtt.Rows(1)!mnoliv2pr})
                   Finally
                       ' admin's level-2 rows are deleted even when an assertion fails, so other
                       ' tests find none.
                       oApp.DbAp.Execute("DELETE FROM menuoper WHERE mnoopnome = 'admin' AND mnolivellopr = 2")
                   End Try
               End Sub)
    End Sub
End Class

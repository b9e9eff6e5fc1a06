' A run dialog that turns the text typed or picked in cbEsegui into a program name, stores it in
' Programma and closes the form. Short text is first expanded from a DLL file name in the
' application folder; names starting with BS or BN are normalised and checked against a fixed
' shape. When the form is docked, four extra buttons instead link the entered program into one of
' four custom menu slots through the CLE__MENU object that InitEx stores.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class FRMESEGUI
    Inherits FRM__CHIL

    ''' <summary>
    ''' Name chosen by the user; it is left empty when the dialog is cancelled or the typed name
    ''' fails validation.
    ''' </summary>
    Public Programma As String

    ''' <summary>
    ''' Must be set before the form loads, since FRMESEGUI_Load reads it once to enable or disable
    ''' the dock buttons.
    ''' </summary>
    Public bDock As Boolean = False

    ''' <summary>
    ''' Becomes True after a program has been linked into a dock menu.
    ''' </summary>
    Public bRicaricaMenuDock As Boolean = False

    Public Overloads Function Init(ByRef App As CLE__APP, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oApp = App
    End Function 'Init

    ''' <summary>
    ''' CaricaMenudock works through oMenu, so this must be called before any dock button is used;
    ''' it returns True once the menu is stored.
    ''' </summary>
    Public Overridable Function InitEx(ByRef Menu As CLE__MENU) As Boolean
        Try
            oMenu = Menu
            Return True
        Catch Err As Exception
            Dim sErrMsg As String = CLN__STD.GestError(Err, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Sub cmdEsegui_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEsegui.Click

        Dim Programmi() As String
        Dim nPos As Integer
        Dim s As String = ""

        ' An empty box runs nothing. Six characters or fewer are treated as part of a name: the
        ' first DLL in the program folder whose name ends with that text is taken, so "ABCDEF"
        ' may become "BSABCDEF".
        If cbEsegui.Text.Trim = "" Then Exit Sub
        If cbEsegui.Text.Length <= 6 Then
            Programmi = System.IO.Directory.GetFiles(oApp.Dir, "*" & Me.cbEsegui.Text & ".dll")
            If Programmi.Length > 0 Then
                ' Drops the four-character ".dll" extension, then the loop removes every leading
                ' folder so only the bare file name is left.
                Programmi(0) = Programmi(0).Substring(0, Programmi(0).Length - 4)
                nPos = Programmi(0).IndexOf(System.IO.Path.DirectorySeparatorChar)
                Do While nPos > -1
                    Programmi(0) = Programmi(0).Substring(nPos + 1)
                    nPos = Programmi(0).IndexOf(System.IO.Path.DirectorySeparatorChar)
                Loop
                cbEsegui.Text = Programmi(0).ToUpper
            Else
                oApp.MsgBoxErr(oApp.Tr(Me, 128958409979144747, "Non è stato trovato nessun programma che nel nome contiene il testo '|" & cbEsegui.Text & "|'."))
                Exit Sub
            End If
        End If

        ' For BS names the text is padded to nine characters with dots, so position 8 must be the
        ' separator. "BSABCDEF" becomes "BSABCDEF." and loses the trailing dot.
        ' "BSABCDEF.CLSABCDEF" passes as it is. "BSABC" becomes "BSABC....", which contains ".."
        ' and is rejected.
        If cbEsegui.Text.Substring(0, 2).ToUpper = "BS" Then
            s = cbEsegui.Text.ToUpper().Replace("-", "_").PadRight(9, ".")
            If Not s.Substring(8, 1) = "." Or s.IndexOf("..") > 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128958410407922187, "Nome di programma non valido." & vbCrLf & "Formato consentito: |'BSxxxxxx.CLSxxxxxx'| oppure |'BSxxxxxx'|."))
                s = ""
            Else
                If s.Substring(s.Length - 1, 1) = "." Then
                    s = s.Substring(0, s.Length - 1)
                End If
            End If
        ElseIf cbEsegui.Text.Substring(0, 2).ToUpper = "BN" Then
            s = cbEsegui.Text.ToUpper().Replace("-", "_").Trim()
            If s.Length < 8 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 128958410588402487, "Nome di programma non valido." & vbCrLf & "Formato consentito: |'BNxxxxxx'|."))
                s = ""
            Else
                s = s.Substring(0, 8)
            End If
        Else
            s = cbEsegui.Text.Trim
        End If

        ' An invalid name leaves s empty, so the form still closes with an empty Programma.
        Programma = s

        Me.Close()

    End Sub

    Public Overridable Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Programma = ""
        Me.Close()
    End Sub

    Public Overridable Sub FRMESEGUI_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        If Not bDock Then
            lbMenuDock.Enabled = False
            cmdMenu1.Enabled = False
            cmdMenu2.Enabled = False
            cmdProg1.Enabled = False
            cmdProg2.Enabled = False
        End If

        ' The first recent program, if there is one, is preselected so the box is never blank when
        ' the list has items.
        cbEsegui.NTSSetParam(oApp.Tr(Me, 128958569040381027, "Programmi recenti"))
        cbEsegui.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        cbEsegui.Properties.AutoComplete = False
        If cbEsegui.Properties.Items.Count > 0 Then cbEsegui.SelectedIndex = 0

    End Sub

    Public Overridable Sub cmdMenu1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMenu1.Click
        CaricaMenudock(1)
    End Sub

    Public Overridable Sub cmdMenu2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMenu2.Click
        CaricaMenudock(2)
    End Sub

    Public Overridable Sub cmdProg1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdProg1.Click
        CaricaMenudock(3)
    End Sub

    Public Overridable Sub cmdProg2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdProg2.Click
        CaricaMenudock(4)
    End Sub

    ''' <summary>
    ''' Slots 1 and 2 are the two menus, and the new item goes after their last item. Slots 3 and 4
    ''' are single programs, and their existing record is deleted first so the new link replaces it.
    ''' </summary>
    Public Overridable Sub CaricaMenudock(ByVal nMenu As Integer)

        Dim sTerm As String
        Dim t As DataTable = New DataTable
        Dim sNomeLong As String
        Dim sMnLiv1 As String
        Dim sMnLiv2 As String
        Dim TempField As String
        Dim nLastItemDock As Integer
        Dim nItem As Integer

        Try

            sTerm = cbEsegui.Text
            If sTerm = "" Then
                oApp.MsgBoxErr(oApp.Tr(Me, 129000871927011719, "selezionare il programma da caricare nel menu personalizzato"))
                Exit Sub
            End If
            ' The text must be "description name" as shown after a program has been run. A bare
            ' name with no space is refused.
            If InStr(1, sTerm, " ", CompareMethod.Text) = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 129000872043574219, "Il nome del programma da associare non è completo: avviare il programma, quindi rientrare in questa finestra e riselezionarlo"))
                Exit Sub
            End If

            TempField = ""
            For TempIndex As Integer = 1 To Len(sTerm)
                TempField += IIf(Mid(sTerm, TempIndex, 1) = "-", "_", Mid(sTerm, TempIndex, 1)).ToString
            Next
            ' The names are read from the end of the text. For "Anagrafica BSABCDEF.CLSABCDEF" (29
            ' characters), sMnLiv1 is the 8 characters at index 11, "BSABCDEF". sMnLiv2 is the
            ' last 9, "CLSABCDEF". sNomeLong is the first 10, "Anagrafica".
            If Len(sTerm) >= 18 Then
                sMnLiv1 = UCase(TempField.Substring(TempField.Length - 18, 8))
                sMnLiv2 = UCase(TempField.Substring(TempField.Length - 9))
                sNomeLong = TempField.Substring(0, TempField.Length - 19).Trim
            Else
                oApp.MsgBoxErr(oApp.Tr(Me, 129000872174375000, "Nome di programma non valido." & vbCrLf & vbCrLf & "Formato consentito: 'BSxxxxxx.CLSxxxxxx' oppure 'BSxxxxxx'."))
                Exit Sub
            End If

            nItem = 1
            If nMenu = 1 Or nMenu = 2 Then
                ' A result of zero or less means the menu has no items yet, so nItem stays 1.
                nLastItemDock = oMenu.GetNewItemDock(nMenu)
                If nLastItemDock > 0 Then
                    nItem = nLastItemDock + 1
                End If
            Else
                oMenu.DeleteRecordDock(nMenu)
            End If

            ' Lookups are tried in turn. First both levels are used. Then, for FRM classes, the
            ' first level alone is tried. Finally the name is forced to the BS/CLS pair, so
            ' "BNABCDEF" is retried as "BSABCDEF" and "CLSABCDEF". A False return from any lookup
            ' ends the method silently.
            If Not oMenu.GetMenuitemFromNameDock(sMnLiv1, sMnLiv2, t) Then Exit Sub
            If t.Rows.Count = 0 And sMnLiv2.Substring(0, 3) = "FRM" Then
                If Not oMenu.GetMenuitemFromNameDock(sMnLiv1, "", t) Then Exit Sub
            End If
            If t.Rows.Count = 0 Then
                sMnLiv1 = "BS" & sMnLiv1.Substring(2)
                sMnLiv2 = "CLS" & sMnLiv1.Substring(2)
                If Not oMenu.GetMenuitemFromNameDock(sMnLiv1, sMnLiv2, t) Then Exit Sub
            End If
            If t.Rows.Count > 0 Then
                ' Only the first matching row is linked, using that row's description and level
                ' fields.
                oMenu.AddItemMenuDock(nMenu, nItem, CLN__STD.NTSCStr(t.Rows(0).Item("MnDescr")), _
                                                    CLN__STD.NTSCStr(t.Rows(0).Item("MnLivello")), _
                                                    CLN__STD.NTSCStr(t.Rows(0).Item("MnLiv1")), _
                                                    CLN__STD.NTSCStr(t.Rows(0).Item("MnLiv2")), _
                                                    CLN__STD.NTSCStr(t.Rows(0).Item("MnLiv3")))
                bRicaricaMenuDock = True
                oApp.MsgBoxInfo("Collegamento eseguito")
            End If

        Catch Err As Exception
            Dim sErrMsg As String = CLN__STD.GestError(Err, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Runs on every exit path, including the early Exit Sub returns, so the lookup table
            ' is always emptied.
            t.Clear()
        End Try

    End Sub

End Class

''' <summary>
''' Keeps the list of open child forms, keyed by server name, class name and an instance number, and
''' lets the menu find, show, hide or close them. AddChild numbers each new form and hooks its
''' FormClosed event so that the entry leaves the list. Lookups go through TrovaChild, which ignores
''' case and treats instance 0 as 1.
''' </summary>
Public Class CLE__CLD
    Public oMenu As CLE__MENU = Nothing

    Private Class CLE__CHILD
        Public strServer As String = ""
        Public strClasse As String = ""
        Public nIstanza As Integer = 0
        Public oForm As Form = Nothing
    End Class

    Private lChild As New List(Of CLE__CHILD)

    Public Function AddChild(ByVal strServer As String, ByVal strClasse As String, ByVal oForm As Form) As Integer
        ' The new instance is one above the highest open instance of the same server and class,
        ' compared with exact case; lower numbers freed by closed forms are not reused. Example:
        ' with instances 1 and 3 open the new one gets 4, and with none open it gets 1.
        Dim nIstanza As Integer = 1
        For Each oChild As CLE__CHILD In lChild
            If oChild.strServer = strServer And oChild.strClasse = strClasse And oChild.nIstanza >= nIstanza Then nIstanza = oChild.nIstanza + 1
        Next
        lChild.Add(New CLE__CHILD With {.strServer = strServer, .strClasse = strClasse, .nIstanza = nIstanza, .oForm = oForm})
        ' The handler removes the closing form's entry by reference, then raises AGGPASSAA through
        ' oMenu, which must be set by the time any child closes.
        AddHandler oForm.FormClosed, Sub(sender As Object, e As FormClosedEventArgs)
                                         lChild.RemoveAll(Function(o) o.oForm Is sender)
                                         oMenu.ThrowRemoteEvent(New NTSEventArgs("AGGPASSAA", ""))
                                     End Sub
        Return nIstanza
    End Function

    Private Function TrovaChild(ByVal strServer As String, ByVal strClasse As String, ByVal nIstanza As Integer) As CLE__CHILD
        ' '§' is stripped from the server name, as RunChild does before registering.
        Return lChild.Find(Function(o) String.Compare(o.strServer, strServer.Replace("§", ""), True) = 0 And String.Compare(o.strClasse, strClasse, True) = 0 And o.nIstanza = IIf(nIstanza = 0, 1, nIstanza))
    End Function

    Public Function ChildIsOpen(ByVal strServer As String, ByVal strClasse As String, ByVal nIstanza As Integer) As Boolean
        Return Not TrovaChild(strServer, strClasse, nIstanza) Is Nothing
    End Function

    Public Function GetNChildOpen() As Integer
        Return lChild.Count
    End Function

    ''' <summary>
    ''' Returns the same count as GetNChildOpen.
    ''' </summary>
    Public Function GetMaxChild() As Integer
        Return lChild.Count
    End Function

    ''' <summary>
    ''' n counts from 1; out of range it returns False and leaves the ByRef values untouched.
    ''' </summary>
    Public Function GetChild(ByVal n As Integer, ByRef strClassId As String, ByRef strFormName As String, ByRef nFormNumber As Integer, ByRef oForm As Object) As Boolean
        If n < 1 Or n > lChild.Count Then Return False
        strClassId = lChild(n - 1).strServer
        strFormName = lChild(n - 1).strClasse
        nFormNumber = lChild(n - 1).nIstanza
        oForm = lChild(n - 1).oForm
        Return True
    End Function

    Public Sub PassaA(ByVal strServer As String, ByVal strClasse As String, ByVal nIstanza As Integer)
        Dim oChild As CLE__CHILD = TrovaChild(strServer, strClasse, nIstanza)
        If oChild Is Nothing Then Return
        ' Restores a minimized form before bringing it forward.
        If oChild.oForm.WindowState = FormWindowState.Minimized Then oChild.oForm.WindowState = FormWindowState.Normal
        oChild.oForm.Show()
        oChild.oForm.Activate()
    End Sub

    Public Sub HideChild(ByVal strServer As String, ByVal strClasse As String, ByVal nIstanza As Integer)
        Dim oChild As CLE__CHILD = TrovaChild(strServer, strClasse, nIstanza)
        If Not oChild Is Nothing Then oChild.oForm.Hide()
    End Sub

    Public Sub CloseChildCom(ByVal strClassId As String, ByVal strFormName As String)
        ' Loops over a FindAll copy because Close raises FormClosed, whose handler removes entries
        ' from lChild; names compare with exact case here.
        For Each oChild As CLE__CHILD In lChild.FindAll(Function(o) o.strServer = strClassId And o.strClasse = strFormName)
            oChild.oForm.Close()
        Next
    End Sub

    Public Function IsVb6Created() As Boolean
        Return False
    End Function

    Public Function IsVb6Modal() As Boolean
        Return False
    End Function

    Public Function CambioDitta() As String
        ' Offers the firms of the current company database with the current firm preselected, and
        ' returns "" when cancelled.
        Return oMenu.CambioDitta(Nothing, oMenu.App.Ditta, "BN__MENU", "", 0, 0, 0, 0, 0, 0, False, False)
    End Function

    Public Function CambioAzienda() As String
        Dim ds As New DataSet
        ' Fills ds with AZIENDE for the current operator, then returns the chosen company code, or
        ' "" when cancelled.
        oMenu.LeggiAziendeOperatore(ds, oMenu.App.User.Nome, oMenu.App.User.Pwd)
        Return oMenu.ScegliDaElenco("Cambio azienda", ds.Tables("AZIENDE"), "AzCodaz", "AzDescr", oMenu.App.Db.Nome)
    End Function

    Public Sub Visualizzaproprietà()
        Dim frmStyle As New FRMSTYLE
        frmStyle.Init(oMenu.App, Nothing, "", Nothing)
        frmStyle.oMenu = oMenu
        frmStyle.ShowDialog()
        frmStyle.Dispose()
    End Sub
End Class

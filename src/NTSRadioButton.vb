''' <summary>
''' Check editor acting as a radio button among the NTSRadioButton siblings in the same parent, with
''' a description and a check value.
''' </summary>
Public Class NTSRadioButton
    Inherits DevExpress.XtraEditors.CheckEdit

    Private oMenu As CLE__MENU

    Public Property NTSCheckValue As String = "S"
    Public ReadOnly Property NTSDescription As String = ""

    Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strDescr As String, ByVal strCheckValue As String)
        oMenu = Menu
        _NTSDescription = strDescr
        NTSCheckValue = strCheckValue
    End Sub

    Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
        ' Checking one button unchecks every other NTSRadioButton in the same parent before
        ' listeners are notified; the unchecked siblings re-enter here with Checked False, so the
        ' loop stops.
        If Checked AndAlso Parent IsNot Nothing Then
            For Each c As Control In Parent.Controls
                If c IsNot Me AndAlso TypeOf c Is NTSRadioButton Then CType(c, NTSRadioButton).Checked = False
            Next
        End If
        MyBase.OnCheckedChanged(e)
    End Sub

    Public Sub New()
        ' With AutoCheck off a click does not toggle; OnClick always sets Checked True, so
        ' clicking a checked button leaves it checked.
        AutoCheck = False
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        Checked = True
        MyBase.OnClick(e)
    End Sub
End Class

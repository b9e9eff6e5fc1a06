''' <summary>
''' Combo editor with a description, a database field name and a SelectedValue that selects by
''' matching each item's ValueMember value.
''' </summary>
Public Class NTSComboBox
    Inherits DevExpress.XtraEditors.ComboBoxEdit

    Public Property NTSDbField As String = ""
    Public ReadOnly Property NTSDescription As String = ""

    Public Shadows Property SelectedValue As Object
        Get
            ' With no selection it returns Nothing without asking the base.
            If SelectedIndex < 0 Then Return Nothing
            Return MyBase.SelectedValue
        End Get
        Set(ByVal value As Object)
            ' Without a data source or ValueMember there is nothing to match against, so the value
            ' goes to the base unchanged.
            If DataSource Is Nothing OrElse ValueMember = "" Then
                MyBase.SelectedValue = value
                Return
            End If
            For i As Integer = 0 To Items.Count - 1
                ' Matches by Object.Equals or by string form, so an Integer 5 selects an item
                ' whose value is the string "5"; the first match wins.
                If Object.Equals(FilterItemOnProperty(Items(i), ValueMember), value) OrElse (value IsNot Nothing AndAlso FilterItemOnProperty(Items(i), ValueMember).ToString = value.ToString) Then
                    SelectedIndex = i
                    Return
                End If
            Next
            ' No match clears the selection.
            SelectedIndex = -1
            If SelectedIndex <> -1 Then SelectedIndex = -1
        End Set
    End Property

    Public Sub NTSSetParam(ByVal strDescr As String)
        _NTSDescription = strDescr
    End Sub
End Class

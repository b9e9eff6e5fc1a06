''' <summary>
''' WinForms label with a database field name and tooltip text, shown through a ToolTip created on
''' the first non-empty value.
''' </summary>
Public Class NTSLabel
    Inherits Label

    Private oTip As ToolTip
    Private strTooltip As String = ""

    Public Property NTSDbField As String = ""

    Public Property Tooltip As String
        Get
            Return strTooltip
        End Get
        Set(ByVal value As String)
            strTooltip = value
            If oTip Is Nothing AndAlso value <> "" Then oTip = New ToolTip
            If oTip IsNot Nothing Then oTip.SetToolTip(Me, value)
        End Set
    End Property
End Class

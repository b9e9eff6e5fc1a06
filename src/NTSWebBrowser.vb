''' <summary>
''' A WebBrowser that exposes DocumentText under the name DocumentHtml, reading and writing it
''' unchanged.
''' </summary>
Public Class NTSWebBrowser
    Inherits WebBrowser

    Public Property DocumentHtml As String
        Get
            Return DocumentText
        End Get
        Set(ByVal value As String)
            DocumentText = value
        End Set
    End Property
End Class

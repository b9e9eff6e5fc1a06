''' <summary>
''' Component that owns a FolderBrowserDialog, exposes its selected path and ShowDialog, and
''' disposes it along with itself.
''' </summary>
Public Class NTSFolderBrowserDialog
    Inherits System.ComponentModel.Component

    Private ReadOnly fbd As New FolderBrowserDialog

    Public oMenu As CLE__MENU

    Public Property SelectedPath As String
        Get
            Return fbd.SelectedPath
        End Get
        Set(ByVal value As String)
            fbd.SelectedPath = value
        End Set
    End Property

    Public Function ShowDialog() As DialogResult
        Return fbd.ShowDialog()
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The inner dialog is disposed only on explicit disposal, not during finalization.
        If disposing Then fbd.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class

''' <summary>
''' Component that owns an OpenFileDialog and forwards a chosen set of its properties plus
''' ShowDialog. Every property reads and writes the inner dialog directly and holds no state of its
''' own, so values set before ShowDialog apply to that call, and FileName read afterwards returns
''' the user's choice.
''' </summary>
Public Class NTSOpenFileDialog
    Inherits System.ComponentModel.Component

    Private ReadOnly ofd As New OpenFileDialog

    Public Property CheckFileExists As Boolean
        Get
            Return ofd.CheckFileExists
        End Get
        Set(ByVal value As Boolean)
            ofd.CheckFileExists = value
        End Set
    End Property

    Public Property ShowReadOnly As Boolean
        Get
            Return ofd.ShowReadOnly
        End Get
        Set(ByVal value As Boolean)
            ofd.ShowReadOnly = value
        End Set
    End Property

    Public Property ShowHelp As Boolean
        Get
            Return ofd.ShowHelp
        End Get
        Set(ByVal value As Boolean)
            ofd.ShowHelp = value
        End Set
    End Property

    Public Property DefaultExt As String
        Get
            Return ofd.DefaultExt
        End Get
        Set(ByVal value As String)
            ofd.DefaultExt = value
        End Set
    End Property

    Public Property Title As String
        Get
            Return ofd.Title
        End Get
        Set(ByVal value As String)
            ofd.Title = value
        End Set
    End Property

    Public Property Filter As String
        Get
            Return ofd.Filter
        End Get
        Set(ByVal value As String)
            ofd.Filter = value
        End Set
    End Property

    Public Property InitialDirectory As String
        Get
            Return ofd.InitialDirectory
        End Get
        Set(ByVal value As String)
            ofd.InitialDirectory = value
        End Set
    End Property

    Public Property FileName As String
        Get
            Return ofd.FileName
        End Get
        Set(ByVal value As String)
            ofd.FileName = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the inner dialog's result unchanged; callers check it for OK before reading
    ''' FileName.
    ''' </summary>
    Public Function ShowDialog() As DialogResult
        Return ofd.ShowDialog()
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The inner dialog is released only when disposing is True, that is on explicit disposal
        ' rather than finalization, and before the base component's own cleanup.
        If disposing Then ofd.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class

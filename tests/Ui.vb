' Runs a test body on its own STA thread, as WinForms wants, and hands back its failure.
Public Module Ui
    Public ReadOnly Property ProgramDir() As String
        Get
            ' Dropping a trailing separator, as in "C:\app\" becoming "C:\app", gives callers a
            ' bare folder path.
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        End Get
    End Property

    Public Sub Run(ByVal oBody As Action)
        Dim oErr As Exception = Nothing
        Dim oThread As New Threading.Thread(Sub()
                                                Try
                                                    oBody()
                                                Catch ex As Exception
                                                    oErr = ex
                                                End Try
                                            End Sub)
        ' The apartment state can only be set before Start.
        oThread.SetApartmentState(Threading.ApartmentState.STA)
        oThread.Start()
        oThread.Join()
        ' Join has already waited, so the caught error is complete; wrapping it keeps the original
        ' as InnerException for the runner.
        If oErr IsNot Nothing Then Throw New Exception(oErr.Message, oErr)
    End Sub
End Module

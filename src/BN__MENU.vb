Module BN__MENU
    ''' <summary>
    ''' The host window fmBusExe stays out of sight and owns the menu; closing it ends the program.
    ''' Command line: see README (/U: /P: /A: /PR: /R: /RESTRICT /RP: /BATCH).
    ''' </summary>
    <STAThread()> _
    Public Sub Main()
        Application.EnableVisualStyles()
        Dim fmBusExe As New Form With {.Text = "SytaVan", .FormBorderStyle = FormBorderStyle.None, .Size = New Size(1, 1), .StartPosition = FormStartPosition.Manual, .Location = New Point(-10, -10)}
        Dim frmMenu As New FRMMENU
        If frmMenu.InitMenu(Command(), Application.StartupPath, fmBusExe, Nothing, Application.StartupPath) Then
            frmMenu.Show()
            ' An exit while the menu opens (a guest without the module) has already closed the host.
            If Not fmBusExe.IsDisposed Then Application.Run(fmBusExe)
        End If
    End Sub
End Module

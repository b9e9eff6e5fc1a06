''' <summary>
''' Signs on from command-line switch strings through ApriMenu and checks the state each one leaves.
''' Each pair in the loop gives the switches and the value User.Nome must hold while
''' TestMenuAvviabile refuses to start. The last sign-on must pass InitEx, fill user, database,
''' company, start program and parameters, set the restrict and batch flags, write the profile file
''' and survive Fine twice.
''' </summary>
Public Class CLE__MENUTest
    <Fact>
    Public Sub AvvioDaRigaDiComandoLasciaIlCodiceDelloStato()
        For Each aProva As String() In {New String() {"/U:admin /P:x", "..-1"}, New String() {"/U:rossi /P:rossi", "..-2"},
                                        New String() {"/U:verdi /P:verdi", "..1"}, New String() {"/U:neri /P:neri", "..3"},
                                        New String() {"/U:luigi /P:luigi /A:sytavanaz2", "..3"}}
            Dim oApp As AppProva = Nothing
            Dim oMenu As CLE__MENU = ApriMenu(aProva(0), oApp)
            Assert.False(oMenu.TestMenuAvviabile("", "", 0))
            Assert.Equal(aProva(1), oApp.User.Nome)
        Next
        Dim oAppOk As AppProva = Nothing
        Dim oMenuOk As CLE__MENU = ApriMenu("/U:bianchi /P:bianchi /R:BNXXSOCI /RESTRICT /RP:""a b"" /BATCH", oAppOk)
        Dim strErr As String = ""
        Assert.True(oMenuOk.InitEx(strErr, Nothing))
        Assert.Equal({"..2bianchi", "sytavanaz1", "DITTA1", "BNXXSOCI", "a b"}, {oAppOk.User.Nome, oAppOk.Db.Nome, oAppOk.Ditta, oAppOk.AvvioProgramma, oAppOk.AvvioProgrammaParametri})
        Assert.True(oAppOk.AvvioRestrict And oAppOk.Batch)
        Assert.True(IO.File.Exists(oAppOk.NetDir & "\" & oAppOk.Profilo & ".cfg"), "profilo per gli aggiornamenti")
        oMenuOk.Fine(False)
        oMenuOk.Fine(False)
    End Sub
End Class

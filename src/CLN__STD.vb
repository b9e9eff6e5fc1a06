Public Module CLN__STD
    Public dir As String = ""
    Public nDpi As Integer = 96
    Public dMoltiplicatoreInterfaccia As Decimal = 1
    Public FRIENDLY As Boolean = False

    Public Function GetSettingReg(ByVal strApp As String, ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String) As String
        Try
            Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\" & strApp & "\" & strSection)
                If oKey Is Nothing Then Return strDefault
                Return NTSCStr(oKey.GetValue(strKey, strDefault))
            End Using
        Catch
            Return strDefault
        End Try
    End Function

    Public Sub SaveSettingReg(ByVal strApp As String, ByVal strSection As String, ByVal strKey As String, ByVal strValue As String)
        Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\" & strApp & "\" & strSection)
            oKey.SetValue(strKey, strValue)
        End Using
    End Sub

    Public Function NTSCStr(ByVal o As Object) As String
        If o Is Nothing OrElse IsDBNull(o) Then Return ""
        Return o.ToString
    End Function

    Public Function NTSCInt(ByVal o As Object) As Integer
        Dim d As Double = 0
        If Double.TryParse(NTSCStr(o), d) Then Return CInt(Math.Truncate(d))
        If TypeOf o Is Boolean Then Return CInt(o)
        Return 0
    End Function

    Public Function NTSCDec(ByVal o As Object) As Decimal
        Dim d As Decimal = 0
        If Decimal.TryParse(NTSCStr(o), d) Then Return d
        Return 0
    End Function

    Public Function NTSCDate(ByVal o As Object) As Date
        Dim d As Date
        If TypeOf o Is Date Then Return CDate(o)
        If Date.TryParse(NTSCStr(o), d) Then Return d
        Return New Date(1900, 1, 1)
    End Function

    Public Function GestError(ByVal ex As Exception, ByVal frm As Object, ByVal strExtra As String, ByVal nInfoError As Integer, ByVal strErrorLogFile As String, ByVal bShow As Boolean) As String
        Dim strMsg As String = ex.Message & IIf(strExtra <> "", vbCrLf & strExtra, "").ToString
        Try
            If strErrorLogFile <> "" Then System.IO.File.AppendAllText(strErrorLogFile, Now.ToString & " " & ex.ToString & vbCrLf)
        Catch
        End Try
        If bShow Then MsgBox(strMsg, MsgBoxStyle.Critical)
        Return strMsg
    End Function

    Private Function PwdXor(ByVal aByte() As Byte) As Byte()
        Dim aChiave() As Byte = System.Text.Encoding.ASCII.GetBytes("SytaVan")
        For i As Integer = 0 To aByte.Length - 1
            aByte(i) = aByte(i) Xor aChiave(i Mod aChiave.Length)
        Next
        Return aByte
    End Function

    Public Function PwdCript(ByVal strPwd As String, ByRef strOut As String) As Boolean
        strOut = Convert.ToBase64String(PwdXor(System.Text.Encoding.UTF8.GetBytes(strPwd)))
        Return True
    End Function

    Public Function PwdDeCript(ByVal strCript As String, ByRef strOut As String) As Boolean
        Try
            strOut = System.Text.Encoding.UTF8.GetString(PwdXor(Convert.FromBase64String(strCript)))
            Return True
        Catch
            Return False
        End Try
    End Function
End Module

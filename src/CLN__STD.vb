''' <summary>
''' Shared helpers for registry-backed settings, null-tolerant conversions, error reporting, a
''' reversible password encoding and loading entity classes from DLLs. GetSettingReg and
''' SaveSettingReg work under Software\app\section below the root that RegRoot picks by reading the
''' PerUser flag on every call. SettingRegChange moves a profile's tree between the two roots and
''' then flips that flag, so later reads use the new root. NTSCStr turns Nothing and DBNull into an
''' empty string, and the other NTSC conversions parse that string.
''' </summary>
Public Module CLN__STD
    ''' <summary>
    ''' NTSIstanziaDll loads entity DLLs from this folder. Its directory arguments play no part in
    ''' the path.
    ''' </summary>
    Public dir As String = ""
    Public nDpi As Integer = 96
    ''' <summary>
    ''' ConfiguraMenuDesktop divides screen sizes by this value, so 1 leaves them unchanged.
    ''' </summary>
    Public dMoltiplicatoreInterfaccia As Decimal = 1
    Public FRIENDLY As Boolean = False

    Public Function GetSettingReg(ByVal strApp As String, ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String) As String
        Try
            ' Both a missing key and any registry error give strDefault.
            Using oKey As Microsoft.Win32.RegistryKey = RegRoot().OpenSubKey("Software\" & strApp & "\" & strSection)
                If oKey Is Nothing Then Return strDefault
                ' The strDefault passed to GetValue covers a missing value. NTSCStr then turns any
                ' Nothing into "".
                Return NTSCStr(oKey.GetValue(NomeValore(oKey, strKey), strDefault))
            End Using
        Catch
            Return strDefault
        End Try
    End Function

    Public Sub SaveSettingReg(ByVal strApp As String, ByVal strSection As String, ByVal strKey As String, ByVal strValue As String)
        ' Unlike GetSettingReg, this lets errors reach the caller. CreateSubKey builds any missing
        ' part of the path.
        Using oKey As Microsoft.Win32.RegistryKey = RegRoot().CreateSubKey("Software\" & strApp & "\" & strSection)
            oKey.SetValue(NomeValore(oKey, strKey), strValue)
        End Using
    End Sub

    ' Value names are case-insensitive in the Windows registry, not in Mono's: the stored spelling is used.
    Private Function NomeValore(ByVal oKey As Microsoft.Win32.RegistryKey, ByVal strKey As String) As String
        ' For example, a stored "Width" is found when asking for "width". With no match, the
        ' caller's spelling names a new value.
        Return If(Array.Find(oKey.GetValueNames, Function(s) String.Compare(s, strKey, True) = 0), strKey)
    End Function

    Public Function NTSCStr(ByVal o As Object) As String
        If o Is Nothing OrElse IsDBNull(o) Then Return ""
        Return o.ToString
    End Function

    Public Function NTSCInt(ByVal o As Object) As Integer
        Dim d As Double = 0
        ' The value goes through its string form, so "7.9" gives 7 and "-7.9" gives -7. A number
        ' outside the Integer range makes CInt throw.
        If Double.TryParse(NTSCStr(o), d) Then Return CInt(Math.Truncate(d))
        ' A Boolean's text does not parse as a number, so this line handles it: True gives -1 and
        ' False gives 0.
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
        ' A Date is returned as it is, without a culture-dependent round trip through text.
        If TypeOf o Is Date Then Return CDate(o)
        If Date.TryParse(NTSCStr(o), d) Then Return d
        Return New Date(1900, 1, 1)
    End Function

    Public Function GestError(ByVal ex As Exception, ByVal frm As Object, Optional ByVal strExtra As String = "", Optional ByVal nInfoError As Integer = 0, Optional ByVal strErrorLogFile As String = "", Optional ByVal bShow As Boolean = True) As String
        Dim strMsg As String = ex.Message & IIf(strExtra <> "", vbCrLf & strExtra, "").ToString
        ' The exception is still logged but never shown.
        If TypeOf ex Is System.Threading.ThreadAbortException Then bShow = False
        Try
            ' A logging failure is swallowed, so reporting an error never throws.
            If strErrorLogFile <> "" Then System.IO.File.AppendAllText(strErrorLogFile, Now.ToString & " " & ex.ToString & vbCrLf)
        Catch
        End Try
        ' A child form with an application object uses that object's error box. Any other caller
        ' gets a plain MsgBox.
        If bShow AndAlso TypeOf frm Is FRM__CHIL AndAlso Not CType(frm, FRM__CHIL).oApp Is Nothing Then
            CType(frm, FRM__CHIL).oApp.MsgBoxErr(strMsg)
        ElseIf bShow Then
            MsgBox(strMsg, MsgBoxStyle.Critical)
        End If
        Return strMsg
    End Function

    Private Function PwdXor(ByVal aByte() As Byte) As Byte()
        Dim aChiave() As Byte = System.Text.Encoding.ASCII.GetBytes("SytaVan")
        For i As Integer = 0 To aByte.Length - 1
            ' The key repeats every seven bytes. Applying the same XOR twice restores the bytes,
            ' which is why encoding and decoding share this function. The array is changed in
            ' place.
            aByte(i) = aByte(i) Xor aChiave(i Mod aChiave.Length)
        Next
        Return aByte
    End Function

    Public Function PwdCript(ByVal strPwd As String, ByRef strOut As String) As Boolean
        ' The text goes through UTF-8, then the XOR, then Base64. The function always returns
        ' True.
        strOut = Convert.ToBase64String(PwdXor(System.Text.Encoding.UTF8.GetBytes(strPwd)))
        Return True
    End Function

    Public Function PwdDeCript(ByVal strCript As String, ByRef strOut As String) As Boolean
        Try
            ' Invalid Base64 throws, so the result is False and strOut is left as it was.
            strOut = System.Text.Encoding.UTF8.GetString(PwdXor(Convert.FromBase64String(strCript)))
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>1 = the settings of GetSettingReg/SaveSettingReg are kept per user (HKCU), 0 = per machine (HKLM).</summary>
    Public Function GetSettingRegPerUser() As Integer
        Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Business")
            ' A missing key counts as per-user.
            If oKey Is Nothing Then Return 1
            Return NTSCInt(oKey.GetValue("PerUser", "1"))
        End Using
    End Function

    Private Function RegRoot() As Microsoft.Win32.RegistryKey
        Return IIf(GetSettingRegPerUser() = 1, Microsoft.Win32.Registry.CurrentUser, Microsoft.Win32.Registry.LocalMachine)
    End Function

    Private Sub CopiaChiave(ByVal oDa As Microsoft.Win32.RegistryKey, ByVal oA As Microsoft.Win32.RegistryKey)
        For Each strNome As String In oDa.GetValueNames
            oA.SetValue(strNome, oDa.GetValue(strNome))
        Next
        For Each strSub As String In oDa.GetSubKeyNames
            Using oSubDa As Microsoft.Win32.RegistryKey = oDa.OpenSubKey(strSub), oSubA As Microsoft.Win32.RegistryKey = oA.CreateSubKey(strSub)
                CopiaChiave(oSubDa, oSubA)
            End Using
        Next
    End Sub

    ''' <summary>Moves the settings of the profile to the per-user (bPerUser) or per-machine registry.</summary>
    Public Function SettingRegChange(ByVal strApp As String, ByVal strProfilo As String, ByVal bPerUser As Boolean) As Boolean
        Try
            If (GetSettingRegPerUser() = 1) = bPerUser Then Return True
            Dim strChiave As String = "Software\" & strApp & "\" & strProfilo
            ' This is read before the flag changes, so it is the current root and the source of
            ' the copy.
            Dim oDa As Microsoft.Win32.RegistryKey = RegRoot()
            Dim oA As Microsoft.Win32.RegistryKey = IIf(bPerUser, Microsoft.Win32.Registry.CurrentUser, Microsoft.Win32.Registry.LocalMachine)
            Using oKeyDa As Microsoft.Win32.RegistryKey = oDa.OpenSubKey(strChiave)
                If Not oKeyDa Is Nothing Then
                    Using oKeyA As Microsoft.Win32.RegistryKey = oA.CreateSubKey(strChiave)
                        CopiaChiave(oKeyDa, oKeyA)
                    End Using
                    ' The source is deleted only after a full copy. An error during the copy skips
                    ' both the deletion and the flag update.
                    oDa.DeleteSubKeyTree(strChiave)
                End If
            End Using
            Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Business")
                ' The flag always lives under HKCU, whatever mode it selects.
                oKey.SetValue("PerUser", IIf(bPerUser, "1", "0"))
            End Using
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Public Function IsWindowsUser() As Boolean
        ' This returns True when the current identity is not in the Administrators role.
        Return Not New System.Security.Principal.WindowsPrincipal(System.Security.Principal.WindowsIdentity.GetCurrent()).IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)
    End Function

    Public Function CStrSQL(ByVal strVal As String) As String
        ' Quotes are doubled, so O'Neil gives 'O''Neil'.
        Return "'" & strVal.Replace("'", "''") & "'"
    End Function

    Public IsWebApp As Boolean = False

    Public Function IsBis() As Boolean
        Return False
    End Function

    Public Function IsWin64Bit() As Boolean
        Return Environment.Is64BitProcess
    End Function

    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Private Function GetSystemMetrics(ByVal nIndex As Integer) As Integer
    End Function

    Public Function IsWindowsTablet() As Boolean
        Try
            ' Any failure of the native call gives False.
            Return GetSystemMetrics(86) <> 0
        Catch
            Return False
        End Try
    End Function

    Public Function IntSetDate(ByVal strData As String) As Date
        ' The text must be exactly day/month/year with a four-digit year. Anything else throws
        ' FormatException.
        Return Date.ParseExact(strData, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>9.50 hours (hundredths) become 9.30 (hours.minutes).</summary>
    Public Function ConvOra100Ora60(ByVal dOra As Decimal) As Decimal
        ' For example, 1.25 gives 1 + 0.25 × 0.6 = 1.15. A negative value keeps its sign: -1.5
        ' gives -1.30.
        Return Math.Truncate(dOra) + (dOra - Math.Truncate(dOra)) * 0.6D
    End Function

    Public Function ArrDbl(ByVal dVal As Decimal, ByVal nDec As Integer) As Decimal
        ' A midpoint rounds away from zero, so 2.345 at two decimals gives 2.35 and -2.345 gives
        ' -2.35.
        Return Math.Round(dVal, nDec, MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>Creates the entity of strEntity.dll (class "CL" + the name after its first letter, so BEXXSOCI gives CLEXXSOCI).</summary>
    Public Function NTSIstanziaDll(ByVal strServerDir As String, ByVal strNetDir As String, ByVal strProgr As String, ByVal strEntity As String, _
                                   ByRef oOut As Object, ByRef strErr As String, ByVal bX As Boolean, ByVal s1 As String, ByVal s2 As String) As Boolean
        Try
            ' Only dir and strEntity shape the path. The other arguments are not used.
            Dim oAss As Reflection.Assembly = Reflection.Assembly.LoadFrom(System.IO.Path.Combine(dir, strEntity & ".dll"))
            ' If no type matches, First throws and the function returns False. An empty strEntity
            ' fails in Substring the same way.
            oOut = Activator.CreateInstance(oAss.GetTypes.First(Function(t) String.Compare(t.Name, "CL" & strEntity.Substring(1), True) = 0))
            Return True
        Catch ex As Exception
            strErr = ex.Message
            Return False
        End Try
    End Function

    Public Function NTSCBool(ByVal o As Object) As Boolean
        Dim b As Boolean = False
        If Boolean.TryParse(NTSCStr(o), b) Then Return b
        ' "true" and "false" are accepted in any case. Any other text falls back to a number, so
        ' "0" and "" give False and "2" gives True.
        Return NTSCInt(o) <> 0
    End Function
End Module

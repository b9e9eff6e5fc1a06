''' <summary>
''' A numeric field built on NTSTextBox: its text is read as a Decimal (0 when it cannot be parsed)
''' and written through NTSFormat, and TextInt truncates toward zero. NTSSetParam sets the format,
''' the bounds and a maximum typed length, and each validation clamps the value into NTSMinValue to
''' NTSMaxValue and reformats it.
''' </summary>
Public Class NTSTextBoxNum
    Inherits NTSTextBox

    Public Property NTSFormat As String = "0"
    Public ReadOnly Property NTSMinValue As Decimal = Decimal.MinValue
    Public ReadOnly Property NTSMaxValue As Decimal = Decimal.MaxValue

    Public Property TextDec As Decimal
        Get
            Dim d As Decimal
            If Decimal.TryParse(Text, d) Then Return d
            Return 0
        End Get
        Set(ByVal value As Decimal)
            Text = value.ToString(NTSFormat)
        End Set
    End Property

    Public Property TextInt As Long
        Get
            Return CLng(Math.Truncate(TextDec))
        End Get
        Set(ByVal value As Long)
            TextDec = value
        End Set
    End Property

    Public Sub NTSSetParam(ByRef Menu As CLE__MENU, ByVal strDescr As String, ByVal strFormat As String, ByVal nIntDigits As Integer, ByVal dMin As Decimal, ByVal dMax As Decimal)
        SetParam(Menu, strDescr)
        NTSFormat = strFormat
        _NTSMinValue = dMin
        _NTSMaxValue = dMax
        If nIntDigits > 0 Then
            ' The length counts the integer digits, then the decimals plus the point, then one for
            ' a minus sign when negatives are allowed: format "0.00" with 5 digits and dMin -1
            ' gives 5 + 3 + 1 = 9.
            Dim nDec As Integer = If(strFormat.Contains("."), strFormat.Length - strFormat.IndexOf(".") - 1, 0)
            Properties.MaxLength = nIntDigits + If(nDec > 0, nDec + 1, 0) + If(dMin < 0, 1, 0)
        End If
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnValidating(e)
        Dim d As Decimal = Math.Min(Math.Max(TextDec, NTSMinValue), NTSMaxValue)
        Text = d.ToString(NTSFormat)
    End Sub
End Class

' Stand-in for the report engine: a print job holds a report's title and lines, and its preview exports them to a real PDF file.
Namespace CrystalDecisions.Shared
    Public Enum ExportFormatType
        PortableDocFormat = 5
    End Enum
End Namespace

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class ReportDocument
        Public Property Titolo As String = ""
        Public ReadOnly Property Righe As New List(Of String)

        ''' <summary>
        ''' This stub ignores nFormato and always writes one hand-built PDF page of Titolo and
        ''' Righe, one line every 14 points, whereas Crystal Reports' ExportToDisk renders the
        ''' loaded report in the requested format.
        ''' </summary>
        Public Sub ExportToDisk(ByVal nFormato As CrystalDecisions.Shared.ExportFormatType, ByVal strFile As String)
            Dim lTesto As New List(Of String) From {"BT /F1 16 Tf 50 800 Td (" & Escape(Titolo) & ") Tj ET"}
            For i As Integer = 0 To Righe.Count - 1
                lTesto.Add("BT /F1 10 Tf 50 " & (770 - i * 14).ToString & " Td (" & Escape(Righe(i)) & ") Tj ET")
            Next
            Dim strStream As String = String.Join(vbLf, lTesto)
            Dim aOggetti() As String = {"<< /Type /Catalog /Pages 2 0 R >>",
                                        "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
                                        "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Contents 4 0 R /Resources << /Font << /F1 5 0 R >> >> >>",
                                        "<< /Length " & strStream.Length.ToString & " >>" & vbLf & "stream" & vbLf & strStream & vbLf & "endstream",
                                        "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>"}
            Dim sb As New Text.StringBuilder("%PDF-1.4" & vbLf)
            Dim lOffset As New List(Of Integer)
            For i As Integer = 0 To aOggetti.Length - 1
                lOffset.Add(sb.Length)
                sb.Append((i + 1).ToString & " 0 obj" & vbLf & aOggetti(i) & vbLf & "endobj" & vbLf)
            Next
            Dim nXref As Integer = sb.Length
            sb.Append("xref" & vbLf & "0 " & (aOggetti.Length + 1).ToString & vbLf & "0000000000 65535 f " & vbLf)
            For Each nOffset As Integer In lOffset
                sb.Append(nOffset.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            sb.Append("trailer" & vbLf & "<< /Size " & (aOggetti.Length + 1).ToString & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & nXref.ToString & vbLf & "%%EOF" & vbLf)
            IO.File.WriteAllText(strFile, sb.ToString, Text.Encoding.ASCII)
        End Sub

        Private Shared Function Escape(ByVal strTesto As String) As String
            Return strTesto.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
        End Function

        ''' <summary>
        ''' This stub only empties Righe, whereas Crystal Reports' Close releases the loaded report.
        ''' </summary>
        Public Sub Close()
            Righe.Clear()
        End Sub
    End Class

    ''' <summary>The engine's open print jobs, numbered from 1.</summary>
    Public Class PrintJobs
        Public Const Versione As String = "13.0"
        Private Shared hJob As New Dictionary(Of Integer, ReportDocument)
        Private Shared nUltimo As Integer = 0

        Public Shared Function Open(ByVal oReport As ReportDocument) As Integer
            SyncLock hJob
                nUltimo += 1
                hJob(nUltimo) = oReport
                Return nUltimo
            End SyncLock
        End Function

        Public Shared Function Item(ByVal nJob As Integer) As ReportDocument
            SyncLock hJob
                Return If(hJob.ContainsKey(nJob), hJob(nJob), Nothing)
            End SyncLock
        End Function

        Public Shared Sub Close(ByVal nJob As Integer)
            SyncLock hJob
                If hJob.ContainsKey(nJob) Then hJob(nJob).Close()
                hJob.Remove(nJob)
            End SyncLock
        End Sub
    End Class
End Namespace

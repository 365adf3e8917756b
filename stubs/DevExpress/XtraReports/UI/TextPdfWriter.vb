' Part of the DevExpress stand-in's renderers: writes lines of text as a plain PDF (Helvetica, A4 pages of 60 lines),
' the simplest readable form of a report or a rich-text document.
Imports System.IO
Imports System.Text

Namespace DevExpress.XtraReports.UI
    Friend Module TextPdfWriter
        Public Sub Write(ByVal path As String, ByVal lines As IList(Of String))
            Using stream As New FileStream(path, FileMode.Create, FileAccess.Write)
                Write(stream, lines)
            End Using
        End Sub

        Public Sub Write(ByVal stream As Stream, ByVal lines As IList(Of String))
            Const perPage As Integer = 60
            Dim pages As New List(Of String)()
            For start As Integer = 0 To Math.Max(lines.Count - 1, 0) Step perPage
                Dim content As New StringBuilder("BT /F1 10 Tf 12 TL 50 800 Td" & vbLf)
                For i As Integer = start To Math.Min(start + perPage, lines.Count) - 1
                    content.Append("(" & Escape(lines(i)) & ") '" & vbLf)
                Next
                content.Append("ET")
                pages.Add(content.ToString())
            Next
            ' Objects are numbered from 1 in list order: catalog 1, page tree 2, font 3, then page
            ' i at 4+2i and its content stream at 5+2i.
            Dim objects As New List(Of String) From {
                "<< /Type /Catalog /Pages 2 0 R >>",
                "<< /Type /Pages /Kids [" & String.Join(" ", pages.Select(Function(p, i) (4 + 2 * i) & " 0 R")) & "] /Count " & pages.Count & " >>",
                "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>"}
            For i As Integer = 0 To pages.Count - 1
                objects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + 2 * i) & " 0 R >>")
                objects.Add("<< /Length " & Latin1.GetByteCount(pages(i)) & " >>" & vbLf & "stream" & vbLf & pages(i) & vbLf & "endstream")
            Next
            Dim output As New MemoryStream()
            Dim offsets As New List(Of Long)()
            Append(output, "%PDF-1.4" & vbLf)
            For i As Integer = 0 To objects.Count - 1
                offsets.Add(output.Length)
                Append(output, (i + 1) & " 0 obj" & vbLf & objects(i) & vbLf & "endobj" & vbLf)
            Next
            Dim xref As Long = output.Length
            Append(output, "xref" & vbLf & "0 " & (objects.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each o As Long In offsets
                Append(output, o.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            Append(output, "trailer" & vbLf & "<< /Size " & (objects.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            output.WriteTo(stream)
        End Sub

        Private ReadOnly Latin1 As Encoding = Encoding.GetEncoding(1252)

        Private Sub Append(ByVal output As Stream, ByVal text As String)
            Dim bytes As Byte() = Latin1.GetBytes(text)
            output.Write(bytes, 0, bytes.Length)
        End Sub

        Private Function Escape(ByVal text As String) As String
            Return If(text, "").Replace("\", "\\").Replace("(", "\(").Replace(")", "\)").Replace(vbTab, "    ")
        End Function
    End Module
End Namespace

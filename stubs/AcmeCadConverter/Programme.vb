' Stand-in for Acme CAD Converter (AcmeCadConverter.exe), the outside DWG-to-PDF converter that
' 004_DWGConverter/src/Convertisseur.cs starts from Application.StartupPath. A CAD program is not rebuilt here:
' it takes the same command line ("/l <log> ... /d <output.pdf> <input>", the input last), writes a one-page PDF
' that names the drawing at the /d path, and its result code alone in the log: 0 done, 2 the PDF could not be
' written, 3 the input could not be read.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Module Programme
    Function Main(args As String()) As Integer
        Dim journal As String = Nothing, sortie As String = Nothing, code As Integer = 0
        For i As Integer = 0 To args.Length - 2
            If args(i).ToLowerInvariant() = "/l" Then journal = args(i + 1)
            If args(i).ToLowerInvariant() = "/d" Then sortie = args(i + 1)
        Next
        Try
            Dim entree As String = args(args.Length - 1)
            File.ReadAllBytes(entree)
            Try
                EcrirePDF(sortie, Path.GetFileName(entree))
            Catch
                code = 2
            End Try
        Catch
            code = 3
        End Try
        If journal IsNot Nothing Then File.WriteAllText(journal, code.ToString())
        Return code
    End Function

    ' One A4 page showing the drawing's name in Helvetica; the xref gives each object's byte offset.
    Sub EcrirePDF(chemin As String, titre As String)
        Dim flux As String = "BT /F1 14 Tf 40 790 Td (" & titre.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") Tj ET"
        Dim objets As String() = {
            "<< /Type /Catalog /Pages 2 0 R >>",
            "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
            "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 4 0 R >> >> /Contents 5 0 R >>",
            "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>",
            "<< /Length " & flux.Length & " >>" & vbLf & "stream" & vbLf & flux & vbLf & "endstream"}
        Dim pdf As New StringBuilder("%PDF-1.4" & vbLf)
        Dim positions As New List(Of Integer)
        For i As Integer = 0 To objets.Length - 1
            positions.Add(pdf.Length)
            pdf.Append((i + 1) & " 0 obj" & vbLf & objets(i) & vbLf & "endobj" & vbLf)
        Next
        Dim xref As Integer = pdf.Length
        pdf.Append("xref" & vbLf & "0 " & (objets.Length + 1) & vbLf & "0000000000 65535 f " & vbLf)
        For Each p As Integer In positions
            pdf.Append(p.ToString("D10") & " 00000 n " & vbLf)
        Next
        pdf.Append("trailer" & vbLf & "<< /Size " & (objets.Length + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
        ' Latin-1 writes one byte per character, so the offsets counted above hold.
        File.WriteAllText(chemin, pdf.ToString(), Encoding.GetEncoding(28591))
    End Sub
End Module

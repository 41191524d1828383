' Part of the stand-ins for running WeldeVio where the real components can't be had: the
' /n software FedEx ship component (labels) and Crystal Reports (report exports). Both write
' their PDFs through this one small writer of plain text pages.

''' <summary>
''' Writes lines of text as a PDF 1.4 file: Letter pages in Helvetica, as many pages as the
''' lines need. Long lines are wrapped, and characters outside Latin-1 print as "?".
''' </summary>
Friend Class PdfWriter
    Const intPageWidth As Integer = 612
    Const intPageHeight As Integer = 792
    Const intMargin As Integer = 50
    Const intFontSize As Integer = 9
    Const intLeading As Integer = 11
    ' About what fits between the margins at this font size for mixed text.
    Const intMaxLineChars As Integer = 95

    Public Shared Sub WriteTextPdf(ByVal strFileName As String, ByVal lstLines As List(Of String))
        Dim lstPageLines As New List(Of String)
        Dim lstPages As New List(Of List(Of String))
        Dim intLinesPerPage As Integer = (intPageHeight - 2 * intMargin) \ intLeading
        Dim strLine As String
        Dim strPart As String

        ' Split on line breaks inside a line and wrap long lines, then cut into pages.
        For Each strLine In lstLines
            For Each strPart In (strLine & "").Replace(vbCr, "").Split(Chr(10))
                Do
                    If lstPageLines.Count = intLinesPerPage Then
                        lstPages.Add(lstPageLines)
                        lstPageLines = New List(Of String)
                    End If
                    If strPart.Length > intMaxLineChars Then
                        lstPageLines.Add(strPart.Substring(0, intMaxLineChars))
                        strPart = strPart.Substring(intMaxLineChars)
                    Else
                        lstPageLines.Add(strPart)
                        Exit Do
                    End If
                Loop
            Next
        Next
        ' An empty document still gets one (blank) page, since a PDF needs at least one.
        lstPages.Add(lstPageLines)

        ' Objects: 1 catalog, 2 page tree, 3 font, then a page and its content stream for each
        ' page. Offsets are kept as each object is written, for the xref table.
        Dim intObjectCount As Integer = 3 + 2 * lstPages.Count
        Dim lngOffsets(intObjectCount) As Long
        Dim stmPdf As New MemoryStream
        Dim intPage As Integer
        Dim strKids As String = ""

        For intPage = 0 To lstPages.Count - 1
            strKids &= (4 + 2 * intPage) & " 0 R "
        Next

        WriteText(stmPdf, "%PDF-1.4" & vbLf)
        ' A comment of high bytes tells file tools this is binary.
        stmPdf.Write(New Byte() {37, 226, 227, 207, 211, 10}, 0, 6)

        lngOffsets(1) = stmPdf.Length
        WriteText(stmPdf, "1 0 obj" & vbLf & "<< /Type /Catalog /Pages 2 0 R >>" & vbLf & "endobj" & vbLf)
        lngOffsets(2) = stmPdf.Length
        WriteText(stmPdf, "2 0 obj" & vbLf & "<< /Type /Pages /Kids [ " & strKids & "] /Count " & lstPages.Count & " >>" & vbLf & "endobj" & vbLf)
        lngOffsets(3) = stmPdf.Length
        WriteText(stmPdf, "3 0 obj" & vbLf & "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>" & vbLf & "endobj" & vbLf)

        For intPage = 0 To lstPages.Count - 1
            Dim intPageObject As Integer = 4 + 2 * intPage
            Dim sbContent As New StringBuilder
            sbContent.Append("BT" & vbLf & "/F1 " & intFontSize & " Tf" & vbLf & intLeading & " TL" & vbLf)
            sbContent.Append(intMargin & " " & (intPageHeight - intMargin - intFontSize) & " Td" & vbLf)
            For Each strLine In lstPages(intPage)
                sbContent.Append("(" & EscapeText(strLine) & ") Tj T*" & vbLf)
            Next
            sbContent.Append("ET" & vbLf)
            Dim bytContent() As Byte = ToLatin1(sbContent.ToString)

            lngOffsets(intPageObject) = stmPdf.Length
            WriteText(stmPdf, intPageObject & " 0 obj" & vbLf & "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & intPageWidth & " " & intPageHeight & "]" & _
                " /Resources << /Font << /F1 3 0 R >> >> /Contents " & (intPageObject + 1) & " 0 R >>" & vbLf & "endobj" & vbLf)
            lngOffsets(intPageObject + 1) = stmPdf.Length
            WriteText(stmPdf, (intPageObject + 1) & " 0 obj" & vbLf & "<< /Length " & bytContent.Length & " >>" & vbLf & "stream" & vbLf)
            stmPdf.Write(bytContent, 0, bytContent.Length)
            WriteText(stmPdf, "endstream" & vbLf & "endobj" & vbLf)
        Next

        ' Each xref entry must be exactly 20 bytes, so it ends in a space and a line feed.
        Dim lngXref As Long = stmPdf.Length
        Dim intObject As Integer
        WriteText(stmPdf, "xref" & vbLf & "0 " & (intObjectCount + 1) & vbLf & "0000000000 65535 f " & vbLf)
        For intObject = 1 To intObjectCount
            WriteText(stmPdf, Format(lngOffsets(intObject), "0000000000") & " 00000 n " & vbLf)
        Next
        WriteText(stmPdf, "trailer" & vbLf & "<< /Size " & (intObjectCount + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & lngXref & vbLf & "%%EOF" & vbLf)

        Dim strFolder As String = Path.GetDirectoryName(Path.GetFullPath(strFileName))
        If Not Directory.Exists(strFolder) Then Directory.CreateDirectory(strFolder)
        File.WriteAllBytes(strFileName, stmPdf.ToArray)
    End Sub

    ''' <summary>
    ''' Backslash and both parentheses are special inside a PDF string, so they get a backslash.
    ''' </summary>
    Private Shared Function EscapeText(ByVal strText As String) As String
        Return strText.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
    End Function

    Private Shared Sub WriteText(ByVal stmPdf As MemoryStream, ByVal strText As String)
        Dim bytText() As Byte = ToLatin1(strText)
        stmPdf.Write(bytText, 0, bytText.Length)
    End Sub

    ''' <summary>
    ''' One byte per character. Latin-1 letters match WinAnsiEncoding, so they print as they are;
    ''' control characters and anything else become "?" (a tab becomes a space).
    ''' </summary>
    Private Shared Function ToLatin1(ByVal strText As String) As Byte()
        Dim bytText(strText.Length - 1) As Byte
        Dim intIndex As Integer
        Dim intCode As Integer
        For intIndex = 0 To strText.Length - 1
            intCode = AscW(strText(intIndex))
            If intCode = 9 Then
                intCode = 32
            ElseIf intCode = 10 Then
                ' Line feeds only come from the writer's own PDF syntax.
            ElseIf intCode < 32 Or (intCode > 126 And intCode < 160) Or intCode > 255 Then
                intCode = 63
            End If
            bytText(intIndex) = CByte(intCode)
        Next
        Return bytText
    End Function
End Class

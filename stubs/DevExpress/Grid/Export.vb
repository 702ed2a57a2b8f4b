' Stand-in for DevExpress WinForms exports and printing (DevExpress.XtraPrinting), written from the program's calls.
' The rows a grid or tree list shows, written as text, HTML, an Excel (SpreadsheetML) sheet or a PDF, or printed.

Namespace DevExpress.XtraPrinting

    ''' <summary>
    ''' Renders the rows a grid shows as tab-separated text, an HTML table, an XML workbook, a
    ''' Courier-text PDF or printed lines, carrying only the cell text; the library's exports keep
    ''' the grid's fonts, colours and borders, but none of that appearance reaches the output here.
    ''' </summary>
    Friend Class ExportTable
        Public ReadOnly Headers As String()
        Public ReadOnly Rows As New List(Of Object())
        Private Const MaxWidth As Integer = 50, PdfChars As Integer = 150, PdfLines As Integer = 54

        Public Sub New(headers As IEnumerable(Of String))
            Me.Headers = headers.ToArray()
        End Sub

        Public Shared Function CellText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return Convert.ToString(value)
        End Function

        Private Function TextRows() As IEnumerable(Of String())
            Return Rows.Select(Function(r) r.Select(AddressOf CellText).ToArray())
        End Function

        ' Tab-separated: a header line, then one line per row.
        Public Sub WriteText(path As String)
            Dim sb As New StringBuilder(String.Join(vbTab, Headers) & vbCrLf)
            For Each r In TextRows()
                sb.Append(String.Join(vbTab, r.Select(Function(c) c.Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " "))) & vbCrLf)
            Next
            File.WriteAllText(path, sb.ToString(), New UTF8Encoding(False))
        End Sub

        Public Sub WriteHtml(path As String)
            Dim sb As New StringBuilder("<html><head><meta charset=""utf-8""><style>td,th{white-space:pre-wrap;text-align:left}</style></head><body><table border=""1"" cellspacing=""0"" cellpadding=""3"">" & vbCrLf & "<tr>")
            For Each h In Headers : sb.Append("<th>" & WebUtility.HtmlEncode(h) & "</th>") : Next
            sb.Append("</tr>" & vbCrLf)
            For Each r In TextRows()
                sb.Append("<tr>" & String.Concat(r.Select(Function(c) "<td>" & WebUtility.HtmlEncode(c) & "</td>")) & "</tr>" & vbCrLf)
            Next
            File.WriteAllText(path, sb.Append("</table></body></html>").ToString(), New UTF8Encoding(False))
        End Sub

        ' An Excel 2003 XML workbook (SpreadsheetML): one sheet, the header row, then the rows; numbers as numbers.
        Public Sub WriteXls(path As String)
            ' The library's ExportToXls writes a binary Excel 97-2003 workbook; this writes
            ' SpreadsheetML text instead and marks only numeric values as Number.
            Dim cell = Function(v As Object) As String
                           Dim num = TypeOf v Is Byte OrElse TypeOf v Is Short OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Single OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal
                           Dim text = If(num, Convert.ToString(v, Globalization.CultureInfo.InvariantCulture), CellText(v))
                           Return "<Cell><Data ss:Type=""" & If(num, "Number", "String") & """>" & System.Security.SecurityElement.Escape(text) & "</Data></Cell>"
                       End Function
            Dim sb As New StringBuilder("<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf & "<?mso-application progid=""Excel.Sheet""?>" & vbCrLf &
                "<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">" & vbCrLf &
                "<Worksheet ss:Name=""Sheet1""><Table>" & vbCrLf)
            sb.Append("<Row>" & String.Concat(Headers.Select(Function(h) cell(h))) & "</Row>" & vbCrLf)
            For Each r In Rows : sb.Append("<Row>" & String.Concat(r.Select(cell)) & "</Row>" & vbCrLf) : Next
            File.WriteAllText(path, sb.Append("</Table></Worksheet></Workbook>" & vbCrLf).ToString(), New UTF8Encoding(False))
        End Sub

        ' The table as fixed-width lines: columns padded to their widest cell (at most MaxWidth), longer cells
        ' wrapped onto further lines of the row.
        Public Function TextLines() As List(Of String)
            Dim all = {Headers}.Concat(TextRows()).ToList()
            Dim widths = Headers.Select(Function(h, i) Math.Min(MaxWidth, all.Max(Function(r) If(i < r.Length, r(i).Length, 0)))).ToArray()
            Dim lines As New List(Of String)
            For n = 0 To all.Count - 1
                Dim r = all(n)
                Dim height = Math.Max(1, Enumerable.Range(0, widths.Length).Max(Function(i) If(widths(i) = 0, 1, CInt(Math.Ceiling(Math.Max(1, r(i).Length) / widths(i))))))
                For k = 0 To height - 1
                    Dim start = k
                    Dim parts = Enumerable.Range(0, widths.Length).Select(Function(i) Mid(r(i).Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " "), start * widths(i) + 1, widths(i)).PadRight(widths(i)))
                    lines.Add(String.Join("  ", parts).TrimEnd())
                Next
                If n = 0 Then lines.Add(String.Join("  ", widths.Select(Function(w) New String("-"c, w))))
            Next
            Return lines
        End Function

        ' A PDF 1.4 file written by hand: landscape Letter pages of Courier text lines.
        Public Sub WritePdf(path As String)
            ' Unlike the library's PDF export, every page is plain monospaced text: each line is
            ' cut at 150 characters, and 54 lines fill a page.
            Dim lines As New List(Of String)
            For Each l In TextLines()
                Do
                    lines.Add(Left(l, PdfChars)) : l = Mid(l, PdfChars + 1)
                Loop While l.Length > 0
            Next
            Dim pages = Enumerable.Range(0, Math.Max(1, CInt(Math.Ceiling(lines.Count / PdfLines)))).Select(Function(p) lines.Skip(p * PdfLines).Take(PdfLines)).ToList()
            Dim objects As New List(Of String) From {"<< /Type /Catalog /Pages 2 0 R >>", "<< /Type /Pages /Kids [" & String.Join(" ", pages.Select(Function(p, i) (4 + 2 * i) & " 0 R")) & "] /Count " & pages.Count & " >>", "<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>"}
            For i = 0 To pages.Count - 1
                Dim content = "BT /F1 8 Tf 10 TL 36 570 Td" & vbLf & String.Concat(pages(i).Select(Function(l) "(" & PdfString(l) & ") Tj T*" & vbLf)) & "ET"
                objects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 792 612] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + 2 * i) & " 0 R >>")
                objects.Add("<< /Length " & content.Length & " >>" & vbLf & "stream" & vbLf & content & vbLf & "endstream")
            Next
            ' Every character is one byte (PdfString keeps them below 256), so string offsets are byte offsets.
            Dim sb As New StringBuilder("%PDF-1.4" & vbLf), offsets As New List(Of Integer)
            For i = 0 To objects.Count - 1
                offsets.Add(sb.Length) : sb.Append((i + 1) & " 0 obj" & vbLf & objects(i) & vbLf & "endobj" & vbLf)
            Next
            Dim xref = sb.Length
            sb.Append("xref" & vbLf & "0 " & (objects.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each o In offsets : sb.Append(o.ToString("D10") & " 00000 n " & vbLf) : Next
            sb.Append("trailer" & vbLf & "<< /Size " & (objects.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            File.WriteAllBytes(path, sb.ToString().Select(Function(c) CByte(AscW(c))).ToArray())
        End Sub

        Private Shared Function PdfString(line As String) As String
            ' Characters outside codes 32 to 255 become question marks, so text such as non-Latin
            ' scripts, which the library would export intact, is lost.
            Return String.Concat(line.Select(Function(c) If(AscW(c) < 32 OrElse AscW(c) > 255, "?", If(c = "\"c OrElse c = "("c OrElse c = ")"c, "\" & c, CStr(c)))))
        End Function

        ' Prints the lines through the default printer, as many pages as they take.
        Public Sub Print(title As String)
            Dim lines = TextLines(), index = 0
            Using doc As New PrintDocument With {.DocumentName = title}, font As New Font(FontFamily.GenericMonospace, 8)
                AddHandler doc.PrintPage, Sub(sender, e)
                                              Dim y As Single = e.MarginBounds.Top
                                              While index < lines.Count AndAlso y + font.GetHeight(e.Graphics) <= e.MarginBounds.Bottom
                                                  e.Graphics.DrawString(lines(index), font, Brushes.Black, e.MarginBounds.Left, y)
                                                  y += font.GetHeight(e.Graphics) : index += 1
                                              End While
                                              e.HasMorePages = index < lines.Count
                                          End Sub
                doc.Print()
            End Using
        End Sub
    End Class

End Namespace

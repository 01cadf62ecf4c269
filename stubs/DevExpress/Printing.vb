' STAND-IN for the DevExpress printing system (DevExpress WinForms, which no registry serves; a renderer, so a plain
' stand-in): a document is a list of lines, each a list of cells. It is written as HTML, RTF, CSV or a plain
' one-font PDF, shown in a preview window and printed through the print dialog.
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.Text

Namespace DevExpress.Printing

    Friend NotInheritable Class SimpleDocument

        Public Shared Function Html(ByVal lines As List(Of String()), Optional ByVal watermark As String = "") As String
            Dim sb As New StringBuilder("<!DOCTYPE html>" & vbLf & "<html><head><meta charset=""utf-8""></head><body>" & vbLf)
            If watermark <> "" Then sb.Append("<p style=""color:#bbb"">" & Net.WebUtility.HtmlEncode(watermark) & "</p>" & vbLf)
            sb.Append("<table>" & vbLf)
            For Each l In lines
                sb.Append("<tr>")
                For Each c In l
                    sb.Append("<td>" & Net.WebUtility.HtmlEncode(c) & "</td>")
                Next
                sb.Append("</tr>" & vbLf)
            Next
            Return sb.Append("</table></body></html>" & vbLf).ToString
        End Function

        Public Shared Function Csv(ByVal lines As List(Of String())) As String
            Return String.Join(vbCrLf, lines.Select(Function(l) String.Join(";", l.Select(Function(c) """" & c.Replace("""", """""") & """")))) & vbCrLf
        End Function

        Public Shared Function Rtf(ByVal lines As List(Of String()), Optional ByVal watermark As String = "") As String
            Dim sb As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\f0\fs18" & vbLf)
            If watermark <> "" Then sb.Append(RtfText(watermark) & "\par" & vbLf)
            For Each l In lines
                sb.Append(String.Join("\tab ", l.Select(AddressOf RtfText)) & "\par" & vbLf)
            Next
            Return sb.Append("}").ToString
        End Function

        Private Shared Function RtfText(ByVal s As String) As String
            Dim sb As New StringBuilder
            For Each ch In s
                Select Case ch
                    Case "\"c, "{"c, "}"c : sb.Append("\" & ch)
                    Case Else
                        If AscW(ch) > 127 Then sb.Append("\u" & AscW(ch).ToString(CultureInfo.InvariantCulture) & "?") Else sb.Append(ch)
                End Select
            Next
            Return sb.ToString
        End Function

        ''' <summary>A PDF of the lines in Helvetica, one page of 60 lines after another.</summary>
        Public Shared Function Pdf(ByVal lines As List(Of String()), Optional ByVal watermark As String = "") As Byte()
            Dim text = lines.Select(Function(l) String.Join("   ", l)).ToList()
            If watermark <> "" Then text.Insert(0, watermark)
            Dim pages = Enumerable.Range(0, Math.Max(1, CInt(Math.Ceiling(text.Count / 60.0)))).Select(Function(p) text.Skip(p * 60).Take(60).ToList()).ToList()
            Dim objects As New List(Of String)
            objects.Add("<< /Type /Catalog /Pages 2 0 R >>")
            objects.Add("<< /Type /Pages /Kids [" & String.Join(" ", pages.Select(Function(p, i) (4 + i * 2) & " 0 R")) & "] /Count " & pages.Count & " >>")
            objects.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>")
            For i = 0 To pages.Count - 1
                Dim content As New StringBuilder("BT /F1 9 Tf 40 800 Td 12 TL" & vbLf)
                For Each l In pages(i)
                    content.Append("(" & PdfText(l) & ") '" & vbLf)
                Next
                content.Append("ET")
                objects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + i * 2) & " 0 R >>")
                objects.Add("<< /Length " & Encoding.GetEncoding(1252).GetByteCount(content.ToString) & " >>" & vbLf & "stream" & vbLf & content.ToString & vbLf & "endstream")
            Next
            Dim doc As New StringBuilder("%PDF-1.4" & vbLf)
            Dim enc = Encoding.GetEncoding(1252)
            Dim offsets As New List(Of Integer)
            For i = 0 To objects.Count - 1
                offsets.Add(enc.GetByteCount(doc.ToString))
                doc.Append((i + 1) & " 0 obj" & vbLf & objects(i) & vbLf & "endobj" & vbLf)
            Next
            Dim xref = enc.GetByteCount(doc.ToString)
            doc.Append("xref" & vbLf & "0 " & (objects.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each o In offsets
                doc.Append(o.ToString("0000000000", CultureInfo.InvariantCulture) & " 00000 n " & vbLf)
            Next
            doc.Append("trailer" & vbLf & "<< /Size " & (objects.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            Return enc.GetBytes(doc.ToString)
        End Function

        ''' <summary>Text of a PDF string in WinAnsi; letters it lacks are written without their accent.</summary>
        Private Shared Function PdfText(ByVal s As String) As String
            s = s.Replace("č", "c").Replace("ć", "c").Replace("Č", "C").Replace("Ć", "C").Replace("đ", "d").Replace("Đ", "D")
            Return s.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
        End Function

        ''' <summary>A window that shows the document's lines.</summary>
        Public Shared Sub Preview(ByVal title As String, ByVal lines As List(Of String()), Optional ByVal watermark As String = "")
            Using f As New Form With {.Text = title, .Size = New Size(800, 600), .StartPosition = FormStartPosition.CenterScreen}
                Dim list As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .GridLines = True}
                Dim width = If(lines.Count = 0, 1, lines.Max(Function(l) l.Length))
                For i = 0 To width - 1
                    list.Columns.Add("", 110)
                Next
                If watermark <> "" Then list.Items.Add(New ListViewItem(watermark) With {.ForeColor = Color.Gray})
                For Each l In lines
                    list.Items.Add(New ListViewItem(l))
                Next
                f.Controls.Add(list)
                f.ShowDialog()
            End Using
        End Sub

        ''' <summary>Prints the lines on the printer the user picks in the print dialog.</summary>
        Public Shared Function Print(ByVal lines As List(Of String()), ByVal margins As Margins) As DialogResult
            Using doc As New PrintDocument, dlg As New PrintDialog With {.Document = doc, .UseEXDialog = True}
                Dim result = dlg.ShowDialog()
                If result <> DialogResult.OK Then Return result
                doc.DefaultPageSettings.Margins = margins
                Dim text = lines.Select(Function(l) String.Join("   ", l)).ToList()
                Dim index = 0
                AddHandler doc.PrintPage, Sub(s, e)
                                              Using font As New Font("Arial", 9)
                                                  Dim y = e.MarginBounds.Top
                                                  Do While index < text.Count AndAlso y + font.Height <= e.MarginBounds.Bottom
                                                      e.Graphics.DrawString(text(index), font, Brushes.Black, e.MarginBounds.Left, y)
                                                      y += font.Height
                                                      index += 1
                                                  Loop
                                              End Using
                                              e.HasMorePages = index < text.Count
                                          End Sub
                doc.Print()
                Return result
            End Using
        End Function
    End Class

End Namespace

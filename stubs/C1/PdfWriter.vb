' Part of the stand-in for ComponentOne's C1PrintDocument: its ExportToPDF, as a small PDF writer
' (text in Helvetica, filled and outlined boxes, images as JPEG).
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace C1.C1PrintDocument

    Friend Class PdfWriter
        Private ReadOnly mOut As New MemoryStream
        Private ReadOnly mOffsets As New List(Of Long)

        Friend Shared Sub Write(ByVal doc As C1PrintDocument, ByVal fileName As String)
            Dim w As New PdfWriter, kids As New StringBuilder
            w.Raw("%PDF-1.4" & vbLf)
            ' Objects: 1 catalog, 2 page tree, 3 and 4 fonts, then for each page: page, contents, images.
            w.Obj("<< /Type /Catalog /Pages 2 0 R >>")
            Dim next1 = 5
            For Each p In doc.Pages
                kids.Append(next1 & " 0 R ")
                next1 += 2 + p.Items.Where(Function(i) i.Image IsNot Nothing).Count
            Next
            w.Obj("<< /Type /Pages /Kids [" & kids.ToString & "] /Count " & doc.Pages.Count & " >>")
            w.Obj("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>")
            w.Obj("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica-Bold /Encoding /WinAnsiEncoding >>")
            Dim id = 5
            For Each p In doc.Pages
                Dim images = p.Items.Where(Function(i) i.Image IsNot Nothing).ToList
                Dim res As New StringBuilder
                For k = 0 To images.Count - 1
                    res.Append("/Im" & k & " " & (id + 2 + k) & " 0 R ")
                Next
                w.Obj("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & N(p.Width * 0.72) & " " & N(p.Height * 0.72) &
                      "] /Resources << /Font << /F1 3 0 R /F2 4 0 R >> /XObject << " & res.ToString & ">> >> /Contents " & (id + 1) & " 0 R >>")
                w.Stream("", Encoding.ASCII.GetBytes(Content(p, images)))
                For Each it In images
                    Using ms As New MemoryStream
                        it.Image.Save(ms, Imaging.ImageFormat.Jpeg)
                        w.Stream("/Type /XObject /Subtype /Image /Width " & it.Image.Width & " /Height " & it.Image.Height &
                                 " /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /DCTDecode ", ms.ToArray)
                    End Using
                Next
                id += 2 + images.Count
            Next
            Dim xref = w.mOut.Length
            w.Raw("xref" & vbLf & "0 " & (w.mOffsets.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each o In w.mOffsets
                w.Raw(o.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            w.Raw("trailer << /Size " & (w.mOffsets.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            File.WriteAllBytes(fileName, w.mOut.ToArray)
        End Sub

        ' The page's drawing operators; PDF counts points from the bottom left.
        Private Shared Function Content(ByVal p As DocPage, ByVal images As List(Of PageItem)) As String
            Dim s As New StringBuilder, ph = p.Height
            For Each it In p.Items
                Dim b = it.Bounds, box = N(b.X * 0.72) & " " & N((ph - b.Bottom) * 0.72) & " " & N(b.Width * 0.72) & " " & N(b.Height * 0.72)
                If Not it.BackColor.IsEmpty Then s.Append(Rgb(it.BackColor) & " rg " & box & " re f" & vbLf)
                If it.Image IsNot Nothing Then s.Append("q " & N(b.Width * 0.72) & " 0 0 " & N(b.Height * 0.72) & " " & N(b.X * 0.72) & " " & N((ph - b.Bottom) * 0.72) & " cm /Im" & images.IndexOf(it) & " Do Q" & vbLf)
                Dim y = C1PrintDocument.TextTop(it)
                For Each line In it.Lines
                    If line.Trim <> "" Then
                        Dim size = it.Font.Size * 0.72, x = b.X + it.Pad, room = b.Width - 2 * it.Pad
                        Dim tw = C1PrintDocument.Measure(line, it.Font)
                        If it.Align = AlignHorzEnum.Center Then x += (room - tw) / 2
                        If it.Align = AlignHorzEnum.Right Then x += room - tw
                        s.Append("BT " & Rgb(it.ForeColor) & " rg /F" & If(it.Font.Bold, 2, 1) & " " & N(size) & " Tf " & N(x * 0.72) & " " &
                                 N((ph - y) * 0.72 - size * 0.9) & " Td (" & Escape(line) & ") Tj ET" & vbLf)
                    End If
                    y += it.LineHeight
                Next
                If it.BorderPt > 0 Then s.Append("0 0 0 RG " & N(it.BorderPt) & " w " & box & " re S" & vbLf)
            Next
            Return s.ToString
        End Function

        Private Shared Function N(ByVal v As Double) As String
            Return v.ToString("0.##", CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Rgb(ByVal c As Color) As String
            Return N(c.R / 255) & " " & N(c.G / 255) & " " & N(c.B / 255)
        End Function

        Private Shared Function Escape(ByVal s As String) As String
            Dim sb As New StringBuilder
            For Each ch In s
                If ch = "\"c OrElse ch = "("c OrElse ch = ")"c Then
                    sb.Append("\"c).Append(ch)
                ElseIf AscW(ch) < 32 OrElse AscW(ch) > 255 Then
                    sb.Append("?"c)
                ElseIf AscW(ch) > 126 Then
                    sb.Append("\" & Convert.ToString(AscW(ch), 8))
                Else
                    sb.Append(ch)
                End If
            Next
            Return sb.ToString
        End Function

        Private Sub Raw(ByVal s As String)
            Dim b = Encoding.ASCII.GetBytes(s)
            mOut.Write(b, 0, b.Length)
        End Sub

        Private Sub Obj(ByVal body As String)
            mOffsets.Add(mOut.Length)
            Raw(mOffsets.Count & " 0 obj" & vbLf & body & vbLf & "endobj" & vbLf)
        End Sub

        Private Sub Stream(ByVal dict As String, ByVal data As Byte())
            mOffsets.Add(mOut.Length)
            Raw(mOffsets.Count & " 0 obj" & vbLf & "<< " & dict & "/Length " & data.Length & " >>" & vbLf & "stream" & vbLf)
            mOut.Write(data, 0, data.Length)
            Raw(vbLf & "endstream" & vbLf & "endobj" & vbLf)
        End Sub
    End Class
End Namespace

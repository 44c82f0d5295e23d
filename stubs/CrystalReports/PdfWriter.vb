' Part of the Crystal Reports stand-in (CrystalDecisions.CrystalReports.Engine): writes laid-out
' report pages as a PDF file with the standard Helvetica fonts (nothing embedded) and the images
' as JPEG.
Imports System.Drawing.Imaging
Imports System.Text

Namespace CrystalDecisions.CrystalReports.Engine

    Friend Class PdfWriter
        Private ReadOnly m_stream As Stream
        Private ReadOnly m_lstOffsets As New List(Of Long)

        Private Sub New(ByVal s As Stream)
            m_stream = s
        End Sub

        Public Shared Sub Write(ByVal pages As List(Of ReportPage), ByVal strFileName As String)
            Using fs As New FileStream(strFileName, FileMode.Create, FileAccess.Write)
                Call New PdfWriter(fs).WriteDocument(pages)
            End Using
        End Sub

        Private Sub Raw(ByVal strText As String)
            Dim b = Encoding.GetEncoding(1252).GetBytes(strText)
            m_stream.Write(b, 0, b.Length)
        End Sub

        ''' <summary>Object n is written as the n-th call; the body may be followed by stream bytes.</summary>
        Private Sub WriteObject(ByVal strBody As String, Optional ByVal abStream As Byte() = Nothing)
            m_lstOffsets.Add(m_stream.Position)
            Raw(m_lstOffsets.Count & " 0 obj" & vbLf & strBody & vbLf)
            If abStream IsNot Nothing Then
                Raw("stream" & vbLf)
                m_stream.Write(abStream, 0, abStream.Length)
                Raw(vbLf & "endstream" & vbLf)
            End If
            Raw("endobj" & vbLf)
        End Sub

        Private Shared Function PdfString(ByVal strText As String) As String
            Dim sb As New StringBuilder("(")
            For Each c In strText
                Select Case AscW(c)
                    Case 40, 41, 92 : sb.Append("\"c).Append(c)
                    Case 32 To 126 : sb.Append(c)
                    Case Else
                        Dim ab = Encoding.GetEncoding(1252).GetBytes(c.ToString())
                        sb.Append("\" & Convert.ToString(If(ab(0) >= 128, ab(0), CByte(63)), 8).PadLeft(3, "0"c))
                End Select
            Next
            Return sb.Append(")").ToString()
        End Function

        Private Shared Function Jpeg(ByVal strPath As String, ByRef intWidth As Integer, ByRef intHeight As Integer) As Byte()
            Using src = New Bitmap(strPath), bmp As New Bitmap(src.Width, src.Height, PixelFormat.Format24bppRgb), ms As New MemoryStream()
                Using g = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    g.DrawImage(src, 0, 0, src.Width, src.Height)
                End Using
                bmp.Save(ms, ImageFormat.Jpeg)
                intWidth = bmp.Width
                intHeight = bmp.Height
                Return ms.ToArray()
            End Using
        End Function

        Private Sub WriteDocument(ByVal pages As List(Of ReportPage))
            Dim fmt = Globalization.CultureInfo.InvariantCulture
            Raw("%PDF-1.4" & vbLf)
            ' 1 catalog, 2 page tree, 3 and 4 fonts; then per page: its images, its content, itself.
            WriteObject("<< /Type /Catalog /Pages 2 0 R >>")
            Dim lstPageIds As New List(Of Integer)
            m_lstOffsets.Add(0)
            WriteObject("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>")
            WriteObject("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica-Bold /Encoding /WinAnsiEncoding >>")
            For Each page In pages
                Dim sbContent As New StringBuilder()
                Dim sbImages As New StringBuilder()
                For Each it In page.Items
                    Dim sngBottom As Single = ReportLayout.PageHeight - it.Y - it.H
                    If it.ImagePath IsNot Nothing Then
                        Dim intW, intH As Integer
                        Dim abJpeg = Jpeg(it.ImagePath, intW, intH)
                        WriteObject(String.Format("<< /Type /XObject /Subtype /Image /Width {0} /Height {1} /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /DCTDecode /Length {2} >>", intW, intH, abJpeg.Length), abJpeg)
                        sbImages.AppendFormat("/Im{0} {0} 0 R ", m_lstOffsets.Count)
                        sbContent.AppendFormat(fmt, "q {0:0.##} 0 0 {1:0.##} {2:0.##} {3:0.##} cm /Im{4} Do Q" & vbLf, it.W, it.H, it.X, sngBottom, m_lstOffsets.Count)
                    Else
                        sbContent.AppendFormat(fmt, "BT /{0} {1:0.##} Tf {2:0.##} {3:0.##} Td {4} Tj ET" & vbLf, If(it.Bold, "F2", "F1"), it.Size, it.X, sngBottom + it.Size * 0.2F, PdfString(it.Text))
                    End If
                Next
                Dim abContent = Encoding.GetEncoding(1252).GetBytes(sbContent.ToString())
                WriteObject("<< /Length " & abContent.Length & " >>", abContent)
                ' Every page is A4 with Helvetica text, whatever paper size and fonts the report's
                ' .rpt design sets in Crystal Reports, since that design is not read here.
                WriteObject(String.Format("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 {0} {1}] /Contents {2} 0 R /Resources << /Font << /F1 3 0 R /F2 4 0 R >> /XObject << {3}>> >> >>",
                                          ReportLayout.PageWidth, ReportLayout.PageHeight, m_lstOffsets.Count, sbImages))
                lstPageIds.Add(m_lstOffsets.Count)
            Next
            ' The page tree is written last but keeps number 2.
            Dim lngTree = m_stream.Position
            Raw("2 0 obj" & vbLf & "<< /Type /Pages /Kids [" & String.Join(" ", lstPageIds.ConvertAll(Function(i) i & " 0 R")) & "] /Count " & lstPageIds.Count & " >>" & vbLf & "endobj" & vbLf)
            m_lstOffsets(1) = lngTree
            Dim lngXref = m_stream.Position
            Dim sbXref As New StringBuilder("xref" & vbLf & "0 " & (m_lstOffsets.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each lng In m_lstOffsets
                sbXref.Append(lng.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            Raw(sbXref.ToString() & "trailer" & vbLf & "<< /Size " & (m_lstOffsets.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & lngXref & vbLf & "%%EOF" & vbLf)
        End Sub
    End Class

End Namespace

' Part of the Crystal Reports stand-in (CrystalDecisions.CrystalReports.Engine): lays a report
' document out on A4 pages in points, as its title, its parameters and a table of its rows (one
' block per row when the columns are too many for a table), then its subreports. A cell holding
' the path of an existing image file is drawn as that image. The same pages are printed and
' written to PDF.
Namespace CrystalDecisions.CrystalReports.Engine

    Friend Class ReportItem
        Public X, Y, W, H, Size As Single
        Public Text As String
        Public Bold As Boolean
        Public ImagePath As String
    End Class

    Friend Class ReportPage
        Public ReadOnly Items As New List(Of ReportItem)
    End Class

    Friend Class ReportLayout
        Public Const PageWidth As Single = 595, PageHeight As Single = 842
        Private Const Margin As Single = 40, MinColumnWidth As Single = 70, ImageHeight As Single = 60

        Private ReadOnly m_lstPages As New List(Of ReportPage)
        Private m_sngY As Single

        Public Shared Function Build(ByVal rd As ReportDocument) As List(Of ReportPage)
            Dim layout As New ReportLayout()
            layout.NewPage()
            layout.AddReport(rd)
            Return layout.m_lstPages
        End Function

        ''' <summary>Helvetica is about half an em wide on average; a little more keeps capitals inside.</summary>
        Public Shared Function Fit(ByVal strText As String, ByVal sngWidth As Single, ByVal sngSize As Single) As String
            Dim intMax As Integer = Math.Max(1, CInt(Math.Floor(sngWidth / (sngSize * 0.56F))))
            Return If(strText.Length <= intMax, strText, strText.Substring(0, Math.Max(1, intMax - 2)) & "..")
        End Function

        Private Sub NewPage()
            m_lstPages.Add(New ReportPage())
            m_sngY = Margin
        End Sub

        Private Sub Room(ByVal sngHeight As Single)
            If m_sngY + sngHeight > PageHeight - Margin Then NewPage()
        End Sub

        Private Sub AddText(ByVal sngX As Single, ByVal strText As String, ByVal sngSize As Single, ByVal blnBold As Boolean, Optional ByVal sngWidth As Single = PageWidth - 2 * Margin)
            m_lstPages(m_lstPages.Count - 1).Items.Add(New ReportItem With {.X = sngX, .Y = m_sngY, .W = sngWidth, .H = sngSize, .Size = sngSize, .Text = Fit(strText, sngWidth, sngSize), .Bold = blnBold})
        End Sub

        Private Sub Line(ByVal strText As String, ByVal sngSize As Single, ByVal blnBold As Boolean, Optional ByVal sngIndent As Single = 0)
            Dim intMax As Integer = CInt(Math.Floor((PageWidth - 2 * Margin - sngIndent) / (sngSize * 0.56F)))
            For Each strLine In strText.Replace(vbCrLf, vbLf).Split(ChrW(10))
                Dim strPart As String = strLine
                Do
                    Room(sngSize * 1.4F)
                    AddText(Margin + sngIndent, If(strPart.Length > intMax, strPart.Substring(0, intMax), strPart), sngSize, blnBold)
                    m_sngY += sngSize * 1.4F
                    strPart = If(strPart.Length > intMax, strPart.Substring(intMax), "")
                Loop While strPart <> ""
            Next
        End Sub

        ''' <summary>The value when it names an image file that loads. A Bitmap is opened by GDI+ with
        ''' the path as it is written, so a path built with "\" as on Windows is tried as written (the
        ''' file the program saved there) and then with "/" for each "\" (a file beside the program).</summary>
        Friend Shared Function ImageFile(ByVal value As Object) As String
            Dim strPath = TryCast(value, String)
            If String.IsNullOrEmpty(strPath) Then Return Nothing
            Select Case Path.GetExtension(strPath).ToLowerInvariant()
                Case ".jpg", ".jpeg", ".png", ".bmp", ".gif"
                    For Each strTry In {strPath, strPath.Replace("\"c, "/"c)}
                        Try
                            Call New Bitmap(strTry).Dispose()
                            Return strTry
                        Catch ex As Exception
                        End Try
                    Next
            End Select
            Return Nothing
        End Function

        Private Sub AddReport(ByVal rd As ReportDocument)
            Line(rd.Title, 14, True)
            m_sngY += 4
            For Each pf In rd.DataDefinition.ParameterFields
                Line(pf.Name & ": " & pf.ToString(), 9, False)
            Next
            For Each dt In rd.Tables
                m_sngY += 8
                If dt.Columns.Count * MinColumnWidth <= PageWidth - 2 * Margin Then AddGrid(dt) Else AddRecords(dt)
            Next
            For Each sr In rd.Subreports
                m_sngY += 12
                AddReport(sr)
            Next
        End Sub

        Private Sub AddGrid(ByVal dt As DataTable)
            Dim sngWidth As Single = (PageWidth - 2 * Margin) / Math.Max(1, dt.Columns.Count)
            Dim header = Sub()
                             Room(12)
                             For i = 0 To dt.Columns.Count - 1
                                 AddText(Margin + i * sngWidth, dt.Columns(i).ColumnName, 8, True, sngWidth - 4)
                             Next
                             m_sngY += 12
                         End Sub
            header()
            For Each dr As DataRow In dt.Rows
                If m_sngY + 11 > PageHeight - Margin Then
                    NewPage()
                    header()
                End If
                For i = 0 To dt.Columns.Count - 1
                    AddText(Margin + i * sngWidth, Convert.ToString(dr(i)), 8, False, sngWidth - 4)
                Next
                m_sngY += 11
            Next
        End Sub

        Private Sub AddRecords(ByVal dt As DataTable)
            For r = 0 To dt.Rows.Count - 1
                m_sngY += 4
                Line(dt.TableName & " " & (r + 1), 9, True)
                For Each dc As DataColumn In dt.Columns
                    Dim value = dt.Rows(r)(dc)
                    Dim strImage = ImageFile(value)
                    If strImage Is Nothing Then
                        Line(dc.ColumnName & ": " & Convert.ToString(value), 8, False, 10)
                    Else
                        Line(dc.ColumnName & ":", 8, False, 10)
                        Room(ImageHeight + 4)
                        Using img = New Bitmap(strImage)
                            Dim sngW As Single = Math.Min(ImageHeight * img.Width / Math.Max(1, img.Height), PageWidth - 2 * Margin - 20)
                            m_lstPages(m_lstPages.Count - 1).Items.Add(New ReportItem With {.X = Margin + 20, .Y = m_sngY, .W = sngW, .H = ImageHeight, .ImagePath = strImage})
                        End Using
                        m_sngY += ImageHeight + 4
                    End If
                Next
            Next
        End Sub

        ''' <summary>Draws one page on a Graphics whose unit is the point.</summary>
        Public Shared Sub Draw(ByVal page As ReportPage, ByVal g As Graphics)
            For Each it In page.Items
                If it.ImagePath IsNot Nothing Then
                    Using img = New Bitmap(it.ImagePath)
                        g.DrawImage(img, it.X, it.Y, it.W, it.H)
                    End Using
                Else
                    Using f As New Font("Arial", it.Size, If(it.Bold, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.Point)
                        g.DrawString(it.Text, f, Brushes.Black, it.X, it.Y)
                    End Using
                End If
            Next
        End Sub
    End Class

End Namespace

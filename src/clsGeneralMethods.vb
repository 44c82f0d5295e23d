Imports System.Drawing.Printing
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Helpers shared by the screens. The Excel members are in clsGeneralMethods.Excel.vb.
''' </summary>
Partial Module clsGeneralMethods

    Public Function ShowMsg(ByVal strMessage As String, Optional ByVal strCaption As String = "", Optional ByVal mbbButtons As MessageBoxButtons = MessageBoxButtons.OK) As DialogResult
        Return MessageBox.Show(strMessage, strCaption, mbbButtons)
    End Function

    ''' <summary>
    ''' Marks whether the local data holds changes not yet synced; the tablet menus blink their
    ''' warning while it is set.
    ''' </summary>
    Public Sub SetDataMofified(ByVal blnModified As Boolean)
        If blnModified Then
            g_AppSettings.DataMofified = eDataModified.Modified
        Else
            g_AppSettings.DataMofified = eDataModified.NotModified
        End If
        g_AppSettings.SaveSettings()
    End Sub

    ''' <summary>
    ''' The decimal in a cell or text, e.g. "1,234.500" gives 1234.5; Nothing, DBNull or blank
    ''' gives 0, and text that is no number fails (FormatException).
    ''' </summary>
    Public Function ParseDecimal(ByVal objValue As Object) As Decimal
        If objValue Is Nothing OrElse IsDBNull(objValue) OrElse objValue.ToString.Trim = "" Then Return 0
        Return Decimal.Parse(objValue.ToString.Trim)
    End Function

    Public Function FormatDecimal(ByVal objValue As Object) As Decimal
        Return ParseDecimal(objValue)
    End Function

    ''' <summary>
    ''' A pipe number is three letters followed by four digits, e.g. AFQ3333.
    ''' </summary>
    Public Function CheckPipeNumberFormat(ByVal strPipeNumber As String) As Boolean
        Return Regex.IsMatch(strPipeNumber & "", "^[A-Za-z]{3}[0-9]{4}$")
    End Function

    ''' <summary>
    ''' "YES" when the pile's schedule asks for pre-drilling (any case, spaces ignored), else "No";
    ''' the driving check list asks for the pre-drill only on "YES".
    ''' </summary>
    Public Function GetPredrillRequired(ByVal strPileNumber As String) As String
        Dim dt As DataTable = clsDBPileSchedule.GetDataTable(New SqlClient.SqlParameter("@PileNumber", strPileNumber))
        If dt.Rows.Count > 0 AndAlso (dt.Rows(0).Item("PredrillRequired") & "").Trim.ToUpper = "YES" Then Return "YES"
        Return "No"
    End Function

    Public Sub DeleteFile(ByVal strFileName As String)
        If File.Exists(strFileName) Then File.Delete(strFileName)
    End Sub

#Region "Pipe labels"
    ''' <summary>
    ''' Prints the label of a pipe in the register: its number as text and as a Code 39 barcode,
    ''' and its heat, coil, size and length.
    ''' </summary>
    Public Sub PrintPipeLabel(ByVal guidPipeID As Guid)
        Dim dt As DataTable = clsDBPipe.GetDataTable(guidPipeID)
        If dt.Rows.Count = 0 Then Throw New ApplicationException("clsGeneralMethods.PrintPipeLabel: there is no pipe with ID " & guidPipeID.ToString)
        Dim dr As DataRow = dt.Rows(0)
        PrintLabel(dr("PipeNumber") & "", New String() { _
            "Heat No: " & dr("HeatNo") & "    Coil No: " & dr("CoilNo"), _
            "Diameter: " & dr("PipeDiameter") & "    Wall Thickness: " & dr("WallThickness"), _
            "Length: " & dr("Length") & "    Coating Length: " & dr("CoatingLength")})
    End Sub

    ''' <summary>
    ''' Prints a label holding only the pipe number, for a pipe not in the register.
    ''' </summary>
    Public Sub PrintPipeNumnberOnly(ByVal dt As DataTable, ByVal strPipeNumber As String)
        PrintLabel(strPipeNumber, New String() {})
    End Sub

    ''' <summary>
    ''' Sends one label to g_strPrinterName ("(Default)" or blank: the default printer),
    ''' g_strNoOfCopies times.
    ''' </summary>
    Private Sub PrintLabel(ByVal strPipeNumber As String, ByVal astrLines() As String)
        Using pdLabel As New PrintDocument
            If g_strPrinterName <> "" AndAlso g_strPrinterName <> "(Default)" Then pdLabel.PrinterSettings.PrinterName = g_strPrinterName
            pdLabel.PrinterSettings.Copies = CShort(Math.Max(1, ParseDecimal(g_strNoOfCopies)))
            pdLabel.DocumentName = "Pipe " & strPipeNumber
            AddHandler pdLabel.PrintPage, Sub(sender As Object, e As PrintPageEventArgs) DrawLabel(e.Graphics, e.PageBounds, strPipeNumber, astrLines)
            pdLabel.Print()
        End Using
    End Sub

    ''' <summary>
    ''' Draws the label inside the page (its bounds in hundredths of an inch), in points: the line
    ''' height comes from the page's height and is made smaller where the number or a line would be
    ''' wider than the page.
    ''' </summary>
    Private Sub DrawLabel(ByVal g As Graphics, ByVal rectPage As Rectangle, ByVal strPipeNumber As String, ByVal astrLines() As String)
        g.PageUnit = GraphicsUnit.Point
        Dim rect As New RectangleF(rectPage.X * 0.72F, rectPage.Y * 0.72F, rectPage.Width * 0.72F, rectPage.Height * 0.72F)
        rect.Inflate(-rect.Width / 20, -rect.Height / 20)
        Dim sngLine As Single = rect.Height / (astrLines.Length + 5)
        Dim sngWidest As Single = LabelWidth(g, sngLine, strPipeNumber, astrLines)
        If sngWidest > rect.Width Then sngLine *= rect.Width / sngWidest
        Using fntNumber As New Font("Arial", sngLine * 1.2F, FontStyle.Bold, GraphicsUnit.Point), fntText As New Font("Arial", sngLine * 0.6F, GraphicsUnit.Point)
            g.DrawString(strPipeNumber, fntNumber, Brushes.Black, rect.Left, rect.Top)
            DrawCode39(g, strPipeNumber.ToUpper, New RectangleF(rect.Left, rect.Top + sngLine * 1.6F, rect.Width, sngLine * 2.4F))
            For i As Integer = 0 To astrLines.Length - 1
                g.DrawString(astrLines(i), fntText, Brushes.Black, rect.Left, rect.Top + sngLine * (4.5F + i))
            Next
        End Using
    End Sub

    ''' <summary>The width of the widest of the number and the lines, drawn with a line height of sngLine.</summary>
    Private Function LabelWidth(ByVal g As Graphics, ByVal sngLine As Single, ByVal strPipeNumber As String, ByVal astrLines() As String) As Single
        Using fntNumber As New Font("Arial", sngLine * 1.2F, FontStyle.Bold, GraphicsUnit.Point), fntText As New Font("Arial", sngLine * 0.6F, GraphicsUnit.Point)
            LabelWidth = g.MeasureString(strPipeNumber, fntNumber).Width
            For Each strLine As String In astrLines
                LabelWidth = Math.Max(LabelWidth, g.MeasureString(strLine, fntText).Width)
            Next
        End Using
    End Function

    ' Code 39: per character 9 elements (bar, space, ... bar), 1 = wide; "*" starts and ends.
    Private Const m_strCODE39CHARS As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-. *"
    Private ReadOnly m_astrCODE39() As String = { _
        "000110100", "100100001", "001100001", "101100000", "000110001", "100110000", "001110000", "000100101", "100100100", "001100100", _
        "100001001", "001001001", "101001000", "000011001", "100011000", "001011000", "000001101", "100001100", "001001100", "000011100", _
        "100000011", "001000011", "101000010", "000010011", "100010010", "001010010", "000000111", "100000110", "001000110", "000010110", _
        "110000001", "011000001", "111000000", "010010001", "110010000", "011010000", "010000101", "110000100", "011000100", "010010100"}

    Private Sub DrawCode39(ByVal g As Graphics, ByVal strText As String, ByVal rect As RectangleF)
        Dim strCode As String = "*" & Regex.Replace(strText, "[^0-9A-Z\-\. ]", "") & "*"
        ' Each character is 3 wide (3 units) and 6 narrow elements plus a narrow gap: 16 units.
        Dim sngUnit As Single = rect.Width / (strCode.Length * 16)
        Dim sngX As Single = rect.Left
        For Each chrCode As Char In strCode
            Dim strPattern As String = m_astrCODE39(m_strCODE39CHARS.IndexOf(chrCode))
            For i As Integer = 0 To 8
                Dim sngWidth As Single = If(strPattern(i) = "1"c, 3, 1) * sngUnit
                If i Mod 2 = 0 Then g.FillRectangle(Brushes.Black, sngX, rect.Top, sngWidth, rect.Height)
                sngX += sngWidth
            Next
            sngX += sngUnit
        Next
    End Sub
#End Region

End Module

' Turns i-Piler blow records into report tables and runs the pile installation record search form:
' its load, grid edits and batch PDF export. Each i-Piler row carries XML made of <B> elements
' whose text is a comma-separated record. Field 0 is a blow count, field 2 a depth and field 10 a
' hammer drop. ExtractRedriveIpilerData merges all sessions of a pile into one cumulative record
' stream and calls GetBlowCount once per depth band. GetReDriveIPilerSubReport then copies that
' table into the typed report dataset. The batch export runs on a BackgroundWorker and shares
' m_strExportPileName with the progress handler.
Imports System.Data.SqlClient
Imports System.Xml
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Shared
Imports Infragistics.Documents.Excel
Imports ChilkatDotNet4
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common

Partial Public Class frmPileInsRecSearch
    Inherits System.Windows.Forms.Form

    Private m_strPileNumber As String = ""
    ''' <summary>
    ''' Temporary signature file paths; the batch export deletes both after every processed row,
    ''' whichever report was built.
    ''' </summary>
    Private m_strTempSignatureFile As String = ""
    Private m_strTempSignatureFile2 As String = ""

    ''' <summary>
    ''' Folder the batch export writes into, one file per pile named &lt;PileNumber&gt;.pdf.
    ''' </summary>
    Private m_strExportToFolder As String = ""
    ''' <summary>
    ''' Pile number of the row being exported; the progress handler shows it and the per-row error
    ''' message names it.
    ''' </summary>
    Private m_strExportPileName As String = ""

    Private m_listAreaSummary As New List(Of String)


    ''' <summary>
    ''' Returns two strings: element 0 is the hammer drop of the last record parsed, and element 1
    ''' is the average hammer drop over at most the last 20 records. Only the first row whose
    ''' PileNumber starts with strPileNumber is read. With no match, or no usable records, both
    ''' elements are "0".
    ''' </summary>
    Private Function GetIpilerLastHammerDrop(ByVal strPileNumber As String, ByVal dtIPiler As DataTable) As String()
        Dim strBlowXMLData As String = ""
        Dim decSumLastHammerDrop As Decimal = 0.0
        Dim decLastDepth As Decimal = 0.0
        Dim intCount As Integer = 0
        Dim intSum As Integer = 0
        Dim intAveLastBlowCount As Integer = 0

        Dim strResultPilter(1) As String

        Dim rows As DataRow()
        ' The LIKE pattern with a trailing % matches every pile number that begins with the given
        ' text, so a prefix can select more than one row; only rows(0) is used.
        rows = dtIPiler.Select("PileNumber LIKE '" & strPileNumber & "%'")
        If System.Linq.Enumerable.Count(rows) > 0 Then
            strBlowXMLData = rows(0)("BlowXMLData")

            ' Create an XML document.
            Dim xdoc As XmlDocument = New XmlDocument()
            xdoc.XmlResolver = Nothing
            xdoc.InnerXml = "<Root>" & strBlowXMLData & "</Root>"
            Dim nodeList As XmlNodeList = xdoc.DocumentElement.SelectNodes("./B")

            If Not nodeList Is Nothing Then
                Dim count As Integer = nodeList.Count
                Dim lastIPilerEntries As Integer = 0
                Dim endLoop As Integer = count - 1
                ' Keeps only the last 20 records: with 25 nodes the loop covers indices 5 to 24,
                ' and with 12 nodes it covers 0 to 11.
                If count >= 20 Then
                    lastIPilerEntries = count - 20
                Else
                    lastIPilerEntries = 0
                End If

                For intRowIndex As Integer = lastIPilerEntries To endLoop
                    Dim node As XmlNode = nodeList(intRowIndex)
                    Dim strContent As String = node.InnerText
                    Dim strArr() As String = strContent.Split(",")
                    ' Records with fewer than 12 fields are skipped and do not count toward the
                    ' average.
                    If strArr.Length >= 12 Then
                        Try
                            Dim decDepth As Decimal = CDec(strArr(2))
                            decDepth = Math.Round((decDepth / 100), 1)

                            decSumLastHammerDrop = CDec(strArr(10))
                            ' The drop field is scaled by 10, so a field value of 4.5 becomes 45.
                            decSumLastHammerDrop = decSumLastHammerDrop * 10

                            decLastDepth = decDepth
                            ' Adding the Decimal to the Integer sum rounds the result to a whole
                            ' number at each step.
                            intSum = intSum + decSumLastHammerDrop
                            intCount = intCount + 1
                        Catch ex As Exception
                            Dim str As String = strPileNumber
                        End Try
                    End If
                Next
            End If
        End If

        If intCount > 0 Then
            ' The division gives a Double, and storing it in an Integer rounds half to even: a sum
            ' of 105 over 2 records gives 52.
            intAveLastBlowCount = intSum / intCount
        End If

        strResultPilter(0) = decSumLastHammerDrop.ToString()
        strResultPilter(1) = intAveLastBlowCount.ToString()

        Return strResultPilter
    End Function

    ''' <summary>
    ''' Counts the records whose depth falls in the band (decDepthFrom, decDepthTo]. Returns the
    ''' count in element 0 and the scaled hammer drop of the last counted record in element 1.
    ''' Element 2 holds the band's last record depth, but only when the stream ends inside or before
    ''' the band. If no record reaches the band, all three elements are empty strings. Non-numeric
    ''' depth or drop fields raise a conversion error to the caller.
    ''' </summary>
    Private Function GetBlowCount(ByVal strBlowXMLData As String, ByVal decDepthFrom As Decimal, ByVal decDepthTo As Decimal) As String()
        Dim intBlowCount As Integer = 0
        Dim intHammerDrop As Decimal = 0
        Dim decDepthIncrement As Decimal = 0
        Dim strResult(2) As String
        strResult(0) = ""
        strResult(1) = ""
        strResult(2) = ""

        ' Create an XML document.
        Dim xdoc As XmlDocument = New XmlDocument()
        xdoc.XmlResolver = Nothing
        xdoc.InnerXml = "<Root>" & strBlowXMLData & "</Root>"
        Dim nodeList As XmlNodeList = xdoc.DocumentElement.SelectNodes("./B")

        ' The bounds are scaled up by 100 while each record depth is scaled down by 100. For a
        ' band of 0.25 to 0.5 the bounds become 25 and 50, and a record depth field of 3000
        ' compares as 30, which falls inside.
        decDepthFrom = decDepthFrom * 100
        decDepthTo = decDepthTo * 100

        If Not nodeList Is Nothing Then
            For Each node As XmlNode In nodeList
                Dim strContent As String = node.InnerText
                Dim strArr() As String = strContent.Split(",")
                If strArr.Length >= 12 Then
                    Dim decDepth As Decimal = CDec(strArr(2))
                    decDepth = decDepth / 100

                    If decDepth > decDepthFrom And decDepth <= decDepthTo Then
                        intHammerDrop = CDec(strArr(10))
                        intHammerDrop = intHammerDrop * 10
                        intBlowCount = intBlowCount + 1
                    Else
                        ' Records are taken to be in ascending depth order. The first record past
                        ' the band ends the scan at once, with element 2 left empty.
                        If decDepth > decDepthTo Then
                            ' An empty band followed by a deeper record still reports one blow,
                            ' with a hammer drop of 0.
                            If intBlowCount = 0 Then
                                intBlowCount = 1
                            End If

                            strResult(0) = intBlowCount.ToString()
                            strResult(1) = intHammerDrop.ToString()
                            Return strResult
                        End If
                    End If

                    If decDepth > decDepthFrom Then
                        intHammerDrop = CDec(strArr(10))
                        intHammerDrop = intHammerDrop * 10

                        decDepthIncrement = decDepth
                    End If
                End If
            Next
        End If

        If intBlowCount <> 0 Then
            strResult(0) = intBlowCount.ToString()
            strResult(1) = intHammerDrop.ToString()
            ' Reported depth example: a last in-band record compared as 30 gives 30 / 100 =
            ' "0.30".
            strResult(2) = (decDepthIncrement / 100).ToString("N2")
        End If

        Return strResult
    End Function

    ''' <summary>
    ''' Copies the six depth, blow count and drop height column groups of every source row into a
    ''' new iPiler table. A null or empty source yields an empty dataset. The source columns must
    ''' carry the names ExtractRedriveIpilerData creates.
    ''' </summary>
    Private Function GetReDriveIPilerSubReport(ByVal dtSource As DataTable) As dsIPiler
        Dim dsSubReport As New dsIPiler
        Dim intRowCount As Integer
        Dim iPilerRow As dsIPiler.iPilerRow


        If dtSource Is Nothing OrElse dtSource.Rows.Count <= 0 Then
            intRowCount = 0
        Else
            intRowCount = 1
        End If

        Dim dtRow As DataRow
        If intRowCount > 0 Then
            For Each row As DataRow In dtSource.Rows
                dtRow = row

                iPilerRow = dsSubReport.iPiler.NewiPilerRow()
                iPilerRow("Depth1") = dtRow("Depth1")
                iPilerRow("BlowCount1") = dtRow("BlowCount1")
                iPilerRow("DropHeight1") = dtRow("DropHeight1")

                iPilerRow("Depth2") = dtRow("Depth2")
                iPilerRow("BlowCount2") = dtRow("BlowCount2")
                iPilerRow("DropHeight2") = dtRow("DropHeight2")

                iPilerRow("Depth3") = dtRow("Depth3")
                iPilerRow("BlowCount3") = dtRow("BlowCount3")
                iPilerRow("DropHeight3") = dtRow("DropHeight3")

                iPilerRow("Depth4") = dtRow("Depth4")
                iPilerRow("BlowCount4") = dtRow("BlowCount4")
                iPilerRow("DropHeight4") = dtRow("DropHeight4")

                iPilerRow("Depth5") = dtRow("Depth5")
                iPilerRow("BlowCount5") = dtRow("BlowCount5")
                iPilerRow("DropHeight5") = dtRow("DropHeight5")

                iPilerRow("Depth6") = dtRow("Depth6")
                iPilerRow("BlowCount6") = dtRow("BlowCount6")
                iPilerRow("DropHeight6") = dtRow("DropHeight6")

                dsSubReport.iPiler.AddiPilerRow(iPilerRow)
                dtRow = Nothing
            Next
        End If

        Return dsSubReport
    End Function

    ''' <summary>
    ''' Builds a 20-row table of six column groups for a re-driven pile. Each row steps 0.25 deeper,
    ''' and each group adds 5 to the depth. This covers bands from (0, 0.25] up to (29.75, 30].
    ''' Every cell gets its blow count and hammer drop from GetBlowCount over the merged blow
    ''' records of all i-Piler sessions for the pile.
    ''' </summary>
    Private Function ExtractRedriveIpilerData(ByVal strPileNumber As String) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Depth1", GetType(Decimal))
        dt.Columns.Add("BlowCount1", GetType(String))
        dt.Columns.Add("DropHeight1", GetType(String))

        dt.Columns.Add("Depth2", GetType(Decimal))
        dt.Columns.Add("BlowCount2", GetType(String))
        dt.Columns.Add("DropHeight2", GetType(String))

        dt.Columns.Add("Depth3", GetType(Decimal))
        dt.Columns.Add("BlowCount3", GetType(String))
        dt.Columns.Add("DropHeight3", GetType(String))

        dt.Columns.Add("Depth4", GetType(Decimal))
        dt.Columns.Add("BlowCount4", GetType(String))
        dt.Columns.Add("DropHeight4", GetType(String))

        dt.Columns.Add("Depth5", GetType(Decimal))
        dt.Columns.Add("BlowCount5", GetType(String))
        dt.Columns.Add("DropHeight5", GetType(String))

        dt.Columns.Add("Depth6", GetType(Decimal))
        dt.Columns.Add("BlowCount6", GetType(String))
        dt.Columns.Add("DropHeight6", GetType(String))

        Dim dtIPilerAll As DataTable = clsDBiPiler.GetAllIPilersPerPileNo(strPileNumber)
        Dim strBlowXMLData As String = ""
        Dim intTotalDepth As Decimal = 0
        Dim intTotalBlowCount As Integer = 0

        For intRowIndex As Integer = 0 To dtIPilerAll.Rows.Count - 1
            Dim dtrowSource As DataRow = dtIPilerAll.Rows(intRowIndex)

            ' The first session's XML is kept unchanged. Its last record supplies the running blow
            ' count and depth that later sessions are offset by.
            If intRowIndex = 0 Then
                strBlowXMLData = dtrowSource("BlowXMLData")
                ' Create an XML document.
                Dim xdoc As XmlDocument = New XmlDocument()
                xdoc.XmlResolver = Nothing
                xdoc.InnerXml = "<Root>" & strBlowXMLData & "</Root>"
                Dim nodeList As XmlNodeList = xdoc.DocumentElement.SelectNodes("./B")

                If Not nodeList Is Nothing And nodeList.Count > 0 Then
                    Dim lastNode As XmlNode = nodeList(nodeList.Count - 1)
                    Dim strContent As String = lastNode.InnerText
                    Dim strArr() As String = strContent.Split(",")
                    If strArr.Length >= 12 Then
                        intTotalDepth = strArr(2)
                        intTotalBlowCount = strArr(0)
                    End If
                End If
            Else
                Dim strNewBlowXMLData As String = dtrowSource("BlowXMLData")
                ' Create an XML document.
                Dim xdoc As XmlDocument = New XmlDocument()
                xdoc.XmlResolver = Nothing
                xdoc.InnerXml = "<Root>" & strNewBlowXMLData & "</Root>"
                Dim nodeList As XmlNodeList = xdoc.DocumentElement.SelectNodes("./B")

                If Not nodeList Is Nothing Then
                    ' Each later record's field 0 and field 2 are rebuilt as cumulative values,
                    ' and the other fields are copied. Example: the previous sessions end at blow
                    ' 120 and depth 350, so a record 3,x,12,... becomes 123,x,362,....
                    Dim intNewTotalBlowCount As Integer = intTotalBlowCount
                    Dim intNewTotalDepth As Decimal = intTotalDepth

                    For Each child As XmlNode In nodeList
                        Dim strNewContent As String = ""

                        Dim strContent As String = child.InnerText
                        Dim strArr() As String = strContent.Split(",")
                        If strArr.Length >= 12 Then
                            intNewTotalBlowCount = strArr(0)
                            intNewTotalBlowCount = intNewTotalBlowCount + intTotalBlowCount

                            intNewTotalDepth = strArr(2)
                            intNewTotalDepth = intNewTotalDepth + intTotalDepth

                            For iRowIndex As Integer = 0 To strArr.Length - 1
                                Dim strData As String = strArr(iRowIndex)

                                If iRowIndex = 0 Then
                                    strNewContent = strNewContent + intNewTotalBlowCount.ToString() & ","
                                Else
                                    If iRowIndex = 2 Then
                                        strNewContent = strNewContent + intNewTotalDepth.ToString() & ","
                                    Else
                                        If iRowIndex = strArr.Length - 1 Then
                                            strNewContent = strNewContent + strData
                                        Else
                                            strNewContent = strNewContent + strData & ","
                                        End If

                                    End If
                                End If
                            Next iRowIndex

                            strBlowXMLData = strBlowXMLData + "<B>" & strNewContent & "</B>"
                        End If
                    Next

                    ' After a session, the totals become that session's last rewritten record, so
                    ' the next session continues from there.
                    intTotalDepth = intNewTotalDepth
                    intTotalBlowCount = intNewTotalBlowCount
                End If
            End If
        Next intRowIndex

        ' If the pile has no i-Piler rows, the merged XML is empty. GetBlowCount then returns
        ' empty strings, and every depth cell keeps its band-end label.
        Dim decDepth As Decimal = 0
        For iIndex As Integer = 0 To 19
            Dim newRow As DataRow = dt.NewRow()
            Dim strDepth As String = ""

            decDepth = decDepth + 0.25

            ' The default label is the band end, for example 1.00 formatted as "1.0". It is
            ' replaced by the depth GetBlowCount reports when the band has records and the stream
            ' continues no further than it.
            strDepth = decDepth.ToString("0.0#")
            Dim strResult() As String = GetBlowCount(strBlowXMLData, decDepth - 0.25, decDepth)
            If strResult(2) <> "" Then
                strDepth = strResult(2)
            End If
            newRow(0) = strDepth
            newRow(1) = strResult(0)
            newRow(2) = strResult(1)

            ' Same band, offset by 5 for the second column group. At iIndex 3 this is (5.75,
            ' 6.00]; the groups below repeat the step with offsets of 10, 15, 20 and 25.
            strDepth = (decDepth + 5.0).ToString("0.0#")
            strResult = GetBlowCount(strBlowXMLData, decDepth + 5.0 - 0.25, decDepth + 5.0)
            If strResult(2) <> "" Then
                strDepth = strResult(2)
            End If
            newRow(3) = strDepth
            newRow(4) = strResult(0)
            newRow(5) = strResult(1)

            strDepth = (decDepth + 10.0).ToString("0.0#")
            strResult = GetBlowCount(strBlowXMLData, decDepth + 10.0 - 0.25, decDepth + 10.0)
            If strResult(2) <> "" Then
                strDepth = strResult(2)
            End If
            newRow(6) = strDepth
            newRow(7) = strResult(0)
            newRow(8) = strResult(1)

            strDepth = (decDepth + 15.0).ToString("0.0#")
            strResult = GetBlowCount(strBlowXMLData, decDepth + 15.0 - 0.25, decDepth + 15.0)
            If strResult(2) <> "" Then
                strDepth = strResult(2)
            End If
            newRow(9) = strDepth
            newRow(10) = strResult(0)
            newRow(11) = strResult(1)

            strDepth = (decDepth + 20.0).ToString("0.0#")
            strResult = GetBlowCount(strBlowXMLData, decDepth + 20.0 - 0.25, decDepth + 20.0)
            If strResult(2) <> "" Then
                strDepth = strResult(2)
            End If
            newRow(12) = strDepth
            newRow(13) = strResult(0)
            newRow(14) = strResult(1)

            strDepth = (decDepth + 25.0).ToString("0.0#")
            strResult = GetBlowCount(strBlowXMLData, decDepth + 25.0 - 0.25, decDepth + 25.0)
            If strResult(2) <> "" Then
                strDepth = strResult(2)
            End If
            newRow(15) = strDepth
            newRow(16) = strResult(0)
            newRow(17) = strResult(1)

            dt.Rows.Add(newRow)
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Keeps the calling form in formParent after the designer controls are created.
    ''' </summary>
    Public Sub New(ByVal frm As Form)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        formParent = frm
    End Sub

    Private Sub frmPileInsRecSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Try
                ' Attaching the calc manager lets the formula columns set in
                ' gridView_InitializeLayout evaluate.
                gridView.CalcManager = UltraCalcManager1
                cboDrivenType.SelectedIndex = 0

                Dim dt As DataTable = clsDBPileSchedule.GetPileAreaList()
                Dim dr As DataRow
                dr = dt.NewRow()
                ' A leading "All Areas" row is inserted above the areas read from the database;
                ' the area list's first column holds the text shown.
                dr(0) = "All Areas"
                dt.Rows.InsertAt(dr, 0)

                cboPileArea.DataSource = dt
                cboPileArea.DisplayMember = "PileArea"
                cboPileArea.ValueMember = "PileArea"

                Dim dtDiameter As DataTable = clsDBPileSchedule.GetPileDiameterList()
                Dim dtrDiameter As DataRow
                dtrDiameter = dtDiameter.NewRow()
                ' A "Select..." placeholder becomes item 0 and starts selected, so no diameter is
                ' chosen at first.
                dtrDiameter(0) = "Select..."
                dtDiameter.Rows.InsertAt(dtrDiameter, 0)

                cboPileDiameter.DataSource = dtDiameter
                cboPileDiameter.DisplayMember = "PileDiameter"
                cboPileDiameter.ValueMember = "PileDiameter"
                cboPileDiameter.SelectedIndex = 0

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both date pickers follow the checked state of chkDate.
    ''' </summary>
    Private Sub chkStartDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        dtpStartDate.Enabled = chkDate.Checked
        dtpEndDate.Enabled = chkDate.Checked
    End Sub

    ''' <summary>
    ''' Saves a grid edit straight to the database. A RakeCorrection edit is stored per pile number,
    ''' updating the existing rake correction row or inserting one. Any other editable column is
    ''' written to the installation record identified by PipeRecordID.
    ''' </summary>
    Private Sub gridView_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs)

        Dim strCaption As String = e.Cell.Column.Header.Caption
        Dim strPileNumber As String
        If strCaption = "RakeCorrection" Then
            Dim strValue = CStr(e.Cell.Value)

            Dim dvalue As Decimal
            Try
                ' The text is only checked here; the value saved below is the original text, not
                ' the parsed Decimal.
                dvalue = clsGeneralMethods.ParseDecimal(strValue)
            Catch ex As Exception
                MessageBox.Show("Invalid Rake Correction! It must be a numerric")

                Exit Sub
            End Try

            strPileNumber = CStr(e.Cell.Row.Cells.Item("PileNumber").Value)
            Dim sparam(0) As SqlParameter
            sparam(0) = New SqlParameter("@PileNumber", strPileNumber)
            Dim dt = clsDBRakeCorrection.GetDataTable(sparam)

            ' When several rake correction rows match the pile, only the first one is updated.
            If dt.Rows.Count > 0 Then
                Dim gidRakeCorrectionID As Guid = dt.Rows(0).Item("RakeCorrectionID")
                ReDim sparam(0)
                sparam(0) = New SqlParameter("@RakeCorrection", strValue)
                clsDBRakeCorrection.Update(gidRakeCorrectionID, sparam)
            Else
                clsDBRakeCorrection.Insert(strPileNumber, strValue)
            End If
        Else
            ' These four columns are formula-driven or i-Piler-derived, so they are not written
            ' back.
            If strCaption <> "DrivenDepth-DesignDepth" And strCaption <> "DrivenDepth" And strCaption <> "HammerDrop-iPilerHammerDrop" And strCaption <> "iPilerHammerDrop" Then
                Dim gid As Guid = e.Cell.Row.Cells.Item("PipeRecordID").Value
                Dim sparam(0) As SqlParameter
                ' The parameter name is built from the column caption, so each editable caption
                ' must match a parameter the update accepts.
                sparam(0) = New SqlParameter("@" & strCaption, e.Cell.Value)
                clsDBPileInstallationRecord.Update(gid, sparam)
            End If

        End If
    End Sub

    Private Sub gridView_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs)

        e.Layout.Bands(0).Columns.Item("CreatedDate").Format = "dd/MM/yyyy hh:mm:ss tt"
        e.Layout.Bands(0).Columns.Item("CreatedDate").MaskInput = "{date} hh:mm:ss tt"

        ' Example: PlatformRL 10, DrivenLength 25 and RakeCorrection 0.5 give a DrivenDepth of
        ' -14.5.
        e.Layout.Bands(0).Columns.Item("DrivenDepth").Formula = "[PlatformRL]-[DrivenLength]+[RakeCorrection]"
        ' The difference stays blank when DesignDepth is empty rather than reading as zero.
        e.Layout.Bands(0).Columns.Item("DrivenDepth-DesignDepth").Formula = "if([DesignDepth] <> """", [DrivenDepth]-[DesignDepth], """")"
        e.Layout.Bands(0).Columns.Item("DrivenDepth-DesignDepth").Format = "0.000"
        e.Layout.Bands(0).Columns.Item("iPilerHammerDrop").Format = "0"

        ' Enable filter row for all band.
        With e.Layout.Override
            .AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            .RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        End With
    End Sub

    Private Sub bgWorkerExportBatchPDF_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Dim gidPipeRecId As Guid
        Dim iCounter As Integer = 0
        ' The grid and the report viewers belong to the UI thread, so the selected rows are read there
        ' and each one is exported there through Invoke; between rows the dialog shows progress.
        Dim lstSelectedRows As New List(Of UltraGridRow)
        Me.Invoke(New MethodInvoker(Sub() lstSelectedRows.AddRange(gridView.Selected.Rows.Cast(Of UltraGridRow)())))
        Dim iTotalSelected As Integer = lstSelectedRows.Count

        ' Cancellation is checked before each row, so a row already being exported finishes first.
        For Each row As UltraGridRow In lstSelectedRows
            If bgWorkerExportBatchPDF.CancellationPending = True Then
                e.Cancel = True
                Exit For
            Else
                'Export the record
                Me.Invoke(New MethodInvoker(Sub()
                    Try
                        row.Activated = True

                        Dim bFound As Boolean = True
                        ' Only group-by rows export; other selected rows only trigger temp file
                        ' deletion and a progress report.
                        If row.IsGroupByRow = True Then
                            ' Get the Pile Installation Record. 
                            gidPipeRecId = row.ChildBands(0).Rows(0).Cells("PipeRecordID").Value

                            Dim strPileNumber As String = row.ChildBands(0).Rows(0).Cells("PileNumber").Value
                            m_strExportPileName = strPileNumber

                            Dim dtInsRecord As DataTable = clsDBPileInstallationRecord.GetPileInstallationRecord(gidPipeRecId)
                            ' A pile with two or more child records uses the re-drive report,
                            ' built from its first two records. A pile with one record uses the
                            ' standard installation report.
                            If row.ChildBands(0).Rows.Count > 1 Then
                                gidPipeRecId = row.ChildBands(0).Rows(1).Cells("PipeRecordID").Value
                                Dim dtInsRecord2 As DataTable = clsDBPileInstallationRecord.GetPileInstallationRecord(gidPipeRecId)
                                Dim frmInsLlRecordViewer As New frmPileInsllRecordViewer("ReDrivePileRecord.rpt", "ReDrivePileRecordIPiler.rpt", GetReDriveMainReport(dtInsRecord, dtInsRecord2), GetReDriveIPilerSubReport(ExtractRedriveIpilerData(strPileNumber)))
                                Try
                                    frmInsLlRecordViewer.ExportToPDF(m_strExportToFolder & "\" & strPileNumber & ".pdf")
                                    clsGeneralMethods.DeleteFile(m_strTempSignatureFile2)
                                Finally
                                    If Not frmInsLlRecordViewer Is Nothing Then
                                        frmInsLlRecordViewer.Dispose()
                                    End If
                                End Try
                            Else
                                ' 2013/04/03 Add i-Piler
                                Dim frmInsLlRecordViewer As New frmPileInsllRecordViewer("PileInstallationRecord.rpt", "PileInstallationRecordIPiler.rpt", GetMainReport(dtInsRecord), GetIPilerSubReport(ExtractIpilerData(strPileNumber)))
                                Try
                                    frmInsLlRecordViewer.ExportToPDF(m_strExportToFolder & "\" & strPileNumber & ".pdf")
                                    clsGeneralMethods.DeleteFile(m_strTempSignatureFile)
                                Finally
                                    If Not frmInsLlRecordViewer Is Nothing Then
                                        frmInsLlRecordViewer.Dispose()
                                    End If
                                End Try
                            End If
                        End If

                        clsGeneralMethods.DeleteFile(m_strTempSignatureFile)
                        clsGeneralMethods.DeleteFile(m_strTempSignatureFile2)

                        ' The progress uses the count before this row is added. With 4 rows
                        ' selected it reports 0, 25, 50 and 75.
                        bgWorkerExportBatchPDF.ReportProgress(Convert.ToInt32(iCounter * (100 / iTotalSelected)))

                    Catch ex As Exception
                        MessageBox.Show("Failed to export pile " & m_strExportPileName & ": " & ex.Message)
                    End Try
                End Sub))
                iCounter = iCounter + 1
            End If
        Next

    End Sub

    Private Sub bgWorkerExportBatchPDF_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)

        ' The waiting dialog may not exist, so the bar and label are updated only when it is
        ' present.
        If Not m_WatingStatus Is Nothing Then
            m_WatingStatus.progressBar.Value = e.ProgressPercentage
            m_WatingStatus.lblStatus.Text = "Exporting Pile " & m_strExportPileName
        End If
    End Sub

    Private Sub bgWorkerExportBatchPDF_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        Me.Cursor = Cursors.Default

        ' An error that stopped the export is shown.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
        End If
        ' The waiting dialog is closed and disposed here whether the export finished, was
        ' cancelled or failed.
        m_WatingStatus.Close()
        m_WatingStatus.Dispose()
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Selects every row in the grid, including rows in child bands.
        gridView.Selected.Rows.AddRange(gridView.Rows.All)
    End Sub

    Private Sub btnMinimizeAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Collapses every row along with its descendants.
        gridView.Rows.CollapseAll(True)
    End Sub

    Private Sub btnExpandAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Expands every row along with its descendants.
        gridView.Rows.ExpandAll(True)
    End Sub

    Private Sub btnMinSelectedPiles_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        For Each row As UltraGridRow In gridView.Selected.Rows
            ' Only group-by rows are collapsed; plain record rows in the selection are ignored.
            If row.IsGroupByRow = True Then
                row.Expanded = False
            End If
        Next
    End Sub

    Private Sub btnExpandSelectedPiles_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        For Each row As UltraGridRow In gridView.Selected.Rows
            ' Only group-by rows are expanded; plain record rows in the selection are ignored.
            If row.IsGroupByRow = True Then
                row.Expanded = True
            End If
        Next
    End Sub

End Class

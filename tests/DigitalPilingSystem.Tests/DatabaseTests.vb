' The program's data layer against the SQL Server stand-in (StandInDb: the created database, upgraded once): the
' clsDB classes insert, read, update and delete rows, save a row through SqlCommandBuilder, and run the report
' queries on rows inserted here, checked against counts made by hand. Each group of rows has its own pile area,
' locations and year, apart from the rows the other tests insert.
<Collection("StandInDb")>
Public Class DatabaseTests

    ''' <summary>
    ''' Running the upgrade again over the created database must leave the seed as it was:
    ''' configuration still points at version row 1, zConfiguration keeps two rows, and that row
    ''' keeps its version text.
    ''' </summary>
    <Fact>
    Public Sub CreatedDatabase_UpgradedAgain_KeepsOneSeed()
        mdlUpgrade.DoUpgradeDatabase(g_strConnectionString, g_udDPSUpgrades)
        Assert.Equal(1, g_DPSConfiguration.DPSVersionID)
        Assert.Equal(2, clsDBzConfiguration.GetDataTable().Rows.Count)
        Assert.Equal("1.0.5.30", clsDBzDPSVersion.GetDataRow(New SqlClient.SqlParameter("@DPSVersionID", 1)).DatabaseVersion)
        Assert.NotEmpty(clsDBzMenuPCConfig.GetDataTable().Rows)
    End Sub

    <Fact>
    Public Sub StoreLocation_InsertReadUpdateDelete()
        ' VB date literals are month/day/year, so this creation date is 6 May 2030 07:08:09, the
        ' value read back below, and Insert returns the new row's LocationID.
        Dim guidID As Guid = clsDBStoreLocation.Insert("Main Yard", "MY", "1 Quay St", "WA", "6000", "Australia", "0800", True, #5/6/2030 7:08:09 AM#, Nothing)
        Dim drLoc = clsDBStoreLocation.GetDataRow(guidID)
        ' The post code comes back as 6000 padded with spaces to ten characters, the way a
        ' fixed-length char column returns it, and the bit column reads as True through AsText.
        Assert.Equal({guidID.ToString(), "Main Yard", "6000      ", "True", "2030-05-06 07:08:09"}, Cells(drLoc, "LocationID", "StoreName", "PostCode", "IsManufactory", "CreatedDate"))
        ' Update takes the key and any number of parameters, each named after the column it sets,
        ' as the unknown-column test further down shows.
        clsDBStoreLocation.Update(guidID, New SqlClient.SqlParameter("@StoreName", "Back Yard"), New SqlClient.SqlParameter("@IsManufactory", False))
        drLoc = clsDBStoreLocation.GetDataRow(guidID)
        Assert.Equal({"Back Yard", "False"}, Cells(drLoc, "StoreName", "IsManufactory"))
        clsDBStoreLocation.Delete(guidID)
        Assert.Null(clsDBStoreLocation.GetDataRow(guidID))
    End Sub

    <Fact>
    Public Sub Pipe_InsertReadUpdateDelete()
        Dim guidID As Guid = clsDBPipe.Insert("CRUD-1", "CN-1", "H1", "C1", "610", "12.7", "12", Nothing, "8", True, "2030-01", "Mill", #1/2/2030 3:04:05 AM#, Nothing)
        Assert.Equal({"CRUD-1", "610", "True", "2030-01-02 03:04:05", Nothing}, Cells(clsDBPipe.GetDataRow(guidID), "PipeNumber", "PipeDiameter", "DrivingBands", "CreatedDate", "Remark"))
        clsDBPipe.Update(guidID, New SqlClient.SqlParameter("@DrivingBands", False), New SqlClient.SqlParameter("@Remark", "dented"))
        Assert.Equal({"False", "dented"}, Cells(clsDBPipe.GetDataRow(guidID), "DrivingBands", "Remark"))
        clsDBPipe.Delete(guidID)
        Assert.Null(clsDBPipe.GetDataRow(guidID))
    End Sub

    <Fact>
    Public Sub Delivery_UpdateSavesThroughSqlCommandBuilder()
        Dim guidSource As Guid = Guid.NewGuid()
        Dim guidID As Guid = clsDBDelivery.Insert("D-100", guidSource, #7/1/2030 8:00:00 AM#, Nothing, Nothing)
        ' The positional overload named in the test title: the row read back has the new number,
        ' the same source and the 2 July 09:30 delivery date, and SyncedUTCDate stays NULL.
        clsDBDelivery.Update(guidID, "D-101", guidSource, #7/2/2030 9:30:00 AM#, #7/2/2030 1:30:00 AM#, Nothing)
        Dim drDelivery As DataRow = clsDBDelivery.GetDataRow(New SqlClient.SqlParameter("@DeliveryID", guidID))
        Assert.IsType(Of Guid)(drDelivery("SourceLocationID"))
        Assert.Equal({"D-101", guidSource.ToString(), "2030-07-02 09:30:00", Nothing}, Cells(drDelivery, "DeliveryNumber", "SourceLocationID", "DeliveryDate", "SyncedUTCDate"))
        clsDBDelivery.Update(guidID, New SqlClient.SqlParameter("@DeliveryNumber", "D-102"))
        Assert.Equal("D-102", clsDBDelivery.GetDataRow(New SqlClient.SqlParameter("@DeliveryID", guidID))("DeliveryNumber"))
        clsDBDelivery.Delete(guidID)
        Assert.Null(clsDBDelivery.GetDataRow(New SqlClient.SqlParameter("@DeliveryID", guidID)))
    End Sub

    <Fact>
    Public Sub WrongStatement_RaisesSqlExceptionWithTheMessage()
        ' The bad column reaches SQL Server, whose error 207 means an invalid column name, and the
        ' data layer wraps that SqlException in an ApplicationException whose message carries the
        ' server's text.
        Dim ex = Assert.Throws(Of ApplicationException)(Sub() clsDBStoreLocation.Update(Guid.NewGuid(), New SqlClient.SqlParameter("@NoSuchColumn", 1)))
        Dim sqlEx = Assert.IsType(Of SqlClient.SqlException)(ex.InnerException)
        Assert.Equal(207, sqlEx.Number)
        Assert.Contains("Invalid column name 'NoSuchColumn'", ex.Message)
    End Sub

    ' ---- pile reports: area PR, 2031 ----

    <Fact>
    Public Sub ProductionReport_SplitsPileNumbersAndJoinsEachStage()
        ' A shared flag guards InsertPiles, so the three report tests share one set of rows,
        ' inserted by whichever test runs first.
        InsertPiles()
        ' The query takes a SQL LIKE pattern with %, while DataTable.Select uses * as its
        ' wildcard; the Select keeps only this test's piles, sorted by number.
        Dim dt = clsDBPileInstallationRecord.GetProductionReportForInvoiceReport("PR-%", "", Nothing, Nothing).Select("[Number] LIKE 'PR-*'", "[Number]").CopyToDataTable()
        Assert.Equal({"PR-P-1", "PR-P-2", "PR-Q-3"}, Column(dt, "Number"))
        ' Worked through PR-P-1: the number splits into area PR, type P and number 1, and the
        ' stage columns come from its 1 March drive, the 5 March re-drive, the 27 February
        ' pre-drill, the 0.4 and 0.2 trims with the second marked final, and the pipe extension's
        ' length 6.
        Assert.Equal({"PR", "P", "1", "2031-03-01 00:00:00", "12.5", "PR-P-1-RD", "2031-03-05 00:00:00", "2031-02-27 00:00:00", "2031-03-10 00:00:00", "0.4", "2031-03-12 00:00:00", Nothing, "Yes", "6"},
                     Cells(dt.Rows(0), "Area", "Type", "No", "Date Installed", "Driven Length", "1st Re-Drive Pile Number", "1st Re-Drive Date", "Date Pre-drilled",
                           "1st Date Trimmed", "1st Lin m Trimmed", "2nd Date Trimmed", "3rd Date Trimmed", "Final Cut", "1st Splice Length"))
        Assert.Equal({Nothing, Nothing, Nothing}, Cells(dt.Rows(1), "Date Installed", "1st Re-Drive Pile Number", "Final Cut"))
        ' PR-Q-3's clean-out on 15 March fills the drill-out date, and the 4 passed to that insert
        ' is its plug depth after.
        Assert.Equal({"Q", "3", "2031-03-15 00:00:00", "4"}, Cells(dt.Rows(2), "Type", "No", "Drilled out Date", "Plug Depth After"))
        ' The filters limit only the installation columns: every scheduled pile stays listed.
        Dim Installed = Function(strDia As String, dteStart As Date, dteEnd As Date) clsDBPileInstallationRecord.GetProductionReportForInvoiceReport("PR-%", strDia, dteStart, dteEnd).Select("[Date Installed] IS NOT NULL AND [Number] LIKE 'PR-*'").Select(Function(dr) dr("Number"))
        Assert.Equal({"PR-Q-3"}, Installed("760", Nothing, Nothing))
        Assert.Equal({"PR-P-1"}, Installed("", #3/1/2031#, #3/1/2031 11:59:59 PM#))
    End Sub

    <Fact>
    Public Sub PilingIssueAndTurnoverReports_ListTheDrivesOfTheArea()
        InsertPiles()
        ' All three March drives are listed, the re-drive as a row of its own, in the order they
        ' were driven: 1, 2 and 5 March.
        Dim dtIssue = clsDBPileInstallationRecord.GetPilingIssueReport("PR%", "", #3/1/2031#, #3/31/2031#)
        Assert.Equal({"PR-P-1", "PR-Q-3", "PR-P-1-RD"}, Column(dtIssue, "Pile Number"))
        ' No schedule row is named PR-P-1-RD, yet the re-drive shows the -20 tip elevation and the
        ' 610 diameter scheduled for PR-P-1.
        Assert.Equal({"2031-03-05 00:00:00", "-20", "610"}, Cells(dtIssue.Rows(2), "Date Installed", "Designed Tip Elevation", "PileDiameter"))
        Assert.Equal({"PR-Q-3"}, Column(clsDBPileInstallationRecord.GetPilingIssueReport("PR%", "760", #3/1/2031#, #3/31/2031#), "Pile Number"))
        ' One row per driven scheduled pile: PR-P-2 is absent, and the re-drive appears as a
        ' column of PR-P-1's row.
        Dim dtTurnover = clsDBPileInstallationRecord.GetTurnoverSummaryReport("PR%", "", Nothing, Nothing)
        Assert.Equal({"PR-P-1", "PR-Q-3"}, Column(dtTurnover, "Pile Number"))
        Assert.Equal({"PR", "2031-02-27 00:00:00", "PR-P-1-RD", "6", "610"}, Cells(dtTurnover.Rows(0), "Area", "Date Pre-drilled", "1st Re-Drive Pile Number", "1st Splice Length", "Dia"))
        ' A 2 to 3 March window holds PR-Q-3's 11:00 drive on 2 March but neither drive of PR-P-1.
        Assert.Equal({"PR-Q-3"}, Column(clsDBPileInstallationRecord.GetTurnoverSummaryReport("PR%", "", #3/2/2031#, #3/3/2031#), "Pile Number"))
    End Sub

    <Fact>
    Public Sub InvoiceReports_CountTheWorkOfThePeriod()
        InsertPiles()
        Dim dtStart As Date = #2/1/2031#, dtEnd As Date = #3/31/2031 11:59:59 PM#
        ' The test sorts the numbers rather than rely on the report's order; PR-P-1-RD is not
        ' among them.
        Assert.Equal({"PR-P-1", "PR-Q-3"}, Column(clsDBPileInstallationRecord.GetPileInsalledInvoiceReport(dtStart, dtEnd), "PileNumber").OrderBy(Function(s) s))
        ' Both trims of PR-P-1 are billed, 0.4 and 0.2, sorted as text in descending order.
        Assert.Equal({"0.4", "0.2"}, Column(clsDBPileCutOff.GetPileCutOffInvoiceReport(dtStart, dtEnd), "ActualOffCutLength").OrderByDescending(Function(s) s))
        Assert.Equal({"PR-P-1"}, Column(clsDBPreDrilling.GetPilePredrilledInvoiceReport(dtStart, dtEnd), "PileNumber"))
        Dim dtCleanOut = clsDBCleanOutBackfill.GetPileCleanOutInvoiceReport(dtStart, dtEnd)
        ' The one clean-out row is PR-Q-3's; 2.500 matches its plug depth after, 4, less the 1.5
        ' inserted before it, shown to three decimals.
        Assert.Equal({"PR-Q-3", "760", "2.500"}, Cells(dtCleanOut.Rows.Cast(Of DataRow).Single(), "PileNumber", "PileDiameter", "CleanedOutLength"))
        Assert.Empty(clsDBPreDrilling.GetPilePredrilledInvoiceReport(#3/1/2031#, dtEnd).Rows)
    End Sub

    <Fact>
    Public Sub InvoiceCleaners_KeepOneRecordPerPileAndPipe()
        ' Pile IV-P-1 (January 2032) pre-drilled and cleaned out twice; pipe IV-PIPE received twice at one store.
        Dim guidLoc As Guid = Guid.NewGuid(), dtStart As Date = #1/1/2032#, dtEnd As Date = #1/31/2032#
        clsDBPileSchedule.Insert("IV-P-1", "Yes", "3", Nothing, Nothing, "900", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                                 Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                                 Nothing, Nothing, Nothing, Nothing, True)
        clsDBPipe.Insert("IV-PIPE", "CN-IV", Nothing, Nothing, "900", Nothing, "12", Nothing, Nothing, False, Nothing, Nothing, Nothing, Nothing)
        For intDay = 5 To 6
            ' Two pre-drills of the same pile on 5 and 6 January, with depths 2.5 and 2.6.
            clsDBPreDrilling.Insert(guidLoc, "IV-P-1", "R1", "3", "2." & intDay, "600", Nothing, New Date(2032, 1, intDay), Nothing, "", True)
            ' The array index picks 2.5 for 5 January and 3.5 for 6 January.
            clsDBCleanOutBackfill.Insert("IV-P-1", guidLoc, Nothing, Nothing, New Date(2032, 1, intDay), "R1", Nothing, "Op", Nothing, Nothing, "1", {"2.5", "3.5"}(intDay - 5), Nothing)
            ' Each day the pipe is received (300) at the store, coming from a store that does not
            ' exist.
            Move("300", "IV-PIPE", Guid.NewGuid(), guidLoc, New Date(2032, 1, intDay))
        Next
        Assert.Equal(2, clsDBPreDrilling.GetPilePredrilledInvoiceReport(dtStart, dtEnd).Rows.Count)
        clsDBPreDrilling.RemoveDuplicatePilePreDrillRecords()
        clsDBCleanOutBackfill.RemoveDuplicatePileNumberRecords()
        clsDBPipe.RemoveDuplicatePipeTransferInRecords(guidLoc)
        ' What survives is the 6 January pre-drill (2.6) and clean-out (3.5 less 1 gives 2.500),
        ' but the 5 January receipt of the pipe.
        Assert.Equal({"2.6"}, Column(clsDBPreDrilling.GetPilePredrilledInvoiceReport(dtStart, dtEnd), "ActualDepth"))
        Assert.Equal({"2.500"}, Column(clsDBCleanOutBackfill.GetPileCleanOutInvoiceReport(dtStart, dtEnd), "CleanedOutLength"))
        Assert.Equal({"2032-01-05 00:00:00"}, Column(clsDBPipeTransaction.GetPipeDeliveryToSite(guidLoc, dtStart, dtEnd), "TransactionDate"))
    End Sub

    ' ---- pipe movements: pipes PT-*, 2030-04 ----

    <Fact>
    Public Sub PipeTracking_OuterApplyNamesBothStoresOrLeavesThemEmpty()
        ' InsertMovements inserts only once and returns the Yard id, while the Site id stays in
        ' s_guidSite.
        Dim guidYard As Guid = InsertMovements()
        Dim dt = clsDBPipeTransaction.GetPipeTrackingDataTable("PT-1")
        ' PT-1's movements in time order: sent from Yard (350), received at Site (300), then sent
        ' on from Site (400) to an unknown store, so that row remains but has a NULL To Location.
        Assert.Equal({"350", "300", "400"}, Column(dt, "Trans Type"))
        Assert.Equal({"Yard", "Yard", "Site"}, Column(dt, "From Location"))
        Assert.Equal({"Site", "Site", Nothing}, Column(dt, "To Location"))
        Assert.Equal("2030-04-01 08:00:00", Column(dt, "Trans Date")(0))
        Dim dtInfo = clsDBPipeTransaction.GetStoreLocationInfo("CN-77", guidYard)
        ' Five rows for CN-77 from Yard: three sends and two receipts, while PT-1's move from Site
        ' is not among them.
        Assert.Equal(5, dtInfo.Rows.Count)
        Assert.Equal({"Yard", "Site", "6000      "}, Cells(dtInfo.Rows(0), "FromLocation", "ToLocation", "FromPostCode"))
        ' All five went to Site, so naming Site keeps them, and a store that does not exist keeps
        ' none.
        Assert.Equal(5, clsDBPipeTransaction.GetStoreLocationInfo("CN-77", guidYard, s_guidSite).Rows.Count)
        Assert.Empty(clsDBPipeTransaction.GetStoreLocationInfo("CN-77", guidYard, Guid.NewGuid()).Rows)
    End Sub

    <Fact>
    Public Sub DeliveryReports_FindDeliveredMissingAndDetailedPipes()
        Dim guidYard As Guid = InsertMovements()
        Dim dtDelivered = clsDBPipeTransaction.GetPipeDeliveryToSite(s_guidSite, #4/1/2030#, #4/30/2030#)
        ' Only PT-1 and PT-2 were received at Site in April; PT-3 was sent but never received.
        Assert.Equal({"PT-1", "PT-2"}, Column(dtDelivered, "PipeNumber"))
        Assert.Equal({"True", "False"}, Column(dtDelivered, "DrivingBands"))
        ' With one date, the date acts as an end: the receipts on 2 April lie after 1 April
        ' 23:59:59 but before 30 April.
        Assert.Empty(clsDBPipeTransaction.GetPipeDeliveryToSite(s_guidSite, #4/1/2030 11:59:59 PM#).Rows)
        Assert.Equal(2, clsDBPipeTransaction.GetPipeDeliveryToSite(s_guidSite, #4/30/2030#).Rows.Count)
        ' PT-3 is the one pipe sent from Yard to Site on CN-77 with no receipt.
        Assert.Equal({"PT-3"}, Column(clsDBPipeTransaction.GetDeliveryDiscrepancy(guidYard, s_guidSite, "CN-77"), "PipeNumber"))
        ' The later receipt comes first: PT-2 at 09:01 before PT-1 at 09:00.
        Assert.Equal({"PT-2", "PT-1"}, Column(clsDBPipeTransaction.GetPipeTransDetail(s_guidSite, "300", #4/1/2030#, #4/30/2030#, "", ""), "Pipe #"))
        ' The two text arguments narrow Yard's three sends to PT-3 alone.
        Dim dtOut = clsDBPipeTransaction.GetPipeTransDetail(guidYard, "350", #4/1/2030#, #4/30/2030#, "CN", "T-3")
        Assert.Equal({"PT-3", "Yard", "Site"}, Cells(dtOut.Rows.Cast(Of DataRow).Single(), "Pipe #", "From Location", "To Location"))
    End Sub

    <Fact>
    Public Sub RePrintTransDetail_ListsPrintsOrOnlyErrors()
        Dim guidLoc As Guid = Guid.NewGuid()
        clsDBRePrintLabel.Insert("RP-1", guidLoc, "Op", True, #6/1/2030 8:00:00 AM#, Nothing)
        clsDBRePrintLabel.Insert("RP-2", guidLoc, "Op", False, #6/2/2030 8:00:00 AM#, Nothing)
        clsDBRePrintLabel.Insert("RP-3", guidLoc, "Op", True, #7/1/2030 8:00:00 AM#, Nothing)
        ' True lists every print in June, RP-1 and RP-2, and False lists only the error prints,
        ' RP-1 and RP-3 over June and July.
        Dim dtAll = clsDBRePrintLabel.GetRePrintTransDetail(guidLoc, True, #6/1/2030#, #6/30/2030#)
        Assert.Equal({"RP-1", "RP-2"}, Column(dtAll, "PipeNumber"))
        Assert.Equal({"True", "False"}, Column(dtAll, "ErrorPrinting"))
        Assert.Equal({"RP-1", "RP-3"}, Column(clsDBRePrintLabel.GetRePrintTransDetail(guidLoc, False, #6/1/2030#, #7/31/2030#), "PipeNumber"))
    End Sub

    ' ---- data and helpers ----

    ' Scheduled piles PR-P-1, PR-P-2 (610) and PR-Q-3 (760). PR-P-1 is pre-drilled, driven, re-driven, spliced and
    ' trimmed twice (the second the final cut); PR-Q-3 is driven and cleaned out; PR-P-2 has no work yet.
    Private Shared s_blnPiles As Boolean
    ''' <summary>
    ''' The shared flag stops the piles from being inserted twice when several tests call this,
    ''' since each test's expected rows assume one copy.
    ''' </summary>
    Private Shared Sub InsertPiles()
        If s_blnPiles Then Return
        s_blnPiles = True
        Dim guidLoc As Guid = Guid.NewGuid()
        ' Each entry is a pile number and its diameter, split at the colon.
        For Each astr In {"PR-P-1:610", "PR-P-2:610", "PR-Q-3:760"}.Select(Function(s) s.Split(":"c))
            clsDBPileSchedule.Insert(astr(0), "Yes", "3", Nothing, Nothing, astr(1), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                                     Nothing, Nothing, Nothing, "-20", "18", Nothing, #1/1/2031#, "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                                     Nothing, Nothing, Nothing, Nothing, True)
        Next
        Drive(guidLoc, "PR-P-1", "12.5", #3/1/2031 10:00:00 AM#)
        Drive(guidLoc, "PR-Q-3", "9", #3/2/2031 11:00:00 AM#)
        ' The re-drive is a separate installation record whose pile number is PR-P-1 with -RD
        ' added.
        Drive(guidLoc, "PR-P-1-RD", "13", #3/5/2031 9:00:00 AM#)
        clsDBPreDrilling.Insert(guidLoc, "PR-P-1", "R1", "3", "2.5", "600", Nothing, #2/27/2031 8:00:00 AM#, Nothing, "", True)
        clsDBPileCutOff.Insert(guidLoc, "PR-P-1", Nothing, Nothing, True, Nothing, "0.4", Nothing, Nothing, "Op", #3/10/2031#, #3/10/2031#, Nothing, "Trim", False, "1.1", Nothing)
        clsDBPileCutOff.Insert(guidLoc, "PR-P-1", Nothing, Nothing, True, Nothing, "0.2", Nothing, Nothing, "Op", #3/12/2031#, #3/12/2031#, Nothing, "Final", True, "1.0", Nothing)
        clsDBCleanOutBackfill.Insert("PR-Q-3", guidLoc, Nothing, Nothing, #3/15/2031#, "R1", Nothing, "Op", #3/15/2031#, Nothing, "1.5", "4", Nothing)
        clsDBPipeExtension.Insert(Nothing, "PR-P-1", "PRPIPE-1B", guidLoc, "6", Nothing, #3/3/2031#, Nothing, "0.1", "Op", "PRPIPE-1")
    End Sub

    Private Shared Sub Drive(guidLoc As Guid, strPile As String, strDrivenLength As String, dtDriven As Date)
        clsDBPileInstallationRecord.Insert(guidLoc, "PIPE-" & strPile, strPile, "25", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "Op", Nothing, "1.2", "14",
                                           strDrivenLength, "R1", Nothing, "2", True, True, dtDriven, Nothing, "10.5", Nothing, "", "", "",
                                           Nothing, Nothing, Nothing, "", "", "", "", "", True)
    End Sub

    ' Stores Yard and Site; pipes PT-1 (driving bands), PT-2, PT-3 sent out from Yard to Site on con-note CN-77 on 1 April
    ' 2030; PT-1 and PT-2 received at Site on 2 April; PT-1 moved on from Site to an unknown store on 3 April.
    Private Shared s_guidYard, s_guidSite As Guid
    Private Shared Function InsertMovements() As Guid
        If s_guidYard <> Guid.Empty Then Return s_guidYard
        s_guidYard = clsDBStoreLocation.Insert("Yard", "Y", Nothing, Nothing, "6000", Nothing, Nothing, True, Nothing, Nothing)
        s_guidSite = clsDBStoreLocation.Insert("Site", "S", Nothing, Nothing, "6100", Nothing, Nothing, False, Nothing, Nothing)
        For i = 1 To 3
            clsDBPipe.Insert("PT-" & i, "CN-77", Nothing, Nothing, "610", Nothing, "12", Nothing, Nothing, i = 1, Nothing, Nothing, Nothing, Nothing)
            ' Minute i - 1 spaces the sends 08:00 to 08:02 and the receipts 09:00 and 09:01, which
            ' fixes their order.
            Move("350", "PT-" & i, s_guidYard, s_guidSite, New Date(2030, 4, 1, 8, i - 1, 0))
            If i < 3 Then Move("300", "PT-" & i, s_guidYard, s_guidSite, New Date(2030, 4, 2, 9, i - 1, 0))
        Next
        ' A new random destination matches no store, so the tracking report shows an empty To
        ' Location.
        Move("400", "PT-1", s_guidSite, Guid.NewGuid(), #4/3/2030 10:00:00 AM#)
        Return s_guidYard
    End Function

    Private Shared Sub Move(strType As String, strPipe As String, guidFrom As Guid, guidTo As Guid, dtWhen As Date)
        clsDBPipeTransaction.Insert("CN-77", strPipe, strType, guidFrom, guidTo, "Good", Nothing, Nothing, Nothing, dtWhen, dtWhen, Nothing, guidTo)
    End Sub

    ' Values as text so that their types show: dates as yyyy-MM-dd HH:mm:ss, bits as True/False, NULL as Nothing.
    Private Shared Function Cells(dr As DataRow, ParamArray astrColumns() As String) As String()
        Return astrColumns.Select(Function(strColumn) AsText(dr(strColumn))).ToArray()
    End Function

    Private Shared Function Column(dt As DataTable, strColumn As String) As String()
        Return dt.Rows.Cast(Of DataRow)().Select(Function(dr) AsText(dr(strColumn))).ToArray()
    End Function

    Private Shared Function AsText(v As Object) As String
        If TypeOf v Is Date Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        ' DBNull becomes Nothing; other values use invariant formatting, such as 12.5 and True.
        Return If(TypeOf v Is DBNull, Nothing, Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
    End Function

End Class

Imports System.Data.SqlClient

''' <summary>
''' Module members are shared and visible across the project without qualification, so other code
''' reaches g_udDPSUpgrades directly by name.
''' </summary>
Module modDbUpgrade

    ''' <summary>
    ''' Assigned by the module constructor. It is a public field, so any code can replace it later,
    ''' and every reader then sees the replacement.
    ''' </summary>
    Public g_udDPSUpgrades As UpgradeDatabase

    ''' <summary>
    ''' A module's Sub New is its shared constructor. It runs once, the first time any member of
    ''' modDbUpgrade is touched. g_AppSettings.DPSVersionID must already hold the intended ID at
    ''' that moment, because the lookup text is built from it then and never rebuilt. An exception
    ''' thrown here surfaces as a TypeInitializationException on that first access.
    ''' </summary>
    Sub New()
        'DPSDBVersion

        Dim cmdGetVersion As String = "SELECT [DatabaseVersion] FROM [zDPSVersion] WHERE [DPSVersionID] = " & g_AppSettings.DPSVersionID
        Dim cmdUpdateVersion As String = "UPDATE [zDPSVersion] SET [DatabaseVersion] = @DatabaseVersion"
        ' Only DPSVersionID and DatabaseVersion are supplied. Every other zDPSVersion column takes its default or
        ' stays null on a row created this way.
        Dim cmdInsertVersion As String = "INSERT INTO [zDPSVersion] ([DPSVersionID], [DatabaseVersion]) VALUES (@DPSVersionID, @DatabaseVersion) "

        g_udDPSUpgrades = New UpgradeDatabase(cmdGetVersion, cmdUpdateVersion, cmdInsertVersion, New UpgradeVersion() {New UpgradeVersion("1.0.5.30", New UpgradeEntryVersion() {New UpgradeTable("zConfiguration", New UpgradeEntryTable() {New UpgradeField("ConfigID", SqlDbType.UniqueIdentifier, , , True, , Guid.NewGuid), _
                                                                                                                                                                         New UpgradeField("DPSVersionID", SqlDbType.Int, , , , True), _
                                                                                                                                                                         New UpgradeField("MenuConfigID", SqlDbType.Int, , , , True), _
                                                                                                                                                                         New UpgradeField("LocalSQLConnection", SqlDbType.NVarChar, 250, , , True), _
                                                                                                                                                                         New UpgradeField("HQSQLConnection", SqlDbType.NVarChar, 250, , , True), _
                                                                                                                                                                         New UpgradeField("WebServiceURI", SqlDbType.NText, , , , True, ""), _
                                                                                                                                                                         New UpgradeField("WebServiceUser", SqlDbType.NVarChar, 250, , , True, ""), _
                                                                                                                                                                         New UpgradeField("WebServicePass", SqlDbType.NVarChar, 250, , , True, ""), _
                                                                                                                                                                         New UpgradeField("SyncScopeName", SqlDbType.NVarChar, 250, , , True, ""), _
                                                                                                                                                                         New UpgradeField("SyncScopeTableNames", SqlDbType.NText, , , , True, ""), _
                                                                                                                                                                         New UpgradeField("SyncReScopeTableNames", SqlDbType.NText, , , , True, ""), _
                                                                                                                                                                         New UpgradeField("LogoPath", SqlDbType.NVarChar, 250, , , True)}), _
                                                                                                                New UpgradeTable("zDPSVersion", New UpgradeEntryTable() {New UpgradeField("DPSVersionID", SqlDbType.Int, , , True), _
                                                                                                                                                                          New UpgradeField("DPSVersionName", SqlDbType.NVarChar, 250, , , True), _
                                                                                                                                                                          New UpgradeField("DatabaseVersion", SqlDbType.NVarChar, 10, , , True), _
                                                                                                                                                                          New UpgradeField("IsActive", SqlDbType.Bit, , , , True, True)}), _
                                                                                                                New UpgradeTable("zMenuPCConfig", New UpgradeEntryTable() {New UpgradeField("MenuID", SqlDbType.UniqueIdentifier, , , True, , Guid.NewGuid), _
                                                                                                                                                                          New UpgradeField("MenuConfigID", SqlDbType.Int, , , , True), _
                                                                                                                                                                          New UpgradeField("MenuName", SqlDbType.NVarChar, 250, , , True), _
                                                                                                                                                                          New UpgradeField("IsActive", SqlDbType.Bit, , , , True, True)}), _
                                                                                                                New UpgradeTable("zMenuTabConfig", New UpgradeEntryTable() {New UpgradeField("MenuID", SqlDbType.UniqueIdentifier, , , True, , Guid.NewGuid), _
                                                                                                                                                                          New UpgradeField("MenuConfigID", SqlDbType.Int, , , , True), _
                                                                                                                                                                          New UpgradeField("MenuName", SqlDbType.NVarChar, 250, , , True), _
                                                                                                                                                                          New UpgradeField("IsActive", SqlDbType.Bit, , , , True, True)}), _
                                                                                                                                            New UpgradeTable("PileSchedule", New UpgradeEntryTable() {
                                                                                                    New UpgradeField("Zone", SqlDbType.NVarChar, 20, , , False, ""), _
                                                                                                    New UpgradeField("PileCapRef", SqlDbType.NVarChar, 20, , , True), _
                                                                                                    New UpgradeField("NoOfPiles", SqlDbType.NVarChar, 20, , , True), _
                                                                                                    New UpgradeField("PileReInfType", SqlDbType.NVarChar, 20, , , True), _
                                                                                                    New UpgradeField("AssumedTopOfPileRL", SqlDbType.NVarChar, 20, , , True), _
                                                                                                    New UpgradeField("ProposedPitchedLength", SqlDbType.NVarChar, 20, , , True), _
                                                                                                    New UpgradeField("PileToeRL", SqlDbType.NVarChar, 20, , , True), _
                                                                                                    New UpgradeField("MaxTopPileRL", SqlDbType.NVarChar, 20, , , True), _
                                                                                                    New UpgradeField("NewPileLength", SqlDbType.NVarChar, 20, , , True), _
                                                                                                    New UpgradeField("PileLoad", SqlDbType.NVarChar, 20, , , True), _
                                                                                                    New UpgradeField("TargetDepth", SqlDbType.NVarChar, 20, , , True), _
                                                                                                    New UpgradeField("PileLayoutDrawing", SqlDbType.NVarChar, 50, , , True), _
                                                                                                    New UpgradeField("ModifiedDate", SqlDbType.SmallDateTime, , , , True), _
                                                                                                    New UpgradeField("IsActive", SqlDbType.Bit, , , , False, True)}), _
                                                                        New UpgradeTable("iPiler", New UpgradeEntryTable() {
                                                                                                    New UpgradeField("IsActive", SqlDbType.Bit, , , , False, True)}), _
                                                                        New UpgradeTable("PreDrilling", New UpgradeEntryTable() {
                                                                                                    New UpgradeField("Zone", SqlDbType.NVarChar, 20, , , False, ""), _
                                                                                                    New UpgradeField("IsActive", SqlDbType.Bit, , , , False, True)}), _
                                                                        New UpgradeTable("PileReStrike", New UpgradeEntryTable() {
                                                                                                    New UpgradeField("Zone", SqlDbType.NVarChar, 20, , , False, ""), _
                                                                                                    New UpgradeField("IsActive", SqlDbType.Bit, , , , False, True)}), _
                                                                        New UpgradeTable("PileTesting", New UpgradeEntryTable() {
                                                                                                    New UpgradeField("Zone", SqlDbType.NVarChar, 20, , , False, ""), _
                                                                                                    New UpgradeField("IsActive", SqlDbType.Bit, , , , False, True)}), _
                                                                        New UpgradeTable("RigModel", New UpgradeEntryTable() {
                                                                                                    New UpgradeField("RigModelID", SqlDbType.UniqueIdentifier, , , True, , Guid.NewGuid), _
                                                                                                    New UpgradeField("RigNo", SqlDbType.NVarChar, 20, , , False, ""), _
                                                                                                    New UpgradeField("IsActive", SqlDbType.Bit, , , , False, True)}), _
                                                                                            New UpgradeTable("PileInstallationRecord", New UpgradeEntryTable() {
                                                                                                     New UpgradeField("PitchedLength", SqlDbType.NVarChar, 10, , , False, ""), _
                                                                                                     New UpgradeField("PitchedLength2", SqlDbType.NVarChar, 10, , , False, ""), _
                                                                                                     New UpgradeField("PitchedLength3", SqlDbType.NVarChar, 10, , , False, ""), _
                                                                                                     New UpgradeField("SectionCastDate", SqlDbType.SmallDateTime, , , , True), _
                                                                                                     New UpgradeField("SectionCastDate2", SqlDbType.SmallDateTime, , , , True), _
                                                                                                     New UpgradeField("SectionCastDate3", SqlDbType.SmallDateTime, , , , True), _
                                                                                                     New UpgradeField("SectionNo", SqlDbType.NVarChar, 10, , , False, ""), _
                                                                                                     New UpgradeField("SectionNo2", SqlDbType.NVarChar, 10, , , False, ""), _
                                                                                                     New UpgradeField("SectionNo3", SqlDbType.NVarChar, 10, , , False, ""), _
                                                                                                     New UpgradeField("TempCompression", SqlDbType.NVarChar, 10, , , False, ""), _
                                                                                                     New UpgradeField("Zone", SqlDbType.NVarChar, 20, , , False, ""), _
                                                                                                     New UpgradeField("IsActive", SqlDbType.Bit, , , , False, True)}), _
                                                                                                 New UpgradeProc(AddressOf InitialDataForzConfiguration), _
                                                                                                 New UpgradeProc(AddressOf InitialDataForzDPSVersion), _
                                                                                                 New UpgradeProc(AddressOf InitialDataForzMenuPCConfig), _
                                                                                                 New UpgradeProc(AddressOf InitialDataForzMenuTabConfig), _
                                                                                                 New UpgradeProc(AddressOf InitialDataForRigModel)})})

    End Sub

    'General Table
    Private Sub InitialDataForzConfiguration(ByVal scConnection As SqlConnection)

        ' Both connection strings are identical, so each seeded profile starts with its local and
        ' headquarters connections pointing at the same database. Each is stored in an
        ' NVarChar(250) column, and a longer string would make the insert fail without any visible
        ' error.
        Dim strLocalSQLConnection As String = "Data Source=.\SQLEXPRESS;Initial Catalog=ValtatiaDigitalPilingSystem;Persist Security Info=True;User ID=sa;Password=<password>"
        Dim strHQSQLConnection As String = "Data Source=.\SQLEXPRESS;Initial Catalog=ValtatiaDigitalPilingSystem;Persist Security Info=True;User ID=sa;Password=<password>"
        Dim strWebServiceURI As String = "http://localhost:9000/SqlWebSyncService.svc"
        Dim strWebServiceUser As String = "domain\user"
        ' These web service values are shared by both seeded rows. Only DPSVersionID, MenuConfigID
        ' and LogoPath differ between the two calls below.
        Dim strWebServicePass As String = "password"

        ' A single string of 26 table names separated by a comma and a space, stored whole in the
        ' NText SyncScopeTableNames column. It includes every non-z table that gets an IsActive
        ' field in this upgrade and none of the z-prefixed tables. Splitting it on a comma alone
        ' yields entries such as " Coating" with a leading space.
        Dim strSyncScopeTableNames As String = "CleanOutBackfill, Coating, " & _
                                               "iPiler, mManufactoryRecord, mWelder, mWeldBatch, mWeldProcedure, NonConformance, PileCheckList, " & _
                                               "PileCutOff, PileInstallationRecord, PileReStrike, PileSchedule, PileTesting, Pipe, PipeExtension, PipeTransaction, PreDrilling, " & _
                                               "RakeCorrection, RePrintLabel, RigModel, Roles, StoreLocation, UserPrivilages, Users, Welding"

        'Wheatstone LNG
        InsertDataForzConfiguration(1, 1, strLocalSQLConnection, strHQSQLConnection, strWebServiceURI, strWebServiceUser, strWebServicePass, "DPSScope1", strSyncScopeTableNames, "", "Images\garviza logo.png", scConnection)

        'Stadium Rail
        InsertDataForzConfiguration(2, 2, strLocalSQLConnection, strHQSQLConnection, strWebServiceURI, strWebServiceUser, strWebServicePass, "DPSScope1", strSyncScopeTableNames, "", "Images\galnovan logo full.png", scConnection)

    End Sub

    ''' <summary>
    ''' Inserts one zConfiguration row from eleven values, one parameter per column. The two calls
    ''' above pair each DPSVersionID with the equal MenuConfigID (1 with 1, 2 with 2). That
    ''' MenuConfigID is the one the menu seeds below use for the same profile.
    ''' </summary>
    Private Sub InsertDataForzConfiguration(ByVal intDPSVersionID As Integer, ByVal intMenuConfigID As Integer, ByVal strLocalSQLConnection As String, ByVal strHQSQLConnection As String, ByVal strWebServiceURI As String, ByVal strWebServiceUser As String, ByVal strWebServicePass As String, ByVal strSyncScopeName As String, ByVal strSyncScopeTableNames As String, ByVal strSyncReScopeTableNames As String, ByVal strLogoPath As String, ByVal scConnection As SqlConnection)

        ' ConfigID is not in the column list, so its value comes from whatever the table supplies.
        ' Nothing checks for an existing row with the same DPSVersionID, so running the seed twice
        ' can leave two rows for one profile unless a table constraint rejects the second.
        Dim strInsertCmd As String = "INSERT INTO [zConfiguration] ([DPSVersionID], [MenuConfigID], [LocalSQLConnection], [HQSQLConnection], [WebServiceURI], [WebServiceUser], [WebServicePass], [SyncScopeName], [SyncScopeTableNames], [SyncReScopeTableNames], [LogoPath]) VALUES (@DPSVersionID, @MenuConfigID, @LocalSQLConnection, @HQSQLConnection, @WebServiceURI, @WebServiceUser, @WebServicePass, @SyncScopeName, @SyncScopeTableNames, @SyncReScopeTableNames, @LogoPath)"

        ' Any exception is caught and discarded, whether from a closed connection, a constraint or
        ' a value too long for its column. The caller moves on to the next insert and cannot tell
        ' that this row is missing.
        Try
            ' Using disposes only the command. The connection belongs to the caller and is left as
            ' it was passed in, ready for the next insert. ExecuteNonQuery needs that connection
            ' open; otherwise it throws and the catch below skips the row.
            Using cmdInsert As SqlCommand = New SqlCommand(strInsertCmd, scConnection)
                ' SqlParameter(name, value) infers the SQL type from the .NET value: Integer maps
                ' to Int here, and the String values that follow map to NVarChar.
                cmdInsert.Parameters.Add(New SqlParameter("@DPSVersionID", intDPSVersionID))
                cmdInsert.Parameters.Add(New SqlParameter("@MenuConfigID", intMenuConfigID))
                cmdInsert.Parameters.Add(New SqlParameter("@LocalSQLConnection", strLocalSQLConnection))
                cmdInsert.Parameters.Add(New SqlParameter("@HQSQLConnection", strHQSQLConnection))
                cmdInsert.Parameters.Add(New SqlParameter("@WebServiceURI", strWebServiceURI))
                cmdInsert.Parameters.Add(New SqlParameter("@WebServiceUser", strWebServiceUser))
                cmdInsert.Parameters.Add(New SqlParameter("@WebServicePass", strWebServicePass))
                cmdInsert.Parameters.Add(New SqlParameter("@SyncScopeName", strSyncScopeName))
                cmdInsert.Parameters.Add(New SqlParameter("@SyncScopeTableNames", strSyncScopeTableNames))
                ' Callers pass an empty string, not Nothing, so the column gets an empty value. A
                ' parameter whose value is Nothing is not sent at all, and the command would then
                ' fail because @SyncReScopeTableNames is missing.
                cmdInsert.Parameters.Add(New SqlParameter("@SyncReScopeTableNames", strSyncReScopeTableNames))
                cmdInsert.Parameters.Add(New SqlParameter("@LogoPath", strLogoPath))

                ' The returned row count is ignored; a successful call adds one row.
                cmdInsert.ExecuteNonQuery()
            End Using
        Catch ex As Exception

        End Try

    End Sub

    'General Table
    Private Sub InitialDataForzDPSVersion(ByVal scConnection As SqlConnection)

        InsertDataForzDPSVersion(0, "Select", "1.0.0.0", True, scConnection)

        'Wheatstone LNG
        InsertDataForzDPSVersion(1, "DPS Wheatstone Project", "1.0.0.0", True, scConnection)

        'Stadium Rail
        InsertDataForzDPSVersion(2, "DPS Stadium Rail Project", "1.0.0.0", True, scConnection)

    End Sub

    ''' <summary>
    ''' DPSVersionID is supplied explicitly, as in the insert used by the constructor, which sets
    ''' only DPSVersionID and DatabaseVersion. The seeded IDs 0, 1 and 2 are the values later matched by the
    ''' constructor's lookup on g_AppSettings.DPSVersionID.
    ''' </summary>
    Private Sub InsertDataForzDPSVersion(ByVal intDPSVersionID As Integer, ByVal strDPSVersionName As String, ByVal strDatabaseVersion As String, ByVal blnIsActive As Boolean, ByVal scConnection As SqlConnection)

        ' Unlike the constructor's insert statement, this one supplies all four zDPSVersion
        ' columns declared above, so DPSVersionName and IsActive are set here rather than
        ' defaulted.
        Dim strInsertCmd As String = "INSERT INTO [zDPSVersion] ([DPSVersionID], [DPSVersionName], [DatabaseVersion], [IsActive]) VALUES (@DPSVersionID, @DPSVersionName, @DatabaseVersion, @IsActive)"

        Try
            Using cmdInsert As SqlCommand = New SqlCommand(strInsertCmd, scConnection)
                cmdInsert.Parameters.Add(New SqlParameter("@DPSVersionID", intDPSVersionID))
                cmdInsert.Parameters.Add(New SqlParameter("@DPSVersionName", strDPSVersionName))
                cmdInsert.Parameters.Add(New SqlParameter("@DatabaseVersion", strDatabaseVersion))
                ' A Boolean value maps to Bit, so True is stored as 1 and False as 0; the menu and
                ' rig helpers below rely on the same mapping.
                cmdInsert.Parameters.Add(New SqlParameter("@IsActive", blnIsActive))

                ' Failures are discarded as in the other helpers. Because the IDs are explicit, a
                ' repeated run tries to insert IDs 0, 1 and 2 again.
                cmdInsert.ExecuteNonQuery()
            End Using
        Catch ex As Exception

        End Try

    End Sub


    'MenuConfig Table
    Private Sub InitialDataForzMenuPCConfig(ByVal scConnection As SqlConnection)

        'Choose Menu for each DPSVersionID
        'Wheatstone LNG
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mSynchronization", True, scConnection)
        ' Profile 1 receives 39 zMenuPCConfig rows, every one with IsActive True. Profile 2 below
        ' receives rows for the same 39 names in the same order.
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mFromMobileDevice", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mToHeadquarters", True, scConnection)

        'Add 26 May 2012
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPipeManagement", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mManufactory", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mManufactoryRecordBook", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPipeTransferIn", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPipeTransferOut", True, scConnection)
        'End of Add 26 May 2012

        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPrintPipeLabel", True, scConnection)

        'Add 26 May 2012
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPileScheduleManagement", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPileSchedule", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPilingManagement", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "miPiler", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPilePreDrill", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPileInstallationRecord", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPileExtension", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPileSpliceRecord", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPileCutOff", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPileCleanOut", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPileReStrike", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPileTesting", True, scConnection)
        'End of Add 26 May 2012

        'Add 03 Dec 2012
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPilingReports", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mProductionReport", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mClientProductionReport", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mInvoiceReport", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPileAreaSummaryReport", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mDailyProductionSummary", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mDailyYardTracking", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mDailyPilingTracking", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mDailyPilingIssueSummary", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mTurnoverSummaryReport", True, scConnection)
        'End of Add 03 Dec 2012

        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mOtherManagement", True, scConnection)

        'Add 26 May 2012
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mUser", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mLocationArea", True, scConnection)

        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mWelderList", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mWeldBatchList", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mWeldProcedureList", True, scConnection)

        'End of Add 26 May 2012

        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mTracking", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 1, "mPipeTracking", True, scConnection)

        'Stadium Rail
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mSynchronization", True, scConnection)
        ' Profile 2 marks 17 of its 39 names inactive and 22 active. Inactive names are still
        ' inserted, with IsActive False, so every name has a row under both MenuConfigID values
        ' and a lookup by profile and name finds a row either way.
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mFromMobileDevice", False, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mToHeadquarters", True, scConnection)

        'Add 26 May 2012
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPipeManagement", False, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mManufactory", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mManufactoryRecordBook", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPipeTransferIn", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPipeTransferOut", True, scConnection)
        'End of Add 26 May 2012

        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPrintPipeLabel", True, scConnection)

        'Add 26 May 2012
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPileScheduleManagement", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPileSchedule", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPilingManagement", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "miPiler", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPilePreDrill", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPileInstallationRecord", True, scConnection)
        ' In this group of twelve names, the four from mPileExtension to mPileCleanOut are the
        ' only inactive ones for profile 2; the other eight stay active.
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPileExtension", False, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPileSpliceRecord", False, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPileCutOff", False, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPileCleanOut", False, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPileReStrike", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPileTesting", True, scConnection)
        'End of Add 26 May 2012

        'Add 03 Dec 2012
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPilingReports", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mProductionReport", True, scConnection)
        ' Of the ten report names in this group, profile 2 keeps only mPilingReports,
        ' mProductionReport and mDailyPilingIssueSummary active; the other seven are inserted
        ' inactive.
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mClientProductionReport", False, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mInvoiceReport", False, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPileAreaSummaryReport", False, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mDailyProductionSummary", False, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mDailyYardTracking", False, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mDailyPilingTracking", False, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mDailyPilingIssueSummary", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mTurnoverSummaryReport", False, scConnection)
        'End of Add 03 Dec 2012

        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mOtherManagement", True, scConnection)

        'Add 26 May 2012
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mUser", True, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mLocationArea", True, scConnection)

        ' mWelderList, mWeldBatchList and mWeldProcedureList are all inactive for profile 2, while
        ' profile 1 inserts them active.
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mWelderList", False, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mWeldBatchList", False, scConnection)
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mWeldProcedureList", False, scConnection)
        'End of Add 26 May 2012

        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mTracking", False, scConnection)
        ' mPipeTracking stays active for profile 2 even though mTracking just above is inactive.
        ' Each row's flag is set on its own, and nothing here links one name to another.
        InsertDataForzMenuConfig("zMenuPCConfig", 2, "mPipeTracking", True, scConnection)

    End Sub

    'MenuTabConfig Table
    Private Sub InitialDataForzMenuTabConfig(ByVal scConnection As SqlConnection)

        'Choose Menu for each DPSVersionID
        'Wheatstone LNG
        'Menu Tab
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mSteelPipeSupply", True, scConnection)
        ' Profile 1 receives 19 zMenuTabConfig rows, all active. The PC menu helper is reused
        ' because both tables take the same three inserted columns.
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mTransferInto", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mPreDrill", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mPileDriving", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mReDrive", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mPileExtension", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mSelectExtensionPiece", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mWelding", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mCoatingTouchUp", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mCutOff", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mCoatingRepair", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mPileTesting", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mIndicatorPiles", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mPDA", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mPDAReStrike", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mPDAEndOfDrive", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mCompression", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mTensile", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 1, "mLateral", True, scConnection)
        'Stadium Rail
        'Menu Tab
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mSteelPipeSupply", False, scConnection)
        ' Profile 2 inserts the same 19 tab names in the same order, 9 active and 10 inactive.
        ' mSteelPipeSupply, inserted just above, is one of the inactive ones.
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mTransferInto", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mPreDrill", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mPileDriving", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mReDrive", False, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mPileExtension", False, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mSelectExtensionPiece", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mWelding", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mCoatingTouchUp", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mCutOff", False, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mCoatingRepair", False, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mPileTesting", True, scConnection)
        ' From mIndicatorPiles to mLateral, profile 2 keeps only mPDAReStrike and mPDAEndOfDrive
        ' active; the other five are inserted inactive.
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mIndicatorPiles", False, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mPDA", False, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mPDAReStrike", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mPDAEndOfDrive", True, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mCompression", False, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mTensile", False, scConnection)
        InsertDataForzMenuConfig("zMenuTabConfig", 2, "mLateral", False, scConnection)

    End Sub

    ''' <summary>
    ''' Serves both zMenuPCConfig and zMenuTabConfig, whose constructor descriptors declare the same
    ''' four fields. MenuID is not inserted, so each row takes whatever the table supplies for it.
    ''' Nothing checks for an existing MenuConfigID and MenuName pair, so a repeated run can insert
    ''' the same names again unless the table rejects them.
    ''' </summary>
    Private Sub InsertDataForzMenuConfig(ByVal strTableName As String, ByVal intMenuConfigID As Integer, ByVal strMenuName As String, ByVal blnIsActive As Boolean, ByVal scConnection As SqlConnection)

        ' T-SQL parameters cannot stand for a table name, so the name goes into the statement text
        ' inside brackets. Only the two literal table names above are passed in from this module,
        ' and the values still go through parameters.
        Dim strInsertCmd As String = "INSERT INTO [" & strTableName & "] ([MenuConfigID], [MenuName], [IsActive]) VALUES (@MenuConfigID, @MenuName, @IsActive)"

        ' Any failure is discarded and the remaining menu inserts carry on. A single rejected name
        ' therefore leaves a gap in that profile's menu rows without stopping the rest.
        Try
            Using cmdInsert As SqlCommand = New SqlCommand(strInsertCmd, scConnection)
                cmdInsert.Parameters.Add(New SqlParameter("@MenuConfigID", intMenuConfigID))
                cmdInsert.Parameters.Add(New SqlParameter("@MenuName", strMenuName))
                cmdInsert.Parameters.Add(New SqlParameter("@IsActive", blnIsActive))

                cmdInsert.ExecuteNonQuery()
            End Using
        Catch ex As Exception

        End Try

    End Sub

    'Standard Table
    Private Sub InitialDataForRigModel(ByVal scConnection As SqlConnection)
        ' RigNo values are strings because RigNo is declared NVarChar(20), and both rigs are
        ' inserted active. The insert carries no profile ID, so these rows are not tied to profile
        ' 1 or 2.
        InsertDataForRigModel("26", True, scConnection)
        InsertDataForRigModel("27", True, scConnection)
    End Sub

    Private Sub InsertDataForRigModel(ByVal strRigNo As String, ByVal blnIsActive As Boolean, ByVal scConnection As SqlConnection)

        ' RigModelID is not in the column list, so the row relies on whatever the table supplies
        ' for it, as with ConfigID and MenuID.
        Dim strInsertCmd As String = "INSERT INTO [RigModel] ([RigNo], [IsActive]) VALUES (@RigNo, @IsActive)"

        ' Errors are discarded here, so if one rig number is rejected, the caller still goes on to
        ' attempt the other.
        Try
            Using cmdInsert As SqlCommand = New SqlCommand(strInsertCmd, scConnection)
                cmdInsert.Parameters.Add(New SqlParameter("@RigNo", strRigNo))
                cmdInsert.Parameters.Add(New SqlParameter("@IsActive", blnIsActive))

                ' Runs on the caller's connection, which must already be open; the returned row
                ' count is ignored.
                cmdInsert.ExecuteNonQuery()
            End Using
        Catch ex As Exception

        End Try
    End Sub

End Module

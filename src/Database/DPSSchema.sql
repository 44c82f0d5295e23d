-- Schema of the DigitalPilingSystem database (T-SQL), with the rows a first start needs.
-- Run by frmCreateDatabase against a new, empty database; batches are separated by lines holding GO.
-- The upgrade (modDbUpgrade) checks zConfiguration, zDPSVersion, the menu tables and the columns it names
-- against the types, lengths and nullability below, so these must stay as the upgrade declares them.

CREATE TABLE [CleanOutBackfill] (
    [CleanOutBackfillID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [PileNumber] NVARCHAR(255),
    [LocationID] UNIQUEIDENTIFIER, [SpecifiedLength] NVARCHAR(255), [ActualLength] NVARCHAR(255),
    [ProcessDate] DATETIME, [DrillRigNo] NVARCHAR(255), [Spoil] NVARCHAR(255), [OperatorName] NVARCHAR(255),
    [CreatedDate] DATETIME, [ModifiedDate] DATETIME, [PlugDepthBefore] NVARCHAR(255),
    [PlugDepthAfter] NVARCHAR(255), [Comment] NVARCHAR(MAX)
)
GO
CREATE TABLE [Coating] (
    [CoatingID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [LocationID] UNIQUEIDENTIFIER, [PileNumber] NVARCHAR(255),
    [CoatingDate] DATETIME, [UsedBristleBlaster] BIT, [UsedPaintBrush] BIT, [UsedPaintRoller] BIT,
    [UsedPaintSprayer] BIT, [SolventCleaning] NVARCHAR(255), [SurfaceDefects] NVARCHAR(255),
    [SolventStartTime] DATETIME, [SolventFinishTime] DATETIME, [SurPreStartTime] DATETIME,
    [SurPreFinishTime] DATETIME, [SurPreMethod] NVARCHAR(255), [AbrasiveSize] NVARCHAR(255),
    [SpecifiedCleanliness] NVARCHAR(255), [ActualCleanliness] NVARCHAR(255), [SpecifiedProfile] NVARCHAR(255),
    [ActualProfile] NVARCHAR(255), [ProfileTestingEquip] NVARCHAR(255), [SurPreDryBulbTemp] NVARCHAR(255),
    [SurPreWetBulbTemp] NVARCHAR(255), [SurPreRelHumidity] NVARCHAR(255), [SurPreDewPoint] NVARCHAR(255),
    [SurPreTempOfSteel] NVARCHAR(255), [CoatingProduct] NVARCHAR(255), [ProducBatchNo] NVARCHAR(255),
    [ProductExpDate] DATETIME, [QuantityMixed] NVARCHAR(255), [ThinnerUsed] BIT DEFAULT 0, [QuantityOfThinner] NVARCHAR(255),
    [MixingRatio] NVARCHAR(255), [PaintTemp] NVARCHAR(255), [PaintPotLife] NVARCHAR(255),
    [TouchUpType] NVARCHAR(255), [MixingFinishTime] DATETIME, [PaintingWeatherRecTime] DATETIME,
    [PaintingDryBulbTemp] NVARCHAR(255), [PaintingWetBulbTemp] NVARCHAR(255), [PaintingRelHumidity] NVARCHAR(255),
    [PaintingDewPoint] NVARCHAR(255), [PaintingTempOfSteel] NVARCHAR(255), [PaintingStartTime1] DATETIME,
    [PaintingFinishTime1] DATETIME, [PaintingStartTime2] DATETIME, [PaintingFinishTime2] DATETIME,
    [SpecifiedFirmThickness] NVARCHAR(255), [ActualFirmThickness] NVARCHAR(255), [VisualCheck] BIT DEFAULT 0,
    [FinalCureCompleted] BIT NOT NULL DEFAULT 0, [CorrectiveAction] NVARCHAR(MAX),
    [InspectionComment] NVARCHAR(MAX), [OperatorSignature] NVARCHAR(MAX), [OperatorName] NVARCHAR(255),
    [CreatedDate] DATETIME, [ModifiedDate] DATETIME
)
GO
CREATE TABLE [Delivery] (
    [DeliveryID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [DeliveryNumber] NVARCHAR(255), [ConnoteNo] NVARCHAR(255),
    [SourceLocationID] UNIQUEIDENTIFIER, [DeliveryDate] DATETIME, [DeliveryUTCDate] DATETIME,
    [SyncedUTCDate] DATETIME
)
GO
CREATE TABLE [iPiler] (
    [iPilerID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [JobNumber] NVARCHAR(255), [JobName] NVARCHAR(255),
    [JobPosition] NVARCHAR(255), [MachineName] NVARCHAR(255), [HammerWeight] NVARCHAR(255),
    [PileNumber] NVARCHAR(255), [StartTme] DATETIME, [PilingTime] DATETIME, [Length] NVARCHAR(255),
    [Diameter] NVARCHAR(255), [Manufacturer] NVARCHAR(255), [BlowXMLData] NVARCHAR(MAX), [Comment] NVARCHAR(MAX),
    [BlowNro] NVARCHAR(255), [PileLevel] NVARCHAR(255), [LocCoordsX] NVARCHAR(255), [LocCoordsY] NVARCHAR(255),
    [CreatedDate] DATETIME, [ModifiedDate] DATETIME, [IsActive] BIT NOT NULL DEFAULT 1
)
GO
CREATE TABLE [mManufactoryRecord] (
    [ManufactureRecordID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [ConnoteNo] NVARCHAR(255),
    [MDRReference] NVARCHAR(255)
)
GO
CREATE TABLE [ModeOfFailure] (
    [ID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [Description] NVARCHAR(255)
)
GO
CREATE TABLE [mWeldBatch] (
    [WeldBatchID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [WeldBatchName] NVARCHAR(255)
)
GO
CREATE TABLE [mWelder] (
    [WelderID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [WelderName] NVARCHAR(255)
)
GO
CREATE TABLE [mWelderName] (
    [WelderName] NVARCHAR(255) NOT NULL PRIMARY KEY, [SortOrder] SMALLINT
)
GO
CREATE TABLE [mWeldProcedure] (
    [WeldProcedureID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [WeldProcedure] NVARCHAR(255)
)
GO
CREATE TABLE [NonConformance] (
    [NCRID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [LocationID] UNIQUEIDENTIFIER, [PileNumber] NVARCHAR(255),
    [NCRRefPre] NVARCHAR(255), [NCRRefSuf] NVARCHAR(255), [NCRCategory] NVARCHAR(255),
    [NCRDescription] NVARCHAR(MAX), [NCRPhotoPath] NVARCHAR(255), [RemedialType] NVARCHAR(255),
    [RemedialDetails] NVARCHAR(MAX), [RootCause] NVARCHAR(MAX), [PreventativeDetails] NVARCHAR(MAX),
    [NCRBy] NVARCHAR(255), [NCRSignature] NVARCHAR(MAX), [NCRDate] DATETIME, [NCRCloseOutBy] NVARCHAR(255),
    [NCRCloseOutSignature] NVARCHAR(MAX), [NCRCloseOutDate] DATETIME, [CreatedDate] DATETIME,
    [ModifiedDate] DATETIME
)
GO
CREATE TABLE [PileCheckList] (
    [PileCheckListID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [PipeRecordID] UNIQUEIDENTIFIER,
    [LocationID] UNIQUEIDENTIFIER, [PileNumber] NVARCHAR(255), [IpilerReady] BIT, [PredrillComplete] BIT,
    [OffsetsChecked] BIT, [VerticalityChecked] BIT, [CutOffLevelKnown] BIT, [ExclusionZone] BIT, [ClampInPlace] BIT,
    [HelmetOK] BIT, [DepthMarkOK] BIT, [CreatedDate] DATETIME, [ModifiedDate] DATETIME
)
GO
CREATE TABLE [PileCutOff] (
    [PileCutOffID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [LocationID] UNIQUEIDENTIFIER, [PileNumber] NVARCHAR(255),
    [CutOffLevelAboveSite] NVARCHAR(255), [CutOffLevelAbovePlatform] NVARCHAR(255), [MarkedLevelOnPile] BIT,
    [ExpectedOffCutLength] NVARCHAR(255), [ActualOffCutLength] NVARCHAR(255), [ExpectedNActLengthMatch] BIT,
    [MarkedPileNoOnOffCut] BIT, [CutOffBy] NVARCHAR(255), [CutOffDate] DATETIME, [CreatedDate] DATETIME,
    [ModifiedDate] DATETIME, [TypeOfCut] NVARCHAR(255), [FinalCut] BIT, [PlugDepthFromTOL] NVARCHAR(255),
    [Comment] NVARCHAR(MAX)
)
GO
CREATE TABLE [PileInstallationRecord] (
    [PipeRecordID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [LocationID] UNIQUEIDENTIFIER, [PipeNumber] NVARCHAR(255),
    [PileNumber] NVARCHAR(255), [FinalSetPer10Blows] NVARCHAR(255), [FinalSet] NVARCHAR(255),
    [VerticalityX] NVARCHAR(255), [VerticalityY] NVARCHAR(255), [PipeOffsetX] NVARCHAR(255),
    [PipeOffsetY] NVARCHAR(255), [Comment] NVARCHAR(MAX), [OperatorName] NVARCHAR(255), [Signature] NVARCHAR(MAX),
    [HammerDrop] NVARCHAR(255), [PipeLength] NVARCHAR(255), [DrivenLength] NVARCHAR(255),
    [RigPlantNumber] NVARCHAR(255), [TotalDropCount] NVARCHAR(255), [DepthToTopOfSoil] NVARCHAR(255),
    [IsCompleted] BIT DEFAULT 0, [IsOriginalPipe] BIT, [CreatedDate] DATETIME, [ModifiedDate] DATETIME,
    [PlatformRL] NVARCHAR(255), [TerminationComment] NVARCHAR(MAX),
    [PitchedLength] NVARCHAR(10) NOT NULL DEFAULT '', [PitchedLength2] NVARCHAR(10) NOT NULL DEFAULT '',
    [PitchedLength3] NVARCHAR(10) NOT NULL DEFAULT '', [SectionCastDate] SMALLDATETIME,
    [SectionCastDate2] SMALLDATETIME, [SectionCastDate3] SMALLDATETIME,
    [SectionNo] NVARCHAR(10) NOT NULL DEFAULT '', [SectionNo2] NVARCHAR(10) NOT NULL DEFAULT '',
    [SectionNo3] NVARCHAR(10) NOT NULL DEFAULT '', [TempCompression] NVARCHAR(10) NOT NULL DEFAULT '',
    [Zone] NVARCHAR(20) NOT NULL DEFAULT '', [IsActive] BIT NOT NULL DEFAULT 1
)
GO
CREATE TABLE [PileReStrike] (
    [PileReStrikeID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [PileNumber] NVARCHAR(255),
    [LocationID] UNIQUEIDENTIFIER, [RigPlantNumber] NVARCHAR(255), [HammerDrop] NVARCHAR(255),
    [TotalDropCount] NVARCHAR(255), [ReStrikeMovement] NVARCHAR(255), [OperatorName] NVARCHAR(255),
    [OperationDate] DATETIME, [CreatedDate] DATETIME, [ModifiedDate] DATETIME,
    [Zone] NVARCHAR(20) NOT NULL DEFAULT '', [IsActive] BIT NOT NULL DEFAULT 1
)
GO
CREATE TABLE [PileSchedule] (
    [PileID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [PileNumber] NVARCHAR(255), [PredrillRequired] NVARCHAR(255),
    [PredrillDepth] NVARCHAR(255), [DrivingBands] NVARCHAR(255), [FixedFreeHead] NVARCHAR(255),
    [PileDiameter] NVARCHAR(255), [WallThickness] NVARCHAR(255), [Easting] NVARCHAR(255), [Northing] NVARCHAR(255),
    [PilingPlatformLevel] NVARCHAR(255), [PileCutOffLevel] NVARCHAR(255), [PileEmbedment] NVARCHAR(255),
    [LevelAtUnderside] NVARCHAR(255), [CutOffLevelAbovePlatform] NVARCHAR(255), [Volume] NVARCHAR(255),
    [MinCoatingEmbedment] NVARCHAR(255), [MinBaseOfCoatingLevel] NVARCHAR(255), [TensionPlugLength] NVARCHAR(255),
    [RequiredTopOfSoilPlug] NVARCHAR(255), [TipElevation] NVARCHAR(255), [Length] NVARCHAR(255),
    [CoatingLength] NVARCHAR(255), [CreatedDate] DATETIME, [Zone] NVARCHAR(20) NOT NULL DEFAULT '',
    [PileCapRef] NVARCHAR(20), [NoOfPiles] NVARCHAR(20), [PileReInfType] NVARCHAR(20),
    [AssumedTopOfPileRL] NVARCHAR(20), [ProposedPitchedLength] NVARCHAR(20), [PileToeRL] NVARCHAR(20),
    [MaxTopPileRL] NVARCHAR(20), [NewPileLength] NVARCHAR(20), [PileLoad] NVARCHAR(20), [TargetDepth] NVARCHAR(20),
    [PileLayoutDrawing] NVARCHAR(50), [ModifiedDate] SMALLDATETIME, [IsActive] BIT NOT NULL DEFAULT 1
)
GO
CREATE TABLE [PileTesting] (
    [PileTestingID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [PileNumber] NVARCHAR(255), [PileTestingType] SMALLINT,
    [PileTestingTypeName] NVARCHAR(255), [CreatedDate] DATETIME, [ModifiedDate] DATETIME,
    [Zone] NVARCHAR(20) NOT NULL DEFAULT '', [IsActive] BIT NOT NULL DEFAULT 1
)
GO
CREATE TABLE [Pipe] (
    [PipeID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [PipeNumber] NVARCHAR(255), [ConnoteNo] NVARCHAR(255),
    [HeatNo] NVARCHAR(255), [CoilNo] NVARCHAR(255), [PipeDiameter] NVARCHAR(255), [WallThickness] NVARCHAR(255),
    [Length] NVARCHAR(255), [Remark] NVARCHAR(MAX), [CoatingLength] NVARCHAR(255), [DrivingBands] BIT,
    [ProductionDate] NVARCHAR(255), [ManufacturedBy] NVARCHAR(255), [CreatedDate] DATETIME, [ModifiedDate] DATETIME
)
GO
CREATE TABLE [PipeCondition] (
    [PipeConditionID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [PipeCondition] NVARCHAR(255)
)
GO
CREATE TABLE [PipeExtension] (
    [PipeExtensionID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [PipeRecordID] UNIQUEIDENTIFIER,
    [PileNumber] NVARCHAR(255), [PipeNumber] NVARCHAR(255), [LocationID] UNIQUEIDENTIFIER, [Length] NVARCHAR(255),
    [Signature] NVARCHAR(MAX), [CreatedDate] DATETIME, [ModifiedDate] DATETIME,
    [LengthTrimmedForWeldPrep] NVARCHAR(255), [OperatorName] NVARCHAR(255), [FirstPipeNumber] NVARCHAR(255)
)
GO
CREATE TABLE [PipeTransaction] (
    [PipeTransactionID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [ConnoteNo] NVARCHAR(255),
    [PipeNumber] NVARCHAR(255), [TransactionType] NVARCHAR(255), [SourceLocationID] UNIQUEIDENTIFIER,
    [DestinationLocationID] UNIQUEIDENTIFIER, [PipeCondition] NVARCHAR(255), [PipeConditionID] UNIQUEIDENTIFIER,
    [TransactionDescription] NVARCHAR(MAX), [ModeOfFailure] NVARCHAR(255), [UserID] UNIQUEIDENTIFIER,
    [TransactionDate] DATETIME, [TransactionUTCDate] DATETIME, [SyncedUTCDate] DATETIME,
    [LocationID] UNIQUEIDENTIFIER
)
GO
CREATE TABLE [PreDrilling] (
    [PreDrillingID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [LocationID] UNIQUEIDENTIFIER,
    [PileNumber] NVARCHAR(255), [RigNo] NVARCHAR(255), [TargetDepth] NVARCHAR(255), [ActualDepth] NVARCHAR(255),
    [AugerDiameter] NVARCHAR(255), [Spoil] NVARCHAR(255), [CreatedDate] DATETIME, [ModifiedDate] DATETIME,
    [Zone] NVARCHAR(20) NOT NULL DEFAULT '', [IsActive] BIT NOT NULL DEFAULT 1
)
GO
CREATE TABLE [RakeCorrection] (
    [RakeCorrectionID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [PileNumber] NVARCHAR(255),
    [RakeCorrection] NVARCHAR(255)
)
GO
CREATE TABLE [RePrintLabel] (
    [RePrintLabelID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [PipeNumber] VARCHAR(50), [LocationID] UNIQUEIDENTIFIER,
    [OperatorName] NVARCHAR(255), [ErrorPrinting] BIT, [CreatedDate] DATETIME, [ModifiedDate] DATETIME
)
GO
CREATE TABLE [RigModel] (
    [RigModelID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY DEFAULT NEWID(), [RigNo] NVARCHAR(20) NOT NULL DEFAULT '',
    [IsActive] BIT NOT NULL DEFAULT 1
)
GO
CREATE TABLE [Roles] (
    [RoleID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [Description] NVARCHAR(255), [SortOrder] SMALLINT
)
GO
CREATE TABLE [StoreLocation] (
    [LocationID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [StoreName] NVARCHAR(255) NOT NULL,
    [StoreCode] NVARCHAR(255), [Address] NVARCHAR(255), [State] NVARCHAR(255), [PostCode] NCHAR(10),
    [Country] NVARCHAR(255), [Phone] NVARCHAR(255), [IsManufactory] BIT, [CreatedDate] DATETIME,
    [ModifiedDate] DATETIME
)
GO
CREATE TABLE [UserPrivilages] (
    [UserPrivilagesID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [UserID] UNIQUEIDENTIFIER, [RoleID] UNIQUEIDENTIFIER,
    [CreateDate] DATETIME, [ModifiedDate] DATETIME
)
GO
CREATE TABLE [Users] (
    [UserID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [UserName] NVARCHAR(255), [FirstName] NVARCHAR(255),
    [LastName] NVARCHAR(255), [Password] NVARCHAR(255), [LocationID] UNIQUEIDENTIFIER,
    [PositionDescription] NVARCHAR(255), [IsActive] BIT, [CreatedDate] DATETIME, [ModifiedDate] DATETIME,
    [RoleID] UNIQUEIDENTIFIER, [SyncedUTCDate] DATETIME
)
GO
CREATE TABLE [Welding] (
    [WeldingID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY, [PileNumber] NVARCHAR(255), [PipeNumber] NVARCHAR(255),
    [LocationID] UNIQUEIDENTIFIER, [IsVerticalitySquare] BIT, [IsSunny] BIT, [IsOvercast] BIT, [IsCold] BIT,
    [IsWet] BIT, [IsRaining] BIT, [IsCleanWithBrush] BIT, [IsCleanUseGrinder] BIT, [IsSandBlast] BIT,
    [IsPreheat] BIT, [IsOther] BIT, [PileSurfaceOther] NVARCHAR(255), [WeldProcedure] NVARCHAR(255),
    [WelderName] NVARCHAR(255), [WeldDescription] NVARCHAR(MAX), [WeldVisuallyInspected] BIT,
    [WeldMeetInspection] BIT, [InspectionComment] NVARCHAR(MAX), [StartDate] DATETIME,
    [WelderSignature] NVARCHAR(MAX), [WelderSignDate] DATETIME, [InspectorSignature] NVARCHAR(MAX),
    [InspectorSignDate] DATETIME, [CreatedDate] DATETIME, [ModifiedDate] DATETIME, [WeldBatchNo] NVARCHAR(255),
    [WeldVerticalityH] NVARCHAR(255), [WeldVerticalityV] NVARCHAR(255), [WeldWithInToleranceH] BIT,
    [WeldWithInToleranceV] BIT, [SpliceVerticalityH] NVARCHAR(255), [SpliceVerticalityV] NVARCHAR(255),
    [SpliceWithInToleranceH] BIT, [SpliceWithInToleranceV] BIT, [IsWeldInspected] BIT,
    [PipeExtensionID] UNIQUEIDENTIFIER, [PileLength] NVARCHAR(255), [PileDiameter] NVARCHAR(255)
)
GO
CREATE TABLE [zConfiguration] (
    [ConfigID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY DEFAULT NEWID(), [DPSVersionID] INT, [MenuConfigID] INT,
    [LocalSQLConnection] NVARCHAR(250), [HQSQLConnection] NVARCHAR(250), [WebServiceURI] NTEXT DEFAULT '',
    [WebServiceUser] NVARCHAR(250) DEFAULT '', [WebServicePass] NVARCHAR(250) DEFAULT '',
    [SyncScopeName] NVARCHAR(250) DEFAULT '', [SyncScopeTableNames] NTEXT DEFAULT '',
    [SyncReScopeTableNames] NTEXT DEFAULT '', [LogoPath] NVARCHAR(250)
)
GO
CREATE TABLE [zDPSVersion] (
    [DPSVersionID] INT NOT NULL PRIMARY KEY, [DPSVersionName] NVARCHAR(250), [DatabaseVersion] NVARCHAR(10),
    [IsActive] BIT DEFAULT 1
)
GO
CREATE TABLE [zMenuPCConfig] (
    [MenuID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY DEFAULT NEWID(), [MenuConfigID] INT, [MenuName] NVARCHAR(250),
    [IsActive] BIT DEFAULT 1
)
GO
CREATE TABLE [zMenuTabConfig] (
    [MenuID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY DEFAULT NEWID(), [MenuConfigID] INT, [MenuName] NVARCHAR(250),
    [IsActive] BIT DEFAULT 1
)
GO
-- Seed rows. The Role IDs are the ones the menus and the user screen test (frmTabletMenuMain, frmUserAddEdit).
INSERT INTO [Roles] ([RoleID], [Description], [SortOrder]) VALUES
    ('19F5FF5C-9A6F-4FE0-BA2C-FF21FA28AADA', 'CTO', 1), ('818B87DC-3D69-4C37-91F0-BC0977015B14', 'Steel Supply', 2),
    ('2E583DB3-F00F-4F08-A837-B309CDC1F945', 'Pre-Drill', 3), ('ECDE8252-A491-4279-A24F-FD0034ECDE0E', 'Pile Driving', 4),
    ('D6DF69E5-DEA6-4F2C-96BF-A86899F01F34', 'Extension Supply', 5), ('1439B858-24FC-46E0-97C9-416141D6E5F3', 'Cut Off', 6),
    ('2A32DA56-9F06-4D10-80F7-4AAE4C013072', 'Clean Out', 7), ('36EDCCA1-5029-453B-B6B2-44C2AAA9F29E', 'Coating Repair', 8),
    ('E9FBB69E-7CDC-4461-AFE2-C178F9CF2BC1', 'Pile Testing', 9)
GO
-- The first location, its details as the location screen saves them: blank text and a country of its list.
INSERT INTO [StoreLocation] ([LocationID], [StoreName], [StoreCode], [Address], [State], [PostCode], [Country], [Phone], [IsManufactory], [CreatedDate])
    VALUES ('6A1D0F3E-2B7C-4E58-9F10-3C0B5D7E8A21', 'Head Office', 'HO', '', '', '', 'AUSTRALIA', '', 0, GETDATE())
GO
-- The administrator login: user name admin, password admin (passwords are kept as plain text).
INSERT INTO [Users] ([UserID], [UserName], [FirstName], [LastName], [Password], [LocationID], [PositionDescription], [IsActive], [CreatedDate])
    VALUES ('0B9E6C5A-4D3F-4A21-8E7B-1F2C3D4E5F60', 'admin', 'System', 'Administrator', 'admin', '6A1D0F3E-2B7C-4E58-9F10-3C0B5D7E8A21', 'Site Administrator', 1, GETDATE())
GO
INSERT INTO [UserPrivilages] ([UserPrivilagesID], [UserID], [RoleID], [CreateDate])
    SELECT NEWID(), '0B9E6C5A-4D3F-4A21-8E7B-1F2C3D4E5F60', [RoleID], GETDATE() FROM [Roles]
GO

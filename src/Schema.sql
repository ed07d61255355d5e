-- Database schema of the Seafood Management System (T-SQL, SQL Server).
-- The 21 tables the program's data layer reads and writes (clsDbtbl*, typed DataTables, mdlSQLQueries),
-- with their keys, IDENTITY columns, rowversion columns (SSMA_TimeStamp) and defaults. Lengths of
-- text columns and decimal precision are not visible in the code and are taken as nvarchar(255) and
-- decimal(18,2). The stand-in stubs/SqlServer runs this script on a fresh database.
-- References are file:line in src/.

CREATE TABLE [tblAbsent] (                       -- clsDbtblAbsent*, clsDstblAbsent.vb:17-29
    [AbsentID]        int IDENTITY(1,1) NOT NULL,  -- @@IDENTITY after insert w/o key: clsDbtblAbsent.vb:15/51
    [AbsentDate]      datetime2(0)  NULL,          -- SqlDbType.DateTime2 (clsDbtblAbsent.UpdateAndRows.vb:38)
    [AbsentBoatID]    int           NULL,          -- -> tblBoat.BoatID
    [AbsentReasonID]  int           NULL,
    [AbsentNote]      nvarchar(255) NULL,          -- length assumed
    CONSTRAINT [PK_tblAbsent] PRIMARY KEY ([AbsentID])
);  -- no SSMA_TimeStamp column is ever selected for tblAbsent

CREATE TABLE [tblBin] (                          -- clsDbtblBin*, clsDbtblBin.TypedTableAndRow.vb:100-179, PalletBinTableAdapter
    [BinID]             int IDENTITY(1,1) NOT NULL, -- @@IDENTITY clsDbtblBin.vb:231; SCOPE_IDENTITY clsDbtblBin.DataRowInsertAndUpdate.vb:14;
                                                    -- explicit BinID inserts with IDENTITY_INSERT: clsDbtblBin.vb:257, clsDbtblBin.DataRowInsertAndUpdate.vb:87
    [BinSheetID]        int           NULL,        -- -> tblSheets.SheetID
    [BinDate]           datetime2(0)  NULL,
    [BinTime]           datetime2(0)  NULL,        -- full DateTime sent (clsDbtblBin.vb:114)
    [BinDestinationID]  int           NULL,        -- -> tblDestination
    [BinBoatID]         int           NULL,        -- -> tblBoat
    [BinFishSpeciesID]  int           NULL,        -- -> tblFishSpecies
    [BinProductID]      int           NULL,        -- -> tblProduct
    [BinTotalWeight]    real          NULL,        -- SqlDbType.Real / Single
    [BinTotalCount]     int           NULL,
    [BinTemperature]    real          NULL,
    [BinAccurateWeight] real          NULL,
    [BinMix]            bit           NULL,
    [BinSplit]          bit           NULL,
    [BoxSerialNo]       nvarchar(255) NULL,        -- set by qrySetBoxSerialNo: 'L'/'E' + CAST(BinID AS varchar)
    [BinMark]           bit           NULL,
    [BinGradeMaxWeight] real          NULL,
    [BinGradeMinWeight] real          NULL,
    [BinGraderBay]      int           NULL,
    [BinPalletID]       int           NULL,        -- -> tblPallets.PalletID; 0 or NULL = not on a pallet
    [BinPalletIDPart]   nvarchar(255) NULL,
    [BinNote]           nvarchar(255) NULL,
    [BinNewWeight]      nvarchar(255) NULL,        -- text, not numeric (clsDbtblBin.vb:218)
    [SSMA_TimeStamp]    rowversion    NOT NULL,    -- Byte() AllowDBNull=False (clsDbtblBin.TypedTableAndRow.vb:178); SqlDbType.Timestamp (PalletBinTableAdapter:164)
    CONSTRAINT [PK_tblBin] PRIMARY KEY ([BinID])
);

CREATE TABLE [tblBinDetails] (                   -- clsDbtblBinDetails*, clsDbtblBinDetails.QueriesAndTypedTable.vb:373-391
    [BinDetailsID]            int NOT NULL,        -- = tblBin.BinID (JOIN tblBin.BinID = tblBinDetails.BinDetailsID); NOT identity
    [BinDetailsBoatID]        int NOT NULL,        -- -> tblBoat
    [BinDetailsFishSpeciesID] int NOT NULL,        -- -> tblFishSpecies
    [BinDetailsBoatCount]     int          NULL,
    [BinDetailsBoatWeight]    real         NULL,
    [BinDetailsDate]          datetime2(0) NULL,
    [SSMA_TimeStamp]          rowversion   NOT NULL,
    CONSTRAINT [PK_tblBinDetails] PRIMARY KEY ([BinDetailsID],[BinDetailsBoatID],[BinDetailsFishSpeciesID])
                                                   -- 3-column key in every UPDATE/DELETE WHERE (clsDbtblBinDetails.TransactionFillAndDelete.vb:660)
);

CREATE TABLE [tblBinSnapshot] (                  -- only INSERT..SELECT from tblBin: mdlSQLQueries.vb:118
    [BinID] int NOT NULL, [BinSheetID] int NULL, [BinDate] datetime2(0) NULL, [BinTime] datetime2(0) NULL,
    [BinDestinationID] int NULL, [BinBoatID] int NULL, [BinFishSpeciesID] int NULL, [BinProductID] int NULL,
    [BinTotalWeight] real NULL, [BinTotalCount] int NULL, [BinTemperature] real NULL, [BinAccurateWeight] real NULL,
    [BinMix] bit NULL, [BinSplit] bit NULL, [BoxSerialNo] nvarchar(255) NULL, [BinMark] bit NULL,
    [BinGradeMaxWeight] real NULL, [BinGradeMinWeight] real NULL, [BinGraderBay] int NULL, [BinPalletID] int NULL
);  -- key unknown (never read back by the code)

CREATE TABLE [tblBinDetailsSnapshot] (           -- only INSERT..SELECT from tblBinDetails: mdlSQLQueries.vb:135
    [BinDetailsID] int NOT NULL, [BinDetailsDate] datetime2(0) NULL, [BinDetailsBoatID] int NOT NULL,
    [BinDetailsFishSpeciesID] int NOT NULL, [BinDetailsBoatCount] int NULL, [BinDetailsBoatWeight] real NULL
);

CREATE TABLE [tblBoat] (                         -- clsDbtblBoat*, clsDstblBoat.vb:60-78
    [BoatID]         int IDENTITY(1,1) NOT NULL,   -- @@IDENTITY (clsDbtblBoat.vb:27 insert w/o key)
    [BoatName]       nvarchar(255) NULL,
    [BoatLicenseNo]  nvarchar(255) NULL,
    [BoatReal]       bit NULL,
    [SSMA_TimeStamp] rowversion NOT NULL,
    CONSTRAINT [PK_tblBoat] PRIMARY KEY ([BoatID])
);  -- row BoatID=1 is a sentinel, excluded in combos: mdlSQLQueries.vb:175 "(tblBoat.BoatID)<>1"

CREATE TABLE [tblBoatSplits] (                   -- clsDBtblBoatSplits.vb, clsDstblBoatSplits.vb:165-177
    [fldBoatSplitID] uniqueidentifier NOT NULL,    -- GUID supplied by client (frmBoatSplits.vb:149)
    [fldBoatID]      bigint NOT NULL,
    [fldGraderBin]   bigint NOT NULL,
    [fldWeight]      real   NOT NULL,
    [fldCount]       int    NOT NULL,
    CONSTRAINT [PK_tblBoatSplits] PRIMARY KEY ([fldBoatSplitID])
);

CREATE TABLE [tblBoatTrip] (                     -- clsDbtblBoatTrip*, clsDbtblBoatTrip.Designer.vb:140-155
    [fldBoatTripSheetID]   int  NOT NULL,          -- -> tblSheets
    [fldBoatTripBoatID]    int  NOT NULL,          -- -> tblBoat
    [fldBoatTripNoPots]    int  NULL,
    [fldBoatTripMoonPhase] real NULL,
    [fldBoatTripTemp]      real NULL,
    [SSMA_TimeStamp]       rowversion NOT NULL,
    CONSTRAINT [PK_tblBoatTrip] PRIMARY KEY ([fldBoatTripSheetID],[fldBoatTripBoatID])  -- clsDbtblBoatTrip.TransactionFillAndDelete.vb:282
);

CREATE TABLE [tblBoatTripLine] (                 -- read only: clsDbtblBoatTrip.TransactionFillAndDelete.vb:573, clsDbtblBoat.DeleteAndQueries.vb:256, clsDbtblSheets.QueriesAndTypedTable.vb:10
    [fldBoatTripSheetID]    int  NOT NULL,
    [fldBoatTripBoatID]     int  NOT NULL,
    [fldBoatTripLineNo]     int  NOT NULL,         -- type assumed
    [fldBoatTripLinePots]   int  NULL,             -- type assumed
    [fldBoatTripLineLAT]    real NULL,             -- passed to ConvertLatLonDecDeg(Single) mdlMapping.vb:27
    [fldBoatTripLineLON]    real NULL,
    [fldBoatTripLineDepth]  int  NULL,             -- type assumed
    [fldBoatTripLineBaskets] int NULL,             -- type assumed
    CONSTRAINT [PK_tblBoatTripLine] PRIMARY KEY ([fldBoatTripSheetID],[fldBoatTripBoatID],[fldBoatTripLineNo])  -- assumed
);

CREATE TABLE [tblDestination] (                  -- clsDbtblDestination*, clsDttblDestination.vb:126-142, clsDstblDestination.vb
    [DestinationID]               int IDENTITY(1,1) NOT NULL,  -- @@IDENTITY (clsDbtblDestination.vb:20)
    [DestinationName]             nvarchar(255) NULL,
    [DestinationLocal]            bit NULL,          -- 'L' vs 'E' serial prefix
    [DestinationStock]            bit NULL,
    [SSMA_TimeStamp]              rowversion NOT NULL,
    [DestinationWeightResolution] int NOT NULL,      -- AllowDBNull=False (clsDttblDestination.vb:142); column added after SSMA_TimeStamp
    CONSTRAINT [PK_tblDestination] PRIMARY KEY ([DestinationID])
);  -- DestinationID=1 sentinel excluded in combos (mdlSQLQueries.vb:156)

CREATE TABLE [tblEmployees] (                    -- clsDbtblEmployees*, clsDbtblEmployees.TypedTableAndRow.vb:41-100
    [EmployeeID]   int IDENTITY(1,1) NOT NULL,     -- @@IDENTITY (clsDbtblEmployees.ConnectionAndTransactionInsert.vb:236 insert w/o key)
    [FirstName]    nvarchar(255) NULL,
    [LastName]     nvarchar(255) NULL,
    [Address]      nvarchar(255) NULL,
    [Suburb]       nvarchar(255) NULL,
    [Post_Code]    nvarchar(255) NULL,
    [State]        nvarchar(255) NULL,
    [Country]      nvarchar(255) NULL,
    [DateOfBirth]  datetime2(0)  NULL,
    [HomePhone]    nvarchar(255) NULL,
    [WorkPhone]    nvarchar(255) NULL,
    [MobilePhone]  nvarchar(255) NULL,
    [Email]        nvarchar(255) NULL,
    [UserName]     nvarchar(255) NULL,             -- logon: GetDataTable(New SqlParameter("@UserName", text)) frmLogon.vb:35
    [Password]     nvarchar(255) NULL,             -- compared client-side, case-insensitive
    [Master]       bit NULL,                       -- must come back as BIT (frmLogon.vb:82 compares = True)
    [Logged]       bit NULL,
    [SSMA_TimeStamp] rowversion NOT NULL,
    CONSTRAINT [PK_tblEmployees] PRIMARY KEY ([EmployeeID])
);

CREATE TABLE [tblFishSpecies] (                  -- clsDbtblFishSpecies*, clsDstblFishSpecies.vb:32-50
    [FishSpeciesID]         int IDENTITY(1,1) NOT NULL,  -- @@IDENTITY (clsDbtblFishSpecies.Update.vb:26)
    [FishSpeciesCommonName] nvarchar(255) NULL,
    [FishSpeciesName]       nvarchar(255) NULL,
    [FishSpeciesKg]         bit NULL,
    [FishSpeciesIDMatch]    int NULL,               -- self reference (matching species)
    [FishSpeciesReject]     bit NULL,
    [SSMA_TimeStamp]        rowversion NOT NULL,
    CONSTRAINT [PK_tblFishSpecies] PRIMARY KEY ([FishSpeciesID])
);  -- FishSpeciesID=1 sentinel ("mixed"/any) (mdlSeafoodManagementSystem.vb:1154)

CREATE TABLE [tblLocalConfig] (                  -- clsDbtblLocalConfig*, clsDbtblLocalConfig.Designer.vb:114-123
    [LocalConfigID]      uniqueidentifier NOT NULL, -- supplied by caller (clsDbtblLocalConfig.vb:17/26)
    [LocalConfigMachine] varchar(255) NOT NULL,     -- SqlDbType.VarChar (clsDbtblLocalConfig.vb:31)
    [LocalConfigKey]     varchar(255) NOT NULL,
    [LocalConfigValue]   varchar(255) NOT NULL,
    CONSTRAINT [PK_tblLocalConfig] PRIMARY KEY ([LocalConfigID])   -- assumed; Update() matches it (clsDbtblLocalConfig.vb:235)
);

CREATE TABLE [tblPalletAuto] (                   -- clsDbtblPalletAuto*, clsDbtblPalletAuto.DeleteAndTypedTable.vb:478-494; no key column at all
    [fldPalletAutoQTY]       bigint NOT NULL,
    [fldPalletAutoMinSize]   bigint NOT NULL,
    [fldPalletAutoMaxSize]   bigint NOT NULL,
    [fldPalletAutoSpeciesID] bigint NOT NULL,
    [fldPalletAutoCompleted] bit    NOT NULL        -- DCount(...,"[fldPalletAutoCompleted]=0") mdlSeafoodManagementSystem.vb:1478
);

CREATE TABLE [tblPalletReport] (                 -- clsDbtblPalletReport*, clsDstblPalletReport.vb:57-84
    [PalletReportID]               uniqueidentifier NOT NULL CONSTRAINT [DF_tblPalletReport_ID] DEFAULT (newid()),
                                                   -- omitted from INSERT at clsDbtblPalletReport.QueriesAndTypedTable.vb:241 -> needs a default
    [fldPalletReportDestinationID] bigint NOT NULL,
    [fldPalletReportSpeciesID]     bigint NOT NULL,
    [fldPalletReportProductID]     bigint NOT NULL,
    [fldPalletReportMinSize]       bigint NOT NULL, -- joined to tblPallets.PalletMinWeight (real)
    [fldPalletReportMaxSize]       bigint NOT NULL,
    [fldPalletReportBinCount]      bigint NOT NULL,
    [fldPalletReportBinKG]         bigint NOT NULL,
    [fldPalletReportCostPriceKG]   decimal(18,2) NOT NULL,  -- SqlDbType.Decimal; precision/scale assumed
    [fldPalletReportSellPriceKG]   decimal(18,2) NOT NULL,
    CONSTRAINT [PK_tblPalletReport] PRIMARY KEY ([PalletReportID])
);

CREATE TABLE [tblPallets] (                      -- clsDbtblPallets*, clsDbtblPallets.Designer.vb:76-112, 2 TableAdapters
    [PalletID]            int NOT NULL,            -- NOT identity: client assigns MAX(PalletID)+1 (mdlSeafoodManagementSystem.vb:1309,
                                                   -- frmPalletNew.vb:175) and TableAdapters UPDATE SET [PalletID]=@PalletID
    [PalletDestinationID] int NULL,
    [PalletFishSpeciesID] int NULL,
    [PalletFishSpecies]   nvarchar(255) NULL,      -- "species:count," list, up to 200 chars (mdlSeafoodManagementSystem.vb:1879)
    [PalletProductID]     int NULL,
    [PalletMinWeight]     real NULL,
    [PalletMaxWeight]     real NULL,
    [PalletDate]          datetime2(0) NULL,
    [PalletTime]          datetime2(0) NULL,
    [PalletFinished]      bit NULL,
    [PalletStatus]        int NULL,                -- -> tblPalletStatus.PalletStatus (1,2,4 used)
    [PalletSelect]        bit NULL,
    [SSMA_TimeStamp]      rowversion NOT NULL,
    CONSTRAINT [PK_tblPallets] PRIMARY KEY ([PalletID])
);  -- PalletID=0 sentinel row excluded everywhere ("PalletID <> 0")

CREATE TABLE [tblPalletSetup] (                  -- clsDbtblPalletSetup*, clsDbtblPalletSetup.TypedTableAndRow.vb:288-297
    [PalletSetupID]          int IDENTITY(1,1) NOT NULL,  -- omitted from INSERT at clsDbtblPalletSetup.TypedTableAndRow.vb:125, mdlSQLQueries.vb:149;
                                                          -- explicit-key INSERT with IDENTITY_INSERT at clsDbtblPalletSetup.vb:14
    [PalletSetupSpecies]     int NOT NULL,
    [PalletSetupDestination] int NOT NULL,
    [PalletSetupBins]        int NULL,
    CONSTRAINT [PK_tblPalletSetup] PRIMARY KEY ([PalletSetupID])
);  -- UPDATE/DELETE key on (Species, Destination): clsDbtblPalletSetup.vb:282 -> effectively unique

CREATE TABLE [tblPalletStatus] (                 -- clsDbtblPalletStatus*, clsDbtblPalletStatus.TypedTableAndRow.vb:107-110
    [PalletStatus]            int IDENTITY(1,1) NOT NULL,   -- @@IDENTITY after insert w/o key (clsDbtblPalletStatus.vb:19)
    [PalletstatusDescription] nvarchar(255) NULL,
    CONSTRAINT [PK_tblPalletStatus] PRIMARY KEY ([PalletStatus])
);  -- no SSMA_TimeStamp selected

CREATE TABLE [tblProduct] (                      -- clsDbtblProduct*, clsDbtblProduct.TypedTableAndRow.vb:225-234
    [ProductID]          int IDENTITY(1,1) NOT NULL,  -- @@IDENTITY (clsDbtblProduct.vb:10)
    [ProductDescription] nvarchar(255) NULL,
    [ProductFrozen]      bit NULL,
    [SSMA_TimeStamp]     rowversion NOT NULL,
    CONSTRAINT [PK_tblProduct] PRIMARY KEY ([ProductID])
);  -- ProductID=1 sentinel excluded in combos

CREATE TABLE [tblRegistration] (                 -- clsDbtblRegistration*, clsDbtblRegistration.Designer.vb:263-314; single row, no key
    [Title]            nvarchar(255) NULL,
    [FirstName]        nvarchar(255) NULL,
    [LastName]         nvarchar(255) NULL,
    [Company]          nvarchar(255) NULL,
    [Address]          nvarchar(255) NULL,
    [Suburb]           nvarchar(255) NULL,
    [State]            nvarchar(255) NULL,
    [Country]          nvarchar(255) NULL,
    [Postcode]         nvarchar(255) NULL,
    [Tel]              nvarchar(255) NULL,
    [Fax]              nvarchar(255) NULL,
    [Email]            nvarchar(255) NULL,
    [Note]             nvarchar(255) NULL,
    [Tax]              real NULL,
    [Password]         nvarchar(255) NULL,
    [Expired]          bit NULL,
    [SnapshotPassword] nvarchar(255) NULL,
    [SSMA_TimeStamp]   rowversion NOT NULL
);  -- Update() has no WHERE (clsDbtblRegistration.2.vb:77) -> whole table = 1 row

CREATE TABLE [tblSheets] (                       -- clsDbtblSheets*, clsDbtblSheets.QueriesAndTypedTable.vb:297-312
    [SheetID]         int IDENTITY(1,1) NOT NULL,  -- @@IDENTITY (clsDbtblSheets.vb:21,84); "[Primary/Auto]" clsDbtblSheets.ConnectionRowsAndTables.vb doc
    [SheetDate]       datetime2(0) NULL,           -- docs disagree: datetime2(0) (clsDbtblSheets.TransactionFillAndDelete.vb:31) vs DateTime default getdate() (clsDbtblSheets.ConnectionRowsAndTables.vb:27)
    [SheetEmployeeID] int NULL,                    -- -> tblEmployees
    [SheetSnapshot]   bit NULL,                    -- code: SqlDbType.Bit; clsDbtblSheets.ConnectionRowsAndTables.vb doc says Text (wrong)
    [SheetDailyStaff] int NULL,                    -- code: SqlDbType.Int; clsDbtblSheets.ConnectionRowsAndTables.vb doc says NVarChar(400) (wrong)
    [SSMA_TimeStamp]  rowversion NOT NULL,
    CONSTRAINT [PK_tblSheets] PRIMARY KEY ([SheetID])
);

-- Rows the code expects to exist: the "any/none" rows that the lists leave out with <> 1 (boat,
-- destination, species, product; mdlSQLQueries.vb:156-183) and the pallet 0 that holds bins not
-- on a pallet (PalletID <> 0 everywhere).
SET IDENTITY_INSERT [tblBoat] ON;
INSERT INTO [tblBoat] ([BoatID], [BoatName], [BoatLicenseNo], [BoatReal]) VALUES (1, 'Mixed', '', 0);
SET IDENTITY_INSERT [tblBoat] OFF;
SET IDENTITY_INSERT [tblDestination] ON;
INSERT INTO [tblDestination] ([DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [DestinationWeightResolution]) VALUES (1, 'Mixed', 0, 0, 0);
SET IDENTITY_INSERT [tblDestination] OFF;
SET IDENTITY_INSERT [tblFishSpecies] ON;
INSERT INTO [tblFishSpecies] ([FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject]) VALUES (1, 'Mixed', 'Mixed', 0, 1, 0);
SET IDENTITY_INSERT [tblFishSpecies] OFF;
SET IDENTITY_INSERT [tblProduct] ON;
INSERT INTO [tblProduct] ([ProductID], [ProductDescription], [ProductFrozen]) VALUES (1, 'Mixed', 0);
SET IDENTITY_INSERT [tblProduct] OFF;
INSERT INTO [tblPallets] ([PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletFinished], [PalletStatus], [PalletSelect]) VALUES (0, 1, 1, '', 1, 0, 0, 0, 0, 0);

' Brings an older SQL Server repository's tables, columns and seeded rows up to the layout the
' current program expects, and refreshes its library feeds. UpdateRepository walks through version
' blocks in ascending order. Each block is entered when the stored version is below that block's
' version, so a repository several releases behind passes through every later block in turn.
' Inside a block, a table or column is added only after a sysobjects/syscolumns count shows it is
' absent, so a step finds nothing to do on a database that already has it. The two feed methods
' hand the library work to DB_CustomZip.UpdateLibraryFeeds, passing this instance: the Commercial
' refresh depends on the stored version, while the Standard one runs on every call.
Partial Friend Class DB_SQLExpress
    Implements intDatabase

    'UpdateRepository: update database from legacy version
    '   Parameters: CurrVersion -- Repository master database version
    Private Sub UpdateRepository(ByVal CurrVersion As String)
        ' A failure in any statement below jumps to ErrorHandler, and the steps after the failing
        ' one do not run. Because each schema step first checks whether its table or column
        ' exists, a later call can still add whatever is missing.
        On Error GoTo ErrorHandler

        ''New tables added in version 1.4.0
        If Repository.VersionToInteger(CurrVersion) < Repository.VersionToInteger("1.4.0") Then
            ''Create table SetBalnFeeds
            If DataValue("SELECT COUNT(*) FROM sysobjects WHERE sysobjects.name='SetBalnFeeds'", 0) = 0 Then
                ' BalnListID is an identity column and the clustered primary key, so the server
                ' assigns row IDs. NutrientRef is required, while FeedRef may be NULL.
                Execute("CREATE TABLE [dbo].[SetBalnFeeds] ([BalnListID] [int] IDENTITY(1,1) NOT NULL, [NutrientRef] [varchar](50) NOT NULL, [FeedRef] [varchar](50) NULL, CONSTRAINT [PK_SetBalnFeeds] PRIMARY KEY CLUSTERED ([BalnListID] ASC) WITH (PAD_INDEX  = OFF, IGNORE_DUP_KEY = OFF) ON [PRIMARY]) ON [PRIMARY]")
            End If

            ''Create table SetSamples
            If DataValue("SELECT COUNT(*) FROM sysobjects WHERE sysobjects.name='SetSamples'", 0) = 0 Then
                ' Apart from FeedRef, FeedName, FeedType and FeedClass, every column has a default
                ' or is filled by the server, so an insert naming only those four still succeeds.
                ' Most nutrient columns default to 0, but PrFact and Stocked default to 1. FeedID
                ' is the identity primary key, and LogTS is a timestamp column the server changes
                ' on every write. MEEnr is not in this definition; it is added further down in
                ' this block.
                Execute("CREATE TABLE [dbo].[SetSamples]([LogTS] [timestamp] NOT NULL,[LogDate] [datetime] NOT NULL DEFAULT (getdate()),[LogUser] [varchar](50) DEFAULT ('system'),[LabName] [varchar](100) DEFAULT ('Unknown'),[FeedID] [int] IDENTITY(1,1) NOT NULL,[FeedSource] [varchar](10) DEFAULT (user_name()),[FeedRef] [varchar](50) NOT NULL,[FeedName] [varchar](100) NOT NULL,[FeedType] [varchar](50) NOT NULL,[FeedClass] [varchar](50) NOT NULL,[ClientRef] [varchar](50) DEFAULT ('All'),[MillRef] [varchar](50) DEFAULT ('All'),[Stocked] [bit] NOT NULL DEFAULT ((1)),[AcetateAmt] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ADFPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ADICPPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[AftRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ArgF1] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ArgF2] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ArgPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[AshPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[BiotinRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ButyrateAmt] [numeric](38, 20) NOT NULL DEFAULT ((0)),[C120Pct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[C140Pct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[C160Pct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[C161Pct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[C180Pct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[C181Pct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[C182Pct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[C183Pct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[CaPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[CaroteneRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[CholineRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ClPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[CoRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[CostUOM] [varchar](50) DEFAULT ('ton'),[CostAmt] [numeric](38, 10) NOT NULL DEFAULT ((0)),[CPPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[CuRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[DMPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[DonRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[FatPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[FatOPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[FatSPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[FatUPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[FattyAcidPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[FattyAcidDigPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[FeRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[FolicAcidRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[FumRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[GlucoseAmt] [numeric](38, 20) NOT NULL DEFAULT ((0)),[HisF1] [numeric](38, 20) NOT NULL DEFAULT ((0)),[HisF2] [numeric](38, 20) NOT NULL DEFAULT ((0)),[HisPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[IRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[IleF1] [numeric](38, 20) NOT NULL DEFAULT ((0)),[IleF2] [numeric](38, 20) NOT NULL DEFAULT ((0)),[IlePct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ISOAmt] [numeric](38, 20) NOT NULL DEFAULT ((0)),[KPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[LenPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[LeuF1] [numeric](38, 20) NOT NULL DEFAULT ((0)),[LeuF2] [numeric](38, 20) NOT NULL DEFAULT ((0)),[LeuPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[LigninPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[LimitAmt] [numeric](38, 20) NOT NULL DEFAULT ((0)),[LysF1] [numeric](38, 20) NOT NULL DEFAULT ((0)),[LysF2] [numeric](38, 20) NOT NULL DEFAULT ((0)),[LysPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[MetF1] [numeric](38, 20) NOT NULL DEFAULT ((0)),[MetF2] [numeric](38, 20) NOT NULL DEFAULT ((0)),[MetPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[MgPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[MnRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[NaPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[NDFPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[NDFDigPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[NDFEffPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[NDF00to01Pct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[NDF01to08Pct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[NDF08to19Pct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[NDF19to99Pct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[NDICPPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[NegEnr] [numeric](38, 20) NOT NULL DEFAULT ((0)),[NelEnr] [numeric](38, 20) NOT NULL DEFAULT ((0)),[NemEnr] [numeric](38, 20) NOT NULL DEFAULT ((0)),[NFCPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[NFCDigPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[NiacinRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[OchRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[OmegaPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[PrFact] [numeric](38, 20) NOT NULL DEFAULT ((1)),[PheF1] [numeric](38, 20) NOT NULL DEFAULT ((0)),[PheF2] [numeric](38, 20) NOT NULL DEFAULT ((0)),[PhePct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[PPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[PropionateAmt] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ProteinDigPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[RDPPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[RDPUreaPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[RUPPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[RUPDigPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[SPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[SeRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[SIPPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[SolNDPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[StarchPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[StarchDegPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[StarchDigPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[SugarPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[T2Rat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[TDNPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ThrF1] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ThrF2] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ThrPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[TrpF1] [numeric](38, 20) NOT NULL DEFAULT ((0)),[TrpF2] [numeric](38, 20) NOT NULL DEFAULT ((0)),[TrpPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ValF1] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ValF2] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ValPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[VFAPct] [numeric](38, 20) NOT NULL DEFAULT ((0)),[VFAAmt] [numeric](38, 20) NOT NULL DEFAULT ((0)),[VitARat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[VitDRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[VitERat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ZarRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[ZnRat] [numeric](38, 20) NOT NULL DEFAULT ((0)),[Custom01] [numeric](38, 20) NOT NULL DEFAULT ((0)),[Custom02] [numeric](38, 20) NOT NULL DEFAULT ((0)),[Custom03] [numeric](38, 20) NOT NULL DEFAULT ((0)),[Custom04] [numeric](38, 20) NOT NULL DEFAULT ((0)),[Custom05] [numeric](38, 20) NOT NULL DEFAULT ((0)),[Custom06] [numeric](38, 20) NOT NULL DEFAULT ((0)),[Custom07] [numeric](38, 20) NOT NULL DEFAULT ((0)),[Custom08] [numeric](38, 20) NOT NULL DEFAULT ((0)),[Custom09] [numeric](38, 20) NOT NULL DEFAULT ((0)),[Custom10] [numeric](38, 20) NOT NULL DEFAULT ((0)), CONSTRAINT [PK_SetSamples] PRIMARY KEY CLUSTERED ([FeedID] ASC)WITH (PAD_INDEX = OFF, IGNORE_DUP_KEY = OFF) ON [PRIMARY]) ON [PRIMARY]")
            End If

            ''New fields added in 1.4
            'Table RatRations: RationType
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='RatRations' AND syscolumns.name='RationType'", 0) = 0 Then
                ' When a NOT NULL column with a default is added, SQL Server fills every existing
                ' row with that default. Older RatRations rows therefore get RationType 0 in this
                ' same statement.
                Execute("ALTER TABLE RatRations ADD RationType int NOT NULL DEFAULT ((0))")
                Execute("UPDATE RatRations SET RationType=0 WHERE RationType IS NULL")
            End If

            'Table MixFeeds: MEEnr
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='MixFeeds' AND syscolumns.name='MEEnr'", 0) = 0 Then
                ' The same check-then-add pattern is used for each MEEnr, MECon, MEReq and METot
                ' column that follows, and existing rows receive 0 through the column default.
                Execute("ALTER TABLE MixFeeds ADD MEEnr numeric(38,20) NOT NULL DEFAULT ((0))")
                Execute("UPDATE MixFeeds SET MEEnr=0 WHERE MEEnr IS NULL")
            End If

            'Table MixTotals: MECon
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='MixTotals' AND syscolumns.name='MECon'", 0) = 0 Then
                ' MixTotals gets both MECon and METot, each tested on its own, so a table that
                ' already has one of them receives only the other.
                Execute("ALTER TABLE MixTotals ADD MECon numeric(38,20) NOT NULL DEFAULT ((0))")
                Execute("UPDATE MixTotals SET MECon=0 WHERE MECon IS NULL")
            End If

            'Table MixTotals: METot
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='MixTotals' AND syscolumns.name='METot'", 0) = 0 Then
                Execute("ALTER TABLE MixTotals ADD METot numeric(38,20) NOT NULL DEFAULT ((0))")
                Execute("UPDATE MixTotals SET METot=0 WHERE METot IS NULL")
            End If

            'Table RatFeeds: MEEnr
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='RatFeeds' AND syscolumns.name='MEEnr'", 0) = 0 Then
                Execute("ALTER TABLE RatFeeds ADD MEEnr numeric(38,20) NOT NULL DEFAULT ((0))")
                Execute("UPDATE RatFeeds SET MEEnr=0 WHERE MEEnr IS NULL")
            End If

            'Table RatTotals: MECon
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='RatTotals' AND syscolumns.name='MECon'", 0) = 0 Then
                ' RatTotals receives three columns (MECon, MEReq and METot) through three separate
                ' checks, so a partly altered RatTotals ends with all three and no
                ' duplicate-column error.
                Execute("ALTER TABLE RatTotals ADD MECon numeric(38,20) NOT NULL DEFAULT ((0))")
                Execute("UPDATE RatTotals SET MECon=0 WHERE MECon IS NULL")
            End If

            'Table RatTotals: MEReq
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='RatTotals' AND syscolumns.name='MEReq'", 0) = 0 Then
                Execute("ALTER TABLE RatTotals ADD MEReq numeric(38,20) NOT NULL DEFAULT ((0))")
                Execute("UPDATE RatTotals SET MEReq=0 WHERE MEReq IS NULL")
            End If

            'Table RatTotals: METot
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='RatTotals' AND syscolumns.name='METot'", 0) = 0 Then
                Execute("ALTER TABLE RatTotals ADD METot numeric(38,20) NOT NULL DEFAULT ((0))")
                Execute("UPDATE RatTotals SET METot=0 WHERE METot IS NULL")
            End If

            'Table SetFeeds: MEEnr
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='SetFeeds' AND syscolumns.name='MEEnr'", 0) = 0 Then
                ' SetFeeds gets the same MEEnr column as MixFeeds and RatFeeds, with existing
                ' feeds at 0.
                Execute("ALTER TABLE SetFeeds ADD MEEnr numeric(38,20) NOT NULL DEFAULT ((0))")
                Execute("UPDATE SetFeeds SET MEEnr=0 WHERE MEEnr IS NULL")
            End If

            'Table SetSamples: MEEnr
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='SetSamples' AND syscolumns.name='MEEnr'", 0) = 0 Then
                ' This check depends on SetSamples having been created earlier in the same block.
                ' On a database that lacked SetSamples, the new table is built without MEEnr and
                ' gains it here, so these two steps must stay in this order.
                Execute("ALTER TABLE SetSamples ADD MEEnr numeric(38,20) NOT NULL DEFAULT ((0))")
                Execute("UPDATE SetSamples SET MEEnr=0 WHERE MEEnr IS NULL")
            End If

            'Create table AppSettings
            If DataValue("SELECT COUNT(*) FROM sysobjects WHERE sysobjects.name='AppSettings'", 0) = 0 Then
                ' Only SettingType and SettingName are required. SettingTarget, SettingKey and
                ' SettingValue may be NULL, so a row can hold a type and name alone, and SettingID
                ' comes from the identity column.
                Execute("CREATE TABLE [dbo].[AppSettings] ([SettingID] [int] IDENTITY(1,1) NOT NULL, [SettingType] [varchar](10) NOT NULL, [SettingName] [varchar](100) NOT NULL, [SettingTarget] [varchar](100) NULL, [SettingKey] [varchar](100) NULL, [SettingValue] [varchar](100) NULL, CONSTRAINT [PK_AppSettings] PRIMARY KEY CLUSTERED ([SettingID] ASC) WITH (PAD_INDEX  = OFF, IGNORE_DUP_KEY = OFF) ON [PRIMARY]) ON [PRIMARY]")
            End If

            'Table AppSetup: DisclaimerText
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='AppSetup' AND syscolumns.name='DisclaimerText'", 0) = 0 Then
                ' DisclaimerText is nullable and has no default, so existing AppSetup rows start
                ' with NULL; the UPDATE that follows turns those NULLs into empty strings.
                Execute("ALTER TABLE AppSetup ADD DisclaimerText varchar(2000) NULL")
                Execute("UPDATE AppSetup SET DisclaimerText='' WHERE DisclaimerText IS NULL")
            End If
            'Table AppSetup: CustomXX_Name and CustomXX_UOM values
            Dim iNutr As Integer
            ' Format(iNutr, "00") pads the number to two digits, so the loop checks Custom01_Name
            ' through Custom10_Name and Custom01_UOM through Custom10_UOM. That is ten of each,
            ' matching the Custom01 to Custom10 value columns of SetSamples. Each column is tested
            ' on its own, so a table holding some of them gets only the ones it lacks.
            For iNutr = 1 To 10
                If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='AppSetup' AND syscolumns.name='Custom" & Format(iNutr, "00") & "_Name'", 0) = 0 Then
                    ' These name columns are nullable with no default, so existing AppSetup rows
                    ' hold NULL in each one until a value is written.
                    Execute("ALTER TABLE AppSetup ADD Custom" & Format(iNutr, "00") & "_Name varchar(50) NULL")
                End If
                If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='AppSetup' AND syscolumns.name='Custom" & Format(iNutr, "00") & "_UOM'", 0) = 0 Then
                    Execute("ALTER TABLE AppSetup ADD Custom" & Format(iNutr, "00") & "_UOM varchar(50) NULL")
                End If
            Next iNutr
            'Clean up import/export strings
            Execute("DELETE FROM AppTranslations WHERE TransRef LIKE '%.ImportDatabase'")
        End If

        ''New fields added in 1.4.4
        If Repository.VersionToInteger(CurrVersion) < Repository.VersionToInteger("1.4.4") Then
            'Table SetFeeds: Purchase
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='SetFeeds' AND syscolumns.name='Purchase'", 0) = 0 Then
                ' Purchase defaults to 1, so every existing SetFeeds row becomes 1 in this
                ' statement. MixFeeds and RatFeeds receive the same column and default just below.
                Execute("ALTER TABLE SetFeeds ADD Purchase bit NOT NULL DEFAULT ((1))")
            End If

            'Table MixFeeds: Purchase
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='MixFeeds' AND syscolumns.name='Purchase'", 0) = 0 Then
                Execute("ALTER TABLE MixFeeds ADD Purchase bit NOT NULL DEFAULT ((1))")
            End If

            'Table RatFeeds: Purchase
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='RatFeeds' AND syscolumns.name='Purchase'", 0) = 0 Then
                Execute("ALTER TABLE RatFeeds ADD Purchase bit NOT NULL DEFAULT ((1))")
            End If

            'Table MixFeeds: CostPurchase
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='MixFeeds' AND syscolumns.name='CostPurchase'", 0) = 0 Then
                ' CostPurchase, CostAsFed, CostStarch and CostSugar are each added with default 0
                ' to both MixFeeds and RatFeeds, and CostPurchaseTot to both MixTotals and
                ' RatTotals. The mix tables and the ration tables therefore end with matching
                ' columns.
                Execute("ALTER TABLE MixFeeds ADD CostPurchase numeric(38,20) NOT NULL DEFAULT ((0))")
            End If

            'Table RatFeeds: CostPurchase
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='RatFeeds' AND syscolumns.name='CostPurchase'", 0) = 0 Then
                Execute("ALTER TABLE RatFeeds ADD CostPurchase numeric(38,20) NOT NULL DEFAULT ((0))")
            End If

            'Table MixTotals: CostPurchaseTot
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='MixTotals' AND syscolumns.name='CostPurchaseTot'", 0) = 0 Then
                Execute("ALTER TABLE MixTotals ADD CostPurchaseTot numeric(38,20) NOT NULL DEFAULT ((0))")
            End If

            'Table RatTotals: CostPurchaseTot
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='RatTotals' AND syscolumns.name='CostPurchaseTot'", 0) = 0 Then
                Execute("ALTER TABLE RatTotals ADD CostPurchaseTot numeric(38,20) NOT NULL DEFAULT ((0))")
            End If

            'Table MixFeeds: CostAsFed
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='MixFeeds' AND syscolumns.name='CostAsFed'", 0) = 0 Then
                Execute("ALTER TABLE MixFeeds ADD CostAsFed numeric(38,20) NOT NULL DEFAULT ((0))")
            End If

            'Table RatFeeds: CostAsFed
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='RatFeeds' AND syscolumns.name='CostAsFed'", 0) = 0 Then
                Execute("ALTER TABLE RatFeeds ADD CostAsFed numeric(38,20) NOT NULL DEFAULT ((0))")
            End If

            'Table MixFeeds: CostStarch
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='MixFeeds' AND syscolumns.name='CostStarch'", 0) = 0 Then
                Execute("ALTER TABLE MixFeeds ADD CostStarch numeric(38,20) NOT NULL DEFAULT ((0))")
            End If

            'Table RatFeeds: CostStarch
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='RatFeeds' AND syscolumns.name='CostStarch'", 0) = 0 Then
                Execute("ALTER TABLE RatFeeds ADD CostStarch numeric(38,20) NOT NULL DEFAULT ((0))")
            End If

            'Table MixFeeds: CostSugar
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='MixFeeds' AND syscolumns.name='CostSugar'", 0) = 0 Then
                Execute("ALTER TABLE MixFeeds ADD CostSugar numeric(38,20) NOT NULL DEFAULT ((0))")
            End If

            'Table RatFeeds: CostSugar
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='RatFeeds' AND syscolumns.name='CostSugar'", 0) = 0 Then
                Execute("ALTER TABLE RatFeeds ADD CostSugar numeric(38,20) NOT NULL DEFAULT ((0))")
            End If

            'Add new translation values
            If DataValue("SELECT COUNT(*) FROM AppTranslations WHERE TransRef='Title.BulkCost'", 0) = 0 Then Execute("INSERT INTO AppTranslations(TransRef,TransEnglish) VALUES ('Title.BulkCost','Bulk Cost')")
            If DataValue("SELECT COUNT(*) FROM AppTranslations WHERE TransRef='Title.MarginCost'", 0) = 0 Then Execute("INSERT INTO AppTranslations(TransRef,TransEnglish) VALUES ('Title.MarginCost','Margin/Cost')")
            If DataValue("SELECT COUNT(*) FROM AppTranslations WHERE TransRef='Title.CostAsFed'", 0) = 0 Then Execute("INSERT INTO AppTranslations(TransRef,TransEnglish) VALUES ('Title.CostAsFed','Cost/AsFed')")
            If DataValue("SELECT COUNT(*) FROM AppTranslations WHERE TransRef='Title.CostPurchase'", 0) = 0 Then Execute("INSERT INTO AppTranslations(TransRef,TransEnglish) VALUES ('Title.CostPurchase','Purch Cost')")
            If DataValue("SELECT COUNT(*) FROM AppTranslations WHERE TransRef='Title.CostStarch'", 0) = 0 Then Execute("INSERT INTO AppTranslations(TransRef,TransEnglish) VALUES ('Title.CostStarch','Cost/Starch')")
            If DataValue("SELECT COUNT(*) FROM AppTranslations WHERE TransRef='Title.CostSugar'", 0) = 0 Then Execute("INSERT INTO AppTranslations(TransRef,TransEnglish) VALUES ('Title.CostSugar','Cost/Sugar')")
            If DataValue("SELECT COUNT(*) FROM AppTranslations WHERE TransRef='Title.CostTot'", 0) = 0 Then Execute("INSERT INTO AppTranslations(TransRef,TransEnglish) VALUES ('Title.CostTot','Total Cost')")

            'Fix incorrect values for Water
            Execute("UPDATE SetFeeds SET DMPct=0, NDF00to01Pct=0, NFCPct=0 WHERE FeedName='Water'")
        End If

        ''New value added in 1.4.5
        If Repository.VersionToInteger(CurrVersion) < Repository.VersionToInteger("1.4.5") Then
            'Bug fix: Initialize RUPDigPct with ProteinDigPct if undefined
            Execute("UPDATE SetFeeds SET RUPDigPct=ProteinDigPct WHERE RUPDigPct=0")

            'Feeds that should have 0 RUP digestibility:
            Execute("UPDATE SetFeeds SET RUPDigPct=0 WHERE FeedRef='353'") 'Corn Steep Liquor

            'Feeds that should have less than 100% RUP digestibility (NRC values):
            Execute("UPDATE SetFeeds SET RUPDigPct=74 WHERE FeedRef='150'") 'Hominy Feed
            ' The fixed values in this group overwrite whatever the copy from ProteinDigPct left.
            ' The copy must come first because it touches only rows at 0; run afterwards, it would
            ' turn the zero just given to FeedRef 353 back into that feed's ProteinDigPct.
            Execute("UPDATE SetFeeds SET RUPDigPct=75 WHERE FeedRef='44'") 'Brewers Grains
            Execute("UPDATE SetFeeds SET RUPDigPct=75 WHERE FeedRef='728'") 'DDGS
            Execute("UPDATE SetFeeds SET RUPDigPct=85 WHERE FeedRef='289'") 'Whole Cottonseed
            Execute("UPDATE SetFeeds SET RUPDigPct=90 WHERE FeedRef='244'") 'Fish Meal
            Execute("UPDATE SetFeeds SET RUPDigPct=92 WHERE FeedRef='190'") 'Meat Meal
            Execute("UPDATE SetFeeds SET RUPDigPct=92 WHERE FeedRef='251'") 'Feather Meal
            Execute("UPDATE SetFeeds SET RUPDigPct=95 WHERE FeedRef='154'") 'Blood Meal

            'Feeds that should have 100% RUP digestibility (NRC values):
            Execute("UPDATE SetFeeds SET RUPDigPct=100 WHERE FeedRef='69'") 'Alfalfa
            ' Each statement matches on the FeedRef string alone. It replaces the value even where
            ' it was edited, and changes no row when no feed carries that FeedRef.
            Execute("UPDATE SetFeeds SET RUPDigPct=100 WHERE FeedRef='291'") 'Cottonseed Hulls
            Execute("UPDATE SetFeeds SET RUPDigPct=100 WHERE FeedRef='366'") 'Brown Grease
            Execute("UPDATE SetFeeds SET RUPDigPct=100 WHERE FeedRef='367'") 'Yellow Grease

            ' This must run before the PrFact bands below. Once FeedRef 147 holds FattyAcidDigPct
            ' 69, it no longer matches FattyAcidDigPct=0, so the PrFact=3 rule cannot overwrite it
            ' with 86.
            Execute("UPDATE SetFeeds SET PrFact=3,FattyAcidDigPct=69 WHERE FeedRef='147' AND FattyAcidDigPct=0")
            ' The bands fill only rows still at 0, so digestibilities already set are kept. PrFact
            ' of 1 or 1.5 gives 99, exactly 2 or 3 gives 86, and exactly 4 gives 85. A PrFact of 0
            ' or below, strictly between 2 and 3 (say 2.5), strictly between 3 and 4, or above 4
            ' leaves the row at 0.
            Execute("UPDATE SetFeeds SET FattyAcidDigPct=99 WHERE PrFact>0 AND PrFact<2 AND FattyAcidDigPct=0")
            Execute("UPDATE SetFeeds SET FattyAcidDigPct=86 WHERE PrFact=2 AND FattyAcidDigPct=0")
            Execute("UPDATE SetFeeds SET FattyAcidDigPct=86 WHERE PrFact=3 AND FattyAcidDigPct=0")
            Execute("UPDATE SetFeeds SET FattyAcidDigPct=85 WHERE PrFact=4 AND FattyAcidDigPct=0")
        End If

        ' This block and the next only add columns; they delete and rewrite nothing.
        If Repository.VersionToInteger(CurrVersion) < Repository.VersionToInteger("1.5.0") Then
            'Ver 1.5.0
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='AppSetup' AND syscolumns.name='ColorCode'", 0) = 0 Then
                ' ColorCode and FontSize are NOT NULL with defaults, so existing AppSetup rows get
                ' 1 and '10pt' as the columns are added. FontSize holds at most five characters,
                ' enough for values like '10pt' or '12pt'.
                Execute("ALTER TABLE AppSetup ADD ColorCode bit NOT NULL DEFAULT ((1))")
            End If
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='AppSetup' AND syscolumns.name='FontSize'", 0) = 0 Then
                Execute("ALTER TABLE AppSetup ADD FontSize varchar(5) NOT NULL DEFAULT ('10pt')")
            End If
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='AppTranslations' AND syscolumns.name='TransSpanish'", 0) = 0 Then
                ' TransSpanish is nullable with no default, so every existing translation row has
                ' NULL here. The same goes for any later insert that names only TransRef and
                ' TransEnglish.
                Execute("ALTER TABLE AppTranslations ADD TransSpanish varchar(8000)")
            End If
        End If

        ' ComputerID is nullable, so existing AppSetup rows hold NULL. The check and the add share
        ' one line but follow the same add-only-if-absent rule.
        If Repository.VersionToInteger(CurrVersion) < Repository.VersionToInteger("1.5.1") Then
            'Ver 1.5.1
            If DataValue("SELECT COUNT(*) FROM sysobjects, syscolumns WHERE sysobjects.id=syscolumns.id AND sysobjects.name='AppSetup' AND syscolumns.name='ComputerID'", 0) = 0 Then Execute("ALTER TABLE AppSetup ADD ComputerID varchar(100)")
        End If

        ' Exit Sub stops a successful run from falling through into ErrorHandler and logging an
        ' error that never happened.
        Exit Sub

ErrorHandler:
        ' The method's name is passed to Logging.LogError along with Err.Erl and the Err.Number
        ' and Err.Description of the statement that failed.
        Logging.LogError("DB_SQLExpress.dbMaintenance.UpdateRepository Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' A database last opened by an older program version takes the Commercial feeds shipped
    ''' with this one.
    ''' </summary>
    Private Sub UpdateCommercialFeeds(ByVal CurrentVersion As String)
        ' Application.ProductVersion is the version of the running program. A stored 1.5.0 under a
        ' 1.5.1 program triggers the commercial refresh, while equal versions skip the call.
        If Repository.VersionToInteger(CurrentVersion) < Repository.VersionToInteger(Application.ProductVersion) Then DB_CustomZip.UpdateLibraryFeeds(Me, "Commercial", True)
    End Sub

    ''' <summary>
    ''' Standard feeds shipped with the program that the database lacks are added; those it holds
    ''' keep their edits.
    ''' </summary>
    Private Sub UpdateStandardFeeds()
        ' Unlike the commercial refresh, this call has no version test, so every call passes the
        ' Standard library to UpdateLibraryFeeds. It uses False as the third argument, where the
        ' commercial call passes True.
        DB_CustomZip.UpdateLibraryFeeds(Me, "Standard", False)
    End Sub

End Class

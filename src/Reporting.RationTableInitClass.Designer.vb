Option Strict Off
Option Explicit On

Partial Public Class Reporting
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RationDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCatalogID = New Global.System.Data.DataColumn("CatalogID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCatalogID)
            Me.columnCatalogName = New Global.System.Data.DataColumn("CatalogName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCatalogName)
            Me.columnRationID = New Global.System.Data.DataColumn("RationID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRationID)
            Me.columnRationDate = New Global.System.Data.DataColumn("RationDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRationDate)
            Me.columnRationName = New Global.System.Data.DataColumn("RationName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRationName)
            Me.columnRationComment = New Global.System.Data.DataColumn("RationComment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRationComment)
            Me.columnClientRef = New Global.System.Data.DataColumn("ClientRef", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientRef)
            Me.columnClientName = New Global.System.Data.DataColumn("ClientName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientName)
            Me.columnMillRef = New Global.System.Data.DataColumn("MillRef", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMillRef)
            Me.columnMillName = New Global.System.Data.DataColumn("MillName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMillName)
            Me.columnPreparedBy = New Global.System.Data.DataColumn("PreparedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPreparedBy)
            Me.columnPreparedFor = New Global.System.Data.DataColumn("PreparedFor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPreparedFor)
            Me.columnCurrencySymbol = New Global.System.Data.DataColumn("CurrencySymbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrencySymbol)
            Me.columnRequirement = New Global.System.Data.DataColumn("Requirement", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRequirement)
            Me.columnAmountUOM = New Global.System.Data.DataColumn("AmountUOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmountUOM)
            Me.columnEnergyUOM = New Global.System.Data.DataColumn("EnergyUOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEnergyUOM)
            Me.columnCalculateNel = New Global.System.Data.DataColumn("CalculateNel", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCalculateNel)
            Me.columnAdjustMP = New Global.System.Data.DataColumn("AdjustMP", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdjustMP)
            Me.columnAdjustRDP = New Global.System.Data.DataColumn("AdjustRDP", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdjustRDP)
            Me.columnBreedType = New Global.System.Data.DataColumn("BreedType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBreedType)
            Me.columnBreedName = New Global.System.Data.DataColumn("BreedName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBreedName)
            Me.columnBodyWeight = New Global.System.Data.DataColumn("BodyWeight", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBodyWeight)
            Me.columnBodyCondScore = New Global.System.Data.DataColumn("BodyCondScore", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBodyCondScore)
            Me.columnLactationNo = New Global.System.Data.DataColumn("LactationNo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLactationNo)
            Me.columnMilkPrice = New Global.System.Data.DataColumn("MilkPrice", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMilkPrice)
            Me.columnMilkProduction = New Global.System.Data.DataColumn("MilkProduction", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMilkProduction)
            Me.columnMilkFatPct = New Global.System.Data.DataColumn("MilkFatPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMilkFatPct)
            Me.columnMilkProteinPct = New Global.System.Data.DataColumn("MilkProteinPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMilkProteinPct)
            Me.columnDaysInMilk = New Global.System.Data.DataColumn("DaysInMilk", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDaysInMilk)
            Me.columnDaysToCalf = New Global.System.Data.DataColumn("DaysToCalf", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDaysToCalf)
            Me.columnAgeInMonths = New Global.System.Data.DataColumn("AgeInMonths", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAgeInMonths)
            Me.columnAgeAtFresh = New Global.System.Data.DataColumn("AgeAtFresh", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAgeAtFresh)
            Me.columnCustom01_Name = New Global.System.Data.DataColumn("Custom01_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom01_Name)
            Me.columnCustom01_UOM = New Global.System.Data.DataColumn("Custom01_UOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom01_UOM)
            Me.columnCustom02_Name = New Global.System.Data.DataColumn("Custom02_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom02_Name)
            Me.columnCustom02_UOM = New Global.System.Data.DataColumn("Custom02_UOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom02_UOM)
            Me.columnCustom03_Name = New Global.System.Data.DataColumn("Custom03_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom03_Name)
            Me.columnCustom03_UOM = New Global.System.Data.DataColumn("Custom03_UOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom03_UOM)
            Me.columnCustom04_Name = New Global.System.Data.DataColumn("Custom04_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom04_Name)
            Me.columnCustom04_UOM = New Global.System.Data.DataColumn("Custom04_UOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom04_UOM)
            Me.columnCustom05_Name = New Global.System.Data.DataColumn("Custom05_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom05_Name)
            Me.columnCustom05_UOM = New Global.System.Data.DataColumn("Custom05_UOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom05_UOM)
            Me.columnCustom06_Name = New Global.System.Data.DataColumn("Custom06_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom06_Name)
            Me.columnCustom06_UOM = New Global.System.Data.DataColumn("Custom06_UOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom06_UOM)
            Me.columnCustom07_Name = New Global.System.Data.DataColumn("Custom07_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom07_Name)
            Me.columnCustom07_UOM = New Global.System.Data.DataColumn("Custom07_UOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom07_UOM)
            Me.columnCustom08_Name = New Global.System.Data.DataColumn("Custom08_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom08_Name)
            Me.columnCustom08_UOM = New Global.System.Data.DataColumn("Custom08_UOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom08_UOM)
            Me.columnCustom09_Name = New Global.System.Data.DataColumn("Custom09_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom09_Name)
            Me.columnCustom09_UOM = New Global.System.Data.DataColumn("Custom09_UOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom09_UOM)
            Me.columnCustom10_Name = New Global.System.Data.DataColumn("Custom10_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom10_Name)
            Me.columnCustom10_UOM = New Global.System.Data.DataColumn("Custom10_UOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom10_UOM)
            Me.columnFeedID = New Global.System.Data.DataColumn("FeedID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFeedID)
            Me.columnFeedOrder = New Global.System.Data.DataColumn("FeedOrder", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFeedOrder)
            Me.columnFeedMixed = New Global.System.Data.DataColumn("FeedMixed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFeedMixed)
            Me.columnFeedSource = New Global.System.Data.DataColumn("FeedSource", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFeedSource)
            Me.columnFeedRef = New Global.System.Data.DataColumn("FeedRef", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFeedRef)
            Me.columnFeedName = New Global.System.Data.DataColumn("FeedName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFeedName)
            Me.columnFeedType = New Global.System.Data.DataColumn("FeedType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFeedType)
            Me.columnFeedClass = New Global.System.Data.DataColumn("FeedClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFeedClass)
            Me.columnStocked = New Global.System.Data.DataColumn("Stocked", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStocked)
            Me.columnMixRef = New Global.System.Data.DataColumn("MixRef", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMixRef)
            Me.columnMixDate = New Global.System.Data.DataColumn("MixDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMixDate)
            Me.columnMixName = New Global.System.Data.DataColumn("MixName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMixName)
            Me.columnAcetateAmt = New Global.System.Data.DataColumn("AcetateAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAcetateAmt)
            Me.columnADFPct = New Global.System.Data.DataColumn("ADFPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADFPct)
            Me.columnADICPPct = New Global.System.Data.DataColumn("ADICPPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADICPPct)
            Me.columnAftRat = New Global.System.Data.DataColumn("AftRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAftRat)
            Me.columnArgF1 = New Global.System.Data.DataColumn("ArgF1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArgF1)
            Me.columnArgF2 = New Global.System.Data.DataColumn("ArgF2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArgF2)
            Me.columnArgPct = New Global.System.Data.DataColumn("ArgPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArgPct)
            Me.columnAsFedAmt = New Global.System.Data.DataColumn("AsFedAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAsFedAmt)
            Me.columnAsFedCon = New Global.System.Data.DataColumn("AsFedCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAsFedCon)
            Me.columnAshPct = New Global.System.Data.DataColumn("AshPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAshPct)
            Me.columnBiotinRat = New Global.System.Data.DataColumn("BiotinRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBiotinRat)
            Me.columnButyrateAmt = New Global.System.Data.DataColumn("ButyrateAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnButyrateAmt)
            Me.columnC120Pct = New Global.System.Data.DataColumn("C120Pct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC120Pct)
            Me.columnC140Pct = New Global.System.Data.DataColumn("C140Pct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC140Pct)
            Me.columnC160Pct = New Global.System.Data.DataColumn("C160Pct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC160Pct)
            Me.columnC161Pct = New Global.System.Data.DataColumn("C161Pct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC161Pct)
            Me.columnC180Pct = New Global.System.Data.DataColumn("C180Pct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC180Pct)
            Me.columnC181Pct = New Global.System.Data.DataColumn("C181Pct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC181Pct)
            Me.columnC182Pct = New Global.System.Data.DataColumn("C182Pct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC182Pct)
            Me.columnC183Pct = New Global.System.Data.DataColumn("C183Pct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC183Pct)
            Me.columnCaPct = New Global.System.Data.DataColumn("CaPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCaPct)
            Me.columnCaroteneRat = New Global.System.Data.DataColumn("CaroteneRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCaroteneRat)
            Me.columnCholineRat = New Global.System.Data.DataColumn("CholineRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCholineRat)
            Me.columnClPct = New Global.System.Data.DataColumn("ClPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClPct)
            Me.columnCoRat = New Global.System.Data.DataColumn("CoRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCoRat)
            Me.columnCostUOM = New Global.System.Data.DataColumn("CostUOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostUOM)
            Me.columnCostAmt = New Global.System.Data.DataColumn("CostAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostAmt)
            Me.columnCostCP = New Global.System.Data.DataColumn("CostCP", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostCP)
            Me.columnCostAsFed = New Global.System.Data.DataColumn("CostAsFed", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostAsFed)
            Me.columnCostDM = New Global.System.Data.DataColumn("CostDM", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostDM)
            Me.columnCostLys = New Global.System.Data.DataColumn("CostLys", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostLys)
            Me.columnCostMet = New Global.System.Data.DataColumn("CostMet", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostMet)
            Me.columnCostNDF = New Global.System.Data.DataColumn("CostNDF", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostNDF)
            Me.columnCostNel = New Global.System.Data.DataColumn("CostNel", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostNel)
            Me.columnCostTon = New Global.System.Data.DataColumn("CostTon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostTon)
            Me.columnCPPct = New Global.System.Data.DataColumn("CPPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCPPct)
            Me.columnCuRat = New Global.System.Data.DataColumn("CuRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCuRat)
            Me.columnDMAmt = New Global.System.Data.DataColumn("DMAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDMAmt)
            Me.columnDMPct = New Global.System.Data.DataColumn("DMPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDMPct)
            Me.columnDMCon = New Global.System.Data.DataColumn("DMCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDMCon)
            Me.columnDonRat = New Global.System.Data.DataColumn("DonRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDonRat)
            Me.columnFatPct = New Global.System.Data.DataColumn("FatPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatPct)
            Me.columnFatOPct = New Global.System.Data.DataColumn("FatOPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatOPct)
            Me.columnFatSPct = New Global.System.Data.DataColumn("FatSPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatSPct)
            Me.columnFatUPct = New Global.System.Data.DataColumn("FatUPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatUPct)
            Me.columnFattyAcidPct = New Global.System.Data.DataColumn("FattyAcidPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFattyAcidPct)
            Me.columnFattyAcidDigPct = New Global.System.Data.DataColumn("FattyAcidDigPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFattyAcidDigPct)
            Me.columnFeRat = New Global.System.Data.DataColumn("FeRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFeRat)
            Me.columnFolicAcidRat = New Global.System.Data.DataColumn("FolicAcidRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFolicAcidRat)
            Me.columnFumRat = New Global.System.Data.DataColumn("FumRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFumRat)
            Me.columnGlucoseAmt = New Global.System.Data.DataColumn("GlucoseAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGlucoseAmt)
            Me.columnHisF1 = New Global.System.Data.DataColumn("HisF1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHisF1)
            Me.columnHisF2 = New Global.System.Data.DataColumn("HisF2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHisF2)
            Me.columnHisPct = New Global.System.Data.DataColumn("HisPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHisPct)
            Me.columnIRat = New Global.System.Data.DataColumn("IRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIRat)
            Me.columnIleF1 = New Global.System.Data.DataColumn("IleF1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIleF1)
            Me.columnIleF2 = New Global.System.Data.DataColumn("IleF2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIleF2)
            Me.columnIlePct = New Global.System.Data.DataColumn("IlePct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIlePct)
            Me.columnISOAmt = New Global.System.Data.DataColumn("ISOAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnISOAmt)
            Me.columnKPct = New Global.System.Data.DataColumn("KPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKPct)
            Me.columnLenPct = New Global.System.Data.DataColumn("LenPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLenPct)
            Me.columnLeuF1 = New Global.System.Data.DataColumn("LeuF1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLeuF1)
            Me.columnLeuF2 = New Global.System.Data.DataColumn("LeuF2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLeuF2)
            Me.columnLeuPct = New Global.System.Data.DataColumn("LeuPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLeuPct)
            Me.columnLigninPct = New Global.System.Data.DataColumn("LigninPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLigninPct)
            Me.columnLimitAmt = New Global.System.Data.DataColumn("LimitAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLimitAmt)
            Me.columnLysF1 = New Global.System.Data.DataColumn("LysF1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLysF1)
            Me.columnLysF2 = New Global.System.Data.DataColumn("LysF2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLysF2)
            Me.columnLysPct = New Global.System.Data.DataColumn("LysPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLysPct)
            Me.columnMetF1 = New Global.System.Data.DataColumn("MetF1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetF1)
            Me.columnMetF2 = New Global.System.Data.DataColumn("MetF2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetF2)
            Me.columnMetPct = New Global.System.Data.DataColumn("MetPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetPct)
            Me.columnMgPct = New Global.System.Data.DataColumn("MgPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMgPct)
            Me.columnMnRat = New Global.System.Data.DataColumn("MnRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMnRat)
            Me.columnNaPct = New Global.System.Data.DataColumn("NaPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaPct)
            Me.columnNDFPct = New Global.System.Data.DataColumn("NDFPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDFPct)
            Me.columnNDFAmt = New Global.System.Data.DataColumn("NDFAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDFAmt)
            Me.columnNDFDigPct = New Global.System.Data.DataColumn("NDFDigPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDFDigPct)
            Me.columnNDFDigAmt = New Global.System.Data.DataColumn("NDFDigAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDFDigAmt)
            Me.columnNDFEffPct = New Global.System.Data.DataColumn("NDFEffPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDFEffPct)
            Me.columnNDF00to01Pct = New Global.System.Data.DataColumn("NDF00to01Pct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDF00to01Pct)
            Me.columnNDF01to08Pct = New Global.System.Data.DataColumn("NDF01to08Pct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDF01to08Pct)
            Me.columnNDF08to19Pct = New Global.System.Data.DataColumn("NDF08to19Pct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDF08to19Pct)
            Me.columnNDF19to99Pct = New Global.System.Data.DataColumn("NDF19to99Pct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDF19to99Pct)
            Me.columnNDICPPct = New Global.System.Data.DataColumn("NDICPPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDICPPct)
            Me.columnNegEnr = New Global.System.Data.DataColumn("NegEnr", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNegEnr)
            Me.columnNelEnr = New Global.System.Data.DataColumn("NelEnr", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNelEnr)
            Me.columnNemEnr = New Global.System.Data.DataColumn("NemEnr", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNemEnr)
            Me.columnNFCAmt = New Global.System.Data.DataColumn("NFCAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNFCAmt)
            Me.columnNFCPct = New Global.System.Data.DataColumn("NFCPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNFCPct)
            Me.columnNFCDigPct = New Global.System.Data.DataColumn("NFCDigPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNFCDigPct)
            Me.columnNiacinRat = New Global.System.Data.DataColumn("NiacinRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNiacinRat)
            Me.columnOchRat = New Global.System.Data.DataColumn("OchRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOchRat)
            Me.columnOmegaPct = New Global.System.Data.DataColumn("OmegaPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOmegaPct)
            Me.columnPrFact = New Global.System.Data.DataColumn("PrFact", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrFact)
            Me.columnPheF1 = New Global.System.Data.DataColumn("PheF1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPheF1)
            Me.columnPheF2 = New Global.System.Data.DataColumn("PheF2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPheF2)
            Me.columnPhePct = New Global.System.Data.DataColumn("PhePct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhePct)
            Me.columnPPct = New Global.System.Data.DataColumn("PPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPPct)
            Me.columnPropionateAmt = New Global.System.Data.DataColumn("PropionateAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPropionateAmt)
            Me.columnProteinDigPct = New Global.System.Data.DataColumn("ProteinDigPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProteinDigPct)
            Me.columnRDPPct = New Global.System.Data.DataColumn("RDPPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRDPPct)
            Me.columnRDPAmt = New Global.System.Data.DataColumn("RDPAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRDPAmt)
            Me.columnRDPUreaPct = New Global.System.Data.DataColumn("RDPUreaPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRDPUreaPct)
            Me.columnRDPUreaAmt = New Global.System.Data.DataColumn("RDPUreaAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRDPUreaAmt)
            Me.columnRUPPct = New Global.System.Data.DataColumn("RUPPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRUPPct)
            Me.columnRUPDigPct = New Global.System.Data.DataColumn("RUPDigPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRUPDigPct)
            Me.columnSPct = New Global.System.Data.DataColumn("SPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSPct)
            Me.columnSeRat = New Global.System.Data.DataColumn("SeRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeRat)
            Me.columnSIPPct = New Global.System.Data.DataColumn("SIPPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIPPct)
            Me.columnSolNDPct = New Global.System.Data.DataColumn("SolNDPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSolNDPct)
            Me.columnStarchPct = New Global.System.Data.DataColumn("StarchPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStarchPct)
            Me.columnStarchAmt = New Global.System.Data.DataColumn("StarchAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStarchAmt)
            Me.columnStarchDegPct = New Global.System.Data.DataColumn("StarchDegPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStarchDegPct)
            Me.columnStarchDegAmt = New Global.System.Data.DataColumn("StarchDegAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStarchDegAmt)
            Me.columnStarchDigPct = New Global.System.Data.DataColumn("StarchDigPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStarchDigPct)
            Me.columnSugarPct = New Global.System.Data.DataColumn("SugarPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSugarPct)
            Me.columnT2Rat = New Global.System.Data.DataColumn("T2Rat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT2Rat)
            Me.columnTDNPct = New Global.System.Data.DataColumn("TDNPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTDNPct)
            Me.columnThrF1 = New Global.System.Data.DataColumn("ThrF1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThrF1)
            Me.columnThrF2 = New Global.System.Data.DataColumn("ThrF2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThrF2)
            Me.columnThrPct = New Global.System.Data.DataColumn("ThrPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThrPct)
            Me.columnTrpF1 = New Global.System.Data.DataColumn("TrpF1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrpF1)
            Me.columnTrpF2 = New Global.System.Data.DataColumn("TrpF2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrpF2)
            Me.columnTrpPct = New Global.System.Data.DataColumn("TrpPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrpPct)
            Me.columnValF1 = New Global.System.Data.DataColumn("ValF1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValF1)
            Me.columnValF2 = New Global.System.Data.DataColumn("ValF2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValF2)
            Me.columnValPct = New Global.System.Data.DataColumn("ValPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValPct)
            Me.columnVFAPct = New Global.System.Data.DataColumn("VFAPct", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVFAPct)
            Me.columnVFAAmt = New Global.System.Data.DataColumn("VFAAmt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVFAAmt)
            Me.columnVitARat = New Global.System.Data.DataColumn("VitARat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVitARat)
            Me.columnVitDRat = New Global.System.Data.DataColumn("VitDRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVitDRat)
            Me.columnVitERat = New Global.System.Data.DataColumn("VitERat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVitERat)
            Me.columnZarRat = New Global.System.Data.DataColumn("ZarRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZarRat)
            Me.columnZnRat = New Global.System.Data.DataColumn("ZnRat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZnRat)
            Me.columnCustom01 = New Global.System.Data.DataColumn("Custom01", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom01)
            Me.columnCustom02 = New Global.System.Data.DataColumn("Custom02", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom02)
            Me.columnCustom03 = New Global.System.Data.DataColumn("Custom03", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom03)
            Me.columnCustom04 = New Global.System.Data.DataColumn("Custom04", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom04)
            Me.columnCustom05 = New Global.System.Data.DataColumn("Custom05", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom05)
            Me.columnCustom06 = New Global.System.Data.DataColumn("Custom06", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom06)
            Me.columnCustom07 = New Global.System.Data.DataColumn("Custom07", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom07)
            Me.columnCustom08 = New Global.System.Data.DataColumn("Custom08", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom08)
            Me.columnCustom09 = New Global.System.Data.DataColumn("Custom09", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom09)
            Me.columnCustom10 = New Global.System.Data.DataColumn("Custom10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom10)
            Me.columnAcetateCon = New Global.System.Data.DataColumn("AcetateCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAcetateCon)
            Me.columnAcetateTot = New Global.System.Data.DataColumn("AcetateTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAcetateTot)
            Me.columnADFCon = New Global.System.Data.DataColumn("ADFCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADFCon)
            Me.columnADFReq = New Global.System.Data.DataColumn("ADFReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADFReq)
            Me.columnADFTot = New Global.System.Data.DataColumn("ADFTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADFTot)
            Me.columnADFDif = New Global.System.Data.DataColumn("ADFDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADFDif)
            Me.columnADICPCon = New Global.System.Data.DataColumn("ADICPCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADICPCon)
            Me.columnADICPTot = New Global.System.Data.DataColumn("ADICPTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADICPTot)
            Me.columnAftCon = New Global.System.Data.DataColumn("AftCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAftCon)
            Me.columnAftMax = New Global.System.Data.DataColumn("AftMax", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAftMax)
            Me.columnAftTot = New Global.System.Data.DataColumn("AftTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAftTot)
            Me.columnArgCon = New Global.System.Data.DataColumn("ArgCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArgCon)
            Me.columnArgReq = New Global.System.Data.DataColumn("ArgReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArgReq)
            Me.columnArgTot = New Global.System.Data.DataColumn("ArgTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArgTot)
            Me.columnArgDif = New Global.System.Data.DataColumn("ArgDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArgDif)
            Me.columnAsFedTot = New Global.System.Data.DataColumn("AsFedTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAsFedTot)
            Me.columnAshCon = New Global.System.Data.DataColumn("AshCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAshCon)
            Me.columnAshTot = New Global.System.Data.DataColumn("AshTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAshTot)
            Me.columnBiotinCon = New Global.System.Data.DataColumn("BiotinCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBiotinCon)
            Me.columnBiotinTot = New Global.System.Data.DataColumn("BiotinTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBiotinTot)
            Me.columnButyrateCon = New Global.System.Data.DataColumn("ButyrateCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnButyrateCon)
            Me.columnButyrateTot = New Global.System.Data.DataColumn("ButyrateTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnButyrateTot)
            Me.columnC120Con = New Global.System.Data.DataColumn("C120Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC120Con)
            Me.columnC120Tot = New Global.System.Data.DataColumn("C120Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC120Tot)
            Me.columnC140Con = New Global.System.Data.DataColumn("C140Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC140Con)
            Me.columnC140Tot = New Global.System.Data.DataColumn("C140Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC140Tot)
            Me.columnC160Con = New Global.System.Data.DataColumn("C160Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC160Con)
            Me.columnC160Tot = New Global.System.Data.DataColumn("C160Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC160Tot)
            Me.columnC161Con = New Global.System.Data.DataColumn("C161Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC161Con)
            Me.columnC161Tot = New Global.System.Data.DataColumn("C161Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC161Tot)
            Me.columnC180Con = New Global.System.Data.DataColumn("C180Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC180Con)
            Me.columnC180Tot = New Global.System.Data.DataColumn("C180Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC180Tot)
            Me.columnC181Con = New Global.System.Data.DataColumn("C181Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC181Con)
            Me.columnC181Tot = New Global.System.Data.DataColumn("C181Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC181Tot)
            Me.columnC182Con = New Global.System.Data.DataColumn("C182Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC182Con)
            Me.columnC182Tot = New Global.System.Data.DataColumn("C182Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC182Tot)
            Me.columnC183Con = New Global.System.Data.DataColumn("C183Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC183Con)
            Me.columnC183Tot = New Global.System.Data.DataColumn("C183Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC183Tot)
            Me.columnCaCon = New Global.System.Data.DataColumn("CaCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCaCon)
            Me.columnCaReq = New Global.System.Data.DataColumn("CaReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCaReq)
            Me.columnCaTot = New Global.System.Data.DataColumn("CaTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCaTot)
            Me.columnCaDif = New Global.System.Data.DataColumn("CaDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCaDif)
            Me.columnCaroteneCon = New Global.System.Data.DataColumn("CaroteneCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCaroteneCon)
            Me.columnCaroteneTot = New Global.System.Data.DataColumn("CaroteneTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCaroteneTot)
            Me.columnCholineCon = New Global.System.Data.DataColumn("CholineCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCholineCon)
            Me.columnCholineTot = New Global.System.Data.DataColumn("CholineTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCholineTot)
            Me.columnClCon = New Global.System.Data.DataColumn("ClCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClCon)
            Me.columnClReq = New Global.System.Data.DataColumn("ClReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClReq)
            Me.columnClTot = New Global.System.Data.DataColumn("ClTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClTot)
            Me.columnClDif = New Global.System.Data.DataColumn("ClDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClDif)
            Me.columnCoCon = New Global.System.Data.DataColumn("CoCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCoCon)
            Me.columnCoReq = New Global.System.Data.DataColumn("CoReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCoReq)
            Me.columnCoTot = New Global.System.Data.DataColumn("CoTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCoTot)
            Me.columnCoDif = New Global.System.Data.DataColumn("CoDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCoDif)
            Me.columnCostCon = New Global.System.Data.DataColumn("CostCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostCon)
            Me.columnCostTot = New Global.System.Data.DataColumn("CostTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostTot)
            Me.columnCostPurchaseTot = New Global.System.Data.DataColumn("CostPurchaseTot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostPurchaseTot)
            Me.columnCostMilk = New Global.System.Data.DataColumn("CostMilk", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostMilk)
            Me.columnCostMargin = New Global.System.Data.DataColumn("CostMargin", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostMargin)
            Me.columnCPCon = New Global.System.Data.DataColumn("CPCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCPCon)
            Me.columnCPReq = New Global.System.Data.DataColumn("CPReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCPReq)
            Me.columnCPTot = New Global.System.Data.DataColumn("CPTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCPTot)
            Me.columnCPDif = New Global.System.Data.DataColumn("CPDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCPDif)
            Me.columnCuCon = New Global.System.Data.DataColumn("CuCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCuCon)
            Me.columnCuReq = New Global.System.Data.DataColumn("CuReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCuReq)
            Me.columnCuTot = New Global.System.Data.DataColumn("CuTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCuTot)
            Me.columnCuDif = New Global.System.Data.DataColumn("CuDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCuDif)
            Me.columnDMReq = New Global.System.Data.DataColumn("DMReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDMReq)
            Me.columnDMAmtTot = New Global.System.Data.DataColumn("DMAmtTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDMAmtTot)
            Me.columnDMPctTot = New Global.System.Data.DataColumn("DMPctTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDMPctTot)
            Me.columnDMDif = New Global.System.Data.DataColumn("DMDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDMDif)
            Me.columnDonCon = New Global.System.Data.DataColumn("DonCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDonCon)
            Me.columnDonMax = New Global.System.Data.DataColumn("DonMax", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDonMax)
            Me.columnDonTot = New Global.System.Data.DataColumn("DonTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDonTot)
            Me.columnDonDif = New Global.System.Data.DataColumn("DonDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDonDif)
            Me.columnFatCon = New Global.System.Data.DataColumn("FatCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatCon)
            Me.columnFatReq = New Global.System.Data.DataColumn("FatReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatReq)
            Me.columnFatTot = New Global.System.Data.DataColumn("FatTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatTot)
            Me.columnFatDif = New Global.System.Data.DataColumn("FatDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatDif)
            Me.columnFatOCon = New Global.System.Data.DataColumn("FatOCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatOCon)
            Me.columnFatOTot = New Global.System.Data.DataColumn("FatOTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatOTot)
            Me.columnFatSCon = New Global.System.Data.DataColumn("FatSCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatSCon)
            Me.columnFatSTot = New Global.System.Data.DataColumn("FatSTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatSTot)
            Me.columnFatUCon = New Global.System.Data.DataColumn("FatUCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatUCon)
            Me.columnFatUTot = New Global.System.Data.DataColumn("FatUTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatUTot)
            Me.columnFattyAcidCon = New Global.System.Data.DataColumn("FattyAcidCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFattyAcidCon)
            Me.columnFattyAcidTot = New Global.System.Data.DataColumn("FattyAcidTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFattyAcidTot)
            Me.columnFattyAcidDigTot = New Global.System.Data.DataColumn("FattyAcidDigTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFattyAcidDigTot)
            Me.columnFeCon = New Global.System.Data.DataColumn("FeCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFeCon)
            Me.columnFeReq = New Global.System.Data.DataColumn("FeReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFeReq)
            Me.columnFeTot = New Global.System.Data.DataColumn("FeTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFeTot)
            Me.columnFeDif = New Global.System.Data.DataColumn("FeDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFeDif)
            Me.columnFolicAcidCon = New Global.System.Data.DataColumn("FolicAcidCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFolicAcidCon)
            Me.columnFolicAcidTot = New Global.System.Data.DataColumn("FolicAcidTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFolicAcidTot)
            Me.columnFumCon = New Global.System.Data.DataColumn("FumCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFumCon)
            Me.columnFumMax = New Global.System.Data.DataColumn("FumMax", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFumMax)
            Me.columnFumTot = New Global.System.Data.DataColumn("FumTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFumTot)
            Me.columnFumDif = New Global.System.Data.DataColumn("FumDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFumDif)
            Me.columnGlucoseCon = New Global.System.Data.DataColumn("GlucoseCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGlucoseCon)
            Me.columnGlucoseReq = New Global.System.Data.DataColumn("GlucoseReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGlucoseReq)
            Me.columnGlucoseTot = New Global.System.Data.DataColumn("GlucoseTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGlucoseTot)
            Me.columnGlucoseDif = New Global.System.Data.DataColumn("GlucoseDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGlucoseDif)
            Me.columnHisCon = New Global.System.Data.DataColumn("HisCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHisCon)
            Me.columnHisReq = New Global.System.Data.DataColumn("HisReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHisReq)
            Me.columnHisTot = New Global.System.Data.DataColumn("HisTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHisTot)
            Me.columnHisDif = New Global.System.Data.DataColumn("HisDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHisDif)
            Me.columnICon = New Global.System.Data.DataColumn("ICon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnICon)
            Me.columnIReq = New Global.System.Data.DataColumn("IReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIReq)
            Me.columnITot = New Global.System.Data.DataColumn("ITot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnITot)
            Me.columnIDif = New Global.System.Data.DataColumn("IDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDif)
            Me.columnIleCon = New Global.System.Data.DataColumn("IleCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIleCon)
            Me.columnIleReq = New Global.System.Data.DataColumn("IleReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIleReq)
            Me.columnIleTot = New Global.System.Data.DataColumn("IleTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIleTot)
            Me.columnIleDif = New Global.System.Data.DataColumn("IleDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIleDif)
            Me.columnISOCon = New Global.System.Data.DataColumn("ISOCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnISOCon)
            Me.columnISOTot = New Global.System.Data.DataColumn("ISOTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnISOTot)
            Me.columnKCon = New Global.System.Data.DataColumn("KCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKCon)
            Me.columnKReq = New Global.System.Data.DataColumn("KReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKReq)
            Me.columnKTot = New Global.System.Data.DataColumn("KTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKTot)
            Me.columnKDif = New Global.System.Data.DataColumn("KDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKDif)
            Me.columnLeuCon = New Global.System.Data.DataColumn("LeuCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLeuCon)
            Me.columnLeuReq = New Global.System.Data.DataColumn("LeuReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLeuReq)
            Me.columnLeuTot = New Global.System.Data.DataColumn("LeuTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLeuTot)
            Me.columnLeuDif = New Global.System.Data.DataColumn("LeuDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLeuDif)
            Me.columnLigninCon = New Global.System.Data.DataColumn("LigninCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLigninCon)
            Me.columnLigninTot = New Global.System.Data.DataColumn("LigninTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLigninTot)
            Me.columnLysCon = New Global.System.Data.DataColumn("LysCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLysCon)
            Me.columnLysReq = New Global.System.Data.DataColumn("LysReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLysReq)
            Me.columnLysTot = New Global.System.Data.DataColumn("LysTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLysTot)
            Me.columnLysDif = New Global.System.Data.DataColumn("LysDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLysDif)
            Me.columnMcrbCPTot = New Global.System.Data.DataColumn("McrbCPTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMcrbCPTot)
            Me.columnMetCon = New Global.System.Data.DataColumn("MetCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetCon)
            Me.columnMetReq = New Global.System.Data.DataColumn("MetReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetReq)
            Me.columnMetTot = New Global.System.Data.DataColumn("MetTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetTot)
            Me.columnMetDif = New Global.System.Data.DataColumn("MetDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetDif)
            Me.columnMgCon = New Global.System.Data.DataColumn("MgCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMgCon)
            Me.columnMgReq = New Global.System.Data.DataColumn("MgReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMgReq)
            Me.columnMgTot = New Global.System.Data.DataColumn("MgTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMgTot)
            Me.columnMgDif = New Global.System.Data.DataColumn("MgDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMgDif)
            Me.columnMnCon = New Global.System.Data.DataColumn("MnCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMnCon)
            Me.columnMnReq = New Global.System.Data.DataColumn("MnReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMnReq)
            Me.columnMnTot = New Global.System.Data.DataColumn("MnTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMnTot)
            Me.columnMnDif = New Global.System.Data.DataColumn("MnDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMnDif)
            Me.columnMPReq = New Global.System.Data.DataColumn("MPReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPReq)
            Me.columnMPTot = New Global.System.Data.DataColumn("MPTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPTot)
            Me.columnMPDif = New Global.System.Data.DataColumn("MPDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPDif)
            Me.columnNaCon = New Global.System.Data.DataColumn("NaCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaCon)
            Me.columnNaReq = New Global.System.Data.DataColumn("NaReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaReq)
            Me.columnNaTot = New Global.System.Data.DataColumn("NaTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaTot)
            Me.columnNaDif = New Global.System.Data.DataColumn("NaDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaDif)
            Me.columnNDFCon = New Global.System.Data.DataColumn("NDFCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDFCon)
            Me.columnNDFReq = New Global.System.Data.DataColumn("NDFReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDFReq)
            Me.columnNDFTot = New Global.System.Data.DataColumn("NDFTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDFTot)
            Me.columnNDFDif = New Global.System.Data.DataColumn("NDFDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDFDif)
            Me.columnNDFDigCon = New Global.System.Data.DataColumn("NDFDigCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDFDigCon)
            Me.columnNDFDigTot = New Global.System.Data.DataColumn("NDFDigTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDFDigTot)
            Me.columnNDFEffCon = New Global.System.Data.DataColumn("NDFEffCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDFEffCon)
            Me.columnNDFEffReq = New Global.System.Data.DataColumn("NDFEffReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDFEffReq)
            Me.columnNDFEffTot = New Global.System.Data.DataColumn("NDFEffTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDFEffTot)
            Me.columnNDFEffDif = New Global.System.Data.DataColumn("NDFEffDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDFEffDif)
            Me.columnNDFForTot = New Global.System.Data.DataColumn("NDFForTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDFForTot)
            Me.columnNDF00to01Con = New Global.System.Data.DataColumn("NDF00to01Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDF00to01Con)
            Me.columnNDF00to01Tot = New Global.System.Data.DataColumn("NDF00to01Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDF00to01Tot)
            Me.columnNDF01to08Con = New Global.System.Data.DataColumn("NDF01to08Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDF01to08Con)
            Me.columnNDF01to08Tot = New Global.System.Data.DataColumn("NDF01to08Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDF01to08Tot)
            Me.columnNDF08to19Con = New Global.System.Data.DataColumn("NDF08to19Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDF08to19Con)
            Me.columnNDF08to19Tot = New Global.System.Data.DataColumn("NDF08to19Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDF08to19Tot)
            Me.columnNDF19to99Con = New Global.System.Data.DataColumn("NDF19to99Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDF19to99Con)
            Me.columnNDF19to99Tot = New Global.System.Data.DataColumn("NDF19to99Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDF19to99Tot)
            Me.columnNDICPCon = New Global.System.Data.DataColumn("NDICPCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDICPCon)
            Me.columnNDICPTot = New Global.System.Data.DataColumn("NDICPTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNDICPTot)
            Me.columnNegCon = New Global.System.Data.DataColumn("NegCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNegCon)
            Me.columnNegReq = New Global.System.Data.DataColumn("NegReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNegReq)
            Me.columnNegTot = New Global.System.Data.DataColumn("NegTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNegTot)
            Me.columnNegDif = New Global.System.Data.DataColumn("NegDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNegDif)
            Me.columnNelCon = New Global.System.Data.DataColumn("NelCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNelCon)
            Me.columnNelReq = New Global.System.Data.DataColumn("NelReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNelReq)
            Me.columnNelTot = New Global.System.Data.DataColumn("NelTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNelTot)
            Me.columnNelDif = New Global.System.Data.DataColumn("NelDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNelDif)
            Me.columnNemCon = New Global.System.Data.DataColumn("NemCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNemCon)
            Me.columnNemReq = New Global.System.Data.DataColumn("NemReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNemReq)
            Me.columnNemTot = New Global.System.Data.DataColumn("NemTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNemTot)
            Me.columnNemDif = New Global.System.Data.DataColumn("NemDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNemDif)
            Me.columnNFCCon = New Global.System.Data.DataColumn("NFCCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNFCCon)
            Me.columnNFCReq = New Global.System.Data.DataColumn("NFCReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNFCReq)
            Me.columnNFCTot = New Global.System.Data.DataColumn("NFCTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNFCTot)
            Me.columnNFCDif = New Global.System.Data.DataColumn("NFCDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNFCDif)
            Me.columnNFCDigCon = New Global.System.Data.DataColumn("NFCDigCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNFCDigCon)
            Me.columnNFCDigTot = New Global.System.Data.DataColumn("NFCDigTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNFCDigTot)
            Me.columnNiacinCon = New Global.System.Data.DataColumn("NiacinCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNiacinCon)
            Me.columnNiacinTot = New Global.System.Data.DataColumn("NiacinTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNiacinTot)
            Me.columnOchCon = New Global.System.Data.DataColumn("OchCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOchCon)
            Me.columnOchMax = New Global.System.Data.DataColumn("OchMax", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOchMax)
            Me.columnOchTot = New Global.System.Data.DataColumn("OchTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOchTot)
            Me.columnOchDif = New Global.System.Data.DataColumn("OchDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOchDif)
            Me.columnOmegaCon = New Global.System.Data.DataColumn("OmegaCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOmegaCon)
            Me.columnOmegaTot = New Global.System.Data.DataColumn("OmegaTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOmegaTot)
            Me.columnPCon = New Global.System.Data.DataColumn("PCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPCon)
            Me.columnPReq = New Global.System.Data.DataColumn("PReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPReq)
            Me.columnPTot = New Global.System.Data.DataColumn("PTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPTot)
            Me.columnPDif = New Global.System.Data.DataColumn("PDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDif)
            Me.columnPheCon = New Global.System.Data.DataColumn("PheCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPheCon)
            Me.columnPheReq = New Global.System.Data.DataColumn("PheReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPheReq)
            Me.columnPheTot = New Global.System.Data.DataColumn("PheTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPheTot)
            Me.columnPheDif = New Global.System.Data.DataColumn("PheDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPheDif)
            Me.columnPropionateCon = New Global.System.Data.DataColumn("PropionateCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPropionateCon)
            Me.columnPropionateTot = New Global.System.Data.DataColumn("PropionateTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPropionateTot)
            Me.columnRDPCon = New Global.System.Data.DataColumn("RDPCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRDPCon)
            Me.columnRDPReq = New Global.System.Data.DataColumn("RDPReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRDPReq)
            Me.columnRDPTot = New Global.System.Data.DataColumn("RDPTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRDPTot)
            Me.columnRDPDif = New Global.System.Data.DataColumn("RDPDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRDPDif)
            Me.columnRDPDigTot = New Global.System.Data.DataColumn("RDPDigTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRDPDigTot)
            Me.columnRDPUreaCon = New Global.System.Data.DataColumn("RDPUreaCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRDPUreaCon)
            Me.columnRDPUreaTot = New Global.System.Data.DataColumn("RDPUreaTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRDPUreaTot)
            Me.columnRUPCon = New Global.System.Data.DataColumn("RUPCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRUPCon)
            Me.columnRUPTot = New Global.System.Data.DataColumn("RUPTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRUPTot)
            Me.columnRUPDigTot = New Global.System.Data.DataColumn("RUPDigTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRUPDigTot)
            Me.columnSCon = New Global.System.Data.DataColumn("SCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSCon)
            Me.columnSReq = New Global.System.Data.DataColumn("SReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSReq)
            Me.columnSTot = New Global.System.Data.DataColumn("STot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTot)
            Me.columnSDif = New Global.System.Data.DataColumn("SDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSDif)
            Me.columnSeCon = New Global.System.Data.DataColumn("SeCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeCon)
            Me.columnSeReq = New Global.System.Data.DataColumn("SeReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeReq)
            Me.columnSeTot = New Global.System.Data.DataColumn("SeTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeTot)
            Me.columnSeDif = New Global.System.Data.DataColumn("SeDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeDif)
            Me.columnSIPCon = New Global.System.Data.DataColumn("SIPCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIPCon)
            Me.columnSIPTot = New Global.System.Data.DataColumn("SIPTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIPTot)
            Me.columnSolNDCon = New Global.System.Data.DataColumn("SolNDCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSolNDCon)
            Me.columnSolNDTot = New Global.System.Data.DataColumn("SolNDTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSolNDTot)
            Me.columnStarchCon = New Global.System.Data.DataColumn("StarchCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStarchCon)
            Me.columnStarchTot = New Global.System.Data.DataColumn("StarchTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStarchTot)
            Me.columnStarchDegCon = New Global.System.Data.DataColumn("StarchDegCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStarchDegCon)
            Me.columnStarchDegTot = New Global.System.Data.DataColumn("StarchDegTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStarchDegTot)
            Me.columnStarchDigCon = New Global.System.Data.DataColumn("StarchDigCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStarchDigCon)
            Me.columnStarchDigTot = New Global.System.Data.DataColumn("StarchDigTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStarchDigTot)
            Me.columnSugarCon = New Global.System.Data.DataColumn("SugarCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSugarCon)
            Me.columnSugarTot = New Global.System.Data.DataColumn("SugarTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSugarTot)
            Me.columnT2Con = New Global.System.Data.DataColumn("T2Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT2Con)
            Me.columnT2Max = New Global.System.Data.DataColumn("T2Max", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT2Max)
            Me.columnT2Tot = New Global.System.Data.DataColumn("T2Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT2Tot)
            Me.columnTDNCon = New Global.System.Data.DataColumn("TDNCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTDNCon)
            Me.columnTDNTot = New Global.System.Data.DataColumn("TDNTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTDNTot)
            Me.columnThrCon = New Global.System.Data.DataColumn("ThrCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThrCon)
            Me.columnThrReq = New Global.System.Data.DataColumn("ThrReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThrReq)
            Me.columnThrTot = New Global.System.Data.DataColumn("ThrTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThrTot)
            Me.columnThrDif = New Global.System.Data.DataColumn("ThrDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThrDif)
            Me.columnTrpCon = New Global.System.Data.DataColumn("TrpCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrpCon)
            Me.columnTrpReq = New Global.System.Data.DataColumn("TrpReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrpReq)
            Me.columnTrpTot = New Global.System.Data.DataColumn("TrpTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrpTot)
            Me.columnTrpDif = New Global.System.Data.DataColumn("TrpDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrpDif)
            Me.columnValCon = New Global.System.Data.DataColumn("ValCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValCon)
            Me.columnValReq = New Global.System.Data.DataColumn("ValReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValReq)
            Me.columnValTot = New Global.System.Data.DataColumn("ValTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValTot)
            Me.columnValDif = New Global.System.Data.DataColumn("ValDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValDif)
            Me.columnVitACon = New Global.System.Data.DataColumn("VitACon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVitACon)
            Me.columnVitAReq = New Global.System.Data.DataColumn("VitAReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVitAReq)
            Me.columnVitATot = New Global.System.Data.DataColumn("VitATot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVitATot)
            Me.columnVitADif = New Global.System.Data.DataColumn("VitADif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVitADif)
            Me.columnVitDCon = New Global.System.Data.DataColumn("VitDCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVitDCon)
            Me.columnVitDReq = New Global.System.Data.DataColumn("VitDReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVitDReq)
            Me.columnVitDTot = New Global.System.Data.DataColumn("VitDTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVitDTot)
            Me.columnVitDDif = New Global.System.Data.DataColumn("VitDDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVitDDif)
            Me.columnVitECon = New Global.System.Data.DataColumn("VitECon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVitECon)
            Me.columnVitEReq = New Global.System.Data.DataColumn("VitEReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVitEReq)
            Me.columnVitETot = New Global.System.Data.DataColumn("VitETot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVitETot)
            Me.columnVitEDif = New Global.System.Data.DataColumn("VitEDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVitEDif)
            Me.columnZarCon = New Global.System.Data.DataColumn("ZarCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZarCon)
            Me.columnZarMax = New Global.System.Data.DataColumn("ZarMax", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZarMax)
            Me.columnZarTot = New Global.System.Data.DataColumn("ZarTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZarTot)
            Me.columnZarDif = New Global.System.Data.DataColumn("ZarDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZarDif)
            Me.columnZnCon = New Global.System.Data.DataColumn("ZnCon", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZnCon)
            Me.columnZnReq = New Global.System.Data.DataColumn("ZnReq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZnReq)
            Me.columnZnTot = New Global.System.Data.DataColumn("ZnTot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZnTot)
            Me.columnZnDif = New Global.System.Data.DataColumn("ZnDif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZnDif)
            Me.columnCustom01Con = New Global.System.Data.DataColumn("Custom01Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom01Con)
            Me.columnCustom01Req = New Global.System.Data.DataColumn("Custom01Req", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom01Req)
            Me.columnCustom01Tot = New Global.System.Data.DataColumn("Custom01Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom01Tot)
            Me.columnCustom01Dif = New Global.System.Data.DataColumn("Custom01Dif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom01Dif)
            Me.columnCustom02Con = New Global.System.Data.DataColumn("Custom02Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom02Con)
            Me.columnCustom02Req = New Global.System.Data.DataColumn("Custom02Req", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom02Req)
            Me.columnCustom02Tot = New Global.System.Data.DataColumn("Custom02Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom02Tot)
            Me.columnCustom02Dif = New Global.System.Data.DataColumn("Custom02Dif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom02Dif)
            Me.columnCustom03Con = New Global.System.Data.DataColumn("Custom03Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom03Con)
            Me.columnCustom03Req = New Global.System.Data.DataColumn("Custom03Req", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom03Req)
            Me.columnCustom03Tot = New Global.System.Data.DataColumn("Custom03Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom03Tot)
            Me.columnCustom03Dif = New Global.System.Data.DataColumn("Custom03Dif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom03Dif)
            Me.columnCustom04Con = New Global.System.Data.DataColumn("Custom04Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom04Con)
            Me.columnCustom04Req = New Global.System.Data.DataColumn("Custom04Req", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom04Req)
            Me.columnCustom04Tot = New Global.System.Data.DataColumn("Custom04Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom04Tot)
            Me.columnCustom04Dif = New Global.System.Data.DataColumn("Custom04Dif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom04Dif)
            Me.columnCustom05Con = New Global.System.Data.DataColumn("Custom05Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom05Con)
            Me.columnCustom05Req = New Global.System.Data.DataColumn("Custom05Req", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom05Req)
            Me.columnCustom05Tot = New Global.System.Data.DataColumn("Custom05Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom05Tot)
            Me.columnCustom05Dif = New Global.System.Data.DataColumn("Custom05Dif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom05Dif)
            Me.columnCustom06Con = New Global.System.Data.DataColumn("Custom06Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom06Con)
            Me.columnCustom06Req = New Global.System.Data.DataColumn("Custom06Req", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom06Req)
            Me.columnCustom06Tot = New Global.System.Data.DataColumn("Custom06Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom06Tot)
            Me.columnCustom06Dif = New Global.System.Data.DataColumn("Custom06Dif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom06Dif)
            Me.columnCustom07Con = New Global.System.Data.DataColumn("Custom07Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom07Con)
            Me.columnCustom07Req = New Global.System.Data.DataColumn("Custom07Req", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom07Req)
            Me.columnCustom07Tot = New Global.System.Data.DataColumn("Custom07Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom07Tot)
            Me.columnCustom07Dif = New Global.System.Data.DataColumn("Custom07Dif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom07Dif)
            Me.columnCustom08Con = New Global.System.Data.DataColumn("Custom08Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom08Con)
            Me.columnCustom08Req = New Global.System.Data.DataColumn("Custom08Req", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom08Req)
            Me.columnCustom08Tot = New Global.System.Data.DataColumn("Custom08Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom08Tot)
            Me.columnCustom09Con = New Global.System.Data.DataColumn("Custom09Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom09Con)
            Me.columnCustom08Dif = New Global.System.Data.DataColumn("Custom08Dif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom08Dif)
            Me.columnCustom09Req = New Global.System.Data.DataColumn("Custom09Req", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom09Req)
            Me.columnCustom09Tot = New Global.System.Data.DataColumn("Custom09Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom09Tot)
            Me.columnCustom09Dif = New Global.System.Data.DataColumn("Custom09Dif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom09Dif)
            Me.columnCustom10Con = New Global.System.Data.DataColumn("Custom10Con", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom10Con)
            Me.columnCustom10Req = New Global.System.Data.DataColumn("Custom10Req", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom10Req)
            Me.columnCustom10Tot = New Global.System.Data.DataColumn("Custom10Tot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom10Tot)
            Me.columnCustom10Dif = New Global.System.Data.DataColumn("Custom10Dif", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustom10Dif)
            Me.columnRationHeader = New Global.System.Data.DataColumn("RationHeader", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRationHeader)
            Me.columnFeedFlag = New Global.System.Data.DataColumn("FeedFlag", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFeedFlag)
            Me.columnNutName = New Global.System.Data.DataColumn("NutName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNutName)
            Me.columnNutVal = New Global.System.Data.DataColumn("NutVal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNutVal)
            Me.columnNutRec = New Global.System.Data.DataColumn("NutRec", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNutRec)
            Me.columnHeader1 = New Global.System.Data.DataColumn("Header1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeader1)
            Me.columnHeader2 = New Global.System.Data.DataColumn("Header2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeader2)
            Me.columnHeader3 = New Global.System.Data.DataColumn("Header3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeader3)
            Me.columnHeader4 = New Global.System.Data.DataColumn("Header4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeader4)
            Me.columnHeader5 = New Global.System.Data.DataColumn("Header5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeader5)
            Me.columnHeader6 = New Global.System.Data.DataColumn("Header6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeader6)
            Me.columnHeader7 = New Global.System.Data.DataColumn("Header7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeader7)
            Me.columnHeader8 = New Global.System.Data.DataColumn("Header8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeader8)
            Me.columnCustomName01 = New Global.System.Data.DataColumn("CustomName01", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName01)
            Me.columnCustomUOM01 = New Global.System.Data.DataColumn("CustomUOM01", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM01)
            Me.columnCustomFeed01 = New Global.System.Data.DataColumn("CustomFeed01", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed01)
            Me.columnCustomCon01 = New Global.System.Data.DataColumn("CustomCon01", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon01)
            Me.columnCustomReq01 = New Global.System.Data.DataColumn("CustomReq01", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq01)
            Me.columnCustomTot01 = New Global.System.Data.DataColumn("CustomTot01", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot01)
            Me.columnCustomDif01 = New Global.System.Data.DataColumn("CustomDif01", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif01)
            Me.columnCustomName02 = New Global.System.Data.DataColumn("CustomName02", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName02)
            Me.columnCustomUOM02 = New Global.System.Data.DataColumn("CustomUOM02", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM02)
            Me.columnCustomFeed02 = New Global.System.Data.DataColumn("CustomFeed02", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed02)
            Me.columnCustomCon02 = New Global.System.Data.DataColumn("CustomCon02", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon02)
            Me.columnCustomReq02 = New Global.System.Data.DataColumn("CustomReq02", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq02)
            Me.columnCustomTot02 = New Global.System.Data.DataColumn("CustomTot02", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot02)
            Me.columnCustomDif02 = New Global.System.Data.DataColumn("CustomDif02", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif02)
            Me.columnCustomName03 = New Global.System.Data.DataColumn("CustomName03", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName03)
            Me.columnCustomUOM03 = New Global.System.Data.DataColumn("CustomUOM03", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM03)
            Me.columnCustomFeed03 = New Global.System.Data.DataColumn("CustomFeed03", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed03)
            Me.columnCustomCon03 = New Global.System.Data.DataColumn("CustomCon03", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon03)
            Me.columnCustomReq03 = New Global.System.Data.DataColumn("CustomReq03", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq03)
            Me.columnCustomTot03 = New Global.System.Data.DataColumn("CustomTot03", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot03)
            Me.columnCustomDif03 = New Global.System.Data.DataColumn("CustomDif03", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif03)
            Me.columnCustomName04 = New Global.System.Data.DataColumn("CustomName04", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName04)
            Me.columnCustomUOM04 = New Global.System.Data.DataColumn("CustomUOM04", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM04)
            Me.columnCustomFeed04 = New Global.System.Data.DataColumn("CustomFeed04", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed04)
            Me.columnCustomCon04 = New Global.System.Data.DataColumn("CustomCon04", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon04)
            Me.columnCustomReq04 = New Global.System.Data.DataColumn("CustomReq04", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq04)
            Me.columnCustomTot04 = New Global.System.Data.DataColumn("CustomTot04", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot04)
            Me.columnCustomDif04 = New Global.System.Data.DataColumn("CustomDif04", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif04)
            Me.columnCustomName05 = New Global.System.Data.DataColumn("CustomName05", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName05)
            Me.columnCustomUOM05 = New Global.System.Data.DataColumn("CustomUOM05", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM05)
            Me.columnCustomFeed05 = New Global.System.Data.DataColumn("CustomFeed05", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed05)
            Me.columnCustomCon05 = New Global.System.Data.DataColumn("CustomCon05", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon05)
            Me.columnCustomReq05 = New Global.System.Data.DataColumn("CustomReq05", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq05)
            Me.columnCustomTot05 = New Global.System.Data.DataColumn("CustomTot05", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot05)
            Me.columnCustomDif05 = New Global.System.Data.DataColumn("CustomDif05", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif05)
            Me.columnCustomName06 = New Global.System.Data.DataColumn("CustomName06", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName06)
            Me.columnCustomUOM06 = New Global.System.Data.DataColumn("CustomUOM06", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM06)
            Me.columnCustomFeed06 = New Global.System.Data.DataColumn("CustomFeed06", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed06)
            Me.columnCustomCon06 = New Global.System.Data.DataColumn("CustomCon06", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon06)
            Me.columnCustomReq06 = New Global.System.Data.DataColumn("CustomReq06", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq06)
            Me.columnCustomTot06 = New Global.System.Data.DataColumn("CustomTot06", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot06)
            Me.columnCustomDif06 = New Global.System.Data.DataColumn("CustomDif06", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif06)
            Me.columnCustomName07 = New Global.System.Data.DataColumn("CustomName07", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName07)
            Me.columnCustomUOM07 = New Global.System.Data.DataColumn("CustomUOM07", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM07)
            Me.columnCustomFeed07 = New Global.System.Data.DataColumn("CustomFeed07", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed07)
            Me.columnCustomCon07 = New Global.System.Data.DataColumn("CustomCon07", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon07)
            Me.columnCustomReq07 = New Global.System.Data.DataColumn("CustomReq07", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq07)
            Me.columnCustomTot07 = New Global.System.Data.DataColumn("CustomTot07", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot07)
            Me.columnCustomDif07 = New Global.System.Data.DataColumn("CustomDif07", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif07)
            Me.columnCustomName08 = New Global.System.Data.DataColumn("CustomName08", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName08)
            Me.columnCustomUOM08 = New Global.System.Data.DataColumn("CustomUOM08", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM08)
            Me.columnCustomFeed08 = New Global.System.Data.DataColumn("CustomFeed08", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed08)
            Me.columnCustomCon08 = New Global.System.Data.DataColumn("CustomCon08", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon08)
            Me.columnCustomReq08 = New Global.System.Data.DataColumn("CustomReq08", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq08)
            Me.columnCustomTot08 = New Global.System.Data.DataColumn("CustomTot08", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot08)
            Me.columnCustomDif08 = New Global.System.Data.DataColumn("CustomDif08", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif08)
            Me.columnCustomName09 = New Global.System.Data.DataColumn("CustomName09", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName09)
            Me.columnCustomUOM09 = New Global.System.Data.DataColumn("CustomUOM09", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM09)
            Me.columnCustomFeed09 = New Global.System.Data.DataColumn("CustomFeed09", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed09)
            Me.columnCustomCon09 = New Global.System.Data.DataColumn("CustomCon09", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon09)
            Me.columnCustomReq09 = New Global.System.Data.DataColumn("CustomReq09", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq09)
            Me.columnCustomTot09 = New Global.System.Data.DataColumn("CustomTot09", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot09)
            Me.columnCustomDif09 = New Global.System.Data.DataColumn("CustomDif09", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif09)
            Me.columnCustomName10 = New Global.System.Data.DataColumn("CustomName10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName10)
            Me.columnCustomUOM10 = New Global.System.Data.DataColumn("CustomUOM10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM10)
            Me.columnCustomFeed10 = New Global.System.Data.DataColumn("CustomFeed10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed10)
            Me.columnCustomCon10 = New Global.System.Data.DataColumn("CustomCon10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon10)
            Me.columnCustomReq10 = New Global.System.Data.DataColumn("CustomReq10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq10)
            Me.columnCustomTot10 = New Global.System.Data.DataColumn("CustomTot10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot10)
            Me.columnCustomDif10 = New Global.System.Data.DataColumn("CustomDif10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif10)
            Me.columnCustomName11 = New Global.System.Data.DataColumn("CustomName11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName11)
            Me.columnCustomUOM11 = New Global.System.Data.DataColumn("CustomUOM11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM11)
            Me.columnCustomFeed11 = New Global.System.Data.DataColumn("CustomFeed11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed11)
            Me.columnCustomCon11 = New Global.System.Data.DataColumn("CustomCon11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon11)
            Me.columnCustomReq11 = New Global.System.Data.DataColumn("CustomReq11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq11)
            Me.columnCustomTot11 = New Global.System.Data.DataColumn("CustomTot11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot11)
            Me.columnCustomDif11 = New Global.System.Data.DataColumn("CustomDif11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif11)
            Me.columnCustomName12 = New Global.System.Data.DataColumn("CustomName12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName12)
            Me.columnCustomUOM12 = New Global.System.Data.DataColumn("CustomUOM12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM12)
            Me.columnCustomFeed12 = New Global.System.Data.DataColumn("CustomFeed12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed12)
            Me.columnCustomCon12 = New Global.System.Data.DataColumn("CustomCon12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon12)
            Me.columnCustomReq12 = New Global.System.Data.DataColumn("CustomReq12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq12)
            Me.columnCustomTot12 = New Global.System.Data.DataColumn("CustomTot12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot12)
            Me.columnCustomDif12 = New Global.System.Data.DataColumn("CustomDif12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif12)
            Me.columnCustomName13 = New Global.System.Data.DataColumn("CustomName13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName13)
            Me.columnCustomUOM13 = New Global.System.Data.DataColumn("CustomUOM13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM13)
            Me.columnCustomFeed13 = New Global.System.Data.DataColumn("CustomFeed13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed13)
            Me.columnCustomCon13 = New Global.System.Data.DataColumn("CustomCon13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon13)
            Me.columnCustomReq13 = New Global.System.Data.DataColumn("CustomReq13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq13)
            Me.columnCustomTot13 = New Global.System.Data.DataColumn("CustomTot13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot13)
            Me.columnCustomDif13 = New Global.System.Data.DataColumn("CustomDif13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif13)
            Me.columnCustomName14 = New Global.System.Data.DataColumn("CustomName14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName14)
            Me.columnCustomUOM14 = New Global.System.Data.DataColumn("CustomUOM14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM14)
            Me.columnCustomFeed14 = New Global.System.Data.DataColumn("CustomFeed14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed14)
            Me.columnCustomCon14 = New Global.System.Data.DataColumn("CustomCon14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon14)
            Me.columnCustomReq14 = New Global.System.Data.DataColumn("CustomReq14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq14)
            Me.columnCustomTot14 = New Global.System.Data.DataColumn("CustomTot14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot14)
            Me.columnCustomDif14 = New Global.System.Data.DataColumn("CustomDif14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif14)
            Me.columnCustomName15 = New Global.System.Data.DataColumn("CustomName15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName15)
            Me.columnCustomUOM15 = New Global.System.Data.DataColumn("CustomUOM15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM15)
            Me.columnCustomFeed15 = New Global.System.Data.DataColumn("CustomFeed15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed15)
            Me.columnCustomCon15 = New Global.System.Data.DataColumn("CustomCon15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon15)
            Me.columnCustomReq15 = New Global.System.Data.DataColumn("CustomReq15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq15)
            Me.columnCustomTot15 = New Global.System.Data.DataColumn("CustomTot15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot15)
            Me.columnCustomDif15 = New Global.System.Data.DataColumn("CustomDif15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif15)
            Me.columnCustomName16 = New Global.System.Data.DataColumn("CustomName16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName16)
            Me.columnCustomUOM16 = New Global.System.Data.DataColumn("CustomUOM16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM16)
            Me.columnCustomFeed16 = New Global.System.Data.DataColumn("CustomFeed16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed16)
            Me.columnCustomCon16 = New Global.System.Data.DataColumn("CustomCon16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon16)
            Me.columnCustomReq16 = New Global.System.Data.DataColumn("CustomReq16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq16)
            Me.columnCustomTot16 = New Global.System.Data.DataColumn("CustomTot16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot16)
            Me.columnCustomDif16 = New Global.System.Data.DataColumn("CustomDif16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif16)
            Me.columnCustomName17 = New Global.System.Data.DataColumn("CustomName17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName17)
            Me.columnCustomUOM17 = New Global.System.Data.DataColumn("CustomUOM17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM17)
            Me.columnCustomFeed17 = New Global.System.Data.DataColumn("CustomFeed17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed17)
            Me.columnCustomCon17 = New Global.System.Data.DataColumn("CustomCon17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon17)
            Me.columnCustomReq17 = New Global.System.Data.DataColumn("CustomReq17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq17)
            Me.columnCustomTot17 = New Global.System.Data.DataColumn("CustomTot17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot17)
            Me.columnCustomDif17 = New Global.System.Data.DataColumn("CustomDif17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif17)
            Me.columnCustomName18 = New Global.System.Data.DataColumn("CustomName18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName18)
            Me.columnCustomUOM18 = New Global.System.Data.DataColumn("CustomUOM18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM18)
            Me.columnCustomFeed18 = New Global.System.Data.DataColumn("CustomFeed18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed18)
            Me.columnCustomCon18 = New Global.System.Data.DataColumn("CustomCon18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon18)
            Me.columnCustomReq18 = New Global.System.Data.DataColumn("CustomReq18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq18)
            Me.columnCustomTot18 = New Global.System.Data.DataColumn("CustomTot18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot18)
            Me.columnCustomDif18 = New Global.System.Data.DataColumn("CustomDif18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif18)
            Me.columnCustomName19 = New Global.System.Data.DataColumn("CustomName19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomName19)
            Me.columnCustomUOM19 = New Global.System.Data.DataColumn("CustomUOM19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomUOM19)
            Me.columnCustomFeed19 = New Global.System.Data.DataColumn("CustomFeed19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomFeed19)
            Me.columnCustomCon19 = New Global.System.Data.DataColumn("CustomCon19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomCon19)
            Me.columnCustomReq19 = New Global.System.Data.DataColumn("CustomReq19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomReq19)
            Me.columnCustomTot19 = New Global.System.Data.DataColumn("CustomTot19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomTot19)
            Me.columnCustomDif19 = New Global.System.Data.DataColumn("CustomDif19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomDif19)
            Me.columnTabName = New Global.System.Data.DataColumn("TabName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTabName)
            Me.columnNutName1 = New Global.System.Data.DataColumn("NutName1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNutName1)
            Me.columnNutTot1 = New Global.System.Data.DataColumn("NutTot1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNutTot1)
            Me.columnNutCon1 = New Global.System.Data.DataColumn("NutCon1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNutCon1)
            Me.columnNutName2 = New Global.System.Data.DataColumn("NutName2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNutName2)
            Me.columnNutTot2 = New Global.System.Data.DataColumn("NutTot2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNutTot2)
            Me.columnNutCon2 = New Global.System.Data.DataColumn("NutCon2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNutCon2)
            Me.columnNutName3 = New Global.System.Data.DataColumn("NutName3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNutName3)
            Me.columnNutTot3 = New Global.System.Data.DataColumn("NutTot3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNutTot3)
            Me.columnNutCon3 = New Global.System.Data.DataColumn("NutCon3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNutCon3)
            Me.columnlblDate = New Global.System.Data.DataColumn("lblDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblDate)
            Me.columnlblCatalog = New Global.System.Data.DataColumn("lblCatalog", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblCatalog)
            Me.columnlblRation = New Global.System.Data.DataColumn("lblRation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblRation)
            Me.columnlblClient = New Global.System.Data.DataColumn("lblClient", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblClient)
            Me.columnlblPhone = New Global.System.Data.DataColumn("lblPhone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblPhone)
            Me.columnlblMill = New Global.System.Data.DataColumn("lblMill", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblMill)
            Me.columnlblPreparedFor = New Global.System.Data.DataColumn("lblPreparedFor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblPreparedFor)
            Me.columnlblPreparedBy = New Global.System.Data.DataColumn("lblPreparedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblPreparedBy)
            Me.columnlblUnits = New Global.System.Data.DataColumn("lblUnits", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblUnits)
            Me.columnlblCost = New Global.System.Data.DataColumn("lblCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblCost)
            Me.columnlblMargin = New Global.System.Data.DataColumn("lblMargin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblMargin)
            Me.columnlblFeed = New Global.System.Data.DataColumn("lblFeed", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblFeed)
            Me.columnlblFeedName = New Global.System.Data.DataColumn("lblFeedName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblFeedName)
            Me.columnlblFeedSeparately = New Global.System.Data.DataColumn("lblFeedSeparately", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblFeedSeparately)
            Me.columnlblNutrient = New Global.System.Data.DataColumn("lblNutrient", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblNutrient)
            Me.columnlblValue = New Global.System.Data.DataColumn("lblValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblValue)
            Me.columnlblRecommended = New Global.System.Data.DataColumn("lblRecommended", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlblRecommended)
            Me.columnrptFontSize = New Global.System.Data.DataColumn("rptFontSize", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrptFontSize)
            Me.columnEndCol = New Global.System.Data.DataColumn("EndCol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEndCol)
            Me.columnCatalogID.AllowDBNull = false
            Me.columnCatalogID.ReadOnly = true
            Me.columnRationID.ReadOnly = true
            Me.columnRationDate.AllowDBNull = false
            Me.columnRationDate.ReadOnly = true
            Me.columnRationName.AllowDBNull = false
            Me.columnRationName.ReadOnly = true
            Me.columnRationName.MaxLength = 100
            Me.columnRationComment.ReadOnly = true
            Me.columnRationComment.MaxLength = 8000
            Me.columnClientRef.AllowDBNull = false
            Me.columnClientRef.ReadOnly = true
            Me.columnClientRef.MaxLength = 50
            Me.columnClientName.ReadOnly = true
            Me.columnMillRef.AllowDBNull = false
            Me.columnMillRef.ReadOnly = true
            Me.columnMillRef.MaxLength = 50
            Me.columnMillName.ReadOnly = true
            Me.columnPreparedBy.ReadOnly = true
            Me.columnPreparedBy.MaxLength = 100
            Me.columnPreparedFor.ReadOnly = true
            Me.columnPreparedFor.MaxLength = 100
            Me.columnCurrencySymbol.AllowDBNull = false
            Me.columnCurrencySymbol.ReadOnly = true
            Me.columnCurrencySymbol.MaxLength = 5
            Me.columnRequirement.AllowDBNull = false
            Me.columnRequirement.ReadOnly = true
            Me.columnRequirement.MaxLength = 10
            Me.columnAmountUOM.AllowDBNull = false
            Me.columnAmountUOM.ReadOnly = true
            Me.columnAmountUOM.MaxLength = 50
            Me.columnEnergyUOM.AllowDBNull = false
            Me.columnEnergyUOM.ReadOnly = true
            Me.columnEnergyUOM.MaxLength = 50
            Me.columnCalculateNel.AllowDBNull = false
            Me.columnCalculateNel.ReadOnly = true
            Me.columnAdjustMP.AllowDBNull = false
            Me.columnAdjustMP.ReadOnly = true
            Me.columnAdjustRDP.AllowDBNull = false
            Me.columnAdjustRDP.ReadOnly = true
            Me.columnBreedType.AllowDBNull = false
            Me.columnBreedType.ReadOnly = true
            Me.columnBreedType.MaxLength = 20
            Me.columnBreedName.AllowDBNull = false
            Me.columnBreedName.ReadOnly = true
            Me.columnBreedName.MaxLength = 50
            Me.columnBodyWeight.AllowDBNull = false
            Me.columnBodyWeight.ReadOnly = true
            Me.columnBodyCondScore.AllowDBNull = false
            Me.columnBodyCondScore.ReadOnly = true
            Me.columnLactationNo.AllowDBNull = false
            Me.columnLactationNo.ReadOnly = true
            Me.columnMilkPrice.AllowDBNull = false
            Me.columnMilkPrice.ReadOnly = true
            Me.columnMilkProduction.AllowDBNull = false
            Me.columnMilkProduction.ReadOnly = true
            Me.columnMilkFatPct.AllowDBNull = false
            Me.columnMilkFatPct.ReadOnly = true
            Me.columnMilkProteinPct.AllowDBNull = false
            Me.columnMilkProteinPct.ReadOnly = true
            Me.columnDaysInMilk.AllowDBNull = false
            Me.columnDaysInMilk.ReadOnly = true
            Me.columnDaysToCalf.AllowDBNull = false
            Me.columnDaysToCalf.ReadOnly = true
            Me.columnAgeInMonths.AllowDBNull = false
            Me.columnAgeInMonths.ReadOnly = true
            Me.columnAgeAtFresh.AllowDBNull = false
            Me.columnAgeAtFresh.ReadOnly = true
            Me.columnCustom01_Name.ReadOnly = true
            Me.columnCustom01_Name.MaxLength = 50
            Me.columnCustom01_UOM.ReadOnly = true
            Me.columnCustom01_UOM.MaxLength = 50
            Me.columnCustom02_Name.ReadOnly = true
            Me.columnCustom02_Name.MaxLength = 50
            Me.columnCustom02_UOM.ReadOnly = true
            Me.columnCustom02_UOM.MaxLength = 50
            Me.columnCustom03_Name.ReadOnly = true
            Me.columnCustom03_Name.MaxLength = 50
            Me.columnCustom03_UOM.ReadOnly = true
            Me.columnCustom03_UOM.MaxLength = 50
            Me.columnCustom04_Name.ReadOnly = true
            Me.columnCustom04_Name.MaxLength = 50
            Me.columnCustom04_UOM.ReadOnly = true
            Me.columnCustom04_UOM.MaxLength = 50
            Me.columnCustom05_Name.ReadOnly = true
            Me.columnCustom05_Name.MaxLength = 50
            Me.columnCustom05_UOM.ReadOnly = true
            Me.columnCustom05_UOM.MaxLength = 50
            Me.columnCustom06_Name.ReadOnly = true
            Me.columnCustom06_Name.MaxLength = 50
            Me.columnCustom06_UOM.ReadOnly = true
            Me.columnCustom06_UOM.MaxLength = 50
            Me.columnCustom07_Name.ReadOnly = true
            Me.columnCustom07_Name.MaxLength = 50
            Me.columnCustom07_UOM.ReadOnly = true
            Me.columnCustom07_UOM.MaxLength = 50
            Me.columnCustom08_Name.ReadOnly = true
            Me.columnCustom08_Name.MaxLength = 50
            Me.columnCustom08_UOM.ReadOnly = true
            Me.columnCustom08_UOM.MaxLength = 50
            Me.columnCustom09_Name.ReadOnly = true
            Me.columnCustom09_Name.MaxLength = 50
            Me.columnCustom09_UOM.ReadOnly = true
            Me.columnCustom09_UOM.MaxLength = 50
            Me.columnCustom10_Name.ReadOnly = true
            Me.columnCustom10_Name.MaxLength = 50
            Me.columnCustom10_UOM.ReadOnly = true
            Me.columnCustom10_UOM.MaxLength = 50
            Me.columnFeedID.ReadOnly = true
            Me.columnFeedOrder.AllowDBNull = false
            Me.columnFeedOrder.ReadOnly = true
            Me.columnFeedMixed.AllowDBNull = false
            Me.columnFeedMixed.ReadOnly = true
            Me.columnFeedSource.AllowDBNull = false
            Me.columnFeedSource.ReadOnly = true
            Me.columnFeedSource.MaxLength = 10
            Me.columnFeedRef.AllowDBNull = false
            Me.columnFeedRef.ReadOnly = true
            Me.columnFeedRef.MaxLength = 50
            Me.columnFeedName.AllowDBNull = false
            Me.columnFeedName.ReadOnly = true
            Me.columnFeedName.MaxLength = 100
            Me.columnFeedType.AllowDBNull = false
            Me.columnFeedType.ReadOnly = true
            Me.columnFeedType.MaxLength = 50
            Me.columnFeedClass.AllowDBNull = false
            Me.columnFeedClass.ReadOnly = true
            Me.columnFeedClass.MaxLength = 50
            Me.columnStocked.AllowDBNull = false
            Me.columnStocked.ReadOnly = true
            Me.columnMixRef.ReadOnly = true
            Me.columnMixRef.MaxLength = 50
            Me.columnAcetateAmt.AllowDBNull = false
            Me.columnAcetateAmt.ReadOnly = true
            Me.columnADFPct.AllowDBNull = false
            Me.columnADFPct.ReadOnly = true
            Me.columnADICPPct.AllowDBNull = false
            Me.columnADICPPct.ReadOnly = true
            Me.columnAftRat.AllowDBNull = false
            Me.columnAftRat.ReadOnly = true
            Me.columnArgF1.AllowDBNull = false
            Me.columnArgF1.ReadOnly = true
            Me.columnArgF2.AllowDBNull = false
            Me.columnArgF2.ReadOnly = true
            Me.columnArgPct.AllowDBNull = false
            Me.columnArgPct.ReadOnly = true
            Me.columnAsFedAmt.AllowDBNull = false
            Me.columnAsFedAmt.ReadOnly = true
            Me.columnAsFedCon.AllowDBNull = false
            Me.columnAsFedCon.ReadOnly = true
            Me.columnAshPct.AllowDBNull = false
            Me.columnAshPct.ReadOnly = true
            Me.columnBiotinRat.AllowDBNull = false
            Me.columnBiotinRat.ReadOnly = true
            Me.columnButyrateAmt.AllowDBNull = false
            Me.columnButyrateAmt.ReadOnly = true
            Me.columnC120Pct.AllowDBNull = false
            Me.columnC120Pct.ReadOnly = true
            Me.columnC140Pct.AllowDBNull = false
            Me.columnC140Pct.ReadOnly = true
            Me.columnC160Pct.AllowDBNull = false
            Me.columnC160Pct.ReadOnly = true
            Me.columnC161Pct.AllowDBNull = false
            Me.columnC161Pct.ReadOnly = true
            Me.columnC180Pct.AllowDBNull = false
            Me.columnC180Pct.ReadOnly = true
            Me.columnC181Pct.AllowDBNull = false
            Me.columnC181Pct.ReadOnly = true
            Me.columnC182Pct.AllowDBNull = false
            Me.columnC182Pct.ReadOnly = true
            Me.columnC183Pct.AllowDBNull = false
            Me.columnC183Pct.ReadOnly = true
            Me.columnCaPct.AllowDBNull = false
            Me.columnCaPct.ReadOnly = true
            Me.columnCaroteneRat.AllowDBNull = false
            Me.columnCaroteneRat.ReadOnly = true
            Me.columnCholineRat.AllowDBNull = false
            Me.columnCholineRat.ReadOnly = true
            Me.columnClPct.AllowDBNull = false
            Me.columnClPct.ReadOnly = true
            Me.columnCoRat.AllowDBNull = false
            Me.columnCoRat.ReadOnly = true
            Me.columnCostUOM.AllowDBNull = false
            Me.columnCostUOM.ReadOnly = true
            Me.columnCostUOM.MaxLength = 10
            Me.columnCostAmt.AllowDBNull = false
            Me.columnCostAmt.ReadOnly = true
            Me.columnCostCP.AllowDBNull = false
            Me.columnCostCP.ReadOnly = true
            Me.columnCostDM.AllowDBNull = false
            Me.columnCostDM.ReadOnly = true
            Me.columnCostLys.AllowDBNull = false
            Me.columnCostLys.ReadOnly = true
            Me.columnCostMet.AllowDBNull = false
            Me.columnCostMet.ReadOnly = true
            Me.columnCostNDF.AllowDBNull = false
            Me.columnCostNDF.ReadOnly = true
            Me.columnCostNel.AllowDBNull = false
            Me.columnCostNel.ReadOnly = true
            Me.columnCPPct.AllowDBNull = false
            Me.columnCPPct.ReadOnly = true
            Me.columnCuRat.AllowDBNull = false
            Me.columnCuRat.ReadOnly = true
            Me.columnDMAmt.AllowDBNull = false
            Me.columnDMAmt.ReadOnly = true
            Me.columnDMPct.AllowDBNull = false
            Me.columnDMPct.ReadOnly = true
            Me.columnDMCon.AllowDBNull = false
            Me.columnDMCon.ReadOnly = true
            Me.columnDonRat.AllowDBNull = false
            Me.columnDonRat.ReadOnly = true
            Me.columnFatPct.AllowDBNull = false
            Me.columnFatPct.ReadOnly = true
            Me.columnFatOPct.AllowDBNull = false
            Me.columnFatOPct.ReadOnly = true
            Me.columnFatSPct.AllowDBNull = false
            Me.columnFatSPct.ReadOnly = true
            Me.columnFatUPct.AllowDBNull = false
            Me.columnFatUPct.ReadOnly = true
            Me.columnFattyAcidPct.AllowDBNull = false
            Me.columnFattyAcidPct.ReadOnly = true
            Me.columnFattyAcidDigPct.AllowDBNull = false
            Me.columnFattyAcidDigPct.ReadOnly = true
            Me.columnFeRat.AllowDBNull = false
            Me.columnFeRat.ReadOnly = true
            Me.columnFolicAcidRat.AllowDBNull = false
            Me.columnFolicAcidRat.ReadOnly = true
            Me.columnFumRat.AllowDBNull = false
            Me.columnFumRat.ReadOnly = true
            Me.columnGlucoseAmt.AllowDBNull = false
            Me.columnGlucoseAmt.ReadOnly = true
            Me.columnHisF1.AllowDBNull = false
            Me.columnHisF1.ReadOnly = true
            Me.columnHisF2.AllowDBNull = false
            Me.columnHisF2.ReadOnly = true
            Me.columnHisPct.AllowDBNull = false
            Me.columnHisPct.ReadOnly = true
            Me.columnIRat.AllowDBNull = false
            Me.columnIRat.ReadOnly = true
            Me.columnIleF1.AllowDBNull = false
            Me.columnIleF1.ReadOnly = true
            Me.columnIleF2.AllowDBNull = false
            Me.columnIleF2.ReadOnly = true
            Me.columnIlePct.AllowDBNull = false
            Me.columnIlePct.ReadOnly = true
            Me.columnISOAmt.AllowDBNull = false
            Me.columnISOAmt.ReadOnly = true
            Me.columnKPct.AllowDBNull = false
            Me.columnKPct.ReadOnly = true
            Me.columnLenPct.AllowDBNull = false
            Me.columnLenPct.ReadOnly = true
            Me.columnLeuF1.AllowDBNull = false
            Me.columnLeuF1.ReadOnly = true
            Me.columnLeuF2.AllowDBNull = false
            Me.columnLeuF2.ReadOnly = true
            Me.columnLeuPct.AllowDBNull = false
            Me.columnLeuPct.ReadOnly = true
            Me.columnLigninPct.AllowDBNull = false
            Me.columnLigninPct.ReadOnly = true
            Me.columnLimitAmt.AllowDBNull = false
            Me.columnLimitAmt.ReadOnly = true
            Me.columnLysF1.AllowDBNull = false
            Me.columnLysF1.ReadOnly = true
            Me.columnLysF2.AllowDBNull = false
            Me.columnLysF2.ReadOnly = true
            Me.columnLysPct.AllowDBNull = false
            Me.columnLysPct.ReadOnly = true
            Me.columnMetF1.AllowDBNull = false
            Me.columnMetF1.ReadOnly = true
            Me.columnMetF2.AllowDBNull = false
            Me.columnMetF2.ReadOnly = true
            Me.columnMetPct.AllowDBNull = false
            Me.columnMetPct.ReadOnly = true
            Me.columnMgPct.AllowDBNull = false
            Me.columnMgPct.ReadOnly = true
            Me.columnMnRat.AllowDBNull = false
            Me.columnMnRat.ReadOnly = true
            Me.columnNaPct.AllowDBNull = false
            Me.columnNaPct.ReadOnly = true
            Me.columnNDFPct.AllowDBNull = false
            Me.columnNDFPct.ReadOnly = true
            Me.columnNDFAmt.AllowDBNull = false
            Me.columnNDFAmt.ReadOnly = true
            Me.columnNDFDigPct.AllowDBNull = false
            Me.columnNDFDigPct.ReadOnly = true
            Me.columnNDFDigAmt.AllowDBNull = false
            Me.columnNDFDigAmt.ReadOnly = true
            Me.columnNDFEffPct.AllowDBNull = false
            Me.columnNDFEffPct.ReadOnly = true
            Me.columnNDF00to01Pct.AllowDBNull = false
            Me.columnNDF00to01Pct.ReadOnly = true
            Me.columnNDF01to08Pct.AllowDBNull = false
            Me.columnNDF01to08Pct.ReadOnly = true
            Me.columnNDF08to19Pct.AllowDBNull = false
            Me.columnNDF08to19Pct.ReadOnly = true
            Me.columnNDF19to99Pct.AllowDBNull = false
            Me.columnNDF19to99Pct.ReadOnly = true
            Me.columnNDICPPct.AllowDBNull = false
            Me.columnNDICPPct.ReadOnly = true
            Me.columnNegEnr.AllowDBNull = false
            Me.columnNegEnr.ReadOnly = true
            Me.columnNelEnr.AllowDBNull = false
            Me.columnNelEnr.ReadOnly = true
            Me.columnNemEnr.AllowDBNull = false
            Me.columnNemEnr.ReadOnly = true
            Me.columnNFCAmt.AllowDBNull = false
            Me.columnNFCAmt.ReadOnly = true
            Me.columnNFCPct.AllowDBNull = false
            Me.columnNFCPct.ReadOnly = true
            Me.columnNFCDigPct.AllowDBNull = false
            Me.columnNFCDigPct.ReadOnly = true
            Me.columnNiacinRat.AllowDBNull = false
            Me.columnNiacinRat.ReadOnly = true
            Me.columnOchRat.AllowDBNull = false
            Me.columnOchRat.ReadOnly = true
            Me.columnOmegaPct.AllowDBNull = false
            Me.columnOmegaPct.ReadOnly = true
            Me.columnPrFact.AllowDBNull = false
            Me.columnPrFact.ReadOnly = true
            Me.columnPheF1.AllowDBNull = false
            Me.columnPheF1.ReadOnly = true
            Me.columnPheF2.AllowDBNull = false
            Me.columnPheF2.ReadOnly = true
            Me.columnPhePct.AllowDBNull = false
            Me.columnPhePct.ReadOnly = true
            Me.columnPPct.AllowDBNull = false
            Me.columnPPct.ReadOnly = true
            Me.columnPropionateAmt.AllowDBNull = false
            Me.columnPropionateAmt.ReadOnly = true
            Me.columnProteinDigPct.AllowDBNull = false
            Me.columnProteinDigPct.ReadOnly = true
            Me.columnRDPPct.AllowDBNull = false
            Me.columnRDPPct.ReadOnly = true
            Me.columnRDPAmt.AllowDBNull = false
            Me.columnRDPAmt.ReadOnly = true
            Me.columnRDPUreaPct.AllowDBNull = false
            Me.columnRDPUreaPct.ReadOnly = true
            Me.columnRDPUreaAmt.AllowDBNull = false
            Me.columnRDPUreaAmt.ReadOnly = true
            Me.columnRUPPct.AllowDBNull = false
            Me.columnRUPPct.ReadOnly = true
            Me.columnRUPDigPct.AllowDBNull = false
            Me.columnRUPDigPct.ReadOnly = true
            Me.columnSPct.AllowDBNull = false
            Me.columnSPct.ReadOnly = true
            Me.columnSeRat.AllowDBNull = false
            Me.columnSeRat.ReadOnly = true
            Me.columnSIPPct.AllowDBNull = false
            Me.columnSIPPct.ReadOnly = true
            Me.columnSolNDPct.AllowDBNull = false
            Me.columnSolNDPct.ReadOnly = true
            Me.columnStarchPct.AllowDBNull = false
            Me.columnStarchPct.ReadOnly = true
            Me.columnStarchAmt.AllowDBNull = false
            Me.columnStarchAmt.ReadOnly = true
            Me.columnStarchDegPct.AllowDBNull = false
            Me.columnStarchDegPct.ReadOnly = true
            Me.columnStarchDegAmt.AllowDBNull = false
            Me.columnStarchDegAmt.ReadOnly = true
            Me.columnStarchDigPct.AllowDBNull = false
            Me.columnStarchDigPct.ReadOnly = true
            Me.columnSugarPct.AllowDBNull = false
            Me.columnSugarPct.ReadOnly = true
            Me.columnT2Rat.AllowDBNull = false
            Me.columnT2Rat.ReadOnly = true
            Me.columnTDNPct.AllowDBNull = false
            Me.columnTDNPct.ReadOnly = true
            Me.columnThrF1.AllowDBNull = false
            Me.columnThrF1.ReadOnly = true
            Me.columnThrF2.AllowDBNull = false
            Me.columnThrF2.ReadOnly = true
            Me.columnThrPct.AllowDBNull = false
            Me.columnThrPct.ReadOnly = true
            Me.columnTrpF1.AllowDBNull = false
            Me.columnTrpF1.ReadOnly = true
            Me.columnTrpF2.AllowDBNull = false
            Me.columnTrpF2.ReadOnly = true
            Me.columnTrpPct.AllowDBNull = false
            Me.columnTrpPct.ReadOnly = true
            Me.columnValF1.AllowDBNull = false
            Me.columnValF1.ReadOnly = true
            Me.columnValF2.AllowDBNull = false
            Me.columnValF2.ReadOnly = true
            Me.columnValPct.AllowDBNull = false
            Me.columnValPct.ReadOnly = true
            Me.columnVFAPct.AllowDBNull = false
            Me.columnVFAPct.ReadOnly = true
            Me.columnVFAAmt.AllowDBNull = false
            Me.columnVFAAmt.ReadOnly = true
            Me.columnVitARat.AllowDBNull = false
            Me.columnVitARat.ReadOnly = true
            Me.columnVitDRat.AllowDBNull = false
            Me.columnVitDRat.ReadOnly = true
            Me.columnVitERat.AllowDBNull = false
            Me.columnVitERat.ReadOnly = true
            Me.columnZarRat.AllowDBNull = false
            Me.columnZarRat.ReadOnly = true
            Me.columnZnRat.AllowDBNull = false
            Me.columnZnRat.ReadOnly = true
            Me.columnCustom01.AllowDBNull = false
            Me.columnCustom01.ReadOnly = true
            Me.columnCustom02.AllowDBNull = false
            Me.columnCustom02.ReadOnly = true
            Me.columnCustom03.AllowDBNull = false
            Me.columnCustom03.ReadOnly = true
            Me.columnCustom04.AllowDBNull = false
            Me.columnCustom04.ReadOnly = true
            Me.columnCustom05.AllowDBNull = false
            Me.columnCustom05.ReadOnly = true
            Me.columnCustom06.AllowDBNull = false
            Me.columnCustom06.ReadOnly = true
            Me.columnCustom07.AllowDBNull = false
            Me.columnCustom07.ReadOnly = true
            Me.columnCustom08.AllowDBNull = false
            Me.columnCustom08.ReadOnly = true
            Me.columnCustom09.AllowDBNull = false
            Me.columnCustom09.ReadOnly = true
            Me.columnCustom10.AllowDBNull = false
            Me.columnCustom10.ReadOnly = true
            Me.columnAcetateCon.AllowDBNull = false
            Me.columnAcetateCon.ReadOnly = true
            Me.columnAcetateTot.AllowDBNull = false
            Me.columnAcetateTot.ReadOnly = true
            Me.columnADFCon.AllowDBNull = false
            Me.columnADFCon.ReadOnly = true
            Me.columnADFReq.AllowDBNull = false
            Me.columnADFReq.ReadOnly = true
            Me.columnADFTot.AllowDBNull = false
            Me.columnADFTot.ReadOnly = true
            Me.columnADFDif.ReadOnly = true
            Me.columnADICPCon.AllowDBNull = false
            Me.columnADICPCon.ReadOnly = true
            Me.columnADICPTot.AllowDBNull = false
            Me.columnADICPTot.ReadOnly = true
            Me.columnAftCon.AllowDBNull = false
            Me.columnAftCon.ReadOnly = true
            Me.columnAftMax.AllowDBNull = false
            Me.columnAftMax.ReadOnly = true
            Me.columnAftTot.AllowDBNull = false
            Me.columnAftTot.ReadOnly = true
            Me.columnArgCon.AllowDBNull = false
            Me.columnArgCon.ReadOnly = true
            Me.columnArgReq.AllowDBNull = false
            Me.columnArgReq.ReadOnly = true
            Me.columnArgTot.AllowDBNull = false
            Me.columnArgTot.ReadOnly = true
            Me.columnArgDif.ReadOnly = true
            Me.columnAsFedTot.AllowDBNull = false
            Me.columnAsFedTot.ReadOnly = true
            Me.columnAshCon.AllowDBNull = false
            Me.columnAshCon.ReadOnly = true
            Me.columnAshTot.AllowDBNull = false
            Me.columnAshTot.ReadOnly = true
            Me.columnBiotinCon.AllowDBNull = false
            Me.columnBiotinCon.ReadOnly = true
            Me.columnBiotinTot.AllowDBNull = false
            Me.columnBiotinTot.ReadOnly = true
            Me.columnButyrateCon.AllowDBNull = false
            Me.columnButyrateCon.ReadOnly = true
            Me.columnButyrateTot.AllowDBNull = false
            Me.columnButyrateTot.ReadOnly = true
            Me.columnC120Con.AllowDBNull = false
            Me.columnC120Con.ReadOnly = true
            Me.columnC120Tot.AllowDBNull = false
            Me.columnC120Tot.ReadOnly = true
            Me.columnC140Con.AllowDBNull = false
            Me.columnC140Con.ReadOnly = true
            Me.columnC140Tot.AllowDBNull = false
            Me.columnC140Tot.ReadOnly = true
            Me.columnC160Con.AllowDBNull = false
            Me.columnC160Con.ReadOnly = true
            Me.columnC160Tot.AllowDBNull = false
            Me.columnC160Tot.ReadOnly = true
            Me.columnC161Con.AllowDBNull = false
            Me.columnC161Con.ReadOnly = true
            Me.columnC161Tot.AllowDBNull = false
            Me.columnC161Tot.ReadOnly = true
            Me.columnC180Con.AllowDBNull = false
            Me.columnC180Con.ReadOnly = true
            Me.columnC180Tot.AllowDBNull = false
            Me.columnC180Tot.ReadOnly = true
            Me.columnC181Con.AllowDBNull = false
            Me.columnC181Con.ReadOnly = true
            Me.columnC181Tot.AllowDBNull = false
            Me.columnC181Tot.ReadOnly = true
            Me.columnC182Con.AllowDBNull = false
            Me.columnC182Con.ReadOnly = true
            Me.columnC182Tot.AllowDBNull = false
            Me.columnC182Tot.ReadOnly = true
            Me.columnC183Con.AllowDBNull = false
            Me.columnC183Con.ReadOnly = true
            Me.columnC183Tot.AllowDBNull = false
            Me.columnC183Tot.ReadOnly = true
            Me.columnCaCon.AllowDBNull = false
            Me.columnCaCon.ReadOnly = true
            Me.columnCaReq.AllowDBNull = false
            Me.columnCaReq.ReadOnly = true
            Me.columnCaTot.AllowDBNull = false
            Me.columnCaTot.ReadOnly = true
            Me.columnCaDif.ReadOnly = true
            Me.columnCaroteneCon.AllowDBNull = false
            Me.columnCaroteneCon.ReadOnly = true
            Me.columnCaroteneTot.AllowDBNull = false
            Me.columnCaroteneTot.ReadOnly = true
            Me.columnCholineCon.AllowDBNull = false
            Me.columnCholineCon.ReadOnly = true
            Me.columnCholineTot.AllowDBNull = false
            Me.columnCholineTot.ReadOnly = true
            Me.columnClCon.AllowDBNull = false
            Me.columnClCon.ReadOnly = true
            Me.columnClReq.AllowDBNull = false
            Me.columnClReq.ReadOnly = true
            Me.columnClTot.AllowDBNull = false
            Me.columnClTot.ReadOnly = true
            Me.columnClDif.ReadOnly = true
            Me.columnCoCon.AllowDBNull = false
            Me.columnCoCon.ReadOnly = true
            Me.columnCoReq.AllowDBNull = false
            Me.columnCoReq.ReadOnly = true
            Me.columnCoTot.AllowDBNull = false
            Me.columnCoTot.ReadOnly = true
            Me.columnCoDif.ReadOnly = true
            Me.columnCostCon.AllowDBNull = false
            Me.columnCostCon.ReadOnly = true
            Me.columnCostTot.AllowDBNull = false
            Me.columnCostTot.ReadOnly = true
            Me.columnCostMilk.AllowDBNull = false
            Me.columnCostMilk.ReadOnly = true
            Me.columnCostMargin.AllowDBNull = false
            Me.columnCostMargin.ReadOnly = true
            Me.columnCPCon.AllowDBNull = false
            Me.columnCPCon.ReadOnly = true
            Me.columnCPReq.AllowDBNull = false
            Me.columnCPReq.ReadOnly = true
            Me.columnCPTot.AllowDBNull = false
            Me.columnCPTot.ReadOnly = true
            Me.columnCPDif.ReadOnly = true
            Me.columnCuCon.AllowDBNull = false
            Me.columnCuCon.ReadOnly = true
            Me.columnCuReq.AllowDBNull = false
            Me.columnCuReq.ReadOnly = true
            Me.columnCuTot.AllowDBNull = false
            Me.columnCuTot.ReadOnly = true
            Me.columnCuDif.ReadOnly = true
            Me.columnDMReq.AllowDBNull = false
            Me.columnDMReq.ReadOnly = true
            Me.columnDMAmtTot.AllowDBNull = false
            Me.columnDMAmtTot.ReadOnly = true
            Me.columnDMPctTot.AllowDBNull = false
            Me.columnDMPctTot.ReadOnly = true
            Me.columnDMDif.ReadOnly = true
            Me.columnDonCon.AllowDBNull = false
            Me.columnDonCon.ReadOnly = true
            Me.columnDonMax.AllowDBNull = false
            Me.columnDonMax.ReadOnly = true
            Me.columnDonTot.AllowDBNull = false
            Me.columnDonTot.ReadOnly = true
            Me.columnDonDif.ReadOnly = true
            Me.columnFatCon.AllowDBNull = false
            Me.columnFatCon.ReadOnly = true
            Me.columnFatReq.AllowDBNull = false
            Me.columnFatReq.ReadOnly = true
            Me.columnFatTot.AllowDBNull = false
            Me.columnFatTot.ReadOnly = true
            Me.columnFatDif.ReadOnly = true
            Me.columnFatOCon.AllowDBNull = false
            Me.columnFatOCon.ReadOnly = true
            Me.columnFatOTot.AllowDBNull = false
            Me.columnFatOTot.ReadOnly = true
            Me.columnFatSCon.AllowDBNull = false
            Me.columnFatSCon.ReadOnly = true
            Me.columnFatSTot.AllowDBNull = false
            Me.columnFatSTot.ReadOnly = true
            Me.columnFatUCon.AllowDBNull = false
            Me.columnFatUCon.ReadOnly = true
            Me.columnFatUTot.AllowDBNull = false
            Me.columnFatUTot.ReadOnly = true
            Me.columnFattyAcidCon.AllowDBNull = false
            Me.columnFattyAcidCon.ReadOnly = true
            Me.columnFattyAcidTot.AllowDBNull = false
            Me.columnFattyAcidTot.ReadOnly = true
            Me.columnFattyAcidDigTot.AllowDBNull = false
            Me.columnFattyAcidDigTot.ReadOnly = true
            Me.columnFeCon.AllowDBNull = false
            Me.columnFeCon.ReadOnly = true
            Me.columnFeReq.AllowDBNull = false
            Me.columnFeReq.ReadOnly = true
            Me.columnFeTot.AllowDBNull = false
            Me.columnFeTot.ReadOnly = true
            Me.columnFeDif.ReadOnly = true
            Me.columnFolicAcidCon.AllowDBNull = false
            Me.columnFolicAcidCon.ReadOnly = true
            Me.columnFolicAcidTot.AllowDBNull = false
            Me.columnFolicAcidTot.ReadOnly = true
            Me.columnFumCon.AllowDBNull = false
            Me.columnFumCon.ReadOnly = true
            Me.columnFumMax.AllowDBNull = false
            Me.columnFumMax.ReadOnly = true
            Me.columnFumTot.AllowDBNull = false
            Me.columnFumTot.ReadOnly = true
            Me.columnFumDif.ReadOnly = true
            Me.columnGlucoseCon.AllowDBNull = false
            Me.columnGlucoseCon.ReadOnly = true
            Me.columnGlucoseReq.AllowDBNull = false
            Me.columnGlucoseReq.ReadOnly = true
            Me.columnGlucoseTot.AllowDBNull = false
            Me.columnGlucoseTot.ReadOnly = true
            Me.columnGlucoseDif.ReadOnly = true
            Me.columnHisCon.AllowDBNull = false
            Me.columnHisCon.ReadOnly = true
            Me.columnHisReq.AllowDBNull = false
            Me.columnHisReq.ReadOnly = true
            Me.columnHisTot.AllowDBNull = false
            Me.columnHisTot.ReadOnly = true
            Me.columnHisDif.ReadOnly = true
            Me.columnICon.AllowDBNull = false
            Me.columnICon.ReadOnly = true
            Me.columnIReq.AllowDBNull = false
            Me.columnIReq.ReadOnly = true
            Me.columnITot.AllowDBNull = false
            Me.columnITot.ReadOnly = true
            Me.columnIDif.ReadOnly = true
            Me.columnIleCon.AllowDBNull = false
            Me.columnIleCon.ReadOnly = true
            Me.columnIleReq.AllowDBNull = false
            Me.columnIleReq.ReadOnly = true
            Me.columnIleTot.AllowDBNull = false
            Me.columnIleTot.ReadOnly = true
            Me.columnIleDif.ReadOnly = true
            Me.columnISOCon.AllowDBNull = false
            Me.columnISOCon.ReadOnly = true
            Me.columnISOTot.AllowDBNull = false
            Me.columnISOTot.ReadOnly = true
            Me.columnKCon.AllowDBNull = false
            Me.columnKCon.ReadOnly = true
            Me.columnKReq.AllowDBNull = false
            Me.columnKReq.ReadOnly = true
            Me.columnKTot.AllowDBNull = false
            Me.columnKTot.ReadOnly = true
            Me.columnKDif.ReadOnly = true
            Me.columnLeuCon.AllowDBNull = false
            Me.columnLeuCon.ReadOnly = true
            Me.columnLeuReq.AllowDBNull = false
            Me.columnLeuReq.ReadOnly = true
            Me.columnLeuTot.AllowDBNull = false
            Me.columnLeuTot.ReadOnly = true
            Me.columnLeuDif.ReadOnly = true
            Me.columnLigninCon.AllowDBNull = false
            Me.columnLigninCon.ReadOnly = true
            Me.columnLigninTot.AllowDBNull = false
            Me.columnLigninTot.ReadOnly = true
            Me.columnLysCon.AllowDBNull = false
            Me.columnLysCon.ReadOnly = true
            Me.columnLysReq.AllowDBNull = false
            Me.columnLysReq.ReadOnly = true
            Me.columnLysTot.AllowDBNull = false
            Me.columnLysTot.ReadOnly = true
            Me.columnLysDif.ReadOnly = true
            Me.columnMcrbCPTot.AllowDBNull = false
            Me.columnMcrbCPTot.ReadOnly = true
            Me.columnMetCon.AllowDBNull = false
            Me.columnMetCon.ReadOnly = true
            Me.columnMetReq.AllowDBNull = false
            Me.columnMetReq.ReadOnly = true
            Me.columnMetTot.AllowDBNull = false
            Me.columnMetTot.ReadOnly = true
            Me.columnMetDif.ReadOnly = true
            Me.columnMgCon.AllowDBNull = false
            Me.columnMgCon.ReadOnly = true
            Me.columnMgReq.AllowDBNull = false
            Me.columnMgReq.ReadOnly = true
            Me.columnMgTot.AllowDBNull = false
            Me.columnMgTot.ReadOnly = true
            Me.columnMgDif.ReadOnly = true
            Me.columnMnCon.AllowDBNull = false
            Me.columnMnCon.ReadOnly = true
            Me.columnMnReq.AllowDBNull = false
            Me.columnMnReq.ReadOnly = true
            Me.columnMnTot.AllowDBNull = false
            Me.columnMnTot.ReadOnly = true
            Me.columnMnDif.ReadOnly = true
            Me.columnMPReq.AllowDBNull = false
            Me.columnMPReq.ReadOnly = true
            Me.columnMPTot.AllowDBNull = false
            Me.columnMPTot.ReadOnly = true
            Me.columnMPDif.ReadOnly = true
            Me.columnNaCon.AllowDBNull = false
            Me.columnNaCon.ReadOnly = true
            Me.columnNaReq.AllowDBNull = false
            Me.columnNaReq.ReadOnly = true
            Me.columnNaTot.AllowDBNull = false
            Me.columnNaTot.ReadOnly = true
            Me.columnNaDif.ReadOnly = true
            Me.columnNDFCon.AllowDBNull = false
            Me.columnNDFCon.ReadOnly = true
            Me.columnNDFReq.AllowDBNull = false
            Me.columnNDFReq.ReadOnly = true
            Me.columnNDFTot.AllowDBNull = false
            Me.columnNDFTot.ReadOnly = true
            Me.columnNDFDif.ReadOnly = true
            Me.columnNDFDigCon.AllowDBNull = false
            Me.columnNDFDigCon.ReadOnly = true
            Me.columnNDFDigTot.AllowDBNull = false
            Me.columnNDFDigTot.ReadOnly = true
            Me.columnNDFEffCon.AllowDBNull = false
            Me.columnNDFEffCon.ReadOnly = true
            Me.columnNDFEffReq.AllowDBNull = false
            Me.columnNDFEffReq.ReadOnly = true
            Me.columnNDFEffTot.AllowDBNull = false
            Me.columnNDFEffTot.ReadOnly = true
            Me.columnNDFEffDif.ReadOnly = true
            Me.columnNDFForTot.AllowDBNull = false
            Me.columnNDFForTot.ReadOnly = true
            Me.columnNDF00to01Con.AllowDBNull = false
            Me.columnNDF00to01Con.ReadOnly = true
            Me.columnNDF00to01Tot.AllowDBNull = false
            Me.columnNDF00to01Tot.ReadOnly = true
            Me.columnNDF01to08Con.AllowDBNull = false
            Me.columnNDF01to08Con.ReadOnly = true
            Me.columnNDF01to08Tot.AllowDBNull = false
            Me.columnNDF01to08Tot.ReadOnly = true
            Me.columnNDF08to19Con.AllowDBNull = false
            Me.columnNDF08to19Con.ReadOnly = true
            Me.columnNDF08to19Tot.AllowDBNull = false
            Me.columnNDF08to19Tot.ReadOnly = true
            Me.columnNDF19to99Con.AllowDBNull = false
            Me.columnNDF19to99Con.ReadOnly = true
            Me.columnNDF19to99Tot.AllowDBNull = false
            Me.columnNDF19to99Tot.ReadOnly = true
            Me.columnNDICPCon.AllowDBNull = false
            Me.columnNDICPCon.ReadOnly = true
            Me.columnNDICPTot.AllowDBNull = false
            Me.columnNDICPTot.ReadOnly = true
            Me.columnNegCon.AllowDBNull = false
            Me.columnNegCon.ReadOnly = true
            Me.columnNegReq.AllowDBNull = false
            Me.columnNegReq.ReadOnly = true
            Me.columnNegTot.AllowDBNull = false
            Me.columnNegTot.ReadOnly = true
            Me.columnNegDif.ReadOnly = true
            Me.columnNelCon.AllowDBNull = false
            Me.columnNelCon.ReadOnly = true
            Me.columnNelReq.AllowDBNull = false
            Me.columnNelReq.ReadOnly = true
            Me.columnNelTot.AllowDBNull = false
            Me.columnNelTot.ReadOnly = true
            Me.columnNelDif.ReadOnly = true
            Me.columnNemCon.AllowDBNull = false
            Me.columnNemCon.ReadOnly = true
            Me.columnNemReq.AllowDBNull = false
            Me.columnNemReq.ReadOnly = true
            Me.columnNemTot.AllowDBNull = false
            Me.columnNemTot.ReadOnly = true
            Me.columnNemDif.ReadOnly = true
            Me.columnNFCCon.AllowDBNull = false
            Me.columnNFCCon.ReadOnly = true
            Me.columnNFCReq.AllowDBNull = false
            Me.columnNFCReq.ReadOnly = true
            Me.columnNFCTot.AllowDBNull = false
            Me.columnNFCTot.ReadOnly = true
            Me.columnNFCDif.ReadOnly = true
            Me.columnNFCDigCon.AllowDBNull = false
            Me.columnNFCDigCon.ReadOnly = true
            Me.columnNFCDigTot.AllowDBNull = false
            Me.columnNFCDigTot.ReadOnly = true
            Me.columnNiacinCon.AllowDBNull = false
            Me.columnNiacinCon.ReadOnly = true
            Me.columnNiacinTot.AllowDBNull = false
            Me.columnNiacinTot.ReadOnly = true
            Me.columnOchCon.AllowDBNull = false
            Me.columnOchCon.ReadOnly = true
            Me.columnOchMax.AllowDBNull = false
            Me.columnOchMax.ReadOnly = true
            Me.columnOchTot.AllowDBNull = false
            Me.columnOchTot.ReadOnly = true
            Me.columnOchDif.ReadOnly = true
            Me.columnOmegaCon.AllowDBNull = false
            Me.columnOmegaCon.ReadOnly = true
            Me.columnOmegaTot.AllowDBNull = false
            Me.columnOmegaTot.ReadOnly = true
            Me.columnPCon.AllowDBNull = false
            Me.columnPCon.ReadOnly = true
            Me.columnPReq.AllowDBNull = false
            Me.columnPReq.ReadOnly = true
            Me.columnPTot.AllowDBNull = false
            Me.columnPTot.ReadOnly = true
            Me.columnPDif.ReadOnly = true
            Me.columnPheCon.AllowDBNull = false
            Me.columnPheCon.ReadOnly = true
            Me.columnPheReq.AllowDBNull = false
            Me.columnPheReq.ReadOnly = true
            Me.columnPheTot.AllowDBNull = false
            Me.columnPheTot.ReadOnly = true
            Me.columnPheDif.ReadOnly = true
            Me.columnPropionateCon.AllowDBNull = false
            Me.columnPropionateCon.ReadOnly = true
            Me.columnPropionateTot.AllowDBNull = false
            Me.columnPropionateTot.ReadOnly = true
            Me.columnRDPCon.AllowDBNull = false
            Me.columnRDPCon.ReadOnly = true
            Me.columnRDPReq.AllowDBNull = false
            Me.columnRDPReq.ReadOnly = true
            Me.columnRDPTot.AllowDBNull = false
            Me.columnRDPTot.ReadOnly = true
            Me.columnRDPDif.ReadOnly = true
            Me.columnRDPDigTot.AllowDBNull = false
            Me.columnRDPDigTot.ReadOnly = true
            Me.columnRDPUreaCon.AllowDBNull = false
            Me.columnRDPUreaCon.ReadOnly = true
            Me.columnRDPUreaTot.AllowDBNull = false
            Me.columnRDPUreaTot.ReadOnly = true
            Me.columnRUPCon.AllowDBNull = false
            Me.columnRUPCon.ReadOnly = true
            Me.columnRUPTot.AllowDBNull = false
            Me.columnRUPTot.ReadOnly = true
            Me.columnRUPDigTot.AllowDBNull = false
            Me.columnRUPDigTot.ReadOnly = true
            Me.columnSCon.AllowDBNull = false
            Me.columnSCon.ReadOnly = true
            Me.columnSReq.AllowDBNull = false
            Me.columnSReq.ReadOnly = true
            Me.columnSTot.AllowDBNull = false
            Me.columnSTot.ReadOnly = true
            Me.columnSDif.ReadOnly = true
            Me.columnSeCon.AllowDBNull = false
            Me.columnSeCon.ReadOnly = true
            Me.columnSeReq.AllowDBNull = false
            Me.columnSeReq.ReadOnly = true
            Me.columnSeTot.AllowDBNull = false
            Me.columnSeTot.ReadOnly = true
            Me.columnSeDif.ReadOnly = true
            Me.columnSIPCon.AllowDBNull = false
            Me.columnSIPCon.ReadOnly = true
            Me.columnSIPTot.AllowDBNull = false
            Me.columnSIPTot.ReadOnly = true
            Me.columnSolNDCon.AllowDBNull = false
            Me.columnSolNDCon.ReadOnly = true
            Me.columnSolNDTot.AllowDBNull = false
            Me.columnSolNDTot.ReadOnly = true
            Me.columnStarchCon.AllowDBNull = false
            Me.columnStarchCon.ReadOnly = true
            Me.columnStarchTot.AllowDBNull = false
            Me.columnStarchTot.ReadOnly = true
            Me.columnStarchDegCon.AllowDBNull = false
            Me.columnStarchDegCon.ReadOnly = true
            Me.columnStarchDegTot.AllowDBNull = false
            Me.columnStarchDegTot.ReadOnly = true
            Me.columnStarchDigCon.AllowDBNull = false
            Me.columnStarchDigCon.ReadOnly = true
            Me.columnStarchDigTot.AllowDBNull = false
            Me.columnStarchDigTot.ReadOnly = true
            Me.columnSugarCon.AllowDBNull = false
            Me.columnSugarCon.ReadOnly = true
            Me.columnSugarTot.AllowDBNull = false
            Me.columnSugarTot.ReadOnly = true
            Me.columnT2Con.AllowDBNull = false
            Me.columnT2Con.ReadOnly = true
            Me.columnT2Max.AllowDBNull = false
            Me.columnT2Max.ReadOnly = true
            Me.columnT2Tot.AllowDBNull = false
            Me.columnT2Tot.ReadOnly = true
            Me.columnTDNCon.AllowDBNull = false
            Me.columnTDNCon.ReadOnly = true
            Me.columnTDNTot.AllowDBNull = false
            Me.columnTDNTot.ReadOnly = true
            Me.columnThrCon.AllowDBNull = false
            Me.columnThrCon.ReadOnly = true
            Me.columnThrReq.AllowDBNull = false
            Me.columnThrReq.ReadOnly = true
            Me.columnThrTot.AllowDBNull = false
            Me.columnThrTot.ReadOnly = true
            Me.columnThrDif.ReadOnly = true
            Me.columnTrpCon.AllowDBNull = false
            Me.columnTrpCon.ReadOnly = true
            Me.columnTrpReq.AllowDBNull = false
            Me.columnTrpReq.ReadOnly = true
            Me.columnTrpTot.AllowDBNull = false
            Me.columnTrpTot.ReadOnly = true
            Me.columnTrpDif.ReadOnly = true
            Me.columnValCon.AllowDBNull = false
            Me.columnValCon.ReadOnly = true
            Me.columnValReq.AllowDBNull = false
            Me.columnValReq.ReadOnly = true
            Me.columnValTot.AllowDBNull = false
            Me.columnValTot.ReadOnly = true
            Me.columnValDif.ReadOnly = true
            Me.columnVitACon.AllowDBNull = false
            Me.columnVitACon.ReadOnly = true
            Me.columnVitAReq.AllowDBNull = false
            Me.columnVitAReq.ReadOnly = true
            Me.columnVitATot.AllowDBNull = false
            Me.columnVitATot.ReadOnly = true
            Me.columnVitADif.ReadOnly = true
            Me.columnVitDCon.AllowDBNull = false
            Me.columnVitDCon.ReadOnly = true
            Me.columnVitDReq.AllowDBNull = false
            Me.columnVitDReq.ReadOnly = true
            Me.columnVitDTot.AllowDBNull = false
            Me.columnVitDTot.ReadOnly = true
            Me.columnVitDDif.ReadOnly = true
            Me.columnVitECon.AllowDBNull = false
            Me.columnVitECon.ReadOnly = true
            Me.columnVitEReq.AllowDBNull = false
            Me.columnVitEReq.ReadOnly = true
            Me.columnVitETot.AllowDBNull = false
            Me.columnVitETot.ReadOnly = true
            Me.columnVitEDif.ReadOnly = true
            Me.columnZarCon.AllowDBNull = false
            Me.columnZarCon.ReadOnly = true
            Me.columnZarMax.AllowDBNull = false
            Me.columnZarMax.ReadOnly = true
            Me.columnZarTot.AllowDBNull = false
            Me.columnZarTot.ReadOnly = true
            Me.columnZarDif.ReadOnly = true
            Me.columnZnCon.AllowDBNull = false
            Me.columnZnCon.ReadOnly = true
            Me.columnZnReq.AllowDBNull = false
            Me.columnZnReq.ReadOnly = true
            Me.columnZnTot.AllowDBNull = false
            Me.columnZnTot.ReadOnly = true
            Me.columnZnDif.ReadOnly = true
            Me.columnCustom01Con.AllowDBNull = false
            Me.columnCustom01Con.ReadOnly = true
            Me.columnCustom01Req.AllowDBNull = false
            Me.columnCustom01Req.ReadOnly = true
            Me.columnCustom01Tot.AllowDBNull = false
            Me.columnCustom01Tot.ReadOnly = true
            Me.columnCustom01Dif.ReadOnly = true
            Me.columnCustom02Con.AllowDBNull = false
            Me.columnCustom02Con.ReadOnly = true
            Me.columnCustom02Req.AllowDBNull = false
            Me.columnCustom02Req.ReadOnly = true
            Me.columnCustom02Tot.AllowDBNull = false
            Me.columnCustom02Tot.ReadOnly = true
            Me.columnCustom02Dif.ReadOnly = true
            Me.columnCustom02Dif.Caption = "Custom01Dif"
            Me.columnCustom03Con.AllowDBNull = false
            Me.columnCustom03Con.ReadOnly = true
            Me.columnCustom03Req.AllowDBNull = false
            Me.columnCustom03Req.ReadOnly = true
            Me.columnCustom03Tot.AllowDBNull = false
            Me.columnCustom03Tot.ReadOnly = true
            Me.columnCustom03Dif.ReadOnly = true
            Me.columnCustom03Dif.Caption = "Custom01Dif"
            Me.columnCustom04Con.AllowDBNull = false
            Me.columnCustom04Con.ReadOnly = true
            Me.columnCustom04Req.AllowDBNull = false
            Me.columnCustom04Req.ReadOnly = true
            Me.columnCustom04Tot.AllowDBNull = false
            Me.columnCustom04Tot.ReadOnly = true
            Me.columnCustom04Dif.ReadOnly = true
            Me.columnCustom04Dif.Caption = "Custom01Dif"
            Me.columnCustom05Con.AllowDBNull = false
            Me.columnCustom05Con.ReadOnly = true
            Me.columnCustom05Req.AllowDBNull = false
            Me.columnCustom05Req.ReadOnly = true
            Me.columnCustom05Tot.AllowDBNull = false
            Me.columnCustom05Tot.ReadOnly = true
            Me.columnCustom05Dif.ReadOnly = true
            Me.columnCustom05Dif.Caption = "Custom01Dif"
            Me.columnCustom06Con.AllowDBNull = false
            Me.columnCustom06Con.ReadOnly = true
            Me.columnCustom06Req.AllowDBNull = false
            Me.columnCustom06Req.ReadOnly = true
            Me.columnCustom06Tot.AllowDBNull = false
            Me.columnCustom06Tot.ReadOnly = true
            Me.columnCustom06Dif.ReadOnly = true
            Me.columnCustom06Dif.Caption = "Custom01Dif"
            Me.columnCustom07Con.AllowDBNull = false
            Me.columnCustom07Con.ReadOnly = true
            Me.columnCustom07Req.AllowDBNull = false
            Me.columnCustom07Req.ReadOnly = true
            Me.columnCustom07Tot.AllowDBNull = false
            Me.columnCustom07Tot.ReadOnly = true
            Me.columnCustom07Dif.ReadOnly = true
            Me.columnCustom07Dif.Caption = "Custom01Dif"
            Me.columnCustom08Con.AllowDBNull = false
            Me.columnCustom08Con.ReadOnly = true
            Me.columnCustom08Req.AllowDBNull = false
            Me.columnCustom08Req.ReadOnly = true
            Me.columnCustom08Tot.AllowDBNull = false
            Me.columnCustom08Tot.ReadOnly = true
            Me.columnCustom09Con.AllowDBNull = false
            Me.columnCustom09Con.ReadOnly = true
            Me.columnCustom08Dif.ReadOnly = true
            Me.columnCustom08Dif.Caption = "Custom01Dif"
            Me.columnCustom09Req.AllowDBNull = false
            Me.columnCustom09Req.ReadOnly = true
            Me.columnCustom09Tot.AllowDBNull = false
            Me.columnCustom09Tot.ReadOnly = true
            Me.columnCustom09Dif.ReadOnly = true
            Me.columnCustom09Dif.Caption = "Custom01Dif"
            Me.columnCustom10Con.AllowDBNull = false
            Me.columnCustom10Con.ReadOnly = true
            Me.columnCustom10Req.AllowDBNull = false
            Me.columnCustom10Req.ReadOnly = true
            Me.columnCustom10Tot.AllowDBNull = false
            Me.columnCustom10Tot.ReadOnly = true
            Me.columnCustom10Dif.ReadOnly = true
            Me.columnFeedFlag.ReadOnly = true
            Me.columnNutName.ReadOnly = true
            Me.columnNutVal.ReadOnly = true
            Me.columnNutRec.ReadOnly = true
            Me.columnCustomName01.ReadOnly = true
            Me.columnCustomName01.Caption = "CustomName"
            Me.columnCustomName01.MaxLength = 50
            Me.columnCustomUOM01.ReadOnly = true
            Me.columnCustomUOM01.Caption = "CustomUOM"
            Me.columnCustomUOM01.MaxLength = 50
            Me.columnCustomFeed01.Caption = "CustomFeed"
            Me.columnCustomCon01.Caption = "CustomCon"
            Me.columnCustomReq01.Caption = "CustomReq"
            Me.columnCustomTot01.Caption = "CustomTot"
            Me.columnCustomDif01.Caption = "CustomDif"
            Me.columnCustomName02.ReadOnly = true
            Me.columnCustomName02.Caption = "CustomName"
            Me.columnCustomName02.MaxLength = 50
            Me.columnCustomUOM02.ReadOnly = true
            Me.columnCustomUOM02.Caption = "CustomUOM"
            Me.columnCustomUOM02.MaxLength = 50
            Me.columnCustomFeed02.Caption = "CustomFeed"
            Me.columnCustomCon02.Caption = "CustomCon"
            Me.columnCustomReq02.Caption = "CustomReq"
            Me.columnCustomTot02.Caption = "CustomTot"
            Me.columnCustomDif02.Caption = "CustomDif"
            Me.columnCustomName03.ReadOnly = true
            Me.columnCustomName03.Caption = "CustomName"
            Me.columnCustomName03.MaxLength = 50
            Me.columnCustomUOM03.ReadOnly = true
            Me.columnCustomUOM03.Caption = "CustomUOM"
            Me.columnCustomUOM03.MaxLength = 50
            Me.columnCustomFeed03.Caption = "CustomFeed"
            Me.columnCustomCon03.Caption = "CustomCon"
            Me.columnCustomReq03.Caption = "CustomReq"
            Me.columnCustomTot03.Caption = "CustomTot"
            Me.columnCustomDif03.Caption = "CustomDif"
            Me.columnCustomName04.ReadOnly = true
            Me.columnCustomName04.Caption = "CustomName"
            Me.columnCustomName04.MaxLength = 50
            Me.columnCustomUOM04.ReadOnly = true
            Me.columnCustomUOM04.Caption = "CustomUOM"
            Me.columnCustomUOM04.MaxLength = 50
            Me.columnCustomFeed04.Caption = "CustomFeed"
            Me.columnCustomCon04.Caption = "CustomCon"
            Me.columnCustomReq04.Caption = "CustomReq"
            Me.columnCustomTot04.Caption = "CustomTot"
            Me.columnCustomDif04.Caption = "CustomDif"
            Me.columnCustomName05.ReadOnly = true
            Me.columnCustomName05.Caption = "CustomName"
            Me.columnCustomName05.MaxLength = 50
            Me.columnCustomUOM05.ReadOnly = true
            Me.columnCustomUOM05.Caption = "CustomUOM"
            Me.columnCustomUOM05.MaxLength = 50
            Me.columnCustomFeed05.Caption = "CustomFeed"
            Me.columnCustomCon05.Caption = "CustomCon"
            Me.columnCustomReq05.Caption = "CustomReq"
            Me.columnCustomTot05.Caption = "CustomTot"
            Me.columnCustomDif05.Caption = "CustomDif"
            Me.columnCustomName06.ReadOnly = true
            Me.columnCustomName06.Caption = "CustomName"
            Me.columnCustomName06.MaxLength = 50
            Me.columnCustomUOM06.ReadOnly = true
            Me.columnCustomUOM06.Caption = "CustomUOM"
            Me.columnCustomUOM06.MaxLength = 50
            Me.columnCustomFeed06.Caption = "CustomFeed"
            Me.columnCustomCon06.Caption = "CustomCon"
            Me.columnCustomReq06.Caption = "CustomReq"
            Me.columnCustomTot06.Caption = "CustomTot"
            Me.columnCustomDif06.Caption = "CustomDif"
            Me.columnCustomName07.ReadOnly = true
            Me.columnCustomName07.Caption = "CustomName"
            Me.columnCustomName07.MaxLength = 50
            Me.columnCustomUOM07.ReadOnly = true
            Me.columnCustomUOM07.Caption = "CustomUOM"
            Me.columnCustomUOM07.MaxLength = 50
            Me.columnCustomFeed07.Caption = "CustomFeed"
            Me.columnCustomCon07.Caption = "CustomCon"
            Me.columnCustomReq07.Caption = "CustomReq"
            Me.columnCustomTot07.Caption = "CustomTot"
            Me.columnCustomDif07.Caption = "CustomDif"
            Me.columnCustomName08.ReadOnly = true
            Me.columnCustomName08.Caption = "CustomName"
            Me.columnCustomName08.MaxLength = 50
            Me.columnCustomUOM08.ReadOnly = true
            Me.columnCustomUOM08.Caption = "CustomUOM"
            Me.columnCustomUOM08.MaxLength = 50
            Me.columnCustomFeed08.Caption = "CustomFeed"
            Me.columnCustomCon08.Caption = "CustomCon"
            Me.columnCustomReq08.Caption = "CustomReq"
            Me.columnCustomTot08.Caption = "CustomTot"
            Me.columnCustomDif08.Caption = "CustomDif"
            Me.columnCustomName09.ReadOnly = true
            Me.columnCustomName09.Caption = "CustomName"
            Me.columnCustomName09.MaxLength = 50
            Me.columnCustomUOM09.ReadOnly = true
            Me.columnCustomUOM09.Caption = "CustomUOM"
            Me.columnCustomUOM09.MaxLength = 50
            Me.columnCustomFeed09.Caption = "CustomFeed"
            Me.columnCustomCon09.Caption = "CustomCon"
            Me.columnCustomReq09.Caption = "CustomReq"
            Me.columnCustomTot09.Caption = "CustomTot"
            Me.columnCustomDif09.Caption = "CustomDif"
            Me.columnCustomName10.ReadOnly = true
            Me.columnCustomName10.Caption = "CustomName"
            Me.columnCustomName10.MaxLength = 50
            Me.columnCustomUOM10.ReadOnly = true
            Me.columnCustomUOM10.Caption = "CustomUOM"
            Me.columnCustomUOM10.MaxLength = 50
            Me.columnCustomFeed10.Caption = "CustomFeed"
            Me.columnCustomCon10.Caption = "CustomCon"
            Me.columnCustomReq10.Caption = "CustomReq"
            Me.columnCustomTot10.Caption = "CustomTot"
            Me.columnCustomDif10.Caption = "CustomDif"
            Me.columnCustomName11.ReadOnly = true
            Me.columnCustomName11.Caption = "CustomName"
            Me.columnCustomName11.MaxLength = 50
            Me.columnCustomUOM11.ReadOnly = true
            Me.columnCustomUOM11.Caption = "CustomUOM"
            Me.columnCustomUOM11.MaxLength = 50
            Me.columnCustomFeed11.Caption = "CustomFeed"
            Me.columnCustomCon11.Caption = "CustomCon"
            Me.columnCustomReq11.Caption = "CustomReq"
            Me.columnCustomTot11.Caption = "CustomTot"
            Me.columnCustomDif11.Caption = "CustomDif"
            Me.columnCustomName12.ReadOnly = true
            Me.columnCustomName12.Caption = "CustomName"
            Me.columnCustomName12.MaxLength = 50
            Me.columnCustomUOM12.ReadOnly = true
            Me.columnCustomUOM12.Caption = "CustomUOM"
            Me.columnCustomUOM12.MaxLength = 50
            Me.columnCustomFeed12.Caption = "CustomFeed"
            Me.columnCustomCon12.Caption = "CustomCon"
            Me.columnCustomReq12.Caption = "CustomReq"
            Me.columnCustomTot12.Caption = "CustomTot"
            Me.columnCustomDif12.Caption = "CustomDif"
            Me.columnCustomName13.ReadOnly = true
            Me.columnCustomName13.Caption = "CustomName"
            Me.columnCustomName13.MaxLength = 50
            Me.columnCustomUOM13.ReadOnly = true
            Me.columnCustomUOM13.Caption = "CustomUOM"
            Me.columnCustomUOM13.MaxLength = 50
            Me.columnCustomFeed13.Caption = "CustomFeed"
            Me.columnCustomCon13.Caption = "CustomCon"
            Me.columnCustomReq13.Caption = "CustomReq"
            Me.columnCustomTot13.Caption = "CustomTot"
            Me.columnCustomDif13.Caption = "CustomDif"
            Me.columnCustomName14.ReadOnly = true
            Me.columnCustomName14.Caption = "CustomName"
            Me.columnCustomName14.MaxLength = 50
            Me.columnCustomUOM14.ReadOnly = true
            Me.columnCustomUOM14.Caption = "CustomUOM"
            Me.columnCustomUOM14.MaxLength = 50
            Me.columnCustomFeed14.Caption = "CustomFeed"
            Me.columnCustomCon14.Caption = "CustomCon"
            Me.columnCustomReq14.Caption = "CustomReq"
            Me.columnCustomTot14.Caption = "CustomTot"
            Me.columnCustomDif14.Caption = "CustomDif"
            Me.columnCustomName15.ReadOnly = true
            Me.columnCustomName15.Caption = "CustomName"
            Me.columnCustomName15.MaxLength = 50
            Me.columnCustomUOM15.ReadOnly = true
            Me.columnCustomUOM15.Caption = "CustomUOM"
            Me.columnCustomUOM15.MaxLength = 50
            Me.columnCustomFeed15.Caption = "CustomFeed"
            Me.columnCustomCon15.Caption = "CustomCon"
            Me.columnCustomReq15.Caption = "CustomReq"
            Me.columnCustomTot15.Caption = "CustomTot"
            Me.columnCustomDif15.Caption = "CustomDif"
            Me.columnCustomName16.ReadOnly = true
            Me.columnCustomName16.Caption = "CustomName"
            Me.columnCustomName16.MaxLength = 50
            Me.columnCustomUOM16.ReadOnly = true
            Me.columnCustomUOM16.Caption = "CustomUOM"
            Me.columnCustomUOM16.MaxLength = 50
            Me.columnCustomFeed16.Caption = "CustomFeed"
            Me.columnCustomCon16.Caption = "CustomCon"
            Me.columnCustomReq16.Caption = "CustomReq"
            Me.columnCustomTot16.Caption = "CustomTot"
            Me.columnCustomDif16.Caption = "CustomDif"
            Me.columnCustomName17.ReadOnly = true
            Me.columnCustomName17.Caption = "CustomName"
            Me.columnCustomName17.MaxLength = 50
            Me.columnCustomUOM17.ReadOnly = true
            Me.columnCustomUOM17.Caption = "CustomUOM"
            Me.columnCustomUOM17.MaxLength = 50
            Me.columnCustomFeed17.Caption = "CustomFeed"
            Me.columnCustomCon17.Caption = "CustomCon"
            Me.columnCustomReq17.Caption = "CustomReq"
            Me.columnCustomTot17.Caption = "CustomTot"
            Me.columnCustomDif17.Caption = "CustomDif"
            Me.columnCustomName18.ReadOnly = true
            Me.columnCustomName18.Caption = "CustomName"
            Me.columnCustomName18.MaxLength = 50
            Me.columnCustomUOM18.ReadOnly = true
            Me.columnCustomUOM18.Caption = "CustomUOM"
            Me.columnCustomUOM18.MaxLength = 50
            Me.columnCustomFeed18.Caption = "CustomFeed"
            Me.columnCustomCon18.Caption = "CustomCon"
            Me.columnCustomReq18.Caption = "CustomReq"
            Me.columnCustomTot18.Caption = "CustomTot"
            Me.columnCustomDif18.Caption = "CustomDif"
            Me.columnCustomName19.ReadOnly = true
            Me.columnCustomName19.Caption = "CustomName"
            Me.columnCustomName19.MaxLength = 50
            Me.columnCustomUOM19.ReadOnly = true
            Me.columnCustomUOM19.Caption = "CustomUOM"
            Me.columnCustomUOM19.MaxLength = 50
            Me.columnCustomFeed19.Caption = "CustomFeed"
            Me.columnCustomCon19.Caption = "CustomCon"
            Me.columnCustomReq19.Caption = "CustomReq"
            Me.columnCustomTot19.Caption = "CustomTot"
            Me.columnCustomDif19.Caption = "CustomDif"
            Me.columnNutName1.ReadOnly = true
            Me.columnNutName1.Caption = "NutName"
            Me.columnNutCon1.ReadOnly = true
            Me.columnNutCon1.Caption = "NutVal"
            Me.columnNutName2.ReadOnly = true
            Me.columnNutName2.Caption = "NutName"
            Me.columnNutTot2.ReadOnly = true
            Me.columnNutTot2.Caption = "NutVal"
            Me.columnNutName3.ReadOnly = true
            Me.columnNutName3.Caption = "NutName"
            Me.columnNutCon3.ReadOnly = true
            Me.columnNutCon3.Caption = "NutVal"
        End Sub
        
    End Class
    
End Class

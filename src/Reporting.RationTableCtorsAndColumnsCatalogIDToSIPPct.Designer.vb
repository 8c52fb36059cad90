Partial Public Class Reporting
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RationDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Ration"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CatalogIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCatalogID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CatalogNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCatalogName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RationIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRationID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RationDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRationDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RationNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRationName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RationCommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRationComment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClientRefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientRef
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClientNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClientName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MillRefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMillRef
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MillNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMillName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PreparedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreparedBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PreparedForColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreparedFor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CurrencySymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCurrencySymbol
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RequirementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRequirement
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AmountUOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmountUOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EnergyUOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEnergyUOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CalculateNelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCalculateNel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AdjustMPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustMP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AdjustRDPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdjustRDP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BreedTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBreedType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BreedNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBreedName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BodyWeightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBodyWeight
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BodyCondScoreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBodyCondScore
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LactationNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLactationNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MilkPriceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMilkPrice
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MilkProductionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMilkProduction
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MilkFatPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMilkFatPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MilkProteinPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMilkProteinPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DaysInMilkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDaysInMilk
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DaysToCalfColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDaysToCalf
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AgeInMonthsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAgeInMonths
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AgeAtFreshColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAgeAtFresh
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom01_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom01_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom01_UOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom01_UOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom02_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom02_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom02_UOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom02_UOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom03_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom03_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom03_UOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom03_UOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom04_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom04_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom04_UOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom04_UOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom05_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom05_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom05_UOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom05_UOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom06_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom06_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom06_UOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom06_UOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom07_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom07_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom07_UOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom07_UOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom08_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom08_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom08_UOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom08_UOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom09_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom09_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom09_UOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom09_UOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom10_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom10_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom10_UOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom10_UOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FeedIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFeedID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FeedOrderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFeedOrder
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FeedMixedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFeedMixed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FeedSourceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFeedSource
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FeedRefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFeedRef
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FeedNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFeedName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FeedTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFeedType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FeedClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFeedClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StockedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStocked
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MixRefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMixRef
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MixDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMixDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MixNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMixName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AcetateAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAcetateAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ADFPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADFPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ADICPPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADICPPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AftRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAftRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ArgF1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnArgF1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ArgF2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnArgF2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ArgPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArgPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AsFedAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAsFedAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AsFedConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAsFedCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AshPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAshPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BiotinRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBiotinRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ButyrateAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnButyrateAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C120PctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC120Pct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C140PctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC140Pct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C160PctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC160Pct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C161PctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC161Pct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C180PctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC180Pct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C181PctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC181Pct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C182PctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC182Pct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C183PctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC183Pct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CaPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCaPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CaroteneRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCaroteneRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CholineRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCholineRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CoRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCoRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostUOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostUOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostCPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostCP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostAsFedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostAsFed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostDMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostDM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostLysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostLys
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostMetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostMet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostNDFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostNDF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostNelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostNel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostTonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostTon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CPPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCPPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CuRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCuRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DMAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDMAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DMPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDMPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DMConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDMCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DonRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDonRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FatPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFatPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FatOPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFatOPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FatSPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFatSPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FatUPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFatUPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FattyAcidPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFattyAcidPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FattyAcidDigPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFattyAcidDigPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FeRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFeRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FolicAcidRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFolicAcidRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FumRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFumRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GlucoseAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGlucoseAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HisF1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHisF1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HisF2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHisF2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HisPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHisPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IleF1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnIleF1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IleF2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnIleF2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IlePctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIlePct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ISOAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnISOAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LenPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLenPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LeuF1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnLeuF1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LeuF2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnLeuF2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LeuPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLeuPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LigninPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLigninPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LimitAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLimitAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LysF1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnLysF1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LysF2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnLysF2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LysPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLysPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MetF1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetF1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MetF2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetF2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MetPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MgPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMgPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MnRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMnRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NaPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDFPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDFPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDFAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDFAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDFDigPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDFDigPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDFDigAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDFDigAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDFEffPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDFEffPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDF00to01PctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDF00to01Pct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDF01to08PctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDF01to08Pct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDF08to19PctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDF08to19Pct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDF19to99PctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDF19to99Pct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDICPPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDICPPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NegEnrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNegEnr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NelEnrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNelEnr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NemEnrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNemEnr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NFCAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNFCAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NFCPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNFCPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NFCDigPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNFCDigPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NiacinRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNiacinRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OchRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOchRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OmegaPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOmegaPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrFactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrFact
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PheF1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPheF1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PheF2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPheF2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PhePctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhePct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PropionateAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPropionateAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProteinDigPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProteinDigPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RDPPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRDPPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RDPAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRDPAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RDPUreaPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRDPUreaPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RDPUreaAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRDPUreaAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RUPPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRUPPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RUPDigPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRUPDigPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SIPPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIPPct
            End Get
        End Property
        
    End Class
    
End Class

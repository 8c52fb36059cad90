Partial Public Class Reporting
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RationRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom09_UOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.Custom09_UOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom09_UOM' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Custom09_UOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom10_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.Custom10_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom10_Name' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Custom10_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom10_UOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.Custom10_UOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom10_UOM' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Custom10_UOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FeedID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRation.FeedIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FeedID' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.FeedIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FeedOrder() As Integer
            Get
                Return CType(Me(Me.tableRation.FeedOrderColumn),Integer)
            End Get
            Set
                Me(Me.tableRation.FeedOrderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FeedMixed() As Boolean
            Get
                Return CType(Me(Me.tableRation.FeedMixedColumn),Boolean)
            End Get
            Set
                Me(Me.tableRation.FeedMixedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FeedSource() As String
            Get
                Return CType(Me(Me.tableRation.FeedSourceColumn),String)
            End Get
            Set
                Me(Me.tableRation.FeedSourceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FeedRef() As String
            Get
                Return CType(Me(Me.tableRation.FeedRefColumn),String)
            End Get
            Set
                Me(Me.tableRation.FeedRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FeedName() As String
            Get
                Return CType(Me(Me.tableRation.FeedNameColumn),String)
            End Get
            Set
                Me(Me.tableRation.FeedNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FeedType() As String
            Get
                Return CType(Me(Me.tableRation.FeedTypeColumn),String)
            End Get
            Set
                Me(Me.tableRation.FeedTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FeedClass() As String
            Get
                Return CType(Me(Me.tableRation.FeedClassColumn),String)
            End Get
            Set
                Me(Me.tableRation.FeedClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Stocked() As Boolean
            Get
                Return CType(Me(Me.tableRation.StockedColumn),Boolean)
            End Get
            Set
                Me(Me.tableRation.StockedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MixRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.MixRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MixRef' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.MixRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MixDate() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.MixDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MixDate' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.MixDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MixName() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.MixNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MixName' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.MixNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AcetateAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.AcetateAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.AcetateAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADFPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.ADFPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ADFPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADICPPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.ADICPPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ADICPPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AftRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.AftRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.AftRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ArgF1() As Decimal
            Get
                Return CType(Me(Me.tableRation.ArgF1Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.ArgF1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ArgF2() As Decimal
            Get
                Return CType(Me(Me.tableRation.ArgF2Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.ArgF2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ArgPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.ArgPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ArgPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AsFedAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.AsFedAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.AsFedAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AsFedCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.AsFedConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.AsFedConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AshPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.AshPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.AshPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BiotinRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.BiotinRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.BiotinRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ButyrateAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.ButyrateAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ButyrateAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C120Pct() As Decimal
            Get
                Return CType(Me(Me.tableRation.C120PctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C120PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C140Pct() As Decimal
            Get
                Return CType(Me(Me.tableRation.C140PctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C140PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C160Pct() As Decimal
            Get
                Return CType(Me(Me.tableRation.C160PctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C160PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C161Pct() As Decimal
            Get
                Return CType(Me(Me.tableRation.C161PctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C161PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C180Pct() As Decimal
            Get
                Return CType(Me(Me.tableRation.C180PctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C180PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C181Pct() As Decimal
            Get
                Return CType(Me(Me.tableRation.C181PctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C181PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C182Pct() As Decimal
            Get
                Return CType(Me(Me.tableRation.C182PctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C182PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C183Pct() As Decimal
            Get
                Return CType(Me(Me.tableRation.C183PctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C183PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CaPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.CaPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CaPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CaroteneRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.CaroteneRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CaroteneRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CholineRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.CholineRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CholineRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.ClPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ClPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CoRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.CoRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CoRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostUOM() As String
            Get
                Return CType(Me(Me.tableRation.CostUOMColumn),String)
            End Get
            Set
                Me(Me.tableRation.CostUOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.CostAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CostAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostCP() As Decimal
            Get
                Return CType(Me(Me.tableRation.CostCPColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CostCPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostAsFed() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.CostAsFedColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostAsFed' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CostAsFedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostDM() As Decimal
            Get
                Return CType(Me(Me.tableRation.CostDMColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CostDMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostLys() As Decimal
            Get
                Return CType(Me(Me.tableRation.CostLysColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CostLysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostMet() As Decimal
            Get
                Return CType(Me(Me.tableRation.CostMetColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CostMetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostNDF() As Decimal
            Get
                Return CType(Me(Me.tableRation.CostNDFColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CostNDFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostNel() As Decimal
            Get
                Return CType(Me(Me.tableRation.CostNelColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CostNelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostTon() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.CostTonColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostTon' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CostTonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CPPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.CPPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CPPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CuRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.CuRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CuRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DMAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.DMAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.DMAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DMPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.DMPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.DMPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DMCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.DMConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.DMConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DonRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.DonRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.DonRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FatPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.FatPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FatPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FatOPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.FatOPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FatOPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FatSPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.FatSPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FatSPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FatUPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.FatUPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FatUPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FattyAcidPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.FattyAcidPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FattyAcidPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FattyAcidDigPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.FattyAcidDigPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FattyAcidDigPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FeRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.FeRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FeRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FolicAcidRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.FolicAcidRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FolicAcidRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FumRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.FumRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FumRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GlucoseAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.GlucoseAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.GlucoseAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HisF1() As Decimal
            Get
                Return CType(Me(Me.tableRation.HisF1Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.HisF1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HisF2() As Decimal
            Get
                Return CType(Me(Me.tableRation.HisF2Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.HisF2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HisPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.HisPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.HisPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.IRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.IRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IleF1() As Decimal
            Get
                Return CType(Me(Me.tableRation.IleF1Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.IleF1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IleF2() As Decimal
            Get
                Return CType(Me(Me.tableRation.IleF2Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.IleF2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IlePct() As Decimal
            Get
                Return CType(Me(Me.tableRation.IlePctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.IlePctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ISOAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.ISOAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ISOAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property KPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.KPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.KPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LenPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.LenPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.LenPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LeuF1() As Decimal
            Get
                Return CType(Me(Me.tableRation.LeuF1Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.LeuF1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LeuF2() As Decimal
            Get
                Return CType(Me(Me.tableRation.LeuF2Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.LeuF2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LeuPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.LeuPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.LeuPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LigninPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.LigninPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.LigninPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LimitAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.LimitAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.LimitAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LysF1() As Decimal
            Get
                Return CType(Me(Me.tableRation.LysF1Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.LysF1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LysF2() As Decimal
            Get
                Return CType(Me(Me.tableRation.LysF2Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.LysF2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LysPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.LysPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.LysPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MetF1() As Decimal
            Get
                Return CType(Me(Me.tableRation.MetF1Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.MetF1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MetF2() As Decimal
            Get
                Return CType(Me(Me.tableRation.MetF2Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.MetF2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MetPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.MetPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.MetPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MgPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.MgPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.MgPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MnRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.MnRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.MnRatColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

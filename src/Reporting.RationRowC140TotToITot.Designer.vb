Partial Public Class Reporting
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RationRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C140Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.C140TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C140TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C160Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.C160ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C160ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C160Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.C160TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C160TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C161Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.C161ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C161ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C161Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.C161TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C161TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C180Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.C180ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C180ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C180Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.C180TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C180TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C181Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.C181ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C181ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C181Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.C181TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C181TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C182Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.C182ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C182ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C182Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.C182TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C182TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C183Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.C183ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C183ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C183Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.C183TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C183TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CaCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.CaConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CaConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CaReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.CaReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CaReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CaTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.CaTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CaTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CaDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.CaDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CaDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CaDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CaroteneCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.CaroteneConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CaroteneConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CaroteneTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.CaroteneTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CaroteneTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CholineCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.CholineConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CholineConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CholineTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.CholineTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CholineTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.ClConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ClConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.ClReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ClReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.ClTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ClTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.ClDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.ClDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CoCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.CoConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CoConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CoReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.CoReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CoReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CoTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.CoTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CoTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CoDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.CoDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CoDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CoDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.CostConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CostConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.CostTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CostTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostPurchaseTot() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CostPurchaseTotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostPurchaseTot' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CostPurchaseTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostMilk() As Decimal
            Get
                Return CType(Me(Me.tableRation.CostMilkColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CostMilkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostMargin() As Decimal
            Get
                Return CType(Me(Me.tableRation.CostMarginColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CostMarginColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CPCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.CPConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CPConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CPReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.CPReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CPReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CPTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.CPTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CPTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CPDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.CPDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CPDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CPDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CuCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.CuConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CuConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CuReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.CuReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CuReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CuTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.CuTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.CuTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CuDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.CuDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CuDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CuDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DMReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.DMReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.DMReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DMAmtTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.DMAmtTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.DMAmtTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DMPctTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.DMPctTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.DMPctTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DMDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.DMDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DMDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.DMDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DonCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.DonConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.DonConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DonMax() As Decimal
            Get
                Return CType(Me(Me.tableRation.DonMaxColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.DonMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DonTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.DonTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.DonTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DonDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.DonDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DonDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.DonDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FatCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.FatConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FatConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FatReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.FatReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FatReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FatTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.FatTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FatTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FatDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.FatDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FatDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.FatDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FatOCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.FatOConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FatOConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FatOTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.FatOTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FatOTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FatSCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.FatSConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FatSConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FatSTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.FatSTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FatSTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FatUCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.FatUConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FatUConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FatUTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.FatUTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FatUTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FattyAcidCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.FattyAcidConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FattyAcidConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FattyAcidTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.FattyAcidTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FattyAcidTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FattyAcidDigTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.FattyAcidDigTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FattyAcidDigTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FeCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.FeConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FeConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FeReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.FeReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FeReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FeTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.FeTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FeTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FeDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.FeDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FeDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.FeDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FolicAcidCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.FolicAcidConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FolicAcidConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FolicAcidTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.FolicAcidTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FolicAcidTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FumCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.FumConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FumConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FumMax() As Decimal
            Get
                Return CType(Me(Me.tableRation.FumMaxColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FumMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FumTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.FumTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.FumTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FumDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.FumDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FumDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.FumDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GlucoseCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.GlucoseConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.GlucoseConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GlucoseReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.GlucoseReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.GlucoseReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GlucoseTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.GlucoseTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.GlucoseTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GlucoseDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.GlucoseDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GlucoseDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.GlucoseDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HisCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.HisConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.HisConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HisReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.HisReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.HisReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HisTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.HisTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.HisTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HisDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.HisDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HisDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.HisDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ICon() As Decimal
            Get
                Return CType(Me(Me.tableRation.IConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.IConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.IReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.IReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ITot() As Decimal
            Get
                Return CType(Me(Me.tableRation.ITotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ITotColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

Partial Public Class Reporting
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RationDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SolNDPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSolNDPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StarchPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStarchPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StarchAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStarchAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StarchDegPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStarchDegPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StarchDegAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStarchDegAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StarchDigPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStarchDigPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SugarPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSugarPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T2RatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT2Rat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TDNPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTDNPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ThrF1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnThrF1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ThrF2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnThrF2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ThrPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnThrPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrpF1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrpF1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrpF2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrpF2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrpPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrpPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValF1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnValF1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValF2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnValF2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VFAPctColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVFAPct
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VFAAmtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVFAAmt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VitARatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVitARat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VitDRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVitDRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VitERatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVitERat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ZarRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZarRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ZnRatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZnRat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AcetateConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAcetateCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AcetateTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAcetateTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ADFConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADFCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ADFReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADFReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ADFTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADFTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ADFDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADFDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ADICPConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADICPCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ADICPTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADICPTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AftConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAftCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AftMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAftMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AftTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAftTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ArgConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArgCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ArgReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArgReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ArgTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArgTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ArgDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArgDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AsFedTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAsFedTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AshConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAshCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AshTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAshTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BiotinConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBiotinCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BiotinTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBiotinTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ButyrateConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnButyrateCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ButyrateTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnButyrateTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C120ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC120Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C120TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC120Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C140ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC140Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C140TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC140Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C160ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC160Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C160TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC160Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C161ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC161Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C161TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC161Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C180ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC180Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C180TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC180Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C181ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC181Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C181TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC181Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C182ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC182Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C182TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC182Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C183ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC183Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C183TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC183Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CaConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCaCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CaReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCaReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CaTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCaTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CaDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCaDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CaroteneConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCaroteneCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CaroteneTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCaroteneTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CholineConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCholineCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CholineTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCholineTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ClDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CoConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCoCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CoReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCoReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CoTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCoTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CoDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCoDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostPurchaseTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostPurchaseTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostMilkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostMilk
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostMarginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostMargin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CPConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCPCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CPReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCPReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CPTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCPTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CPDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCPDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CuConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCuCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CuReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCuReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CuTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCuTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CuDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCuDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DMReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDMReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DMAmtTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDMAmtTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DMPctTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDMPctTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DMDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDMDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DonConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDonCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DonMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDonMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DonTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDonTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DonDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDonDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FatConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFatCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FatReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFatReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FatTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFatTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FatDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFatDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FatOConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFatOCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FatOTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFatOTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FatSConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFatSCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FatSTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFatSTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FatUConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFatUCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FatUTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFatUTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FattyAcidConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFattyAcidCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FattyAcidTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFattyAcidTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FattyAcidDigTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFattyAcidDigTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FeConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFeCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FeReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFeReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FeTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFeTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FeDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFeDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FolicAcidConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFolicAcidCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FolicAcidTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFolicAcidTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FumConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFumCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FumMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFumMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FumTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFumTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FumDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFumDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GlucoseConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGlucoseCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GlucoseReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGlucoseReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GlucoseTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGlucoseTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GlucoseDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGlucoseDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HisConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHisCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HisReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHisReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HisTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHisTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HisDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHisDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnICon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ITotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnITot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IleConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIleCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IleReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIleReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IleTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIleTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IleDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIleDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ISOConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnISOCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ISOTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnISOTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LeuConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLeuCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LeuReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLeuReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LeuTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLeuTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LeuDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLeuDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LigninConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLigninCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LigninTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLigninTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LysConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLysCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LysReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLysReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LysTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLysTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LysDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLysDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property McrbCPTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMcrbCPTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MetConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MetReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MetTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MetDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MgConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMgCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MgReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMgReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MgTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMgTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MgDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMgDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MnConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMnCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MnReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMnReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MnTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMnTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MnDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMnDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MPReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MPTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MPDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NaConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NaReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NaTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NaDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDFConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDFCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDFReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDFReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDFTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDFTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDFDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDFDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDFDigConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDFDigCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDFDigTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDFDigTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDFEffConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDFEffCon
            End Get
        End Property
        
    End Class
    
End Class

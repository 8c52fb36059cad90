Partial Public Class Reporting
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RationDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDFEffReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDFEffReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDFEffTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDFEffTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDFEffDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDFEffDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDFForTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDFForTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDF00to01ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDF00to01Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDF00to01TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDF00to01Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDF01to08ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDF01to08Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDF01to08TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDF01to08Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDF08to19ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDF08to19Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDF08to19TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDF08to19Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDF19to99ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDF19to99Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDF19to99TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDF19to99Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDICPConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDICPCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NDICPTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNDICPTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NegConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNegCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NegReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNegReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NegTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNegTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NegDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNegDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NelConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNelCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NelReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNelReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NelTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNelTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NelDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNelDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NemConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNemCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NemReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNemReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NemTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNemTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NemDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNemDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NFCConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNFCCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NFCReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNFCReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NFCTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNFCTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NFCDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNFCDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NFCDigConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNFCDigCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NFCDigTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNFCDigTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NiacinConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNiacinCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NiacinTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNiacinTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OchConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOchCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OchMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOchMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OchTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOchTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OchDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOchDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OmegaConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOmegaCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OmegaTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOmegaTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PheConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPheCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PheReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPheReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PheTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPheTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PheDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPheDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PropionateConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPropionateCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PropionateTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPropionateTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RDPConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRDPCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RDPReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRDPReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RDPTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRDPTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RDPDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRDPDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RDPDigTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRDPDigTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RDPUreaConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRDPUreaCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RDPUreaTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRDPUreaTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RUPConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRUPCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RUPTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRUPTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RUPDigTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRUPDigTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property STotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SIPConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIPCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SIPTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIPTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SolNDConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSolNDCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SolNDTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSolNDTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StarchConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStarchCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StarchTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStarchTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StarchDegConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStarchDegCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StarchDegTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStarchDegTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StarchDigConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStarchDigCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StarchDigTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStarchDigTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SugarConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSugarCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SugarTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSugarTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T2ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT2Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T2MaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT2Max
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T2TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT2Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TDNConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTDNCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TDNTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTDNTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ThrConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnThrCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ThrReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnThrReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ThrTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnThrTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ThrDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnThrDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrpConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrpCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrpReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrpReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrpTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrpTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrpDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrpDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VitAConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVitACon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VitAReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVitAReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VitATotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVitATot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VitADifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVitADif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VitDConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVitDCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VitDReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVitDReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VitDTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVitDTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VitDDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVitDDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VitEConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVitECon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VitEReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVitEReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VitETotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVitETot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VitEDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVitEDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ZarConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZarCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ZarMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZarMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ZarTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZarTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ZarDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZarDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ZnConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZnCon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ZnReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZnReq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ZnTotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZnTot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ZnDifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZnDif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom01ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom01Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom01ReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom01Req
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom01TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom01Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom01DifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom01Dif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom02ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom02Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom02ReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom02Req
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom02TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom02Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom02DifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom02Dif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom03ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom03Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom03ReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom03Req
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom03TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom03Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom03DifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom03Dif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom04ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom04Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom04ReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom04Req
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom04TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom04Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom04DifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom04Dif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom05ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom05Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom05ReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom05Req
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom05TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom05Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom05DifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom05Dif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom06ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom06Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom06ReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom06Req
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom06TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom06Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom06DifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom06Dif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom07ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom07Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom07ReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom07Req
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom07TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom07Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom07DifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom07Dif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom08ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom08Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom08ReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom08Req
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom08TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom08Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom09ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom09Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom08DifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom08Dif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom09ReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom09Req
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom09TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom09Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom09DifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom09Dif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom10ConColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom10Con
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom10ReqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom10Req
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom10TotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom10Tot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Custom10DifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustom10Dif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RationHeaderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRationHeader
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FeedFlagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFeedFlag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NutNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNutName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NutValColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNutVal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NutRecColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNutRec
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Header1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeader1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Header2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeader2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Header3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeader3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Header4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeader4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Header5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeader5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Header6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeader6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Header7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeader7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Header8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeader8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon03
            End Get
        End Property
        
    End Class
    
End Class

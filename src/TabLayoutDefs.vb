Option Strict On
Option Explicit On

''' <summary>
''' Fixed catalogue of the rows shown on each ration-grid tab. Each entry pairs one feed field with
''' its concentration, requirement and total fields, and any of those last three may be Nothing. The
''' table is built once per instance and nothing here changes it, so its written order is the order
''' every lookup and listing sees.
''' </summary>
Class TabLayoutDefs
    Implements System.Collections.IEnumerable

#Region "Private Properties"

    ''' <summary>
    ''' Entry order matters. Item returns the first match, and List, FeedFields, TotalFields and the
    ''' enumerator all return entries in this order. Basic comes first, so a field that is on Basic
    ''' and also on a later tab (NelEnr, CPPct, MetPct, SeRat and others) resolves to its Basic row
    ''' unless the caller passes OmitBasic.
    ''' </summary>
    Private eTabLayouts() As iTabLayout = New iTabLayout() _
        {New iTabLayout("Basic", Layout.TabFields("AsFedAmt", eFieldSource.All), Nothing, Nothing, Layout.TabFields("AsFedTot", eFieldSource.All), True, False),
         New iTabLayout("Basic", Layout.TabFields("DMAmt", eFieldSource.All), Nothing, Layout.TabFields("DMReq", eFieldSource.All), Layout.TabFields("DMAmtTot", eFieldSource.All), True, False),
         New iTabLayout("Basic", Layout.TabFields("DMPct", eFieldSource.All), Nothing, Nothing, Layout.TabFields("DMPctTot", eFieldSource.All), True, False),
         New iTabLayout("Basic", Layout.TabFields("NelEnr", eFieldSource.All), Layout.TabFields("NelCon", eFieldSource.All), Layout.TabFields("NelReq", eFieldSource.All), Layout.TabFields("NelTot", eFieldSource.All), False, False),
         New iTabLayout("Basic", Layout.TabFields("MPAmt", eFieldSource.All), Nothing, Layout.TabFields("MPReq", eFieldSource.All), Layout.TabFields("MPTot", eFieldSource.All), False, False),
         New iTabLayout("Basic", Layout.TabFields("CPPct", eFieldSource.All), Layout.TabFields("CPCon", eFieldSource.All), Layout.TabFields("CPReq", eFieldSource.All), Layout.TabFields("CPTot", eFieldSource.All), False, False),
         New iTabLayout("Basic", Layout.TabFields("RDPPct", eFieldSource.All), Layout.TabFields("RDPCon", eFieldSource.All), Layout.TabFields("RDPReq", eFieldSource.All), Layout.TabFields("RDPTot", eFieldSource.All), False, False),
         New iTabLayout("Basic", Layout.TabFields("RUPPct", eFieldSource.All), Layout.TabFields("RUPCon", eFieldSource.All), Nothing, Layout.TabFields("RUPTot", eFieldSource.All), False, False),
         New iTabLayout("Basic", Layout.TabFields("ADFPct", eFieldSource.All), Layout.TabFields("ADFCon", eFieldSource.All), Layout.TabFields("ADFReq", eFieldSource.All), Layout.TabFields("ADFTot", eFieldSource.All), False, False),
         New iTabLayout("Basic", Layout.TabFields("NDFPct", eFieldSource.All), Layout.TabFields("NDFCon", eFieldSource.All), Layout.TabFields("NDFReq", eFieldSource.All), Layout.TabFields("NDFTot", eFieldSource.All), False, False),
         New iTabLayout("Basic", Layout.TabFields("NFCPct", eFieldSource.All), Layout.TabFields("NFCCon", eFieldSource.All), Layout.TabFields("NFCReq", eFieldSource.All), Layout.TabFields("NFCTot", eFieldSource.All), False, False),
         New iTabLayout("Basic", Layout.TabFields("FatPct", eFieldSource.All), Layout.TabFields("FatCon", eFieldSource.All), Layout.TabFields("FatReq", eFieldSource.All), Layout.TabFields("FatTot", eFieldSource.All), False, False),
         New iTabLayout("Basic", Layout.TabFields("MetPct", eFieldSource.All), Layout.TabFields("MetCon", eFieldSource.All), Layout.TabFields("MetReq", eFieldSource.All), Layout.TabFields("MetTot", eFieldSource.All), False, False),
         New iTabLayout("Basic", Layout.TabFields("LysPct", eFieldSource.All), Layout.TabFields("LysCon", eFieldSource.All), Layout.TabFields("LysReq", eFieldSource.All), Layout.TabFields("LysTot", eFieldSource.All), False, False),
         New iTabLayout("Basic", Layout.TabFields("CaPct", eFieldSource.All), Layout.TabFields("CaCon", eFieldSource.All), Layout.TabFields("CaReq", eFieldSource.All), Layout.TabFields("CaTot", eFieldSource.All), False, False),
         New iTabLayout("Basic", Layout.TabFields("PPct", eFieldSource.All), Layout.TabFields("PCon", eFieldSource.All), Layout.TabFields("PReq", eFieldSource.All), Layout.TabFields("PTot", eFieldSource.All), False, False),
         New iTabLayout("Basic", Layout.TabFields("SeRat", eFieldSource.All), Layout.TabFields("SeCon", eFieldSource.All), Layout.TabFields("SeReq", eFieldSource.All), Layout.TabFields("SeTot", eFieldSource.All), False, False),
         New iTabLayout("Basic", Layout.TabFields("VitARat", eFieldSource.All), Layout.TabFields("VitACon", eFieldSource.All), Layout.TabFields("VitAReq", eFieldSource.All), Layout.TabFields("VitATot", eFieldSource.All), False, False),
         New iTabLayout("Basic", Layout.TabFields("VitERat", eFieldSource.All), Layout.TabFields("VitECon", eFieldSource.All), Layout.TabFields("VitEReq", eFieldSource.All), Layout.TabFields("VitETot", eFieldSource.All), False, False),
         New iTabLayout("Energy", Layout.TabFields("AsFedAmt", eFieldSource.All), Nothing, Nothing, Layout.TabFields("AsFedTot", eFieldSource.All), True, False),
         New iTabLayout("Energy", Layout.TabFields("DMAmt", eFieldSource.All), Nothing, Layout.TabFields("DMReq", eFieldSource.All), Layout.TabFields("DMAmtTot", eFieldSource.All), True, False),
         New iTabLayout("Energy", Layout.TabFields("PrFact", eFieldSource.All), Nothing, Nothing, Nothing, False, False),
         New iTabLayout("Energy", Layout.TabFields("NelEnr", eFieldSource.All), Layout.TabFields("NelCon", eFieldSource.All), Layout.TabFields("NelReq", eFieldSource.All), Layout.TabFields("NelTot", eFieldSource.All), False, False),
         New iTabLayout("Energy", Layout.TabFields("NemEnr", eFieldSource.All), Layout.TabFields("NemCon", eFieldSource.All), Layout.TabFields("NemReq", eFieldSource.All), Layout.TabFields("NemTot", eFieldSource.All), False, False),
         New iTabLayout("Energy", Layout.TabFields("NegEnr", eFieldSource.All), Layout.TabFields("NegCon", eFieldSource.All), Layout.TabFields("NegReq", eFieldSource.All), Layout.TabFields("NegTot", eFieldSource.All), False, False),
         New iTabLayout("Energy", Layout.TabFields("MEEnr", eFieldSource.All), Layout.TabFields("MECon", eFieldSource.All), Layout.TabFields("MEReq", eFieldSource.All), Layout.TabFields("METot", eFieldSource.All), False, False),
         New iTabLayout("Energy", Layout.TabFields("TDNPct", eFieldSource.All), Layout.TabFields("TDNCon", eFieldSource.All), Nothing, Layout.TabFields("TDNTot", eFieldSource.All), False, False),
         New iTabLayout("Fiber", Layout.TabFields("AsFedAmt", eFieldSource.All), Nothing, Nothing, Layout.TabFields("AsFedTot", eFieldSource.All), True, False),
         New iTabLayout("Fiber", Layout.TabFields("DMAmt", eFieldSource.All), Nothing, Layout.TabFields("DMReq", eFieldSource.All), Layout.TabFields("DMAmtTot", eFieldSource.All), True, False),
         New iTabLayout("Fiber", Layout.TabFields("NDFPct", eFieldSource.All), Layout.TabFields("NDFCon", eFieldSource.All), Layout.TabFields("NDFReq", eFieldSource.All), Layout.TabFields("NDFTot", eFieldSource.All), False, False),
         New iTabLayout("Fiber", Layout.TabFields("NDFDigPct", eFieldSource.All), Layout.TabFields("NDFDigCon", eFieldSource.All), Nothing, Layout.TabFields("NDFDigTot", eFieldSource.All), False, False),
         New iTabLayout("Fiber", Layout.TabFields("ADFPct", eFieldSource.All), Layout.TabFields("ADFCon", eFieldSource.All), Layout.TabFields("ADFReq", eFieldSource.All), Layout.TabFields("ADFTot", eFieldSource.All), False, False),
         New iTabLayout("Fiber", Layout.TabFields("LigninPct", eFieldSource.All), Layout.TabFields("LigninCon", eFieldSource.All), Nothing, Layout.TabFields("LigninTot", eFieldSource.All), False, False),
         New iTabLayout("Fiber", Layout.TabFields("NDF19to99Pct", eFieldSource.All), Layout.TabFields("NDF19to99Con", eFieldSource.All), Nothing, Layout.TabFields("NDF19to99Tot", eFieldSource.All), False, False),
         New iTabLayout("Fiber", Layout.TabFields("NDF08to19Pct", eFieldSource.All), Layout.TabFields("NDF08to19Con", eFieldSource.All), Nothing, Layout.TabFields("NDF08to19Tot", eFieldSource.All), False, False),
         New iTabLayout("Fiber", Layout.TabFields("NDF01to08Pct", eFieldSource.All), Layout.TabFields("NDF01to08Con", eFieldSource.All), Nothing, Layout.TabFields("NDF01to08Tot", eFieldSource.All), False, False),
         New iTabLayout("Fiber", Layout.TabFields("NDF00to01Pct", eFieldSource.All), Layout.TabFields("NDF00to01Con", eFieldSource.All), Nothing, Layout.TabFields("NDF00to01Tot", eFieldSource.All), False, False),
         New iTabLayout("Fiber", Layout.TabFields("NDFEffPct", eFieldSource.All), Layout.TabFields("NDFEffCon", eFieldSource.All), Layout.TabFields("NDFEffReq", eFieldSource.All), Layout.TabFields("NDFEffTot", eFieldSource.All), False, False),
         New iTabLayout("CHO", Layout.TabFields("AsFedAmt", eFieldSource.All), Nothing, Nothing, Layout.TabFields("AsFedTot", eFieldSource.All), True, False),
         New iTabLayout("CHO", Layout.TabFields("DMAmt", eFieldSource.All), Nothing, Layout.TabFields("DMReq", eFieldSource.All), Layout.TabFields("DMAmtTot", eFieldSource.All), True, False),
         New iTabLayout("CHO", Layout.TabFields("DMPct", eFieldSource.All), Nothing, Nothing, Layout.TabFields("DMPctTot", eFieldSource.All), True, False),
         New iTabLayout("CHO", Layout.TabFields("PrFact", eFieldSource.All), Nothing, Nothing, Nothing, False, False),
         New iTabLayout("CHO", Layout.TabFields("NFCPct", eFieldSource.All), Layout.TabFields("NFCCon", eFieldSource.All), Layout.TabFields("NFCReq", eFieldSource.All), Layout.TabFields("NFCTot", eFieldSource.All), False, False),
         New iTabLayout("CHO", Layout.TabFields("NFCDigPct", eFieldSource.All), Layout.TabFields("NFCDigCon", eFieldSource.All), Nothing, Layout.TabFields("NFCDigTot", eFieldSource.All), False, False),
         New iTabLayout("CHO", Layout.TabFields("StarchPct", eFieldSource.All), Layout.TabFields("StarchCon", eFieldSource.All), Nothing, Layout.TabFields("StarchTot", eFieldSource.All), False, False),
         New iTabLayout("CHO", Layout.TabFields("StarchDegPct", eFieldSource.All), Layout.TabFields("StarchDegCon", eFieldSource.All), Nothing, Layout.TabFields("StarchDegTot", eFieldSource.All), False, False),
         New iTabLayout("CHO", Layout.TabFields("StarchDigPct", eFieldSource.All), Layout.TabFields("StarchDigCon", eFieldSource.All), Nothing, Layout.TabFields("StarchDigTot", eFieldSource.All), False, False),
         New iTabLayout("CHO", Layout.TabFields("SugarPct", eFieldSource.All), Layout.TabFields("SugarCon", eFieldSource.All), Nothing, Layout.TabFields("SugarTot", eFieldSource.All), False, False),
         New iTabLayout("CHO", Layout.TabFields("SolNDPct", eFieldSource.All), Layout.TabFields("SolNDCon", eFieldSource.All), Nothing, Layout.TabFields("SolNDTot", eFieldSource.All), False, False),
         New iTabLayout("CHO", Layout.TabFields("GlucoseAmt", eFieldSource.All), Nothing, Layout.TabFields("GlucoseReq", eFieldSource.All), Layout.TabFields("GlucoseTot", eFieldSource.All), False, False),
         New iTabLayout("VFA", Layout.TabFields("AsFedAmt", eFieldSource.All), Nothing, Nothing, Layout.TabFields("AsFedTot", eFieldSource.All), True, False),
         New iTabLayout("VFA", Layout.TabFields("DMAmt", eFieldSource.All), Nothing, Layout.TabFields("DMReq", eFieldSource.All), Layout.TabFields("DMAmtTot", eFieldSource.All), True, False),
         New iTabLayout("VFA", Layout.TabFields("VFAAmt", eFieldSource.All), Nothing, Nothing, Nothing, False, False),
         New iTabLayout("VFA", Layout.TabFields("AcetateAmt", eFieldSource.All), Layout.TabFields("AcetateCon", eFieldSource.All), Nothing, Layout.TabFields("AcetateTot", eFieldSource.All), False, False),
         New iTabLayout("VFA", Layout.TabFields("PropionateAmt", eFieldSource.All), Layout.TabFields("PropionateCon", eFieldSource.All), Nothing, Layout.TabFields("PropionateTot", eFieldSource.All), False, False),
         New iTabLayout("VFA", Layout.TabFields("ButyrateAmt", eFieldSource.All), Layout.TabFields("ButyrateCon", eFieldSource.All), Nothing, Layout.TabFields("ButyrateTot", eFieldSource.All), False, False),
         New iTabLayout("VFA", Layout.TabFields("ISOAmt", eFieldSource.All), Layout.TabFields("ISOCon", eFieldSource.All), Nothing, Layout.TabFields("ISOTot", eFieldSource.All), False, False),
         New iTabLayout("Proteins", Layout.TabFields("AsFedAmt", eFieldSource.All), Nothing, Nothing, Layout.TabFields("AsFedTot", eFieldSource.All), True, False),
         New iTabLayout("Proteins", Layout.TabFields("DMAmt", eFieldSource.All), Nothing, Layout.TabFields("DMReq", eFieldSource.All), Layout.TabFields("DMAmtTot", eFieldSource.All), True, False),
         New iTabLayout("Proteins", Layout.TabFields("CPPct", eFieldSource.All), Layout.TabFields("CPCon", eFieldSource.All), Layout.TabFields("CPReq", eFieldSource.All), Layout.TabFields("CPTot", eFieldSource.All), False, False),
         New iTabLayout("Proteins", Layout.TabFields("MPAmt", eFieldSource.All), Nothing, Layout.TabFields("MPReq", eFieldSource.All), Layout.TabFields("MPTot", eFieldSource.All), False, False),
         New iTabLayout("Proteins", Layout.TabFields("McrbCPAmt", eFieldSource.All), Nothing, Nothing, Layout.TabFields("McrbCPTot", eFieldSource.All), False, False),
         New iTabLayout("Proteins", Layout.TabFields("RDPPct", eFieldSource.All), Layout.TabFields("RDPCon", eFieldSource.All), Layout.TabFields("RDPReq", eFieldSource.All), Layout.TabFields("RDPTot", eFieldSource.All), False, False),
         New iTabLayout("Proteins", Layout.TabFields("RDPUreaPct", eFieldSource.All), Layout.TabFields("RDPUreaCon", eFieldSource.All), Nothing, Layout.TabFields("RDPUreaTot", eFieldSource.All), False, False),
         New iTabLayout("Proteins", Layout.TabFields("RDPAmt", eFieldSource.All), Layout.TabFields("RDPCon", eFieldSource.All), Layout.TabFields("RDPReq", eFieldSource.All), Layout.TabFields("RDPTot", eFieldSource.All), False, False),
         New iTabLayout("Proteins", Layout.TabFields("RUPPct", eFieldSource.All), Layout.TabFields("RUPCon", eFieldSource.All), Nothing, Layout.TabFields("RUPTot", eFieldSource.All), False, False),
         New iTabLayout("Proteins", Layout.TabFields("RUPDigPct", eFieldSource.All), Nothing, Nothing, Nothing, False, False),
         New iTabLayout("Proteins", Layout.TabFields("SIPPct", eFieldSource.All), Layout.TabFields("SIPCon", eFieldSource.All), Nothing, Layout.TabFields("SIPTot", eFieldSource.All), False, False),
         New iTabLayout("Proteins", Layout.TabFields("NDICPPct", eFieldSource.All), Layout.TabFields("NDICPCon", eFieldSource.All), Nothing, Layout.TabFields("NDICPTot", eFieldSource.All), False, False),
         New iTabLayout("Proteins", Layout.TabFields("ADICPPct", eFieldSource.All), Layout.TabFields("ADICPCon", eFieldSource.All), Nothing, Layout.TabFields("ADICPTot", eFieldSource.All), False, False),
         New iTabLayout("Amino Acids", Layout.TabFields("AsFedAmt", eFieldSource.All), Nothing, Nothing, Layout.TabFields("AsFedTot", eFieldSource.All), True, False),
         New iTabLayout("Amino Acids", Layout.TabFields("DMAmt", eFieldSource.All), Nothing, Layout.TabFields("DMReq", eFieldSource.All), Layout.TabFields("DMAmtTot", eFieldSource.All), True, False),
         New iTabLayout("Amino Acids", Layout.TabFields("MetPct", eFieldSource.All), Layout.TabFields("MetCon", eFieldSource.All), Layout.TabFields("MetReq", eFieldSource.All), Layout.TabFields("MetTot", eFieldSource.All), False, False),
         New iTabLayout("Amino Acids", Layout.TabFields("LysPct", eFieldSource.All), Layout.TabFields("LysCon", eFieldSource.All), Layout.TabFields("LysReq", eFieldSource.All), Layout.TabFields("LysTot", eFieldSource.All), False, False),
         New iTabLayout("Amino Acids", Layout.TabFields("LeuPct", eFieldSource.All), Layout.TabFields("LeuCon", eFieldSource.All), Layout.TabFields("LeuReq", eFieldSource.All), Layout.TabFields("LeuTot", eFieldSource.All), False, False),
         New iTabLayout("Amino Acids", Layout.TabFields("IlePct", eFieldSource.All), Layout.TabFields("IleCon", eFieldSource.All), Layout.TabFields("IleReq", eFieldSource.All), Layout.TabFields("IleTot", eFieldSource.All), False, False),
         New iTabLayout("Amino Acids", Layout.TabFields("ValPct", eFieldSource.All), Layout.TabFields("ValCon", eFieldSource.All), Layout.TabFields("ValReq", eFieldSource.All), Layout.TabFields("ValTot", eFieldSource.All), False, False),
         New iTabLayout("Amino Acids", Layout.TabFields("ThrPct", eFieldSource.All), Layout.TabFields("ThrCon", eFieldSource.All), Layout.TabFields("ThrReq", eFieldSource.All), Layout.TabFields("ThrTot", eFieldSource.All), False, False),
         New iTabLayout("Amino Acids", Layout.TabFields("ArgPct", eFieldSource.All), Layout.TabFields("ArgCon", eFieldSource.All), Layout.TabFields("ArgReq", eFieldSource.All), Layout.TabFields("ArgTot", eFieldSource.All), False, False),
         New iTabLayout("Amino Acids", Layout.TabFields("HisPct", eFieldSource.All), Layout.TabFields("HisCon", eFieldSource.All), Layout.TabFields("HisReq", eFieldSource.All), Layout.TabFields("HisTot", eFieldSource.All), False, False),
         New iTabLayout("Amino Acids", Layout.TabFields("TrpPct", eFieldSource.All), Layout.TabFields("TrpCon", eFieldSource.All), Layout.TabFields("TrpReq", eFieldSource.All), Layout.TabFields("TrpTot", eFieldSource.All), False, False),
         New iTabLayout("Amino Acids", Layout.TabFields("PhePct", eFieldSource.All), Layout.TabFields("PheCon", eFieldSource.All), Layout.TabFields("PheReq", eFieldSource.All), Layout.TabFields("PheTot", eFieldSource.All), False, False),
         New iTabLayout("Fats", Layout.TabFields("AsFedAmt", eFieldSource.All), Nothing, Nothing, Layout.TabFields("AsFedTot", eFieldSource.All), True, False),
         New iTabLayout("Fats", Layout.TabFields("DMAmt", eFieldSource.All), Nothing, Layout.TabFields("DMReq", eFieldSource.All), Layout.TabFields("DMAmtTot", eFieldSource.All), True, False),
         New iTabLayout("Fats", Layout.TabFields("FatPct", eFieldSource.All), Layout.TabFields("FatCon", eFieldSource.All), Layout.TabFields("FatReq", eFieldSource.All), Layout.TabFields("FatTot", eFieldSource.All), False, False),
         New iTabLayout("Fats", Layout.TabFields("FattyAcidPct", eFieldSource.All), Layout.TabFields("FattyAcidCon", eFieldSource.All), Nothing, Layout.TabFields("FattyAcidTot", eFieldSource.All), False, False),
         New iTabLayout("Fats", Layout.TabFields("FatUPct", eFieldSource.All), Layout.TabFields("FatUCon", eFieldSource.All), Nothing, Layout.TabFields("FatUTot", eFieldSource.All), False, False),
         New iTabLayout("Fats", Layout.TabFields("FatSPct", eFieldSource.All), Layout.TabFields("FatSCon", eFieldSource.All), Nothing, Layout.TabFields("FatSTot", eFieldSource.All), False, False),
         New iTabLayout("Fats", Layout.TabFields("C120Pct", eFieldSource.All), Layout.TabFields("C120Con", eFieldSource.All), Nothing, Layout.TabFields("C120Tot", eFieldSource.All), False, False),
         New iTabLayout("Fats", Layout.TabFields("C140Pct", eFieldSource.All), Layout.TabFields("C140Con", eFieldSource.All), Nothing, Layout.TabFields("C140Tot", eFieldSource.All), False, False),
         New iTabLayout("Fats", Layout.TabFields("C160Pct", eFieldSource.All), Layout.TabFields("C160Con", eFieldSource.All), Nothing, Layout.TabFields("C160Tot", eFieldSource.All), False, False),
         New iTabLayout("Fats", Layout.TabFields("C161Pct", eFieldSource.All), Layout.TabFields("C161Con", eFieldSource.All), Nothing, Layout.TabFields("C161Tot", eFieldSource.All), False, False),
         New iTabLayout("Fats", Layout.TabFields("C180Pct", eFieldSource.All), Layout.TabFields("C180Con", eFieldSource.All), Nothing, Layout.TabFields("C180Tot", eFieldSource.All), False, False),
         New iTabLayout("Fats", Layout.TabFields("C181Pct", eFieldSource.All), Layout.TabFields("C181Con", eFieldSource.All), Nothing, Layout.TabFields("C181Tot", eFieldSource.All), False, False),
         New iTabLayout("Fats", Layout.TabFields("C182Pct", eFieldSource.All), Layout.TabFields("C182Con", eFieldSource.All), Nothing, Layout.TabFields("C182Tot", eFieldSource.All), False, False),
         New iTabLayout("Fats", Layout.TabFields("C183Pct", eFieldSource.All), Layout.TabFields("C183Con", eFieldSource.All), Nothing, Layout.TabFields("C183Tot", eFieldSource.All), False, False),
         New iTabLayout("Fats", Layout.TabFields("OmegaPct", eFieldSource.All), Layout.TabFields("OmegaCon", eFieldSource.All), Nothing, Layout.TabFields("OmegaTot", eFieldSource.All), False, False),
         New iTabLayout("Fats", Layout.TabFields("FatOPct", eFieldSource.All), Layout.TabFields("FatOCon", eFieldSource.All), Nothing, Layout.TabFields("FatOTot", eFieldSource.All), False, False),
         New iTabLayout("Vitamins", Layout.TabFields("AsFedAmt", eFieldSource.All), Nothing, Nothing, Layout.TabFields("AsFedTot", eFieldSource.All), True, False),
         New iTabLayout("Vitamins", Layout.TabFields("DMAmt", eFieldSource.All), Nothing, Layout.TabFields("DMReq", eFieldSource.All), Layout.TabFields("DMAmtTot", eFieldSource.All), True, False),
         New iTabLayout("Vitamins", Layout.TabFields("VitARat", eFieldSource.All), Layout.TabFields("VitACon", eFieldSource.All), Layout.TabFields("VitAReq", eFieldSource.All), Layout.TabFields("VitATot", eFieldSource.All), False, False),
         New iTabLayout("Vitamins", Layout.TabFields("VitDRat", eFieldSource.All), Layout.TabFields("VitDCon", eFieldSource.All), Layout.TabFields("VitDReq", eFieldSource.All), Layout.TabFields("VitDTot", eFieldSource.All), False, False),
         New iTabLayout("Vitamins", Layout.TabFields("VitERat", eFieldSource.All), Layout.TabFields("VitECon", eFieldSource.All), Layout.TabFields("VitEReq", eFieldSource.All), Layout.TabFields("VitETot", eFieldSource.All), False, False),
         New iTabLayout("Vitamins", Layout.TabFields("CholineRat", eFieldSource.All), Layout.TabFields("CholineCon", eFieldSource.All), Nothing, Layout.TabFields("CholineTot", eFieldSource.All), False, False),
         New iTabLayout("Vitamins", Layout.TabFields("NiacinRat", eFieldSource.All), Layout.TabFields("NiacinCon", eFieldSource.All), Nothing, Layout.TabFields("NiacinTot", eFieldSource.All), False, False),
         New iTabLayout("Vitamins", Layout.TabFields("BiotinRat", eFieldSource.All), Layout.TabFields("BiotinCon", eFieldSource.All), Nothing, Layout.TabFields("BiotinTot", eFieldSource.All), False, False),
         New iTabLayout("Vitamins", Layout.TabFields("CaroteneRat", eFieldSource.All), Layout.TabFields("CaroteneCon", eFieldSource.All), Nothing, Layout.TabFields("CaroteneTot", eFieldSource.All), False, False),
         New iTabLayout("Vitamins", Layout.TabFields("FolicAcidRat", eFieldSource.All), Layout.TabFields("FolicAcidCon", eFieldSource.All), Nothing, Layout.TabFields("FolicAcidTot", eFieldSource.All), False, False),
         New iTabLayout("Minerals", Layout.TabFields("AsFedAmt", eFieldSource.All), Nothing, Nothing, Layout.TabFields("AsFedTot", eFieldSource.All), True, False),
         New iTabLayout("Minerals", Layout.TabFields("DMAmt", eFieldSource.All), Nothing, Layout.TabFields("DMReq", eFieldSource.All), Layout.TabFields("DMAmtTot", eFieldSource.All), True, False),
         New iTabLayout("Minerals", Layout.TabFields("AshPct", eFieldSource.All), Layout.TabFields("AshCon", eFieldSource.All), Nothing, Layout.TabFields("AshTot", eFieldSource.All), False, False),
         New iTabLayout("Minerals", Layout.TabFields("CaPct", eFieldSource.All), Layout.TabFields("CaCon", eFieldSource.All), Layout.TabFields("CaReq", eFieldSource.All), Layout.TabFields("CaTot", eFieldSource.All), False, False),
         New iTabLayout("Minerals", Layout.TabFields("PPct", eFieldSource.All), Layout.TabFields("PCon", eFieldSource.All), Layout.TabFields("PReq", eFieldSource.All), Layout.TabFields("PTot", eFieldSource.All), False, False),
         New iTabLayout("Minerals", Layout.TabFields("MgPct", eFieldSource.All), Layout.TabFields("MgCon", eFieldSource.All), Layout.TabFields("MgReq", eFieldSource.All), Layout.TabFields("MgTot", eFieldSource.All), False, False),
         New iTabLayout("Minerals", Layout.TabFields("KPct", eFieldSource.All), Layout.TabFields("KCon", eFieldSource.All), Layout.TabFields("KReq", eFieldSource.All), Layout.TabFields("KTot", eFieldSource.All), False, False),
         New iTabLayout("Minerals", Layout.TabFields("NaPct", eFieldSource.All), Layout.TabFields("NaCon", eFieldSource.All), Layout.TabFields("NaReq", eFieldSource.All), Layout.TabFields("NaTot", eFieldSource.All), False, False),
         New iTabLayout("Minerals", Layout.TabFields("ClPct", eFieldSource.All), Layout.TabFields("ClCon", eFieldSource.All), Layout.TabFields("ClReq", eFieldSource.All), Layout.TabFields("ClTot", eFieldSource.All), False, False),
         New iTabLayout("Minerals", Layout.TabFields("SPct", eFieldSource.All), Layout.TabFields("SCon", eFieldSource.All), Layout.TabFields("SReq", eFieldSource.All), Layout.TabFields("STot", eFieldSource.All), False, False),
         New iTabLayout("Minerals", Layout.TabFields("CoRat", eFieldSource.All), Layout.TabFields("CoCon", eFieldSource.All), Layout.TabFields("CoReq", eFieldSource.All), Layout.TabFields("CoTot", eFieldSource.All), False, False),
         New iTabLayout("Minerals", Layout.TabFields("CuRat", eFieldSource.All), Layout.TabFields("CuCon", eFieldSource.All), Layout.TabFields("CuReq", eFieldSource.All), Layout.TabFields("CuTot", eFieldSource.All), False, False),
         New iTabLayout("Minerals", Layout.TabFields("FeRat", eFieldSource.All), Layout.TabFields("FeCon", eFieldSource.All), Layout.TabFields("FeReq", eFieldSource.All), Layout.TabFields("FeTot", eFieldSource.All), False, False),
         New iTabLayout("Minerals", Layout.TabFields("IRat", eFieldSource.All), Layout.TabFields("ICon", eFieldSource.All), Layout.TabFields("IReq", eFieldSource.All), Layout.TabFields("ITot", eFieldSource.All), False, False),
         New iTabLayout("Minerals", Layout.TabFields("MnRat", eFieldSource.All), Layout.TabFields("MnCon", eFieldSource.All), Layout.TabFields("MnReq", eFieldSource.All), Layout.TabFields("MnTot", eFieldSource.All), False, False),
         New iTabLayout("Minerals", Layout.TabFields("ZnRat", eFieldSource.All), Layout.TabFields("ZnCon", eFieldSource.All), Layout.TabFields("ZnReq", eFieldSource.All), Layout.TabFields("ZnTot", eFieldSource.All), False, False),
         New iTabLayout("Minerals", Layout.TabFields("SeRat", eFieldSource.All), Layout.TabFields("SeCon", eFieldSource.All), Layout.TabFields("SeReq", eFieldSource.All), Layout.TabFields("SeTot", eFieldSource.All), False, False),
         New iTabLayout("Mycotoxins", Layout.TabFields("AsFedAmt", eFieldSource.All), Nothing, Nothing, Layout.TabFields("AsFedTot", eFieldSource.All), True, False),
         New iTabLayout("Mycotoxins", Layout.TabFields("DMAmt", eFieldSource.All), Nothing, Layout.TabFields("DMReq", eFieldSource.All), Layout.TabFields("DMAmtTot", eFieldSource.All), True, False),
         New iTabLayout("Mycotoxins", Layout.TabFields("AftRat", eFieldSource.All), Layout.TabFields("AftCon", eFieldSource.All), Layout.TabFields("AftMax", eFieldSource.All), Layout.TabFields("AftTot", eFieldSource.All), False, False),
         New iTabLayout("Mycotoxins", Layout.TabFields("DonRat", eFieldSource.All), Layout.TabFields("DonCon", eFieldSource.All), Layout.TabFields("DonMax", eFieldSource.All), Layout.TabFields("DonTot", eFieldSource.All), False, False),
         New iTabLayout("Mycotoxins", Layout.TabFields("ZarRat", eFieldSource.All), Layout.TabFields("ZarCon", eFieldSource.All), Layout.TabFields("ZarMax", eFieldSource.All), Layout.TabFields("ZarTot", eFieldSource.All), False, False),
         New iTabLayout("Mycotoxins", Layout.TabFields("T2Rat", eFieldSource.All), Layout.TabFields("T2Con", eFieldSource.All), Layout.TabFields("T2Max", eFieldSource.All), Layout.TabFields("T2Tot", eFieldSource.All), False, False),
         New iTabLayout("Mycotoxins", Layout.TabFields("FumRat", eFieldSource.All), Layout.TabFields("FumCon", eFieldSource.All), Layout.TabFields("FumMax", eFieldSource.All), Layout.TabFields("FumTot", eFieldSource.All), False, False),
         New iTabLayout("Mycotoxins", Layout.TabFields("OchRat", eFieldSource.All), Layout.TabFields("OchCon", eFieldSource.All), Layout.TabFields("OchMax", eFieldSource.All), Layout.TabFields("OchTot", eFieldSource.All), False, False),
         New iTabLayout("Custom", Layout.TabFields("AsFedAmt", eFieldSource.All), Nothing, Nothing, Layout.TabFields("AsFedTot", eFieldSource.All), True, False),
         New iTabLayout("Custom", Layout.TabFields("DMAmt", eFieldSource.All), Nothing, Layout.TabFields("DMReq", eFieldSource.All), Layout.TabFields("DMAmtTot", eFieldSource.All), True, False),
         New iTabLayout("Custom", Layout.TabFields("Custom01", eFieldSource.All), Layout.TabFields("Custom01Con", eFieldSource.All), Layout.TabFields("Custom01Req", eFieldSource.All), Layout.TabFields("Custom01Tot", eFieldSource.All), False, False),
         New iTabLayout("Custom", Layout.TabFields("Custom02", eFieldSource.All), Layout.TabFields("Custom02Con", eFieldSource.All), Layout.TabFields("Custom02Req", eFieldSource.All), Layout.TabFields("Custom02Tot", eFieldSource.All), False, False),
         New iTabLayout("Custom", Layout.TabFields("Custom03", eFieldSource.All), Layout.TabFields("Custom03Con", eFieldSource.All), Layout.TabFields("Custom03Req", eFieldSource.All), Layout.TabFields("Custom03Tot", eFieldSource.All), False, False),
         New iTabLayout("Custom", Layout.TabFields("Custom04", eFieldSource.All), Layout.TabFields("Custom04Con", eFieldSource.All), Layout.TabFields("Custom04Req", eFieldSource.All), Layout.TabFields("Custom04Tot", eFieldSource.All), False, False),
         New iTabLayout("Custom", Layout.TabFields("Custom05", eFieldSource.All), Layout.TabFields("Custom05Con", eFieldSource.All), Layout.TabFields("Custom05Req", eFieldSource.All), Layout.TabFields("Custom05Tot", eFieldSource.All), False, False),
         New iTabLayout("Custom", Layout.TabFields("Custom06", eFieldSource.All), Layout.TabFields("Custom06Con", eFieldSource.All), Layout.TabFields("Custom06Req", eFieldSource.All), Layout.TabFields("Custom06Tot", eFieldSource.All), False, False),
         New iTabLayout("Custom", Layout.TabFields("Custom07", eFieldSource.All), Layout.TabFields("Custom07Con", eFieldSource.All), Layout.TabFields("Custom07Req", eFieldSource.All), Layout.TabFields("Custom07Tot", eFieldSource.All), False, False),
         New iTabLayout("Custom", Layout.TabFields("Custom08", eFieldSource.All), Layout.TabFields("Custom08Con", eFieldSource.All), Layout.TabFields("Custom08Req", eFieldSource.All), Layout.TabFields("Custom08Tot", eFieldSource.All), False, False),
         New iTabLayout("Custom", Layout.TabFields("Custom09", eFieldSource.All), Layout.TabFields("Custom09Con", eFieldSource.All), Layout.TabFields("Custom09Req", eFieldSource.All), Layout.TabFields("Custom09Tot", eFieldSource.All), False, False),
         New iTabLayout("Custom", Layout.TabFields("Custom10", eFieldSource.All), Layout.TabFields("Custom10Con", eFieldSource.All), Layout.TabFields("Custom10Req", eFieldSource.All), Layout.TabFields("Custom10Tot", eFieldSource.All), False, False),
         New iTabLayout("Cost", Layout.TabFields("AsFedAmt", eFieldSource.All), Nothing, Nothing, Layout.TabFields("AsFedTot", eFieldSource.All), True, False),
         New iTabLayout("Cost", Layout.TabFields("DMAmt", eFieldSource.All), Nothing, Layout.TabFields("DMReq", eFieldSource.All), Layout.TabFields("DMAmtTot", eFieldSource.All), True, False),
         New iTabLayout("Cost", Layout.TabFields("CostAmt", eFieldSource.Feed), Nothing, Nothing, Nothing, False, False),
         New iTabLayout("Cost", Layout.TabFields("CostUOM", eFieldSource.Feed), Nothing, Nothing, Nothing, False, False),
         New iTabLayout("Cost", Layout.TabFields("Purchase", eFieldSource.All), Nothing, Nothing, Nothing, False, False),
         New iTabLayout("Cost", Layout.TabFields("CostPurchase", eFieldSource.All), Nothing, Nothing, Layout.TabFields("CostPurchaseTot", eFieldSource.All), False, False),
         New iTabLayout("Cost", Layout.TabFields("CostAsFed", eFieldSource.All), Nothing, Nothing, Layout.TabFields("CostTot", eFieldSource.All), False, False),
         New iTabLayout("Cost", Layout.TabFields("CostDM", eFieldSource.All), Nothing, Nothing, Layout.TabFields("CostDMTot", eFieldSource.All), False, False),
         New iTabLayout("Cost", Layout.TabFields("CostNel", eFieldSource.All), Nothing, Nothing, Layout.TabFields("CostMilk", eFieldSource.All), False, False),
         New iTabLayout("Cost", Layout.TabFields("CostCP", eFieldSource.All), Nothing, Nothing, Layout.TabFields("CostMargin", eFieldSource.All), False, False),
         New iTabLayout("Cost", Layout.TabFields("CostNDF", eFieldSource.All), Nothing, Nothing, Nothing, False, False),
         New iTabLayout("Cost", Layout.TabFields("CostStarch", eFieldSource.All), Nothing, Nothing, Nothing, False, False),
         New iTabLayout("Cost", Layout.TabFields("CostSugar", eFieldSource.All), Nothing, Nothing, Nothing, False, False),
         New iTabLayout("Cost", Layout.TabFields("CostMet", eFieldSource.All), Nothing, Nothing, Nothing, False, False),
         New iTabLayout("Cost", Layout.TabFields("CostLys", eFieldSource.All), Nothing, Nothing, Nothing, False, False)}

#End Region

#Region "Friend Default Property"

    ''' <summary>
    ''' Finds the entry whose feed field or total field is named FeedField. Concentration and
    ''' requirement fields are never searched, so a name such as NelCon or AftMax returns Nothing.
    ''' Item("NelEnr") gives the Basic row, Item("NelEnr", True) gives the Energy row, and
    ''' Item("AsFedAmt", True) still gives the Basic row because the opening fields are exempt.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal FeedField As String, Optional ByVal OmitBasic As Boolean = False) As iTabLayout
        Get
            ' Stays Nothing when no entry matches, and that is what the caller gets back.
            Dim eTabLayout As iTabLayout = Nothing
            ' Scans in table order and keeps only the first acceptable match.
            For Each oTabLayout As iTabLayout In eTabLayouts
                ' Guarded the same way as the total slot below, so an entry without a feed field
                ' is passed over instead of throwing.
                If Not oTabLayout.FeedField Is Nothing Then
                    ' The match uses FieldName only, compared with the name exactly as the caller
                    ' passes it, with no trimming. FieldTrans is never consulted, so a translated
                    ' label finds nothing. Trace Item("NelEnr", True): the Basic NelEnr row,
                    ' fourth in the table, matches here and is refused by the Basic rule below.
                    ' Its total, NelTot, does not equal the name, so the scan moves on. The Energy
                    ' NelEnr row then matches and is accepted.
                    If oTabLayout.FeedField.FieldName = FeedField Then
                        ' With OmitBasic False the first term is True, so a match on any tab is
                        ' taken. With OmitBasic True a Basic row is only accepted for the three
                        ' opening fields. Any other Basic match is skipped and the scan goes on,
                        ' so the same name is found on its later tab.
                        If Not OmitBasic Or Not oTabLayout.TabName = "Basic" Or (oTabLayout.TabName = "Basic" And (oTabLayout.FeedField.FieldName = "AsFedAmt" Or oTabLayout.FeedField.FieldName = "DMAmt" Or oTabLayout.FeedField.FieldName = "DMPct")) Then
                            ' Exit For follows at once, so this variable is assigned at most once
                            ' per call and holds the first accepted table entry. Trace
                            ' Item("CPPct") with OmitBasic left False: the Basic CPPct row, sixth
                            ' in the table, is taken here. The Proteins CPPct row is never
                            ' reached, even though it is the row the Proteins tab shows.
                            eTabLayout = oTabLayout
                            ' Stopping here means a later tab can never override an earlier match.
                            Exit For
                        End If
                    End If
                End If
                ' Within one entry the feed slot is tested before the total slot, and entries are
                ' tested in order. A name that is a total on an earlier entry therefore wins over
                ' the same name as a feed field on a later entry. The total slot is Nothing on
                ' rows such as PrFact, VFAAmt and CostAmt.
                If Not oTabLayout.TotField Is Nothing Then
                    ' This test is reached for every entry, including one whose feed field just
                    ' matched and was refused under OmitBasic. In every row of the table the
                    ' total's name differs from the feed name, so a refused row never matches
                    ' again here and the scan falls through to the next entry. Trace
                    ' Item("CostMilk"): no feed field has that name, but the Cost CostNel row
                    ' carries CostMilk as its total, so that row is returned even though its feed
                    ' field is CostNel.
                    If oTabLayout.TotField.FieldName = FeedField Then
                        ' Same Basic rule as for feed fields, applied to the opening rows' totals
                        ' AsFedTot, DMAmtTot and DMPctTot.
                        If Not OmitBasic Or Not oTabLayout.TabName = "Basic" Or (oTabLayout.TabName = "Basic" And (oTabLayout.TotField.FieldName = "AsFedTot" Or oTabLayout.TotField.FieldName = "DMAmtTot" Or oTabLayout.TotField.FieldName = "DMPctTot")) Then
                            ' The same entry type comes back whether the name hit the feed slot or
                            ' the total slot. A caller can tell which by comparing the result's
                            ' FeedField.FieldName with the name it passed. Trace Item("RDPTot",
                            ' True): the Basic RDPPct row is refused, and the Proteins RDPPct row
                            ' is accepted here. The Proteins RDPAmt row, which shares the same
                            ' RDPTot total, is never reached.
                            eTabLayout = oTabLayout
                            ' Trace Item("DMAmtTot", True): the scan stops here on the Basic DMAmt
                            ' row, the second entry, because DMAmtTot is one of the three exempt
                            ' totals. The DMAmt rows on the other twelve tabs carry the same total
                            ' and are never considered. So for the opening fields OmitBasic makes
                            ' no difference to the result.
                            Exit For
                        End If
                    End If
                End If
            Next
            ' With the current table every Basic field also appears on a later tab. OmitBasic
            ' alone therefore never turns a hit into Nothing.
            Return eTabLayout
        End Get
    End Property

#End Region

#Region "Friend ReadOnly Properties"

    ''' <summary>
    ''' Entries for one tab, or all entries when TabID is empty, in table order. The filter compares
    ''' TabID, not TabName. TabID must not be Nothing, because its Length is read first and would
    ''' throw. An unknown TabID gives an empty list rather than Nothing. A new list is built on
    ''' every call.
    ''' </summary>
    Friend ReadOnly Property List(Optional ByVal TabID As String = "") As List(Of iTabLayout)
        Get
            ' Each call builds a new list separate from the private array. Adding to it, removing
            ' from it or reordering it leaves the table and the results of later calls unchanged.
            ' With the default empty TabID it holds all 160 entries.
            Dim oList As New List(Of iTabLayout)
            ' The array is walked directly, so entries keep their written order. For every one of
            ' the thirteen tabs, its AsFedAmt row and then its DMAmt row come first, ahead of that
            ' tab's own fields.
            For Each eTabLayout As iTabLayout In eTabLayouts
                ' VB's Or evaluates both sides, so each entry's TabID is compared even when the
                ' empty filter already admits every entry. The filter is a plain equality on
                ' TabID, so it admits only entries whose TabID equals the argument. The tab's
                ' display name is not involved.
                If TabID.Length = 0 Or eTabLayout.TabID = TabID Then oList.Add(eTabLayout)
            Next
            ' For the same TabID, Count here equals the number of rows FeedFields returns. Both
            ' walk the table with the same filter, and FeedFields skips no entry that passes it.
            ' TotalFields can return fewer, because it also drops entries with no total.
            Return oList
        End Get
    End Property

    ''' <summary>
    ''' One row per entry for the tab, or for all tabs when TabID is empty, in table order. Each row
    ''' carries the feed field's FieldName and FieldTrans plus the entry's TabName and TabTrans.
    ''' FieldName is not unique across tabs: with no filter, AsFedAmt yields 13 rows, one per tab.
    ''' Unlike Item, this reads FeedField without a Nothing test, so every entry must have one.
    ''' TabID must not be Nothing.
    ''' </summary>
    Friend ReadOnly Property FeedFields(Optional ByVal TabID As String = "") As DataTable
        Get
            ' A DataTable created this way has no primary key and no unique constraint. Duplicate
            ' FieldName values are therefore accepted without error. Within one tab no feed field
            ' is written twice, so FieldName together with TabName tells the rows apart.
            Dim oDataTable As New DataTable
            ' FieldName holds the name Item matches on, so a value read from this column can be
            ' passed straight back to Item. With OmitBasic False, a name read from a later tab's
            ' row still resolves to the Basic row whenever that field is also on Basic.
            oDataTable.Columns.Add("FieldName", GetType(String))
            oDataTable.Columns.Add("FieldTrans", GetType(String))
            ' TabName and TabTrans come from the entry, not from the field. A field used on two
            ' tabs therefore yields two rows that differ only in these columns. PrFact, for
            ' example, appears once with the Energy tab's values and once with the CHO tab's
            ' values.
            oDataTable.Columns.Add("TabName", GetType(String))
            ' TotalFields declares the same four columns in the same order, so code that reads one
            ' result by column name can read the other the same way.
            oDataTable.Columns.Add("TabTrans", GetType(String))
            ' The filter is the same TabID test as in List, and every entry that passes gets a
            ' row. For a given TabID, row i therefore describes the feed field of List(i) for the
            ' same TabID.
            For Each eTabLayout As iTabLayout In eTabLayouts
                ' With an empty TabID every entry qualifies. That gives 160 rows in table order:
                ' the 19 Basic rows first, then each later tab in turn, ending with the 15 Cost
                ' rows.
                If TabID.Length = 0 Or eTabLayout.TabID = TabID Then
                    ' Adding with no values appends a blank row; the four assignments below fill
                    ' that last row by index.
                    oDataTable.Rows.Add()
                    ' Nothing else touches this local table between the Add call and these four
                    ' assignments. Rows(Rows.Count - 1) therefore always addresses the row just
                    ' appended.
                    oDataTable.Rows(oDataTable.Rows.Count - 1)("FieldName") = eTabLayout.FeedField.FieldName
                    ' FieldTrans is read from the same field object as FieldName, so both columns
                    ' of a row describe one field. The Cost rows CostAmt and CostUOM get their
                    ' field from TabFields with eFieldSource.Feed instead of All, but are read
                    ' here the same way.
                    oDataTable.Rows(oDataTable.Rows.Count - 1)("FieldTrans") = eTabLayout.FeedField.FieldTrans
                    ' The tab columns take the entry's own TabName and TabTrans. A caller can
                    ' group the unfiltered result by tab without going back to List.
                    oDataTable.Rows(oDataTable.Rows.Count - 1)("TabName") = eTabLayout.TabName
                    oDataTable.Rows(oDataTable.Rows.Count - 1)("TabTrans") = eTabLayout.TabTrans
                End If
            Next
            ' Rows added through Rows.Add stay in the Added state until AcceptChanges is called,
            ' and nothing here calls it. A caller that uses GetChanges or checks RowState will see
            ' every row as new.
            Return oDataTable
        End Get
    End Property

    ''' <summary>
    ''' Same shape as FeedFields but lists total fields. Entries whose total slot is Nothing are
    ''' left out, so for Energy the PrFact row gives no row and the count is lower than List for
    ''' that tab. Names can still repeat: RDPTot appears twice for Proteins. TabID must not be
    ''' Nothing.
    ''' </summary>
    Friend ReadOnly Property TotalFields(Optional ByVal TabID As String = "") As DataTable
        Get
            ' This table is built like the one in FeedFields. Here FieldName holds a total's name,
            ' such as AsFedTot or NelTot. Item also searches total names, so each value can be
            ' passed back to Item. Within the OmitBasic rules, that call returns the first entry
            ' carrying that total.
            Dim oDataTable As New DataTable
            oDataTable.Columns.Add("FieldName", GetType(String))
            oDataTable.Columns.Add("FieldTrans", GetType(String))
            oDataTable.Columns.Add("TabName", GetType(String))
            oDataTable.Columns.Add("TabTrans", GetType(String))
            ' Entries are visited in table order, so rows that survive the filter keep the
            ' relative order they have in List for the same TabID.
            For Each eTabLayout As iTabLayout In eTabLayouts
                ' The parentheses group the tab filter before the Nothing test. Without them VB's
                ' And would bind tighter than Or, an empty TabID would admit entries whose
                ' TotField is Nothing, and reading TotField.FieldName below would throw for them.
                ' With no filter, 148 rows result, because 12 entries are dropped: PrFact on
                ' Energy and CHO, VFAAmt, RUPDigPct and eight Cost rows.
                If (TabID.Length = 0 Or eTabLayout.TabID = TabID) And Not eTabLayout.TotField Is Nothing Then
                    ' Entries with no total are skipped, so row i here need not match List(i) for
                    ' the same TabID. For the Cost entries, 8 of the 15 have no total, so only 7
                    ' rows appear.
                    oDataTable.Rows.Add()
                    ' The total's name need not resemble the feed field's name. The Cost CostNel
                    ' entry writes CostMilk, and the CostCP entry writes CostMargin.
                    oDataTable.Rows(oDataTable.Rows.Count - 1)("FieldName") = eTabLayout.TotField.FieldName
                    ' FieldTrans is read from the total field object, not from the feed field. A
                    ' row's two name columns therefore both describe the total.
                    oDataTable.Rows(oDataTable.Rows.Count - 1)("FieldTrans") = eTabLayout.TotField.FieldTrans
                    ' Each opening total, such as AsFedTot, is written once per tab. With no
                    ' filter it appears in 13 rows that differ only in TabName and TabTrans.
                    oDataTable.Rows(oDataTable.Rows.Count - 1)("TabName") = eTabLayout.TabName
                    oDataTable.Rows(oDataTable.Rows.Count - 1)("TabTrans") = eTabLayout.TabTrans
                End If
            Next
            ' As with FeedFields, every row comes back in the Added state. An unrecognised TabID
            ' yields a table that has the four columns but no rows, never Nothing.
            Return oDataTable
        End Get
    End Property

#End Region

#Region "Friend Method"

    ''' <summary>
    ''' Enumerates the table itself in declaration order, including entries with Nothing slots. For
    ''' Each over an instance sees each entry typed as Object.
    ''' </summary>
    Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        ' This hands out the array's own enumerator, which walks the private array directly. No
        ' member of this class changes the array, so a walk always sees the 160 entries in table
        ' order. The method is Friend, but it implements IEnumerable.GetEnumerator. Code outside
        ' the assembly that holds an instance as IEnumerable can therefore still enumerate it.
        Return eTabLayouts.GetEnumerator
    End Function

#End Region

End Class

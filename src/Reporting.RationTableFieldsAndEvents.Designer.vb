Option Strict Off
Option Explicit On

Partial Public Class Reporting
    Inherits Global.System.Data.DataSet

    <Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Partial Public Class RationDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Private columnCatalogID As Global.System.Data.DataColumn

        Private columnCatalogName As Global.System.Data.DataColumn

        Private columnRationID As Global.System.Data.DataColumn

        Private columnRationDate As Global.System.Data.DataColumn

        Private columnRationName As Global.System.Data.DataColumn

        Private columnRationComment As Global.System.Data.DataColumn

        Private columnClientRef As Global.System.Data.DataColumn

        Private columnClientName As Global.System.Data.DataColumn

        Private columnMillRef As Global.System.Data.DataColumn

        Private columnMillName As Global.System.Data.DataColumn

        Private columnPreparedBy As Global.System.Data.DataColumn

        Private columnPreparedFor As Global.System.Data.DataColumn

        Private columnCurrencySymbol As Global.System.Data.DataColumn

        Private columnRequirement As Global.System.Data.DataColumn

        Private columnAmountUOM As Global.System.Data.DataColumn

        Private columnEnergyUOM As Global.System.Data.DataColumn

        Private columnCalculateNel As Global.System.Data.DataColumn

        Private columnAdjustMP As Global.System.Data.DataColumn

        Private columnAdjustRDP As Global.System.Data.DataColumn

        Private columnBreedType As Global.System.Data.DataColumn

        Private columnBreedName As Global.System.Data.DataColumn

        Private columnBodyWeight As Global.System.Data.DataColumn

        Private columnBodyCondScore As Global.System.Data.DataColumn

        Private columnLactationNo As Global.System.Data.DataColumn

        Private columnMilkPrice As Global.System.Data.DataColumn

        Private columnMilkProduction As Global.System.Data.DataColumn

        Private columnMilkFatPct As Global.System.Data.DataColumn

        Private columnMilkProteinPct As Global.System.Data.DataColumn

        Private columnDaysInMilk As Global.System.Data.DataColumn

        Private columnDaysToCalf As Global.System.Data.DataColumn

        Private columnAgeInMonths As Global.System.Data.DataColumn

        Private columnAgeAtFresh As Global.System.Data.DataColumn

        Private columnCustom01_Name As Global.System.Data.DataColumn

        Private columnCustom01_UOM As Global.System.Data.DataColumn

        Private columnCustom02_Name As Global.System.Data.DataColumn

        Private columnCustom02_UOM As Global.System.Data.DataColumn

        Private columnCustom03_Name As Global.System.Data.DataColumn

        Private columnCustom03_UOM As Global.System.Data.DataColumn

        Private columnCustom04_Name As Global.System.Data.DataColumn

        Private columnCustom04_UOM As Global.System.Data.DataColumn

        Private columnCustom05_Name As Global.System.Data.DataColumn

        Private columnCustom05_UOM As Global.System.Data.DataColumn

        Private columnCustom06_Name As Global.System.Data.DataColumn

        Private columnCustom06_UOM As Global.System.Data.DataColumn

        Private columnCustom07_Name As Global.System.Data.DataColumn

        Private columnCustom07_UOM As Global.System.Data.DataColumn

        Private columnCustom08_Name As Global.System.Data.DataColumn

        Private columnCustom08_UOM As Global.System.Data.DataColumn

        Private columnCustom09_Name As Global.System.Data.DataColumn

        Private columnCustom09_UOM As Global.System.Data.DataColumn

        Private columnCustom10_Name As Global.System.Data.DataColumn

        Private columnCustom10_UOM As Global.System.Data.DataColumn

        Private columnFeedID As Global.System.Data.DataColumn

        Private columnFeedOrder As Global.System.Data.DataColumn

        Private columnFeedMixed As Global.System.Data.DataColumn

        Private columnFeedSource As Global.System.Data.DataColumn

        Private columnFeedRef As Global.System.Data.DataColumn

        Private columnFeedName As Global.System.Data.DataColumn

        Private columnFeedType As Global.System.Data.DataColumn

        Private columnFeedClass As Global.System.Data.DataColumn

        Private columnStocked As Global.System.Data.DataColumn

        Private columnMixRef As Global.System.Data.DataColumn

        Private columnMixDate As Global.System.Data.DataColumn

        Private columnMixName As Global.System.Data.DataColumn

        Private columnAcetateAmt As Global.System.Data.DataColumn

        Private columnADFPct As Global.System.Data.DataColumn

        Private columnADICPPct As Global.System.Data.DataColumn

        Private columnAftRat As Global.System.Data.DataColumn

        Private columnArgF1 As Global.System.Data.DataColumn

        Private columnArgF2 As Global.System.Data.DataColumn

        Private columnArgPct As Global.System.Data.DataColumn

        Private columnAsFedAmt As Global.System.Data.DataColumn

        Private columnAsFedCon As Global.System.Data.DataColumn

        Private columnAshPct As Global.System.Data.DataColumn

        Private columnBiotinRat As Global.System.Data.DataColumn

        Private columnButyrateAmt As Global.System.Data.DataColumn

        Private columnC120Pct As Global.System.Data.DataColumn

        Private columnC140Pct As Global.System.Data.DataColumn

        Private columnC160Pct As Global.System.Data.DataColumn

        Private columnC161Pct As Global.System.Data.DataColumn

        Private columnC180Pct As Global.System.Data.DataColumn

        Private columnC181Pct As Global.System.Data.DataColumn

        Private columnC182Pct As Global.System.Data.DataColumn

        Private columnC183Pct As Global.System.Data.DataColumn

        Private columnCaPct As Global.System.Data.DataColumn

        Private columnCaroteneRat As Global.System.Data.DataColumn

        Private columnCholineRat As Global.System.Data.DataColumn

        Private columnClPct As Global.System.Data.DataColumn

        Private columnCoRat As Global.System.Data.DataColumn

        Private columnCostUOM As Global.System.Data.DataColumn

        Private columnCostAmt As Global.System.Data.DataColumn

        Private columnCostCP As Global.System.Data.DataColumn

        Private columnCostAsFed As Global.System.Data.DataColumn

        Private columnCostDM As Global.System.Data.DataColumn

        Private columnCostLys As Global.System.Data.DataColumn

        Private columnCostMet As Global.System.Data.DataColumn

        Private columnCostNDF As Global.System.Data.DataColumn

        Private columnCostNel As Global.System.Data.DataColumn

        Private columnCostTon As Global.System.Data.DataColumn

        Private columnCPPct As Global.System.Data.DataColumn

        Private columnCuRat As Global.System.Data.DataColumn

        Private columnDMAmt As Global.System.Data.DataColumn

        Private columnDMPct As Global.System.Data.DataColumn

        Private columnDMCon As Global.System.Data.DataColumn

        Private columnDonRat As Global.System.Data.DataColumn

        Private columnFatPct As Global.System.Data.DataColumn

        Private columnFatOPct As Global.System.Data.DataColumn

        Private columnFatSPct As Global.System.Data.DataColumn

        Private columnFatUPct As Global.System.Data.DataColumn

        Private columnFattyAcidPct As Global.System.Data.DataColumn

        Private columnFattyAcidDigPct As Global.System.Data.DataColumn

        Private columnFeRat As Global.System.Data.DataColumn

        Private columnFolicAcidRat As Global.System.Data.DataColumn

        Private columnFumRat As Global.System.Data.DataColumn

        Private columnGlucoseAmt As Global.System.Data.DataColumn

        Private columnHisF1 As Global.System.Data.DataColumn

        Private columnHisF2 As Global.System.Data.DataColumn

        Private columnHisPct As Global.System.Data.DataColumn

        Private columnIRat As Global.System.Data.DataColumn

        Private columnIleF1 As Global.System.Data.DataColumn

        Private columnIleF2 As Global.System.Data.DataColumn

        Private columnIlePct As Global.System.Data.DataColumn

        Private columnISOAmt As Global.System.Data.DataColumn

        Private columnKPct As Global.System.Data.DataColumn

        Private columnLenPct As Global.System.Data.DataColumn

        Private columnLeuF1 As Global.System.Data.DataColumn

        Private columnLeuF2 As Global.System.Data.DataColumn

        Private columnLeuPct As Global.System.Data.DataColumn

        Private columnLigninPct As Global.System.Data.DataColumn

        Private columnLimitAmt As Global.System.Data.DataColumn

        Private columnLysF1 As Global.System.Data.DataColumn

        Private columnLysF2 As Global.System.Data.DataColumn

        Private columnLysPct As Global.System.Data.DataColumn

        Private columnMetF1 As Global.System.Data.DataColumn

        Private columnMetF2 As Global.System.Data.DataColumn

        Private columnMetPct As Global.System.Data.DataColumn

        Private columnMgPct As Global.System.Data.DataColumn

        Private columnMnRat As Global.System.Data.DataColumn

        Private columnNaPct As Global.System.Data.DataColumn

        Private columnNDFPct As Global.System.Data.DataColumn

        Private columnNDFAmt As Global.System.Data.DataColumn

        Private columnNDFDigPct As Global.System.Data.DataColumn

        Private columnNDFDigAmt As Global.System.Data.DataColumn

        Private columnNDFEffPct As Global.System.Data.DataColumn

        Private columnNDF00to01Pct As Global.System.Data.DataColumn

        Private columnNDF01to08Pct As Global.System.Data.DataColumn

        Private columnNDF08to19Pct As Global.System.Data.DataColumn

        Private columnNDF19to99Pct As Global.System.Data.DataColumn

        Private columnNDICPPct As Global.System.Data.DataColumn

        Private columnNegEnr As Global.System.Data.DataColumn

        Private columnNelEnr As Global.System.Data.DataColumn

        Private columnNemEnr As Global.System.Data.DataColumn

        Private columnNFCAmt As Global.System.Data.DataColumn

        Private columnNFCPct As Global.System.Data.DataColumn

        Private columnNFCDigPct As Global.System.Data.DataColumn

        Private columnNiacinRat As Global.System.Data.DataColumn

        Private columnOchRat As Global.System.Data.DataColumn

        Private columnOmegaPct As Global.System.Data.DataColumn

        Private columnPrFact As Global.System.Data.DataColumn

        Private columnPheF1 As Global.System.Data.DataColumn

        Private columnPheF2 As Global.System.Data.DataColumn

        Private columnPhePct As Global.System.Data.DataColumn

        Private columnPPct As Global.System.Data.DataColumn

        Private columnPropionateAmt As Global.System.Data.DataColumn

        Private columnProteinDigPct As Global.System.Data.DataColumn

        Private columnRDPPct As Global.System.Data.DataColumn

        Private columnRDPAmt As Global.System.Data.DataColumn

        Private columnRDPUreaPct As Global.System.Data.DataColumn

        Private columnRDPUreaAmt As Global.System.Data.DataColumn

        Private columnRUPPct As Global.System.Data.DataColumn

        Private columnRUPDigPct As Global.System.Data.DataColumn

        Private columnSPct As Global.System.Data.DataColumn

        Private columnSeRat As Global.System.Data.DataColumn

        Private columnSIPPct As Global.System.Data.DataColumn

        Private columnSolNDPct As Global.System.Data.DataColumn

        Private columnStarchPct As Global.System.Data.DataColumn

        Private columnStarchAmt As Global.System.Data.DataColumn

        Private columnStarchDegPct As Global.System.Data.DataColumn

        Private columnStarchDegAmt As Global.System.Data.DataColumn

        Private columnStarchDigPct As Global.System.Data.DataColumn

        Private columnSugarPct As Global.System.Data.DataColumn

        Private columnT2Rat As Global.System.Data.DataColumn

        Private columnTDNPct As Global.System.Data.DataColumn

        Private columnThrF1 As Global.System.Data.DataColumn

        Private columnThrF2 As Global.System.Data.DataColumn

        Private columnThrPct As Global.System.Data.DataColumn

        Private columnTrpF1 As Global.System.Data.DataColumn

        Private columnTrpF2 As Global.System.Data.DataColumn

        Private columnTrpPct As Global.System.Data.DataColumn

        Private columnValF1 As Global.System.Data.DataColumn

        Private columnValF2 As Global.System.Data.DataColumn

        Private columnValPct As Global.System.Data.DataColumn

        Private columnVFAPct As Global.System.Data.DataColumn

        Private columnVFAAmt As Global.System.Data.DataColumn

        Private columnVitARat As Global.System.Data.DataColumn

        Private columnVitDRat As Global.System.Data.DataColumn

        Private columnVitERat As Global.System.Data.DataColumn

        Private columnZarRat As Global.System.Data.DataColumn

        Private columnZnRat As Global.System.Data.DataColumn

        Private columnCustom01 As Global.System.Data.DataColumn

        Private columnCustom02 As Global.System.Data.DataColumn

        Private columnCustom03 As Global.System.Data.DataColumn

        Private columnCustom04 As Global.System.Data.DataColumn

        Private columnCustom05 As Global.System.Data.DataColumn

        Private columnCustom06 As Global.System.Data.DataColumn

        Private columnCustom07 As Global.System.Data.DataColumn

        Private columnCustom08 As Global.System.Data.DataColumn

        Private columnCustom09 As Global.System.Data.DataColumn

        Private columnCustom10 As Global.System.Data.DataColumn

        Private columnAcetateCon As Global.System.Data.DataColumn

        Private columnAcetateTot As Global.System.Data.DataColumn

        Private columnADFCon As Global.System.Data.DataColumn

        Private columnADFReq As Global.System.Data.DataColumn

        Private columnADFTot As Global.System.Data.DataColumn

        Private columnADFDif As Global.System.Data.DataColumn

        Private columnADICPCon As Global.System.Data.DataColumn

        Private columnADICPTot As Global.System.Data.DataColumn

        Private columnAftCon As Global.System.Data.DataColumn

        Private columnAftMax As Global.System.Data.DataColumn

        Private columnAftTot As Global.System.Data.DataColumn

        Private columnArgCon As Global.System.Data.DataColumn

        Private columnArgReq As Global.System.Data.DataColumn

        Private columnArgTot As Global.System.Data.DataColumn

        Private columnArgDif As Global.System.Data.DataColumn

        Private columnAsFedTot As Global.System.Data.DataColumn

        Private columnAshCon As Global.System.Data.DataColumn

        Private columnAshTot As Global.System.Data.DataColumn

        Private columnBiotinCon As Global.System.Data.DataColumn

        Private columnBiotinTot As Global.System.Data.DataColumn

        Private columnButyrateCon As Global.System.Data.DataColumn

        Private columnButyrateTot As Global.System.Data.DataColumn

        Private columnC120Con As Global.System.Data.DataColumn

        Private columnC120Tot As Global.System.Data.DataColumn

        Private columnC140Con As Global.System.Data.DataColumn

        Private columnC140Tot As Global.System.Data.DataColumn

        Private columnC160Con As Global.System.Data.DataColumn

        Private columnC160Tot As Global.System.Data.DataColumn

        Private columnC161Con As Global.System.Data.DataColumn

        Private columnC161Tot As Global.System.Data.DataColumn

        Private columnC180Con As Global.System.Data.DataColumn

        Private columnC180Tot As Global.System.Data.DataColumn

        Private columnC181Con As Global.System.Data.DataColumn

        Private columnC181Tot As Global.System.Data.DataColumn

        Private columnC182Con As Global.System.Data.DataColumn

        Private columnC182Tot As Global.System.Data.DataColumn

        Private columnC183Con As Global.System.Data.DataColumn

        Private columnC183Tot As Global.System.Data.DataColumn

        Private columnCaCon As Global.System.Data.DataColumn

        Private columnCaReq As Global.System.Data.DataColumn

        Private columnCaTot As Global.System.Data.DataColumn

        Private columnCaDif As Global.System.Data.DataColumn

        Private columnCaroteneCon As Global.System.Data.DataColumn

        Private columnCaroteneTot As Global.System.Data.DataColumn

        Private columnCholineCon As Global.System.Data.DataColumn

        Private columnCholineTot As Global.System.Data.DataColumn

        Private columnClCon As Global.System.Data.DataColumn

        Private columnClReq As Global.System.Data.DataColumn

        Private columnClTot As Global.System.Data.DataColumn

        Private columnClDif As Global.System.Data.DataColumn

        Private columnCoCon As Global.System.Data.DataColumn

        Private columnCoReq As Global.System.Data.DataColumn

        Private columnCoTot As Global.System.Data.DataColumn

        Private columnCoDif As Global.System.Data.DataColumn

        Private columnCostCon As Global.System.Data.DataColumn

        Private columnCostTot As Global.System.Data.DataColumn

        Private columnCostPurchaseTot As Global.System.Data.DataColumn

        Private columnCostMilk As Global.System.Data.DataColumn

        Private columnCostMargin As Global.System.Data.DataColumn

        Private columnCPCon As Global.System.Data.DataColumn

        Private columnCPReq As Global.System.Data.DataColumn

        Private columnCPTot As Global.System.Data.DataColumn

        Private columnCPDif As Global.System.Data.DataColumn

        Private columnCuCon As Global.System.Data.DataColumn

        Private columnCuReq As Global.System.Data.DataColumn

        Private columnCuTot As Global.System.Data.DataColumn

        Private columnCuDif As Global.System.Data.DataColumn

        Private columnDMReq As Global.System.Data.DataColumn

        Private columnDMAmtTot As Global.System.Data.DataColumn

        Private columnDMPctTot As Global.System.Data.DataColumn

        Private columnDMDif As Global.System.Data.DataColumn

        Private columnDonCon As Global.System.Data.DataColumn

        Private columnDonMax As Global.System.Data.DataColumn

        Private columnDonTot As Global.System.Data.DataColumn

        Private columnDonDif As Global.System.Data.DataColumn

        Private columnFatCon As Global.System.Data.DataColumn

        Private columnFatReq As Global.System.Data.DataColumn

        Private columnFatTot As Global.System.Data.DataColumn

        Private columnFatDif As Global.System.Data.DataColumn

        Private columnFatOCon As Global.System.Data.DataColumn

        Private columnFatOTot As Global.System.Data.DataColumn

        Private columnFatSCon As Global.System.Data.DataColumn

        Private columnFatSTot As Global.System.Data.DataColumn

        Private columnFatUCon As Global.System.Data.DataColumn

        Private columnFatUTot As Global.System.Data.DataColumn

        Private columnFattyAcidCon As Global.System.Data.DataColumn

        Private columnFattyAcidTot As Global.System.Data.DataColumn

        Private columnFattyAcidDigTot As Global.System.Data.DataColumn

        Private columnFeCon As Global.System.Data.DataColumn

        Private columnFeReq As Global.System.Data.DataColumn

        Private columnFeTot As Global.System.Data.DataColumn

        Private columnFeDif As Global.System.Data.DataColumn

        Private columnFolicAcidCon As Global.System.Data.DataColumn

        Private columnFolicAcidTot As Global.System.Data.DataColumn

        Private columnFumCon As Global.System.Data.DataColumn

        Private columnFumMax As Global.System.Data.DataColumn

        Private columnFumTot As Global.System.Data.DataColumn

        Private columnFumDif As Global.System.Data.DataColumn

        Private columnGlucoseCon As Global.System.Data.DataColumn

        Private columnGlucoseReq As Global.System.Data.DataColumn

        Private columnGlucoseTot As Global.System.Data.DataColumn

        Private columnGlucoseDif As Global.System.Data.DataColumn

        Private columnHisCon As Global.System.Data.DataColumn

        Private columnHisReq As Global.System.Data.DataColumn

        Private columnHisTot As Global.System.Data.DataColumn

        Private columnHisDif As Global.System.Data.DataColumn

        Private columnICon As Global.System.Data.DataColumn

        Private columnIReq As Global.System.Data.DataColumn

        Private columnITot As Global.System.Data.DataColumn

        Private columnIDif As Global.System.Data.DataColumn

        Private columnIleCon As Global.System.Data.DataColumn

        Private columnIleReq As Global.System.Data.DataColumn

        Private columnIleTot As Global.System.Data.DataColumn

        Private columnIleDif As Global.System.Data.DataColumn

        Private columnISOCon As Global.System.Data.DataColumn

        Private columnISOTot As Global.System.Data.DataColumn

        Private columnKCon As Global.System.Data.DataColumn

        Private columnKReq As Global.System.Data.DataColumn

        Private columnKTot As Global.System.Data.DataColumn

        Private columnKDif As Global.System.Data.DataColumn

        Private columnLeuCon As Global.System.Data.DataColumn

        Private columnLeuReq As Global.System.Data.DataColumn

        Private columnLeuTot As Global.System.Data.DataColumn

        Private columnLeuDif As Global.System.Data.DataColumn

        Private columnLigninCon As Global.System.Data.DataColumn

        Private columnLigninTot As Global.System.Data.DataColumn

        Private columnLysCon As Global.System.Data.DataColumn

        Private columnLysReq As Global.System.Data.DataColumn

        Private columnLysTot As Global.System.Data.DataColumn

        Private columnLysDif As Global.System.Data.DataColumn

        Private columnMcrbCPTot As Global.System.Data.DataColumn

        Private columnMetCon As Global.System.Data.DataColumn

        Private columnMetReq As Global.System.Data.DataColumn

        Private columnMetTot As Global.System.Data.DataColumn

        Private columnMetDif As Global.System.Data.DataColumn

        Private columnMgCon As Global.System.Data.DataColumn

        Private columnMgReq As Global.System.Data.DataColumn

        Private columnMgTot As Global.System.Data.DataColumn

        Private columnMgDif As Global.System.Data.DataColumn

        Private columnMnCon As Global.System.Data.DataColumn

        Private columnMnReq As Global.System.Data.DataColumn

        Private columnMnTot As Global.System.Data.DataColumn

        Private columnMnDif As Global.System.Data.DataColumn

        Private columnMPReq As Global.System.Data.DataColumn

        Private columnMPTot As Global.System.Data.DataColumn

        Private columnMPDif As Global.System.Data.DataColumn

        Private columnNaCon As Global.System.Data.DataColumn

        Private columnNaReq As Global.System.Data.DataColumn

        Private columnNaTot As Global.System.Data.DataColumn

        Private columnNaDif As Global.System.Data.DataColumn

        Private columnNDFCon As Global.System.Data.DataColumn

        Private columnNDFReq As Global.System.Data.DataColumn

        Private columnNDFTot As Global.System.Data.DataColumn

        Private columnNDFDif As Global.System.Data.DataColumn

        Private columnNDFDigCon As Global.System.Data.DataColumn

        Private columnNDFDigTot As Global.System.Data.DataColumn

        Private columnNDFEffCon As Global.System.Data.DataColumn

        Private columnNDFEffReq As Global.System.Data.DataColumn

        Private columnNDFEffTot As Global.System.Data.DataColumn

        Private columnNDFEffDif As Global.System.Data.DataColumn

        Private columnNDFForTot As Global.System.Data.DataColumn

        Private columnNDF00to01Con As Global.System.Data.DataColumn

        Private columnNDF00to01Tot As Global.System.Data.DataColumn

        Private columnNDF01to08Con As Global.System.Data.DataColumn

        Private columnNDF01to08Tot As Global.System.Data.DataColumn

        Private columnNDF08to19Con As Global.System.Data.DataColumn

        Private columnNDF08to19Tot As Global.System.Data.DataColumn

        Private columnNDF19to99Con As Global.System.Data.DataColumn

        Private columnNDF19to99Tot As Global.System.Data.DataColumn

        Private columnNDICPCon As Global.System.Data.DataColumn

        Private columnNDICPTot As Global.System.Data.DataColumn

        Private columnNegCon As Global.System.Data.DataColumn

        Private columnNegReq As Global.System.Data.DataColumn

        Private columnNegTot As Global.System.Data.DataColumn

        Private columnNegDif As Global.System.Data.DataColumn

        Private columnNelCon As Global.System.Data.DataColumn

        Private columnNelReq As Global.System.Data.DataColumn

        Private columnNelTot As Global.System.Data.DataColumn

        Private columnNelDif As Global.System.Data.DataColumn

        Private columnNemCon As Global.System.Data.DataColumn

        Private columnNemReq As Global.System.Data.DataColumn

        Private columnNemTot As Global.System.Data.DataColumn

        Private columnNemDif As Global.System.Data.DataColumn

        Private columnNFCCon As Global.System.Data.DataColumn

        Private columnNFCReq As Global.System.Data.DataColumn

        Private columnNFCTot As Global.System.Data.DataColumn

        Private columnNFCDif As Global.System.Data.DataColumn

        Private columnNFCDigCon As Global.System.Data.DataColumn

        Private columnNFCDigTot As Global.System.Data.DataColumn

        Private columnNiacinCon As Global.System.Data.DataColumn

        Private columnNiacinTot As Global.System.Data.DataColumn

        Private columnOchCon As Global.System.Data.DataColumn

        Private columnOchMax As Global.System.Data.DataColumn

        Private columnOchTot As Global.System.Data.DataColumn

        Private columnOchDif As Global.System.Data.DataColumn

        Private columnOmegaCon As Global.System.Data.DataColumn

        Private columnOmegaTot As Global.System.Data.DataColumn

        Private columnPCon As Global.System.Data.DataColumn

        Private columnPReq As Global.System.Data.DataColumn

        Private columnPTot As Global.System.Data.DataColumn

        Private columnPDif As Global.System.Data.DataColumn

        Private columnPheCon As Global.System.Data.DataColumn

        Private columnPheReq As Global.System.Data.DataColumn

        Private columnPheTot As Global.System.Data.DataColumn

        Private columnPheDif As Global.System.Data.DataColumn

        Private columnPropionateCon As Global.System.Data.DataColumn

        Private columnPropionateTot As Global.System.Data.DataColumn

        Private columnRDPCon As Global.System.Data.DataColumn

        Private columnRDPReq As Global.System.Data.DataColumn

        Private columnRDPTot As Global.System.Data.DataColumn

        Private columnRDPDif As Global.System.Data.DataColumn

        Private columnRDPDigTot As Global.System.Data.DataColumn

        Private columnRDPUreaCon As Global.System.Data.DataColumn

        Private columnRDPUreaTot As Global.System.Data.DataColumn

        Private columnRUPCon As Global.System.Data.DataColumn

        Private columnRUPTot As Global.System.Data.DataColumn

        Private columnRUPDigTot As Global.System.Data.DataColumn

        Private columnSCon As Global.System.Data.DataColumn

        Private columnSReq As Global.System.Data.DataColumn

        Private columnSTot As Global.System.Data.DataColumn

        Private columnSDif As Global.System.Data.DataColumn

        Private columnSeCon As Global.System.Data.DataColumn

        Private columnSeReq As Global.System.Data.DataColumn

        Private columnSeTot As Global.System.Data.DataColumn

        Private columnSeDif As Global.System.Data.DataColumn

        Private columnSIPCon As Global.System.Data.DataColumn

        Private columnSIPTot As Global.System.Data.DataColumn

        Private columnSolNDCon As Global.System.Data.DataColumn

        Private columnSolNDTot As Global.System.Data.DataColumn

        Private columnStarchCon As Global.System.Data.DataColumn

        Private columnStarchTot As Global.System.Data.DataColumn

        Private columnStarchDegCon As Global.System.Data.DataColumn

        Private columnStarchDegTot As Global.System.Data.DataColumn

        Private columnStarchDigCon As Global.System.Data.DataColumn

        Private columnStarchDigTot As Global.System.Data.DataColumn

        Private columnSugarCon As Global.System.Data.DataColumn

        Private columnSugarTot As Global.System.Data.DataColumn

        Private columnT2Con As Global.System.Data.DataColumn

        Private columnT2Max As Global.System.Data.DataColumn

        Private columnT2Tot As Global.System.Data.DataColumn

        Private columnTDNCon As Global.System.Data.DataColumn

        Private columnTDNTot As Global.System.Data.DataColumn

        Private columnThrCon As Global.System.Data.DataColumn

        Private columnThrReq As Global.System.Data.DataColumn

        Private columnThrTot As Global.System.Data.DataColumn

        Private columnThrDif As Global.System.Data.DataColumn

        Private columnTrpCon As Global.System.Data.DataColumn

        Private columnTrpReq As Global.System.Data.DataColumn

        Private columnTrpTot As Global.System.Data.DataColumn

        Private columnTrpDif As Global.System.Data.DataColumn

        Private columnValCon As Global.System.Data.DataColumn

        Private columnValReq As Global.System.Data.DataColumn

        Private columnValTot As Global.System.Data.DataColumn

        Private columnValDif As Global.System.Data.DataColumn

        Private columnVitACon As Global.System.Data.DataColumn

        Private columnVitAReq As Global.System.Data.DataColumn

        Private columnVitATot As Global.System.Data.DataColumn

        Private columnVitADif As Global.System.Data.DataColumn

        Private columnVitDCon As Global.System.Data.DataColumn

        Private columnVitDReq As Global.System.Data.DataColumn

        Private columnVitDTot As Global.System.Data.DataColumn

        Private columnVitDDif As Global.System.Data.DataColumn

        Private columnVitECon As Global.System.Data.DataColumn

        Private columnVitEReq As Global.System.Data.DataColumn

        Private columnVitETot As Global.System.Data.DataColumn

        Private columnVitEDif As Global.System.Data.DataColumn

        Private columnZarCon As Global.System.Data.DataColumn

        Private columnZarMax As Global.System.Data.DataColumn

        Private columnZarTot As Global.System.Data.DataColumn

        Private columnZarDif As Global.System.Data.DataColumn

        Private columnZnCon As Global.System.Data.DataColumn

        Private columnZnReq As Global.System.Data.DataColumn

        Private columnZnTot As Global.System.Data.DataColumn

        Private columnZnDif As Global.System.Data.DataColumn

        Private columnCustom01Con As Global.System.Data.DataColumn

        Private columnCustom01Req As Global.System.Data.DataColumn

        Private columnCustom01Tot As Global.System.Data.DataColumn

        Private columnCustom01Dif As Global.System.Data.DataColumn

        Private columnCustom02Con As Global.System.Data.DataColumn

        Private columnCustom02Req As Global.System.Data.DataColumn

        Private columnCustom02Tot As Global.System.Data.DataColumn

        Private columnCustom02Dif As Global.System.Data.DataColumn

        Private columnCustom03Con As Global.System.Data.DataColumn

        Private columnCustom03Req As Global.System.Data.DataColumn

        Private columnCustom03Tot As Global.System.Data.DataColumn

        Private columnCustom03Dif As Global.System.Data.DataColumn

        Private columnCustom04Con As Global.System.Data.DataColumn

        Private columnCustom04Req As Global.System.Data.DataColumn

        Private columnCustom04Tot As Global.System.Data.DataColumn

        Private columnCustom04Dif As Global.System.Data.DataColumn

        Private columnCustom05Con As Global.System.Data.DataColumn

        Private columnCustom05Req As Global.System.Data.DataColumn

        Private columnCustom05Tot As Global.System.Data.DataColumn

        Private columnCustom05Dif As Global.System.Data.DataColumn

        Private columnCustom06Con As Global.System.Data.DataColumn

        Private columnCustom06Req As Global.System.Data.DataColumn

        Private columnCustom06Tot As Global.System.Data.DataColumn

        Private columnCustom06Dif As Global.System.Data.DataColumn

        Private columnCustom07Con As Global.System.Data.DataColumn

        Private columnCustom07Req As Global.System.Data.DataColumn

        Private columnCustom07Tot As Global.System.Data.DataColumn

        Private columnCustom07Dif As Global.System.Data.DataColumn

        Private columnCustom08Con As Global.System.Data.DataColumn

        Private columnCustom08Req As Global.System.Data.DataColumn

        Private columnCustom08Tot As Global.System.Data.DataColumn

        Private columnCustom09Con As Global.System.Data.DataColumn

        Private columnCustom08Dif As Global.System.Data.DataColumn

        Private columnCustom09Req As Global.System.Data.DataColumn

        Private columnCustom09Tot As Global.System.Data.DataColumn

        Private columnCustom09Dif As Global.System.Data.DataColumn

        Private columnCustom10Con As Global.System.Data.DataColumn

        Private columnCustom10Req As Global.System.Data.DataColumn

        Private columnCustom10Tot As Global.System.Data.DataColumn

        Private columnCustom10Dif As Global.System.Data.DataColumn

        Private columnRationHeader As Global.System.Data.DataColumn

        Private columnFeedFlag As Global.System.Data.DataColumn

        Private columnNutName As Global.System.Data.DataColumn

        Private columnNutVal As Global.System.Data.DataColumn

        Private columnNutRec As Global.System.Data.DataColumn

        Private columnHeader1 As Global.System.Data.DataColumn

        Private columnHeader2 As Global.System.Data.DataColumn

        Private columnHeader3 As Global.System.Data.DataColumn

        Private columnHeader4 As Global.System.Data.DataColumn

        Private columnHeader5 As Global.System.Data.DataColumn

        Private columnHeader6 As Global.System.Data.DataColumn

        Private columnHeader7 As Global.System.Data.DataColumn

        Private columnHeader8 As Global.System.Data.DataColumn

        Private columnCustomName01 As Global.System.Data.DataColumn

        Private columnCustomUOM01 As Global.System.Data.DataColumn

        Private columnCustomFeed01 As Global.System.Data.DataColumn

        Private columnCustomCon01 As Global.System.Data.DataColumn

        Private columnCustomReq01 As Global.System.Data.DataColumn

        Private columnCustomTot01 As Global.System.Data.DataColumn

        Private columnCustomDif01 As Global.System.Data.DataColumn

        Private columnCustomName02 As Global.System.Data.DataColumn

        Private columnCustomUOM02 As Global.System.Data.DataColumn

        Private columnCustomFeed02 As Global.System.Data.DataColumn

        Private columnCustomCon02 As Global.System.Data.DataColumn

        Private columnCustomReq02 As Global.System.Data.DataColumn

        Private columnCustomTot02 As Global.System.Data.DataColumn

        Private columnCustomDif02 As Global.System.Data.DataColumn

        Private columnCustomName03 As Global.System.Data.DataColumn

        Private columnCustomUOM03 As Global.System.Data.DataColumn

        Private columnCustomFeed03 As Global.System.Data.DataColumn

        Private columnCustomCon03 As Global.System.Data.DataColumn

        Private columnCustomReq03 As Global.System.Data.DataColumn

        Private columnCustomTot03 As Global.System.Data.DataColumn

        Private columnCustomDif03 As Global.System.Data.DataColumn

        Private columnCustomName04 As Global.System.Data.DataColumn

        Private columnCustomUOM04 As Global.System.Data.DataColumn

        Private columnCustomFeed04 As Global.System.Data.DataColumn

        Private columnCustomCon04 As Global.System.Data.DataColumn

        Private columnCustomReq04 As Global.System.Data.DataColumn

        Private columnCustomTot04 As Global.System.Data.DataColumn

        Private columnCustomDif04 As Global.System.Data.DataColumn

        Private columnCustomName05 As Global.System.Data.DataColumn

        Private columnCustomUOM05 As Global.System.Data.DataColumn

        Private columnCustomFeed05 As Global.System.Data.DataColumn

        Private columnCustomCon05 As Global.System.Data.DataColumn

        Private columnCustomReq05 As Global.System.Data.DataColumn

        Private columnCustomTot05 As Global.System.Data.DataColumn

        Private columnCustomDif05 As Global.System.Data.DataColumn

        Private columnCustomName06 As Global.System.Data.DataColumn

        Private columnCustomUOM06 As Global.System.Data.DataColumn

        Private columnCustomFeed06 As Global.System.Data.DataColumn

        Private columnCustomCon06 As Global.System.Data.DataColumn

        Private columnCustomReq06 As Global.System.Data.DataColumn

        Private columnCustomTot06 As Global.System.Data.DataColumn

        Private columnCustomDif06 As Global.System.Data.DataColumn

        Private columnCustomName07 As Global.System.Data.DataColumn

        Private columnCustomUOM07 As Global.System.Data.DataColumn

        Private columnCustomFeed07 As Global.System.Data.DataColumn

        Private columnCustomCon07 As Global.System.Data.DataColumn

        Private columnCustomReq07 As Global.System.Data.DataColumn

        Private columnCustomTot07 As Global.System.Data.DataColumn

        Private columnCustomDif07 As Global.System.Data.DataColumn

        Private columnCustomName08 As Global.System.Data.DataColumn

        Private columnCustomUOM08 As Global.System.Data.DataColumn

        Private columnCustomFeed08 As Global.System.Data.DataColumn

        Private columnCustomCon08 As Global.System.Data.DataColumn

        Private columnCustomReq08 As Global.System.Data.DataColumn

        Private columnCustomTot08 As Global.System.Data.DataColumn

        Private columnCustomDif08 As Global.System.Data.DataColumn

        Private columnCustomName09 As Global.System.Data.DataColumn

        Private columnCustomUOM09 As Global.System.Data.DataColumn

        Private columnCustomFeed09 As Global.System.Data.DataColumn

        Private columnCustomCon09 As Global.System.Data.DataColumn

        Private columnCustomReq09 As Global.System.Data.DataColumn

        Private columnCustomTot09 As Global.System.Data.DataColumn

        Private columnCustomDif09 As Global.System.Data.DataColumn

        Private columnCustomName10 As Global.System.Data.DataColumn

        Private columnCustomUOM10 As Global.System.Data.DataColumn

        Private columnCustomFeed10 As Global.System.Data.DataColumn

        Private columnCustomCon10 As Global.System.Data.DataColumn

        Private columnCustomReq10 As Global.System.Data.DataColumn

        Private columnCustomTot10 As Global.System.Data.DataColumn

        Private columnCustomDif10 As Global.System.Data.DataColumn

        Private columnCustomName11 As Global.System.Data.DataColumn

        Private columnCustomUOM11 As Global.System.Data.DataColumn

        Private columnCustomFeed11 As Global.System.Data.DataColumn

        Private columnCustomCon11 As Global.System.Data.DataColumn

        Private columnCustomReq11 As Global.System.Data.DataColumn

        Private columnCustomTot11 As Global.System.Data.DataColumn

        Private columnCustomDif11 As Global.System.Data.DataColumn

        Private columnCustomName12 As Global.System.Data.DataColumn

        Private columnCustomUOM12 As Global.System.Data.DataColumn

        Private columnCustomFeed12 As Global.System.Data.DataColumn

        Private columnCustomCon12 As Global.System.Data.DataColumn

        Private columnCustomReq12 As Global.System.Data.DataColumn

        Private columnCustomTot12 As Global.System.Data.DataColumn

        Private columnCustomDif12 As Global.System.Data.DataColumn

        Private columnCustomName13 As Global.System.Data.DataColumn

        Private columnCustomUOM13 As Global.System.Data.DataColumn

        Private columnCustomFeed13 As Global.System.Data.DataColumn

        Private columnCustomCon13 As Global.System.Data.DataColumn

        Private columnCustomReq13 As Global.System.Data.DataColumn

        Private columnCustomTot13 As Global.System.Data.DataColumn

        Private columnCustomDif13 As Global.System.Data.DataColumn

        Private columnCustomName14 As Global.System.Data.DataColumn

        Private columnCustomUOM14 As Global.System.Data.DataColumn

        Private columnCustomFeed14 As Global.System.Data.DataColumn

        Private columnCustomCon14 As Global.System.Data.DataColumn

        Private columnCustomReq14 As Global.System.Data.DataColumn

        Private columnCustomTot14 As Global.System.Data.DataColumn

        Private columnCustomDif14 As Global.System.Data.DataColumn

        Private columnCustomName15 As Global.System.Data.DataColumn

        Private columnCustomUOM15 As Global.System.Data.DataColumn

        Private columnCustomFeed15 As Global.System.Data.DataColumn

        Private columnCustomCon15 As Global.System.Data.DataColumn

        Private columnCustomReq15 As Global.System.Data.DataColumn

        Private columnCustomTot15 As Global.System.Data.DataColumn

        Private columnCustomDif15 As Global.System.Data.DataColumn

        Private columnCustomName16 As Global.System.Data.DataColumn

        Private columnCustomUOM16 As Global.System.Data.DataColumn

        Private columnCustomFeed16 As Global.System.Data.DataColumn

        Private columnCustomCon16 As Global.System.Data.DataColumn

        Private columnCustomReq16 As Global.System.Data.DataColumn

        Private columnCustomTot16 As Global.System.Data.DataColumn

        Private columnCustomDif16 As Global.System.Data.DataColumn

        Private columnCustomName17 As Global.System.Data.DataColumn

        Private columnCustomUOM17 As Global.System.Data.DataColumn

        Private columnCustomFeed17 As Global.System.Data.DataColumn

        Private columnCustomCon17 As Global.System.Data.DataColumn

        Private columnCustomReq17 As Global.System.Data.DataColumn

        Private columnCustomTot17 As Global.System.Data.DataColumn

        Private columnCustomDif17 As Global.System.Data.DataColumn

        Private columnCustomName18 As Global.System.Data.DataColumn

        Private columnCustomUOM18 As Global.System.Data.DataColumn

        Private columnCustomFeed18 As Global.System.Data.DataColumn

        Private columnCustomCon18 As Global.System.Data.DataColumn

        Private columnCustomReq18 As Global.System.Data.DataColumn

        Private columnCustomTot18 As Global.System.Data.DataColumn

        Private columnCustomDif18 As Global.System.Data.DataColumn

        Private columnCustomName19 As Global.System.Data.DataColumn

        Private columnCustomUOM19 As Global.System.Data.DataColumn

        Private columnCustomFeed19 As Global.System.Data.DataColumn

        Private columnCustomCon19 As Global.System.Data.DataColumn

        Private columnCustomReq19 As Global.System.Data.DataColumn

        Private columnCustomTot19 As Global.System.Data.DataColumn

        Private columnCustomDif19 As Global.System.Data.DataColumn

        Private columnTabName As Global.System.Data.DataColumn

        Private columnNutName1 As Global.System.Data.DataColumn

        Private columnNutTot1 As Global.System.Data.DataColumn

        Private columnNutCon1 As Global.System.Data.DataColumn

        Private columnNutName2 As Global.System.Data.DataColumn

        Private columnNutTot2 As Global.System.Data.DataColumn

        Private columnNutCon2 As Global.System.Data.DataColumn

        Private columnNutName3 As Global.System.Data.DataColumn

        Private columnNutTot3 As Global.System.Data.DataColumn

        Private columnNutCon3 As Global.System.Data.DataColumn

        Private columnlblDate As Global.System.Data.DataColumn

        Private columnlblCatalog As Global.System.Data.DataColumn

        Private columnlblRation As Global.System.Data.DataColumn

        Private columnlblClient As Global.System.Data.DataColumn

        Private columnlblPhone As Global.System.Data.DataColumn

        Private columnlblMill As Global.System.Data.DataColumn

        Private columnlblPreparedFor As Global.System.Data.DataColumn

        Private columnlblPreparedBy As Global.System.Data.DataColumn

        Private columnlblUnits As Global.System.Data.DataColumn

        Private columnlblCost As Global.System.Data.DataColumn

        Private columnlblMargin As Global.System.Data.DataColumn

        Private columnlblFeed As Global.System.Data.DataColumn

        Private columnlblFeedName As Global.System.Data.DataColumn

        Private columnlblFeedSeparately As Global.System.Data.DataColumn

        Private columnlblNutrient As Global.System.Data.DataColumn

        Private columnlblValue As Global.System.Data.DataColumn

        Private columnlblRecommended As Global.System.Data.DataColumn

        Private columnrptFontSize As Global.System.Data.DataColumn

        Private columnEndCol As Global.System.Data.DataColumn

        Public Event RationRowChanging As RationRowChangeEventHandler

        Public Event RationRowChanged As RationRowChangeEventHandler

        Public Event RationRowDeleting As RationRowChangeEventHandler

        Public Event RationRowDeleted As RationRowChangeEventHandler
    End Class

End Class

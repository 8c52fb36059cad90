' Adds up the nutrient, energy, protein, mineral, fermentation and cost totals of a ration and
' writes them into the Tot object. The records in Feeds are read, and optional settings come from
' Rat and Req. CalcTot makes several passes over Feeds, one per group of totals. The later passes
' read Tot fields that earlier steps already wrote, such as DMAmtTot, RDPTot, FatTot, McrbCPTot
' and MPTot, so the steps must keep their order. Records flagged FeedMixed are left out of every
' nutrient pass. The cost pass filters on MixRef instead. Body weight, breed and the amount of DM
' per feed decide which energy formulas feed the microbial protein estimate.
Partial Friend Class CalcInt
    ''' <summary>
    ''' Rat and Req may be Nothing. Each read of them is guarded, and missing settings fall back to
    ''' zero or to the "Lactating" breed. Every Tot field listed below is overwritten on each call,
    ''' including with zeros, so no stale value survives a successful run.
    ''' </summary>
    Private Sub CalcTot()


        ' Prefix for the error log entry, so the logged message names this routine.
        Const sFn As String = "CalcInt.CalcTot "
        ' Any runtime error, including a null MixRef or a failed conversion of a Rat value, jumps
        ' to PROC_ERR. Tot fields assigned before the failure keep their new values, and the later
        ' fields keep their old ones.
        On Error GoTo PROC_ERR

        ' Bare-dot references resolve to Tot here. Inside the nested With oFeedRec blocks they
        ' resolve to the feed record, which is why the ration total is written there as
        ' Tot.DMAmtTot.
        With Tot

            Dim dMCPFactor As New Decimal(72, 0, 0, False, 2)
            Dim dMPFactor As New Decimal(8, 0, 0, False, 1)


            ' With no Rat, body weight stays 0 and every body-weight energy formula below is
            ' skipped. Breed stays "Lactating", which selects the non-heifer path. Milk production
            ' and price stay 0, so CostMilk becomes 0 and CostMargin becomes minus the feed cost.
            Dim dBW As Decimal = 0
            If Not (Rat Is Nothing) Then
                dBW = CDec(Rat("BodyWeight").DataValue)
            End If
            Dim sBreed As String = "Lactating"
            If Not (Rat Is Nothing) Then
                sBreed = CStr(Rat("BreedType").DataValue)
            End If
            Dim dDaysInMilk As Decimal = 0
            If Not (Rat Is Nothing) Then
                dDaysInMilk = CDec(Rat("DaysInMilk").DataValue)
            End If
            Dim dReqMilkPr As Decimal = 0
            If Not (Rat Is Nothing) Then
                dReqMilkPr = CDec(Rat("MilkProduction").DataValue)
            End If
            Dim dReqMilkPrice As Decimal = 0
            If Not (Rat Is Nothing) Then
                dReqMilkPrice = CDec(Rat("MilkPrice").DataValue)
            End If

            ' The 0.0# literals are Doubles, converted implicitly to Decimal.
            Dim dAsFedTot As Decimal = 0.0#
            Dim dDMTot As Decimal = 0.0#
            ' First pass. It sums only the as-fed and DM amounts, because the DM percent and all
            ' later per-DM ratios depend on DMAmtTot.
            For Each oFeedRec As iFeedRec In Feeds
                With oFeedRec
                    If .FeedMixed Then
                        Continue For
                    End If
                    dAsFedTot += .AsFedAmt
                    dDMTot += .DMAmt
                End With
            Next

            .DMAmtTot = dDMTot
            .AsFedTot = dAsFedTot
            ' For example, DM 20 over as-fed 50 gives 40 percent. An empty or all-mixed feed list
            ' leaves both sums at 0, and the percent is set to 0 so nothing divides by zero.
            If .AsFedTot > 0 Then
                .DMPctTot = (.DMAmtTot / .AsFedTot) * 100
            Else
                .DMPctTot = 0
            End If

            Dim dMETot As Decimal = 0
            Dim dNegTot As Decimal = 0
            Dim dNelTot As Decimal = 0
            Dim dNemTot As Decimal = 0
            Dim dTDNTot As Decimal = 0
            Dim dNFCTot As Decimal = 0
            Dim dNFCDigTot As Decimal = 0
            Dim dSolNDTot As Decimal = 0
            Dim dStarchTot As Decimal = 0
            Dim dStarchDegTot As Decimal = 0
            Dim dStarchDigTot As Decimal = 0
            Dim dSugarTot As Decimal = 0

            Dim dADICPTot As Decimal = 0
            Dim dCPTot As Decimal = 0
            Dim dNDICPTot As Decimal = 0
            Dim dRDPTot As Decimal = 0
            Dim dRDPUreaTot As Decimal = 0
            Dim dRUPDigTot As Decimal = 0
            Dim dRUPTot As Decimal = 0
            Dim dSIPTot As Decimal = 0

            Dim dC120Tot As Decimal = 0
            Dim dC140Tot As Decimal = 0
            Dim dC160Tot As Decimal = 0
            Dim dC161Tot As Decimal = 0
            Dim dC180Tot As Decimal = 0
            Dim dC181Tot As Decimal = 0
            Dim dC182Tot As Decimal = 0
            Dim dC183Tot As Decimal = 0
            Dim dFatOTot As Decimal = 0
            Dim dFatSTot As Decimal = 0
            Dim dFatTot As Decimal = 0
            Dim dFatUTot As Decimal = 0
            Dim dFattyAcidTot As Decimal = 0
            Dim dFattyAcidDigTot As Decimal = 0
            Dim dOmegaTot As Decimal = 0

            Dim dBiotinTot As Decimal = 0
            Dim dCaroteneTot As Decimal = 0
            Dim dCholineTot As Decimal = 0
            Dim dFolicAcidTot As Decimal = 0
            Dim dNiacinTot As Decimal = 0
            Dim dVitATot As Decimal = 0
            Dim dVitDTot As Decimal = 0
            Dim dVitETot As Decimal = 0

            Dim dAshTot As Decimal = 0
            Dim dCaTot As Decimal = 0
            Dim dClTot As Decimal = 0
            Dim dCoTot As Decimal = 0
            Dim dCuTot As Decimal = 0
            Dim dFeTot As Decimal = 0
            Dim dITot As Decimal = 0
            Dim dKTot As Decimal = 0
            Dim dMgTot As Decimal = 0
            Dim dMnTot As Decimal = 0
            Dim dNaTot As Decimal = 0
            Dim dPTot As Decimal = 0
            Dim dSTot As Decimal = 0
            Dim dSeTot As Decimal = 0
            Dim dZnTot As Decimal = 0

            Dim dAftTot As Decimal = 0
            Dim dDonTot As Decimal = 0
            Dim dFumTot As Decimal = 0
            Dim dOchTot As Decimal = 0
            Dim dT2Tot As Decimal = 0
            Dim dZarTot As Decimal = 0

            Dim dADFTot As Decimal = 0
            Dim dLigninTot As Decimal = 0
            Dim dNDFTot As Decimal = 0
            Dim dNDFDigTot As Decimal = 0
            Dim dNDFEffTot As Decimal = 0
            Dim dNDFForTot As Decimal = 0
            Dim dNDF00to01Tot As Decimal = 0
            Dim dNDF01to08Tot As Decimal = 0
            Dim dNDF08to19Tot As Decimal = 0
            Dim dNDF19to99Tot As Decimal = 0
            ' Second pass. Percent fields times DMAmt times 0.01 turn a concentration into an
            ' amount on the DMAmt scale. Fields ending in Enr or Rat are multiplied by DMAmt
            ' directly. A Decimal times a Double literal yields a Double, which converts back to
            ' Decimal on each +=.
            For Each oFeedRec As iFeedRec In Feeds
                With oFeedRec
                    If .FeedMixed Then
                        Continue For
                    End If
                    ' For example, a feed with DMAmt 10 and TDNPct 70 adds 7 to the TDN total, and
                    ' NelEnr 1.6 adds 16 to the Nel total.
                    dMETot += (.MEEnr * .DMAmt)
                    dNegTot += (.NegEnr * .DMAmt)
                    dNelTot += (.NelEnr * .DMAmt)
                    dNemTot += (.NemEnr * .DMAmt)
                    dTDNTot += (.TDNPct * .DMAmt) * 0.01
                    dNFCTot += (.NFCPct * .DMAmt) * 0.01
                    ' Takes the digestible share of the NFC share. With DMAmt 10, NFCPct 40 and
                    ' NFCDigPct 90, it adds 10 × 0.4 × 0.9 = 3.6.
                    dNFCDigTot += (.NFCDigPct * .DMAmt) * 0.01 * .NFCPct * 0.01
                    dSolNDTot += (.SolNDPct * .DMAmt) * 0.01
                    dStarchTot += (.StarchPct * .DMAmt) * 0.01
                    dSugarTot += (.SugarPct * .DMAmt) * 0.01
                    ' Degraded starch scales with PrFact cubed, while digested starch on the next
                    ' line scales with PrFact to the first power. With PrFact 1 both keep the
                    ' plain starch fraction. With 0.9 they get factors 0.729 and 0.9, and with
                    ' PrFact 0 both add nothing.
                    dStarchDegTot += (.DMAmt * .StarchPct) * 0.01 * .StarchDegPct * 0.01 * (.PrFact ^ 3)
                    dStarchDigTot += (.DMAmt * .StarchPct) * 0.01 * .StarchDigPct * 0.01 * .PrFact

                    dADICPTot += (.ADICPPct * .DMAmt) * 0.01
                    dCPTot += (.CPPct * .DMAmt) * 0.01
                    dNDICPTot += (.NDICPPct * .DMAmt) * 0.01
                    ' RDPAmt is already an amount and is added as-is, unlike the percent-based
                    ' protein fields around it.
                    dRDPTot += (.RDPAmt)
                    ' The factor 1000 puts RDPUreaTot on a scale 1000 times that of RDPTot.
                    ' RDPDigTot and the fermentation total divide by 1000 to bring it back.
                    dRDPUreaTot += (.RDPUreaPct * 0.01) * .DMAmt * .CPPct * 0.01 * 1000
                    dRUPTot += (.RUPPct * 0.01) * .DMAmt * .CPPct * 0.01
                    dRUPDigTot += (.DMAmt * .CPPct) * 0.01 * .RUPPct * 0.01 * .RUPDigPct * 0.01
                    dSIPTot += (.SIPPct * 0.01) * .DMAmt * .CPPct * 0.01

                    ' Each fatty acid is a percent of fatty acids, which are a percent of fat,
                    ' which is a percent of DM, times 1000. With C160Pct 25, DMAmt 10, FatPct 4
                    ' and FattyAcidPct 60: 0.25 × 10 × 0.04 × 0.6 × 1000 = 60.
                    dC120Tot += (.C120Pct * 0.01) * .DMAmt * .FatPct * 0.01 * .FattyAcidPct * 0.01 * 1000
                    dC140Tot += (.C140Pct * 0.01) * .DMAmt * .FatPct * 0.01 * .FattyAcidPct * 0.01 * 1000
                    dC160Tot += (.C160Pct * 0.01) * .DMAmt * .FatPct * 0.01 * .FattyAcidPct * 0.01 * 1000
                    dC161Tot += (.C161Pct * 0.01) * .DMAmt * .FatPct * 0.01 * .FattyAcidPct * 0.01 * 1000
                    dC180Tot += (.C180Pct * 0.01) * .DMAmt * .FatPct * 0.01 * .FattyAcidPct * 0.01 * 1000
                    dC181Tot += (.C181Pct * 0.01) * .DMAmt * .FatPct * 0.01 * .FattyAcidPct * 0.01 * 1000
                    dC182Tot += (.C182Pct * 0.01) * .DMAmt * .FatPct * 0.01 * .FattyAcidPct * 0.01 * 1000
                    dC183Tot += (.C183Pct * 0.01) * .DMAmt * .FatPct * 0.01 * .FattyAcidPct * 0.01 * 1000

                    ' FatTot, FattyAcidTot and FattyAcidDigTot stay on the DMAmt scale with no
                    ' factor of 1000. FatTot is compared with 3 percent of DMAmtTot further down.
                    dFatTot += (.FatPct * 0.01) * (.DMAmt)
                    dFatOTot += (.FatOPct * 0.01) * .DMAmt * .FatPct * 0.01 * .FattyAcidPct * 0.01 * 1000
                    dFatSTot += (.FatSPct * 0.01) * .DMAmt * .FatPct * 0.01 * .FattyAcidPct * 0.01 * 1000
                    dFatUTot += (.FatUPct * 0.01) * .DMAmt * .FatPct * 0.01 * .FattyAcidPct * 0.01 * 1000
                    dFattyAcidTot += (.FattyAcidPct * 0.01) * .DMAmt * .FatPct * 0.01
                    dFattyAcidDigTot += (.FattyAcidDigPct * 0.01) * .DMAmt * .FatPct * 0.01
                    dOmegaTot += (.OmegaPct * 0.01) * .DMAmt * .FatPct * 0.01 * .FattyAcidPct * 0.01 * 1000

                    dBiotinTot += (.BiotinRat * .DMAmt)
                    dCaroteneTot += (.CaroteneRat * .DMAmt)
                    dCholineTot += (.CholineRat * .DMAmt)
                    dFolicAcidTot += (.FolicAcidRat * .DMAmt)
                    dNiacinTot += (.NiacinRat * .DMAmt)
                    dVitATot += (.VitARat * .DMAmt)
                    dVitDTot += (.VitDRat * .DMAmt)
                    dVitETot += (.VitERat * .DMAmt)

                    dAshTot += (.AshPct * .DMAmt) * 0.01
                    ' The percent-based minerals Ca, Cl, K, Mg, Na, P and S are scaled by 1000.
                    ' The Rat-suffixed ones are only multiplied by DMAmt. For example, CaPct 0.8
                    ' on DMAmt 10 gives 80.
                    dCaTot += (.CaPct * .DMAmt) * 0.01 * 1000
                    dClTot += (.ClPct * .DMAmt) * 0.01 * 1000
                    dCoTot += (.CoRat * .DMAmt)
                    dCuTot += (.CuRat * .DMAmt)
                    dFeTot += (.FeRat * .DMAmt)
                    dITot += (.IRat * .DMAmt)
                    dKTot += (.KPct * .DMAmt) * 0.01 * 1000
                    dMgTot += (.MgPct * .DMAmt) * 0.01 * 1000
                    dMnTot += (.MnRat * .DMAmt)
                    dNaTot += (.NaPct * .DMAmt) * 0.01 * 1000
                    dPTot += (.PPct * .DMAmt) * 0.01 * 1000
                    dSTot += (.SPct * .DMAmt) * 0.01 * 1000
                    dSeTot += (.SeRat * .DMAmt)
                    dZnTot += (.ZnRat * .DMAmt)

                    dAftTot += (.AftRat * .DMAmt)
                    dDonTot += (.DonRat * .DMAmt)
                    dFumTot += (.FumRat * .DMAmt)
                    dOchTot += (.OchRat * .DMAmt)
                    dT2Tot += (.T2Rat * .DMAmt)
                    dZarTot += (.ZarRat * .DMAmt)

                    dADFTot += (.ADFPct * .DMAmt) * 0.01
                    dLigninTot += (.LigninPct * .DMAmt) * 0.01
                    ' NDF totals come from NDFAmt. The effective NDF and the particle-size bins
                    ' are percentages of NDFAmt, not of DM.
                    dNDFTot += .NDFAmt
                    dNDFDigTot += .NDFDigAmt
                    dNDFEffTot += (.NDFAmt * .NDFEffPct) * 0.01

                    ' Only records whose FeedType equals "Forage" add to NDFForTot. NDFPct on DM
                    ' is used here rather than NDFAmt.
                    If .FeedType = "Forage" Then
                        dNDFForTot += (.DMAmt * .NDFPct) * 0.01
                    End If
                    dNDF00to01Tot += (.NDFAmt * .NDF00to01Pct) * 0.01
                    dNDF01to08Tot += (.NDFAmt * .NDF01to08Pct) * 0.01
                    dNDF08to19Tot += (.NDFAmt * .NDF08to19Pct) * 0.01
                    dNDF19to99Tot += (.NDFAmt * .NDF19to99Pct) * 0.01
                End With
            Next

            ' These totals must reach Tot before the microbial, amino-acid, fermentation and
            ' glucose steps, which read them back through Tot.
            .METot = dMETot
            .NegTot = dNegTot
            .NelTot = dNelTot
            .NemTot = dNemTot
            .TDNTot = dTDNTot
            .NFCTot = dNFCTot
            .NFCDigTot = dNFCDigTot
            .SolNDTot = dSolNDTot
            .StarchTot = dStarchTot
            .StarchDegTot = dStarchDegTot
            .StarchDigTot = dStarchDigTot
            .SugarTot = dSugarTot

            .ADICPTot = dADICPTot
            .CPTot = dCPTot
            .NDICPTot = dNDICPTot
            .RDPTot = dRDPTot
            .RDPUreaTot = dRDPUreaTot
            ' Brings the urea part back to the RDPTot scale before subtracting. For example,
            ' RDPTot 2.0 and RDPUreaTot 300 give 2.0 − 0.3 = 1.7.
            .RDPDigTot = .RDPTot - .RDPUreaTot / 1000
            .RUPTot = dRUPTot
            .RUPDigTot = dRUPDigTot
            .SIPTot = dSIPTot

            .C120Tot = dC120Tot
            .C140Tot = dC140Tot
            .C160Tot = dC160Tot
            .C161Tot = dC161Tot
            .C180Tot = dC180Tot
            .C181Tot = dC181Tot
            .C182Tot = dC182Tot
            .C183Tot = dC183Tot
            .FatTot = dFatTot
            .FatOTot = dFatOTot
            .FatSTot = dFatSTot
            .FatUTot = dFatUTot
            .FattyAcidTot = dFattyAcidTot
            .FattyAcidDigTot = dFattyAcidDigTot
            .OmegaTot = dOmegaTot

            .BiotinTot = dBiotinTot
            .CaroteneTot = dCaroteneTot
            .CholineTot = dCholineTot
            .FolicAcidTot = dFolicAcidTot
            .NiacinTot = dNiacinTot
            .VitATot = dVitATot
            .VitDTot = dVitDTot
            .VitETot = dVitETot

            .AshTot = dAshTot
            .CaTot = dCaTot
            .ClTot = dClTot
            .CoTot = dCoTot
            .CuTot = dCuTot
            .FeTot = dFeTot
            .ITot = dITot
            .KTot = dKTot
            .MgTot = dMgTot
            .MnTot = dMnTot
            .NaTot = dNaTot
            .PTot = dPTot
            .STot = dSTot
            .SeTot = dSeTot
            .ZnTot = dZnTot

            .AftTot = dAftTot
            .DonTot = dDonTot
            .FumTot = dFumTot
            .OchTot = dOchTot
            .T2Tot = dT2Tot
            .ZarTot = dZarTot

            .ADFTot = dADFTot
            .LigninTot = dLigninTot
            .NDFTot = dNDFTot
            .NDFDigTot = dNDFDigTot
            .NDFEffTot = dNDFEffTot
            .NDFForTot = dNDFForTot

            .NDF00to01Tot = dNDF00to01Tot
            .NDF01to08Tot = dNDF01to08Tot
            .NDF08to19Tot = dNDF08to19Tot
            .NDF19to99Tot = dNDF19to99Tot

            ' ADF as a percent of total DM, used only by the heifer intake formula. For example,
            ' ADFTot 4 on DMAmtTot 20 gives 20. It stays 0 when there is no DM.
            Dim dTMRADFPct As Decimal = 0
            If .DMAmtTot > 0 Then
                dTMRADFPct = ((.ADFTot / .DMAmtTot) * 100)
            End If

            '------------------------------------------------------------
            'Calc McrbCPTot
            '------------------------------------------------------------
            Dim dTMRFatAmt As Decimal = 0.0#
            ' Only fat above 3 percent of DM counts. With DMAmtTot 20 and FatTot 1.0, the
            ' threshold is 0.6 and the result is 0.4 × 5.32 = 2.128. This amount is subtracted
            ' only on the non-heifer path.
            If .FatTot > ((.DMAmtTot * 0.03)) Then
                dTMRFatAmt = ((.FatTot - ((.DMAmtTot * 0.03))) * 5.32)
            End If

            Dim dDMITot As Decimal = 0
            Dim dRUPMCPTot As Decimal = 0
            Dim dPrevMCPTot As Decimal = 0

            ' When DMAmtTot is 0, both microbial estimates stay 0. McrbCPTot then comes only from
            ' the RDP reduction and is clamped to 0.
            If .DMAmtTot > 0 Then
                ' The heifer path uses no per-feed energy. With DMAmtTot 10 and ADF 20 percent: 10
                ' × (0.92 − 0.156) × 2.2 = 16.808. Then 6.25 × (−30.93 + 11.45 × 16.808) ≈ 1009.5,
                ' which is later capped by dRUPMCPTot.
                If sBreed = "Heifer" Then
                    dRUPMCPTot = (.RDPTot + (0.15 * .CPTot)) * 1000
                    dDMITot = .DMAmtTot * (0.92 - (0.0078 * dTMRADFPct)) * 2.2
                    dPrevMCPTot = 6.25 * (-30.93 + (11.45 * dDMITot))
                Else
                    ' On the non-heifer path, dDMITot becomes a sum of per-feed energy density
                    ' times DMAmt, not a plain DM amount. dRUPMCPTot stays 0 here and is not used.
                    For Each oFeedRec As iFeedRec In Feeds
                        With oFeedRec
                            If .FeedMixed Then
                                Continue For
                            End If
                            ' Starts at 0 for each feed. It stays 0 for "Vitamin/Mineral" feeds
                            ' and for PrFact 0, so such feeds add nothing to dDMITot.
                            Dim dNelDensity As Decimal = 0.0#
                            '------------------------------------------------------------
                            'Calc DMITot
                            '------------------------------------------------------------
                            If .FeedType <> "Vitamin/Mineral" Then
                                ' Branch order matters. 0 is caught before Is < 2, so that case
                                ' covers negatives and values between 0 and 2. Exact 2, 3 and 4
                                ' get their own formulas. Any other value, such as 2.5 or 5, falls
                                ' to Case Else and uses NelEnr.
                                Select Case oFeedRec.PrFact
                                    Case 0

                                    Case Is < 2

                                        ' Values between 1.99 and 2 are reset to 1. Smaller values
                                        ' scale the NFC term directly.
                                        Dim dDietFactor As Decimal = oFeedRec.PrFact
                                        If dDietFactor > 1.99 Then
                                            dDietFactor = 1.0#
                                        End If
                                        ' Subtracts NDICP from NDF only when the result stays
                                        ' positive. Otherwise the raw NDFPct is kept.
                                        Dim dNDF As Decimal = .NDFPct
                                        If .NDFPct > .NDICPPct Then
                                            dNDF = .NDFPct - .NDICPPct
                                        End If
                                        ' Both divisors must be positive: dNDF in the lignin ratio
                                        ' and dBW in the intake discount. Otherwise the feed falls
                                        ' back to its stored NelEnr.
                                        If dNDF > 0.0# And dBW > 0.0# Then
                                            Dim dFAT As Decimal = 0.0#
                                            ' Fat minus 1, floored at 0 for fat below 1 percent.
                                            If .FatPct >= 1 Then
                                                dFAT = .FatPct - 1
                                            End If
                                            Dim dPDCP As Decimal = 0.0#
                                            If oFeedRec.FeedType = "Forage" Then
                                                If .CPPct > 0.0# Then
                                                    ' Forage uses an exponential discount on the ADICP
                                                    ' share, and other feeds use a linear one. With
                                                    ' CPPct 20 and ADICPPct 2, forage gives 20 × e^−0.12
                                                    ' ≈ 17.74, and other feeds give 20 × 0.96 = 19.2.
                                                    ' The CPPct check guards the division.
                                                    dPDCP = .CPPct * (2.7182818 ^ (-1.2 * (.ADICPPct / .CPPct)))
                                                End If
                                            Else
                                                If .CPPct > 0.0# Then
                                                    dPDCP = (1.0# - (0.4 * (.ADICPPct / .CPPct))) * .CPPct
                                                End If
                                            End If
                                            ' The ^ operator returns a Double. dNDF is positive
                                            ' here, so the lignin ratio is defined.
                                            Dim dCHO As Decimal = 0.75 * (dNDF - .LigninPct) * (1.0# - (.LigninPct / dNDF) ^ 0.667)
                                            Dim dNFC As Decimal = 0.98 * (100 - (dNDF + .CPPct + .FatPct + .AshPct)) * dDietFactor
                                            Dim dDEN As Decimal = dNFC * 0.01 * 4.2 + dCHO * 0.01 * 4.2 + dPDCP * 0.01 * 5.6 + dFAT * 0.01 * 9.4 - 0.3
                                            ' Discounts DEN by 4 percent for each point of intake,
                                            ' taken as a percent of body weight, above 1. With
                                            ' Tot.DMAmtTot 20 and dBW 600, intake is 3.33 percent,
                                            ' the discount is 0.04 × 2.33 ≈ 0.093, and DEM1 ≈
                                            ' 0.907 × DEN.
                                            Dim dDEM1 As Decimal = dDEN - (0.04 * (((Tot.DMAmtTot / dBW) * 100) - 1) * dDEN)
                                            Dim dMEDA As Decimal = dDEN * 0.82
                                            Dim dFATA As Decimal = .FatPct - 3
                                            ' Fat above 3 percent; any excess under 0.1 is treated
                                            ' as none.
                                            If dFATA < 0.1 Then
                                                dFATA = 0.0#
                                            End If
                                            Dim dMEDM As Decimal = 0.0#
                                            ' The two forms differ in where 0.45 sits. With fat
                                            ' excess, 1.01 also multiplies the 0.45.
                                            If dFATA > 0.0# Then
                                                dMEDM = 1.01 * (dDEM1 - 0.45) + 0.0046 * dFATA
                                            Else
                                                dMEDM = 1.01 * dDEM1 - 0.45
                                            End If
                                            ' At or below 3 percent fat it is linear. For example,
                                            ' MEDM 2.5 gives 0.703 × 2.5 − 0.19 = 1.5675. Above 3
                                            ' percent, a share of (0.097 × MEDM + 0.19) is added
                                            ' for each percent of fat over 3.
                                            If .FatPct < 3 Then
                                                dNelDensity = 0.703 * dMEDM - 0.19
                                            Else
                                                dNelDensity = 0.703 * dMEDM - 0.19 + ((0.097 * dMEDM + 0.19) / 97.0#) * (.FatPct - 3)
                                            End If
                                        Else
                                            dNelDensity = .NelEnr
                                        End If

                                    Case 2
                                        ' Cases 2 to 4 leave dNelDensity at 0 without body weight,
                                        ' unlike the Is < 2 case, which falls back to NelEnr.
                                        If dBW > 0.0# Then
                                            ' A zero FattyAcidDigPct is replaced by a default tied
                                            ' to PrFact. In this branch PrFact is 2, so 69 is
                                            ' used.
                                            Dim dPFAT As Decimal = .FattyAcidDigPct
                                            If (dPFAT = 0 And .PrFact > 0) Then
                                                If (.PrFact > 0 And .PrFact < 2) Then
                                                    dPFAT = 99.0#
                                                ElseIf .PrFact = 2 Then
                                                    dPFAT = 69.0#
                                                ElseIf .PrFact = 3 Then
                                                    dPFAT = 86.0#
                                                Else
                                                    dPFAT = 85.0#
                                                End If
                                            End If
                                            ' DMAmtTot is taken from Tot explicitly because the
                                            ' inner With points at the feed. The result is
                                            ' discounted for intake the same way as in the Is < 2
                                            ' branch, then multiplied by 0.8.
                                            Dim dMEDM As Decimal = 9.4 * (dPFAT * 0.01) * 0.09 * (.FatPct * 0.01) + 0.43 * (.FatPct * 0.01)
                                            Dim dMED1 As Decimal = dMEDM - 0.04 * (((Tot.DMAmtTot / dBW) * 100) - 1) * dMEDM
                                            dNelDensity = dMED1 * 0.8
                                        End If
                                    Case 3
                                        If dBW > 0.0# Then
                                            Dim dPFAT As Decimal = .FattyAcidDigPct
                                            If (dPFAT = 0 And .PrFact > 0) Then
                                                If (.PrFact > 0 And .PrFact < 2) Then
                                                    dPFAT = 99.0#
                                                ElseIf .PrFact = 2 Then
                                                    dPFAT = 69.0#
                                                ElseIf .PrFact = 3 Then
                                                    dPFAT = 86.0#
                                                Else
                                                    dPFAT = 85.0#
                                                End If
                                            End If
                                            ' With FatPct 99 and the default 86: 9.4 × 0.86 × 0.99
                                            ' ≈ 8.003 before the intake discount and the 0.8
                                            ' factor.
                                            Dim dMEDM As Decimal = 9.4 * (dPFAT * 0.01) * (.FatPct * 0.01)
                                            Dim dMED1 As Decimal = dMEDM - 0.04 * (((Tot.DMAmtTot / dBW) * 100) - 1) * dMEDM
                                            dNelDensity = dMED1 * 0.8
                                        End If
                                    Case 4
                                        If dBW > 0.0# Then
                                            ' Unlike the Is < 2 branch, there is no NDF or lignin
                                            ' term and no floor on fat. FatPct below 1 makes dFAMM
                                            ' negative, and FatPct below 3 lowers dMEDM.
                                            Dim dMP As Decimal = (.RUPDigPct * 0.01) * (.CPPct)
                                            Dim dFAMM As Decimal = .FatPct - 1
                                            Dim dCHO As Decimal = 0.98 * (100 - ((.CPPct) + .AshPct + .FatPct))
                                            Dim dDEN As Decimal = dCHO * 0.01 * 4.2 + dMP * 0.01 * 5.6 + _
                                                                  dFAMM * 0.01 * 9.4 - 0.3
                                            Dim dDEM1 As Decimal = dDEN - (0.04 * (((Tot.DMAmtTot / dBW) * 100) - 1) * dDEN)
                                            Dim dMEDA As Decimal = dDEN * 0.82
                                            Dim dMEDM As Decimal = 1.01 * (dDEM1 - 0.45) + 0.0046 * (.FatPct - 3)
                                            ' The 3.001 threshold keeps the fat adjustment off for
                                            ' fat at or within 0.001 of 3 percent.
                                            If .FatPct < 3.001 Then
                                                dNelDensity = 0.703 * dMEDM - 0.19
                                            Else
                                                dNelDensity = 0.703 * dMEDM - 0.19 + ((0.097 * dMEDM + 0.19) / 97.0#) * (.FatPct - 3)
                                            End If
                                        End If

                                    Case Else
                                        ' PrFact values outside 0 to 4, or non-integers of 2 and
                                        ' above, use the stored NelEnr without any body-weight
                                        ' adjustment.
                                        dNelDensity = oFeedRec.NelEnr

                                End Select


                            End If
                            Dim dAdjDensity As Decimal = 0
                            ' RUP above 30 percent lowers the density. With CPPct 40 and RUPPct
                            ' 50: 40 × 0.002 × 2.156 ≈ 0.172, so a density of 1.8 becomes about
                            ' 1.628. A zero density stays 0 rather than going negative.
                            If .RUPPct > 30 Then
                                dAdjDensity = .CPPct * (((.RUPPct - 30) / 100) / 100)
                                dAdjDensity = dAdjDensity * 2.156
                                If dNelDensity > 0.0# Then
                                    dAdjDensity = dNelDensity - dAdjDensity
                                Else
                                    dAdjDensity = 0
                                End If

                            Else
                                dAdjDensity = dNelDensity
                            End If
                            ' Forage with DMPct below 20 or above 60 loses its VFAPct share of the
                            ' adjusted density before weighting by DMAmt.
                            If .FeedType = "Forage" And (.DMPct < 20 Or .DMPct > 60) Then
                                Dim dVFA As Decimal = (dAdjDensity * .VFAPct) * 0.01
                                dDMITot += (dAdjDensity - dVFA) * .DMAmt
                            Else
                                dDMITot += dAdjDensity * .DMAmt
                            End If
                        End With
                    Next

                    ' The excess fat amount is taken from the energy sum before the same linear
                    ' MCP formula used for heifers.
                    dPrevMCPTot = 6.25 * (-30.93 + (11.45 * (dDMITot - dTMRFatAmt)))

                End If

            End If
            Dim dRDPBal As Decimal = 0
            ' Without Req the balance stays 0, and no reduction is applied.
            If Not (Req Is Nothing) Then
                dRDPBal = .RDPTot - Req.RDPReq
            End If
            Dim dRDPRED As Decimal = 0
            If dRDPBal < 0.0# Then
                ' A deficit is clamped at −0.58, which caps the reduction. A deficit of −0.2 gives
                ' (0.072 + 0.00988) × 1000 ≈ 81.9, and the floor gives about 291.9.
                If dRDPBal < -0.58 Then
                    dRDPBal = -0.58
                End If
                dRDPRED = ((-0.36 * dRDPBal) + (0.247 * dRDPBal ^ 2)) * 1000
            End If

            '----------------------
            'Calc Microbial amts
            '----------------------
            If sBreed = "Heifer" Then
                ' Heifers take the smaller of the energy-based estimate and the RDP-plus-CP
                ' estimate.
                If dPrevMCPTot < dRUPMCPTot Then
                    .McrbCPTot = dPrevMCPTot
                Else
                    .McrbCPTot = dRUPMCPTot
                End If
            Else
                ' Non-heifers take the energy-based estimate minus the RDP reduction.
                .McrbCPTot = dPrevMCPTot - dRDPRED
            End If
            ' The subtraction or a negative energy estimate can go below zero, so the result is
            ' floored at 0.
            If .McrbCPTot < 0.0# Then
                .McrbCPTot = 0.0#
            End If
            ' With RUPDigTot 1.2, McrbCPTot 1000 and DMAmtTot 20: 1200 + 1000 × 0.72 × 0.8 + 11.87
            ' × 20 × 0.8 = 1200 + 576 + 189.92 = 1965.92.
            .MPTot = (.RUPDigTot * 1000) + (.McrbCPTot * dMCPFactor * dMPFactor) + (11.87 * .DMAmtTot * 0.8)
            'Calculate Arg, His, Ile, Leu, Lys, Met, Phe, Thr, Trp and Val
            Dim dArgTot As Decimal = 0
            Dim dHisTot As Decimal = 0
            Dim dIleTot As Decimal = 0
            Dim dLeuTot As Decimal = 0
            Dim dLysTot As Decimal = 0
            Dim dMetTot As Decimal = 0
            Dim dPheTot As Decimal = 0
            Dim dThrTot As Decimal = 0
            Dim dTrpTot As Decimal = 0
            Dim dValTot As Decimal = 0
            For Each oFeedRec As iFeedRec In Feeds
                With oFeedRec
                    If .FeedMixed Then
                        Continue For
                    End If
                    ' Each amino acid counts only through digestible RUP. With ArgPct 5, DMAmt 10,
                    ' RUPPct 40 and RUPDigPct 80: 0.05 × 10 × 0.4 × 0.8 × 1000 = 160.
                    dArgTot += (.ArgPct) * 0.01 * (.DMAmt) * .RUPPct * 0.01 * .RUPDigPct * 0.01 * 1000
                    dHisTot += (.HisPct) * 0.01 * (.DMAmt) * .RUPPct * 0.01 * .RUPDigPct * 0.01 * 1000
                    dIleTot += (.IlePct) * 0.01 * (.DMAmt) * .RUPPct * 0.01 * .RUPDigPct * 0.01 * 1000
                    dLeuTot += (.LeuPct) * 0.01 * (.DMAmt) * .RUPPct * 0.01 * .RUPDigPct * 0.01 * 1000
                    dLysTot += (.LysPct) * 0.01 * (.DMAmt) * .RUPPct * 0.01 * .RUPDigPct * 0.01 * 1000
                    dMetTot += (.MetPct) * 0.01 * (.DMAmt) * .RUPPct * 0.01 * .RUPDigPct * 0.01 * 1000
                    dPheTot += (.PhePct) * 0.01 * (.DMAmt) * .RUPPct * 0.01 * .RUPDigPct * 0.01 * 1000
                    dThrTot += (.ThrPct) * 0.01 * (.DMAmt) * .RUPPct * 0.01 * .RUPDigPct * 0.01 * 1000
                    dTrpTot += (.TrpPct) * 0.01 * (.DMAmt) * .RUPPct * 0.01 * .RUPDigPct * 0.01 * 1000
                    dValTot += (.ValPct) * 0.01 * (.DMAmt) * .RUPPct * 0.01 * .RUPDigPct * 0.01 * 1000
                End With
            Next
            ' IIf always evaluates both arguments and returns Object, so the microbial and DM
            ' terms are computed either way. They are added only when RationType is not
            ' Formulation.
            If Not (Rat Is Nothing) Then
                .ArgTot = dArgTot + IIf(Rat("RationType").DataValue = eRationType.Formulation, 0, _
                                        (.McrbCPTot * dMPFactor * 0.038) + _
                                        (.DMAmtTot * 0.39 * dMPFactor))
                .HisTot = dHisTot + IIf(Rat("RationType").DataValue = eRationType.Formulation, 0, _
                                        ((.McrbCPTot * dMPFactor * 0.0175) + _
                                        (.DMAmtTot * 0.19 * dMPFactor)))
                .IleTot = dIleTot + IIf(Rat("RationType").DataValue = eRationType.Formulation, 0, _
                                        (.McrbCPTot * dMPFactor * 0.049) + _
                                        (.DMAmtTot * 0.38 * dMPFactor))
                .LeuTot = dLeuTot + IIf(Rat("RationType").DataValue = eRationType.Formulation, 0, _
                                         (.McrbCPTot * dMPFactor * 0.069) + _
                                         (.DMAmtTot * 0.49 * dMPFactor))
                ' With McrbCPTot 1000 and DMAmtTot 20, a non-formulation ration adds 1000 × 0.8 ×
                ' 0.0655 + 20 × 0.4 × 0.8 = 52.4 + 6.4 = 58.8 to the feed lysine.
                .LysTot = dLysTot + IIf(Rat("RationType").DataValue = eRationType.Formulation, 0, _
                                         (.McrbCPTot * dMPFactor * 0.0655) + _
                                         (.DMAmtTot * 0.4 * dMPFactor))
                .MetTot = dMetTot + IIf(Rat("RationType").DataValue = eRationType.Formulation, 0, _
                                         (.McrbCPTot * dMPFactor * 0.0168) + _
                                         (.DMAmtTot * 0.11 * dMPFactor))
                .PheTot = dPheTot + IIf(Rat("RationType").DataValue = eRationType.Formulation, 0, _
                                        (.McrbCPTot * dMPFactor * 0.044) + _
                                        (.DMAmtTot * 0.34 * dMPFactor))
                .ThrTot = dThrTot + IIf(Rat("RationType").DataValue = eRationType.Formulation, 0, _
                                        (.McrbCPTot * dMPFactor * 0.0445) + _
                                        (.DMAmtTot * 0.61 * dMPFactor))
                .TrpTot = dTrpTot + IIf(Rat("RationType").DataValue = eRationType.Formulation, 0, _
                                        (.McrbCPTot * dMPFactor * 0.0135) + _
                                        (.DMAmtTot * 0.14 * dMPFactor))
                .ValTot = dValTot + IIf(Rat("RationType").DataValue = eRationType.Formulation, 0, _
                                        (.McrbCPTot * dMPFactor * 0.049) + _
                                        (.DMAmtTot * 0.54 * dMPFactor))
            Else
                ' Without Rat only the feed-derived amounts are kept.
                .ArgTot = dArgTot
                .HisTot = dHisTot
                .IleTot = dIleTot
                .LeuTot = dLeuTot
                .LysTot = dLysTot
                .MetTot = dMetTot
                .PheTot = dPheTot
                .ThrTot = dThrTot
                .TrpTot = dTrpTot
                .ValTot = dValTot
            End If

            ' Recomputes the digestible RDP inline, the same way as RDPDigTot, before scaling the
            ' fermentable sum by 0.925.
            Dim dFermTot As Decimal = (.NDFDigTot + .StarchDegTot + .SugarTot + .SolNDTot + (.RDPTot - .RDPUreaTot / 1000)) * 0.925

            'Calculate Acetate Production, Propionate Production, Butyrate Production,
            ' ISO Production and Glucose prouction
            Dim dAcAP As Decimal = 0
            Dim dPRAP As Decimal = 0
            Dim dBuAP As Decimal = 0
            Dim dIsoAP As Decimal = 0
            For Each oFeedRec As iFeedRec In Feeds
                With oFeedRec
                    If .FeedMixed Then
                        Continue For
                    End If
                    dAcAP += .AcetateAmt
                    dBuAP += .ButyrateAmt
                    dPRAP += .PropionateAmt
                    dIsoAP += .ISOAmt
                End With
            Next
            ' Each acid amount is weighted by its own pair of factors before the shares are taken.
            ' The weights are 60 × 1.116 = 66.96 for acetate, 66.6 for propionate, 69.52 for
            ' butyrate and 72.42 for ISO.
            dAcAP = dAcAP * 60 * 1.116
            dPRAP = dPRAP * 74 * 0.9
            dBuAP = dBuAP * 88 * 0.79
            dIsoAP = dIsoAP * 102 * 0.71

            Dim dTotal As Decimal = dAcAP + dPRAP + dBuAP + dIsoAP

            ' The four shares add up to dFermTot whenever dTotal is positive. When no feed reports
            ' acid amounts, all four are 0.
            If dTotal > 0 Then
                .AcetateTot = dFermTot * (dAcAP / dTotal)
            Else
                .AcetateTot = 0
            End If
            If dTotal > 0 Then
                .PropionateTot = dFermTot * (dPRAP / dTotal)
            Else
                .PropionateTot = 0
            End If
            If dTotal > 0 Then
                .ButyrateTot = dFermTot * (dBuAP / dTotal)
            Else
                .ButyrateTot = 0
            End If
            If dTotal > 0 Then
                .ISOTot = dFermTot * (dIsoAP / dTotal)
            Else
                .ISOTot = 0
            End If
            ' Reset first, so a missing Req leaves 0 rather than a value from an earlier run.
            .GlucoseTot = 0

            If Not (Req Is Nothing) Then
                ' Only the MP surplus term is divided by 1000. The starch and propionate terms are
                ' added unscaled. A negative MP balance lowers the result.
                .GlucoseTot = (.StarchTot - .StarchDegTot) * 0.95 + _
                    (.PropionateTot * 0.65) + ((.MPTot - Req.MPReq) * 0.5) / 1000
            End If

            'Calculate CostTot, COstDMTot, PurchaseCostTot,
            Dim dFeedCostTmp As Decimal = 0.0#
            Dim dPurchaseCostTmp As Decimal = 0.0#
            For Each oFeedRec As iFeedRec In Feeds
                With oFeedRec
                    ' This filter uses an empty MixRef rather than FeedMixed, so it can include or
                    ' exclude different records than the nutrient passes. A Nothing MixRef raises
                    ' an error and jumps to PROC_ERR.
                    If .MixRef.Length = 0 Then
                        dFeedCostTmp += .CostAsFed * .AsFedAmt
                        If .Purchase Then
                            ' The purchase cost is added once per purchased feed, not multiplied
                            ' by any amount.
                            dPurchaseCostTmp += .CostPurchase
                        End If
                    End If
                End With
            Next

            .CostTot = dFeedCostTmp
            ' For example, a cost of 50 on 20 DM gives 2.5 per unit. Without DM it is 0.
            If .DMAmtTot > 0 Then
                .CostDMTot = dFeedCostTmp / .DMAmtTot
            Else
                .CostDMTot = 0
            End If
            .CostPurchaseTot = dPurchaseCostTmp
            'Calculate Cost/Milk and Cost Margin
            If dReqMilkPr > 0 Then
                ' Feed cost per unit of milk. It is 0 when no milk production is set, including
                ' when Rat is Nothing.
                .CostMilk = .CostTot / dReqMilkPr
            Else
                .CostMilk = 0
            End If
            ' For example, 30 milk at 0.4 gives 12, which minus a cost of 8 leaves a margin of 4.
            .CostMargin = (dReqMilkPr * dReqMilkPrice) - .CostTot

            Dim dCustom01Tot As Decimal = 0
            Dim dCustom02Tot As Decimal = 0
            Dim dCustom03Tot As Decimal = 0
            Dim dCustom04Tot As Decimal = 0
            Dim dCustom05Tot As Decimal = 0
            Dim dCustom06Tot As Decimal = 0
            Dim dCustom07Tot As Decimal = 0
            Dim dCustom08Tot As Decimal = 0
            Dim dCustom09Tot As Decimal = 0
            Dim dCustom10Tot As Decimal = 0
            ' Custom totals need Rat. Without it all ten stay 0 and overwrite any earlier values.
            If Not (Rat Is Nothing) Then
                For Each oFeedRec As iFeedRec In Feeds
                    If oFeedRec.FeedMixed Then
                        Continue For
                    End If
                    ' CalcCustTot is called once per index per non-mixed feed, and each call's
                    ' result is summed into the matching slot.
                    dCustom01Tot += CalcCustTot(1, oFeedRec)
                    dCustom02Tot += CalcCustTot(2, oFeedRec)
                    dCustom03Tot += CalcCustTot(3, oFeedRec)
                    dCustom04Tot += CalcCustTot(4, oFeedRec)
                    dCustom05Tot += CalcCustTot(5, oFeedRec)
                    dCustom06Tot += CalcCustTot(6, oFeedRec)
                    dCustom07Tot += CalcCustTot(7, oFeedRec)
                    dCustom08Tot += CalcCustTot(8, oFeedRec)
                    dCustom09Tot += CalcCustTot(9, oFeedRec)
                    dCustom10Tot += CalcCustTot(10, oFeedRec)
                Next
            End If

            .Custom01Tot = dCustom01Tot
            .Custom02Tot = dCustom02Tot
            .Custom03Tot = dCustom03Tot
            .Custom04Tot = dCustom04Tot
            .Custom05Tot = dCustom05Tot
            .Custom06Tot = dCustom06Tot
            .Custom07Tot = dCustom07Tot
            .Custom08Tot = dCustom08Tot
            .Custom09Tot = dCustom09Tot
            .Custom10Tot = dCustom10Tot

        End With

        ' Keeps a successful run from falling through into the error handler.
        Exit Sub
PROC_ERR:
        ' Logs the routine prefix with the error position, number and description. Tot stays
        ' partially updated.
        Logging.LogError(sFn & "Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class

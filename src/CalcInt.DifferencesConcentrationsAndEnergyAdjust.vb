' Compares the diet's nutrient totals in Tot with the requirements in Req, and writes the results
' into Dif and Con, which are shared fields of the class. CalcDif stores each total minus its
' requirement. CalcCon expresses totals relative to a base weight, or relative to a parent
' fraction such as NDF, CP, MP, the VFA sum or fatty acids. AdjEnr caps maintenance energy at its
' requirement and moves the surplus into gain energy, overwriting Tot.NemTot, Tot.NegTot and their
' Dif entries. Each routine sends a runtime error to LogError and returns, so fields assigned
' before the failure keep their new values.
Partial Class CalcInt

    ''' <summary>
    ''' Sign convention: a positive difference is a surplus and a negative one is a shortfall. For
    ''' example, CPTot 3.2 and CPReq 3.0 give CPDif 0.2.
    ''' </summary>
    Private Sub CalcDif()

        On Error GoTo Err_Renamed

        With Dif
            .ADFDif = Tot.ADFTot - Req.ADFReq
            .ArgDif = Tot.ArgTot - Req.ArgReq
            .CaDif = Tot.CaTot - Req.CaReq
            .ClDif = Tot.ClTot - Req.ClReq
            .CoDif = Tot.CoTot - Req.CoReq
            .CPDif = Tot.CPTot - Req.CPReq
            .CuDif = Tot.CuTot - Req.CuReq
            ' Dry matter is the one pairing whose total field does not follow the XxxTot pattern:
            ' it uses DMAmtTot.
            .DMDif = Tot.DMAmtTot - Req.DMReq
            .FatDif = Tot.FatTot - Req.FatReq
            .FeDif = Tot.FeTot - Req.FeReq
            .GlucoseDif = Tot.GlucoseTot - Req.GlucoseReq
            .HisDif = Tot.HisTot - Req.HisReq
            .IDif = Tot.ITot - Req.IReq
            .IleDif = Tot.IleTot - Req.IleReq
            .KDif = Tot.KTot - Req.KReq
            .LeuDif = Tot.LeuTot - Req.LeuReq
            .LysDif = Tot.LysTot - Req.LysReq
            .MetDif = Tot.MetTot - Req.MetReq
            .MgDif = Tot.MgTot - Req.MgReq
            .MnDif = Tot.MnTot - Req.MnReq
            .MPDif = Tot.MPTot - Req.MPReq
            .NaDif = Tot.NaTot - Req.NaReq
            .NDFEffDif = Tot.NDFEffTot - Req.NDFEffReq
            .NDFDif = Tot.NDFTot - Req.NDFReq
            .NegDif = Tot.NegTot - Req.NegReq
            .NelDif = Tot.NelTot - Req.NelReq
            .NemDif = Tot.NemTot - Req.NemReq
            .MEDif = Tot.METot - Req.MEReq
            .NFCDif = Tot.NFCTot - Req.NFCReq
            .PDif = Tot.PTot - Req.PReq
            .PheDif = Tot.PheTot - Req.PheReq
            .RDPDif = Tot.RDPTot - Req.RDPReq
            .SDif = Tot.STot - Req.SReq
            .SeDif = Tot.SeTot - Req.SeReq
            .ThrDif = Tot.ThrTot - Req.ThrReq
            .TrpDif = Tot.TrpTot - Req.TrpReq
            .ValDif = Tot.ValTot - Req.ValReq
            .VitADif = Tot.VitATot - Req.VitAReq
            .VitDDif = Tot.VitDTot - Req.VitDReq
            .VitEDif = Tot.VitETot - Req.VitEReq
            .ZnDif = Tot.ZnTot - Req.ZnReq

            ' The ten custom nutrient slots use the same total-minus-requirement rule as the fixed
            ' nutrients.
            .Custom01Dif = Tot.Custom01Tot - Req.Custom01Req
            .Custom02Dif = Tot.Custom02Tot - Req.Custom02Req
            .Custom03Dif = Tot.Custom03Tot - Req.Custom03Req
            .Custom04Dif = Tot.Custom04Tot - Req.Custom04Req
            .Custom05Dif = Tot.Custom05Tot - Req.Custom05Req
            .Custom06Dif = Tot.Custom06Tot - Req.Custom06Req
            .Custom07Dif = Tot.Custom07Tot - Req.Custom07Req
            .Custom08Dif = Tot.Custom08Tot - Req.Custom08Req
            .Custom09Dif = Tot.Custom09Tot - Req.Custom09Req
            .Custom10Dif = Tot.Custom10Tot - Req.Custom10Req
        End With

        Exit Sub
Err_Renamed:
        ' Reports the routine name and Err.Erl, then leaves the sub. Differences assigned after
        ' the failing line keep whatever values they had before.
        LogError("CalcInt.CalcDif Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' ConType selects the base weight. AsFedConcentration uses the as-fed total, and any other
    ''' value uses the dry-matter total. Every ratio checks that its denominator is above zero and
    ''' otherwise yields 0, so an empty diet gives zeros rather than a division error.
    ''' </summary>
    Private Sub CalcCon(ByVal ConType As ePropertyName)

        On Error GoTo Err_Renamed

        Dim BaseWt As Decimal, VFASum As Decimal

        With Con
            BaseWt = IIf(ConType = ePropertyName.AsFedConcentration, Tot.AsFedTot, Tot.DMAmtTot)
            ' Energy values are per unit of base weight and are not multiplied by 100. For
            ' example, NelTot 35 over BaseWt 20 gives 1.75.
            .NegCon = If(BaseWt > 0, Tot.NegTot / BaseWt, 0)
            .NelCon = If(BaseWt > 0, Tot.NelTot / BaseWt, 0)
            .NemCon = If(BaseWt > 0, Tot.NemTot / BaseWt, 0)
            .MECon = If(BaseWt > 0, Tot.METot / BaseWt, 0)
            ' These are percentages of the base weight. For example, ADFTot 4 over BaseWt 20 gives
            ' 20.
            .TDNCon = If(BaseWt > 0, Tot.TDNTot / BaseWt * 100, 0)
            .ADFCon = If(BaseWt > 0, Tot.ADFTot / BaseWt * 100, 0)
            .LigninCon = If(BaseWt > 0, Tot.LigninTot / BaseWt * 100, 0)

            ' The NDF fractions are shares of total NDF, not of the base weight, so they come out
            ' the same for either ConType.
            .NDF00to01Con = If(Tot.NDFTot > 0, Tot.NDF00to01Tot / Tot.NDFTot * 100, 0)
            .NDF01to08Con = If(Tot.NDFTot > 0, Tot.NDF01to08Tot / Tot.NDFTot * 100, 0)
            .NDF08to19Con = If(Tot.NDFTot > 0, Tot.NDF08to19Tot / Tot.NDFTot * 100, 0)
            .NDF19to99Con = If(Tot.NDFTot > 0, Tot.NDF19to99Tot / Tot.NDFTot * 100, 0)

            .NDFCon = If(BaseWt > 0, Tot.NDFTot / BaseWt * 100, 0)
            .NDFDigCon = If(Tot.NDFTot > 0, Tot.NDFDigTot / Tot.NDFTot * 100, 0)
            .NDFEffCon = If(Tot.NDFTot > 0, Tot.NDFEffTot / Tot.NDFTot * 100, 0)
            .NFCCon = If(BaseWt > 0, Tot.NFCTot / BaseWt * 100, 0)
            .NFCDigCon = If(Tot.NFCTot > 0, Tot.NFCDigTot / Tot.NFCTot * 100, 0)
            .SolNDCon = If(BaseWt > 0, Tot.SolNDTot / BaseWt * 100, 0)
            .StarchCon = If(BaseWt > 0, Tot.StarchTot / BaseWt * 100, 0)
            .StarchDegCon = If(Tot.StarchTot > 0, Tot.StarchDegTot / Tot.StarchTot * 100, 0)
            .StarchDigCon = If(Tot.StarchTot > 0, Tot.StarchDigTot / Tot.StarchTot * 100, 0)
            .SugarCon = If(BaseWt > 0, Tot.SugarTot / BaseWt * 100, 0)
            .GlucoseCon = If(BaseWt > 0, Tot.GlucoseTot / BaseWt * 100, 0)

            ' Each VFA proportion is a percentage of the sum of these four totals. For example,
            ' 60, 10, 5 and 25 sum to 100, which makes AcetateCon 60.
            VFASum = Tot.AcetateTot + Tot.ButyrateTot + Tot.ISOTot + Tot.PropionateTot

            .AcetateCon = If(VFASum > 0, Tot.AcetateTot / VFASum * 100, 0)
            .ButyrateCon = If(VFASum > 0, Tot.ButyrateTot / VFASum * 100, 0)
            .ISOCon = If(VFASum > 0, Tot.ISOTot / VFASum * 100, 0)
            .PropionateCon = If(VFASum > 0, Tot.PropionateTot / VFASum * 100, 0)

            .ADICPCon = If(BaseWt > 0, Tot.ADICPTot / BaseWt * 100, 0)
            .CPCon = If(BaseWt > 0, Tot.CPTot / BaseWt * 100, 0)
            .NDICPCon = If(BaseWt > 0, Tot.NDICPTot / BaseWt * 100, 0)
            ' RDP, RUP and SIP are percentages of total CP rather than of the base weight.
            .RDPCon = If(Tot.CPTot > 0, Tot.RDPTot / Tot.CPTot * 100, 0)
            ' The urea total is divided by 1000 before it is taken as a share of CP. For example,
            ' RDPUreaTot 150 with CPTot 3 gives 0.15 / 3 * 100 = 5.
            .RDPUreaCon = If(Tot.CPTot > 0, (Tot.RDPUreaTot / 1000) / Tot.CPTot * 100, 0)

            .RUPCon = If(Tot.CPTot > 0, Tot.RUPTot / Tot.CPTot * 100, 0)

            .SIPCon = If(Tot.CPTot > 0, Tot.SIPTot / Tot.CPTot * 100, 0)

            ' Amino acids are percentages of total MP.
            .ArgCon = If(Tot.MPTot > 0, Tot.ArgTot / Tot.MPTot * 100, 0)
            .HisCon = If(Tot.MPTot > 0, Tot.HisTot / Tot.MPTot * 100, 0)
            .IleCon = If(Tot.MPTot > 0, Tot.IleTot / Tot.MPTot * 100, 0)
            .LeuCon = If(Tot.MPTot > 0, Tot.LeuTot / Tot.MPTot * 100, 0)
            .LysCon = If(Tot.MPTot > 0, Tot.LysTot / Tot.MPTot * 100, 0)
            .MetCon = If(Tot.MPTot > 0, Tot.MetTot / Tot.MPTot * 100, 0)
            .PheCon = If(Tot.MPTot > 0, Tot.PheTot / Tot.MPTot * 100, 0)
            .ThrCon = If(Tot.MPTot > 0, Tot.ThrTot / Tot.MPTot * 100, 0)
            .TrpCon = If(Tot.MPTot > 0, Tot.TrpTot / Tot.MPTot * 100, 0)
            .ValCon = If(Tot.MPTot > 0, Tot.ValTot / Tot.MPTot * 100, 0)

            ' Each fatty acid is divided by FattyAcidTot times 1000. For example, C160Tot 200 with
            ' FattyAcidTot 0.8 gives 200 / 800 * 100 = 25.
            .C120Con = If(Tot.FattyAcidTot > 0, Tot.C120Tot / (Tot.FattyAcidTot * 1000) * 100, 0)
            .C140Con = If(Tot.FattyAcidTot > 0, Tot.C140Tot / (Tot.FattyAcidTot * 1000) * 100, 0)
            .C160Con = If(Tot.FattyAcidTot > 0, Tot.C160Tot / (Tot.FattyAcidTot * 1000) * 100, 0)
            .C161Con = If(Tot.FattyAcidTot > 0, Tot.C161Tot / (Tot.FattyAcidTot * 1000) * 100, 0)
            .C180Con = If(Tot.FattyAcidTot > 0, Tot.C180Tot / (Tot.FattyAcidTot * 1000) * 100, 0)
            .C181Con = If(Tot.FattyAcidTot > 0, Tot.C181Tot / (Tot.FattyAcidTot * 1000) * 100, 0)
            .C182Con = If(Tot.FattyAcidTot > 0, Tot.C182Tot / (Tot.FattyAcidTot * 1000) * 100, 0)
            .C183Con = If(Tot.FattyAcidTot > 0, Tot.C183Tot / (Tot.FattyAcidTot * 1000) * 100, 0)

            .FatCon = If(BaseWt > 0, Tot.FatTot / BaseWt * 100, 0)
            .FatOCon = If(Tot.FattyAcidTot > 0, Tot.FatOTot / (Tot.FattyAcidTot * 1000) * 100, 0)
            .FatSCon = If(Tot.FattyAcidTot > 0, Tot.FatSTot / (Tot.FattyAcidTot * 1000) * 100, 0)
            .FatUCon = If(Tot.FattyAcidTot > 0, Tot.FatUTot / (Tot.FattyAcidTot * 1000) * 100, 0)

            ' This is the fatty-acid share of total fat, so it requires both totals to be
            ' positive.
            .FattyAcidCon = If(Tot.FattyAcidTot > 0 AndAlso Tot.FatTot > 0, Tot.FattyAcidTot / Tot.FatTot * 100, 0)
            .OmegaCon = If(Tot.FattyAcidTot > 0, Tot.OmegaTot / (Tot.FattyAcidTot * 1000) * 100, 0)

            ' Vitamins are per unit of base weight, with no percentage scaling.
            .BiotinCon = If(BaseWt > 0, Tot.BiotinTot / BaseWt, 0)
            .CaroteneCon = If(BaseWt > 0, Tot.CaroteneTot / BaseWt, 0)
            .CholineCon = If(BaseWt > 0, Tot.CholineTot / BaseWt, 0)
            .FolicAcidCon = If(BaseWt > 0, Tot.FolicAcidTot / BaseWt, 0)
            .NiacinCon = If(BaseWt > 0, Tot.NiacinTot / BaseWt, 0)
            .VitACon = If(BaseWt > 0, Tot.VitATot / BaseWt, 0)
            .VitDCon = If(BaseWt > 0, Tot.VitDTot / BaseWt, 0)
            .VitECon = If(BaseWt > 0, Tot.VitETot / BaseWt, 0)

            .AshCon = If(BaseWt > 0, Tot.AshTot / BaseWt * 100, 0)

            ' Macro minerals are divided by the base weight and by 1000, then scaled to a
            ' percentage. For example, CaTot 100 over BaseWt 20 gives 0.5. Trace minerals below
            ' are plain per-unit ratios.
            .CaCon = If(BaseWt > 0, (Tot.CaTot / BaseWt / 1000) * 100, 0)
            .ClCon = If(BaseWt > 0, (Tot.ClTot / BaseWt / 1000) * 100, 0)
            .CoCon = If(BaseWt > 0, Tot.CoTot / BaseWt, 0)
            .CuCon = If(BaseWt > 0, Tot.CuTot / BaseWt, 0)
            .FeCon = If(BaseWt > 0, Tot.FeTot / BaseWt, 0)
            .ICon = If(BaseWt > 0, Tot.ITot / BaseWt, 0)
            .KCon = If(BaseWt > 0, (Tot.KTot / BaseWt / 1000) * 100, 0)
            .MgCon = If(BaseWt > 0, (Tot.MgTot / BaseWt / 1000) * 100, 0)
            .MnCon = If(BaseWt > 0, Tot.MnTot / BaseWt, 0)
            .NaCon = If(BaseWt > 0, (Tot.NaTot / BaseWt / 1000) * 100, 0)
            .PCon = If(BaseWt > 0, (Tot.PTot / BaseWt / 1000) * 100, 0)
            .SCon = If(BaseWt > 0, (Tot.STot / BaseWt / 1000) * 100, 0)
            .SeCon = If(BaseWt > 0, Tot.SeTot / BaseWt, 0)
            .ZnCon = If(BaseWt > 0, Tot.ZnTot / BaseWt, 0)

            ' These six totals are per unit of base weight, like the trace minerals.
            .AftCon = If(BaseWt > 0, Tot.AftTot / BaseWt, 0)
            .DonCon = If(BaseWt > 0, Tot.DonTot / BaseWt, 0)
            .FumCon = If(BaseWt > 0, Tot.FumTot / BaseWt, 0)
            .OchCon = If(BaseWt > 0, Tot.OchTot / BaseWt, 0)
            .T2Con = If(BaseWt > 0, Tot.T2Tot / BaseWt, 0)
            .ZarCon = If(BaseWt > 0, Tot.ZarTot / BaseWt, 0)

            ' Custom concentrations come from CalcCustCon by slot number and only when Rat is set.
            ' When Rat is Nothing, the ten Custom fields in Con keep their previous values.
            If Rat IsNot Nothing Then
                .Custom01Con = CalcCustCon(1)
                .Custom02Con = CalcCustCon(2)
                .Custom03Con = CalcCustCon(3)
                .Custom04Con = CalcCustCon(4)
                .Custom05Con = CalcCustCon(5)
                .Custom06Con = CalcCustCon(6)
                .Custom07Con = CalcCustCon(7)
                .Custom08Con = CalcCustCon(8)
                .Custom09Con = CalcCustCon(9)
                .Custom10Con = CalcCustCon(10)
            End If

        End With

        Exit Sub
Err_Renamed:
        LogError("CalcInt.CalcCon Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' When the NEm total exceeds its requirement, the NEm total is set to the requirement, the NEm
    ''' difference becomes 0, and the excess becomes the NEg total. For example, NemTot 12, NemReq
    ''' 10 and NegReq 5 give NemTot 10, NemDif 0, NegTot 2 and NegDif -3. Otherwise NEm is left
    ''' unchanged and NEg becomes 0. For example, NemTot 8 gives NegTot 0 and NegDif -5. Equal
    ''' values take the second branch. In both branches the incoming NegTot is discarded.
    ''' </summary>
    Private Sub AdjEnr()

        On Error GoTo Err_Renamed

        ' New values go into locals and are written back only at the end. This keeps the original
        ' Tot.NemTot available for the comparison and for the surplus subtraction.
        Dim NemTot As Decimal = Tot.NemTot
        Dim NemDif As Decimal = Dif.NemDif

        Dim NegTot As Decimal = Tot.NegTot
        Dim NegDif As Decimal = Dif.NegDif

        If Tot.NemTot > Req.NemReq Then
            NemTot = Req.NemReq
            NemDif = 0
            ' The surplus is taken from the original Tot.NemTot, which has not yet been
            ' overwritten.
            NegTot = Tot.NemTot - Req.NemReq
            NegDif = NegTot - Req.NegReq
        Else
            NegTot = 0
            NegDif = NegTot - Req.NegReq
        End If

        ' All four fields are written together at the end. If an error occurs earlier, the jump to
        ' the handler skips these assignments and leaves all four unchanged.
        Tot.NemTot = NemTot
        Dif.NemDif = NemDif
        Tot.NegTot = NegTot
        Dif.NegDif = NegDif

        Exit Sub
Err_Renamed:
        LogError("CalcInt.AdjEnr Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class

' Computes a full set of daily nutrient requirements for one animal and assigns each figure
' through an iReqRec reference taken from Req. CalcReq reads every animal input from Rat by key,
' falling back to fixed defaults when Rat is Nothing. It takes mature weight, calf birth weight
' and gain rate from Breed when present. It then branches on BreedType into lactating, dry-cow and
' heifer formulas. Each branch sets dry matter intake first, because most fiber, mineral, vitamin
' and mycotoxin limits are scaled from it. Ration totals come from SumOf and SumOfDM, so results
' depend on the ingredient amounts held at the time of the call.
Imports NittanyCow.CalcWrap

Partial Friend Class CalcInt

    ''' <summary>
    ''' Runs top to bottom once. A runtime error anywhere jumps to ErrHandle, so fields assigned
    ''' before the failing step keep their new values and later fields keep whatever they held
    ''' before.
    ''' </summary>
    Private Sub CalcReq()
        On Error GoTo ErrHandle

        ' Every requirement below is assigned through this reference, which is released at the
        ' end.
        Dim xReq As iReqRec = Req
        Dim AdjustMP As Boolean = False
        ' With Rat Nothing, every input falls back to a default: AgeInMonths 6, AgeAtFresh 24,
        ' BreedName Holstein, BreedType Lactating, the default requirement name, and zero for
        ' weight, condition score, days and milk figures. The result is then computed for a
        ' zero-weight, zero-milk lactating animal.
        If Not Rat Is Nothing Then AdjustMP = Rat("AdjustMP").DataValue

        Dim AgeInMonths, AgeAtFresh As Decimal
        If Not Rat Is Nothing Then
            AgeInMonths = Rat("AgeInMonths").DataValue
        Else
            AgeInMonths = 6
        End If

        If Not Rat Is Nothing Then
            AgeAtFresh = Rat("AgeAtFresh").DataValue
        Else
            AgeAtFresh = 24
        End If

        Dim DaysInMilk As Decimal = 0
        If Not Rat Is Nothing Then DaysInMilk = Rat("DaysInMilk").DataValue

        Dim DaysToCalf As Decimal = 0
        If Not Rat Is Nothing Then DaysToCalf = Rat("DaysToCalf").DataValue

        Dim BodyCondScore As Decimal = 0
        If Not Rat Is Nothing Then BodyCondScore = Rat("BodyCondScore").DataValue

        Dim BodyWeight As Decimal = 0
        If Not Rat Is Nothing Then BodyWeight = Rat("BodyWeight").DataValue

        Dim BreedName As String = "Holstein"
        If Not Rat Is Nothing Then BreedName = Rat("BreedName").DataValue


        Dim BreedType As String = "Lactating"
        If Not Rat Is Nothing Then BreedType = Rat("BreedType").DataValue

        Dim MilkFatPct As Decimal = 0
        If Not Rat Is Nothing Then MilkFatPct = Rat("MilkFatPct").DataValue

        Dim MilkProduction As Decimal = 0
        If Not Rat Is Nothing Then MilkProduction = Rat("MilkProduction").DataValue

        Dim MilkProteinPct As Decimal = 0
        If Not Rat Is Nothing Then MilkProteinPct = Rat("MilkProteinPct").DataValue

        ' currReq selects the intake equation in the lactating branch; a match with the default
        ' requirement's ReqName selects the body-weight formula.
        Dim currReq As String = Ration.Requirements("Default").ReqName
        If Not Rat Is Nothing Then currReq = Rat("Requirement").DataValue


        ' Mature weight is the lactating target for body-weight gain and, scaled by breed group,
        ' the heifer target.
        Dim Breed_BRM As Decimal ' lbs
        If Not Breed Is Nothing Then
            Breed_BRM = Breed.mBodyWeight
        Else
            Breed_BRM = 650
        End If

        Dim Breed_BirthWt As Decimal ' lbs
        If Not Breed Is Nothing Then
            Breed_BirthWt = Breed.mCalfWeight
        Else
            Breed_BirthWt = 38
        End If

        ' Multiplied by how far condition score falls below 3.5 to give condition gain for
        ' lactating and dry cows; the heifer branch overwrites it.
        Dim Breed_AvgDailyGain As Decimal ' lbs
        If Not Breed Is Nothing Then
            Breed_AvgDailyGain = Breed.mGain
        Else
            Breed_AvgDailyGain = 0
        End If

        ' A BreedType matching none of the three cases assigns nothing, leaving every field of the
        ' record as it was.
        Select Case BreedType
            Case "Lactating"

                Dim CowADG As Decimal, FCM As Decimal
                Dim CADG As Decimal, MilkCPPct As Decimal, TADG As Decimal
                Dim NFCFrac As Decimal

                ' Intake scaler on days in milk, capped at 100. Day 0 gives 0.8, day 40 gives 1 -
                ' 0.2*40/80 = 0.9, and day 80 gives 1.0. Day 100 or later gives 1 + 0.2*20/80 =
                ' 1.05.
                Dim DMIFactor As Decimal = 1 - ((0.2 * (80 - IIf(DaysInMilk > 100, 100, DaysInMilk))) / 80)
                ' Fat-corrected milk: 80 lbs at 3.5% fat gives 80 * (0.4 + 0.525) = 74.
                FCM = MilkProduction * (0.4 + (0.15 * MilkFatPct))
                ' With AdjustMP set, milk protein percent is divided by 0.94, so 3.0 becomes about
                ' 3.19. This raises CPReq and every amino-acid milk term.
                MilkCPPct = If(AdjustMP, MilkProteinPct / 0.94, MilkProteinPct)
                ' If() evaluates only the chosen branch, so from day 365 on the division is
                ' skipped and the term is 0.
                CowADG = If(Breed_BRM - BodyWeight < 0 Or DaysInMilk >= 365, 0, (Breed_BRM - BodyWeight) / (365 - DaysInMilk))

                ' If() evaluates only the chosen branch, so from 315 days on the division is skipped.
                CADG = If(3.5 - BodyCondScore < 0 Or DaysInMilk >= 315, 0, (Breed_AvgDailyGain * (3.5 - BodyCondScore)) / (315 - DaysInMilk))
                ' Combines weight gain toward Breed_BRM by day 365 with condition gain by day 315.
                ' Each part is 0 once the animal is at or above its target or past that day.
                ' Example: BRM 650, weight 600, day 115 gives CowADG = 50 / 250 = 0.2 lbs.
                TADG = CowADG + CADG

                ' Default requirement uses body weight, the DMIFactor and FCM. Any other
                ' requirement uses the ration's fiber level as well.
                If currReq = Ration.Requirements("Default").ReqName Then
                    xReq.DMReq = (0.02 * BodyWeight * DMIFactor) + (0.3 * FCM) - 0.3
                Else
                    Dim NEFNDF_AsPCT As Decimal = 0
                    ' NDF as a percent of ration dry matter; an empty ration with no dry matter
                    ' leaves it 0 instead of dividing by zero.
                    If SumOf("DMAmt") > 0 Then NEFNDF_AsPCT = (SumOf("NDFAmt") / SumOf("DMAmt")) * 100
                    ' Each NDF percentage point lowers intake by 0.0979 lbs, so higher-fiber
                    ' rations predict lower intake.
                    xReq.DMReq = (0.023 * BodyWeight) + (0.286 * FCM) + (0.021 * DaysInMilk) - (0.0979 * NEFNDF_AsPCT)
                End If

                xReq.NegReq = 0
                ' Adds 5.1 per lb of TADG, maintenance on metabolic weight BodyWeight^0.75, and a
                ' per-lb milk energy that rises 0.096 per fat point.
                xReq.NelReq = 5.1 * TADG + 0.08 * BodyWeight ^ 0.75 + ((0.35 + (0.096 * MilkFatPct)) * MilkProduction)
                xReq.NemReq = 0
                ' Mcal
                xReq.MEReq = ((xReq.NelReq * 4.184) + 0.19) / 0.703 / 4.184

                ' Fiber is a flat 34% of intake for the first 21 days. After that it is 45%
                ' (weight over 580) or 42%, less 0.39 points per lb of milk.
                If DaysInMilk < 22 Then
                    xReq.NDFReq = 0.34 * xReq.DMReq
                Else
                    If BodyWeight > 580 Then
                        xReq.NDFReq = (0.45 - (0.0039 * MilkProduction)) * xReq.DMReq
                    Else
                        xReq.NDFReq = (0.42 - (0.0039 * MilkProduction)) * xReq.DMReq
                    End If
                End If
                ' NDF never falls below 26% of intake. At 60 lbs milk, 600 lbs weight and day 50,
                ' the share is 0.45 - 0.234 = 0.216, which is raised to 0.26 * DMReq.
                If xReq.NDFReq / xReq.DMReq < 0.26 Then xReq.NDFReq = xReq.DMReq * 0.26

                ' ADF uses the same day-22 boundary as NDF.
                xReq.ADFReq = IIf(DaysInMilk < 22, 0.21 * xReq.DMReq, 0.185 * xReq.DMReq)
                xReq.NDFEffReq = xReq.NDFReq * 0.5

                ' Sums a maintenance part on metabolic weight, an intake part and a milk part of
                ' 0.05/0.6 per lb.
                xReq.GlucoseReq = (BodyWeight ^ 0.75 * 3.3 / 1000) + (xReq.DMReq * 26.2 / 1000) + (MilkProduction * 0.05 / 0.6)

                ' NFC share steps with milk: 26% up to 19.9 lbs, 32% above 19.9 up to 29.9, and
                ' 37% above 29.9. The three tests cover every value, so exactly one assigns.
                If MilkProduction <= 19.9 Then xReq.NFCReq = xReq.DMReq * 0.26
                If MilkProduction > 19.9 And MilkProduction <= 29.9 Then xReq.NFCReq = xReq.DMReq * 0.32
                If MilkProduction > 29.9 Then xReq.NFCReq = xReq.DMReq * 0.37
                ' lbs
                xReq.CPReq = 0.65 * TADG + 0.0068 * BodyWeight ^ 0.67 + ((MilkCPPct * 0.01) * (MilkProduction / 0.39))
                ' NFCPct is converted from percent to fraction, so RDPReq follows the ration being
                ' fed rather than the animal; all three branches repeat this step.
                NFCFrac = SumOfDM("NFCPct") * 0.01
                xReq.RDPReq = NFCFrac / 3.2
                ' grams
                xReq.ArgReq = CowADG * 43.3 + 0.1015 * BodyWeight ^ 0.75 + (MilkProduction * MilkCPPct * 0.4857)
                xReq.HisReq = (CowADG * 16) + 0.0381 * BodyWeight ^ 0.75 + (MilkProduction * MilkCPPct * 0.3857)
                ' For Ile and Thr, a small constant is subtracted per lb of milk inside the milk
                ' term.
                xReq.IleReq = (CowADG * 23.3) + (0.100985 * BodyWeight ^ 0.75 / 2) + (MilkProduction * (MilkCPPct * 0.775) - 0.012)
                xReq.LeuReq = (CowADG * 42) + (0.186434 * BodyWeight ^ 0.75 / 2) + (MilkProduction * MilkCPPct * 1.4)
                xReq.LysReq = (CowADG * 46) + (0.186434 * BodyWeight ^ 0.75 / 2) + (MilkProduction * MilkCPPct * 1.16072)
                xReq.MetReq = CowADG * 13.3 + 0.054376 * BodyWeight ^ 0.75 / 2 + MilkProduction * MilkCPPct * 0.3857
                xReq.PheReq = CowADG * 23.3 + 0.0555 * BodyWeight ^ 0.75 + MilkProduction * MilkCPPct * 0.6714
                xReq.ThrReq = CowADG * 24 + 0.1015 * BodyWeight ^ 0.75 / 2 + MilkProduction * (0.675 * MilkCPPct - 0.013)
                xReq.TrpReq = CowADG * 3.3 + 0.008 * BodyWeight ^ 0.75 + MilkProduction * MilkCPPct * 0.2143
                xReq.ValReq = CowADG * 30 + 0.116521 * BodyWeight ^ 0.75 / 2 + MilkProduction * MilkCPPct * 0.9
                ' lbs
                xReq.FatReq = MilkProduction * (MilkFatPct * 0.01) - 0.231
                ' Clamped at zero. Low yields give a negative value first: 5 lbs at 4% fat gives
                ' 0.2 - 0.231.
                If xReq.FatReq < 0 Then xReq.FatReq = 0
                ' IU
                xReq.VitAReq = (xReq.DMReq * 11) - 71
                ' IU
                xReq.VitDReq = xReq.DMReq
                ' IU
                If DaysInMilk < 90 Then
                    ' Vitamin E per lb of intake steps down through lactation: 50 before day 90,
                    ' 37 from day 90 to 179, and 25 from day 180.
                    xReq.VitEReq = xReq.DMReq * 50
                ElseIf DaysInMilk >= 90 And DaysInMilk < 180 Then
                    xReq.VitEReq = xReq.DMReq * 37
                Else
                    xReq.VitEReq = xReq.DMReq * 25
                End If
                ' Calcium is the only lactating mineral tied to weight and milk rather than
                ' intake. 1400 lbs and 80 lbs milk give 56 + 24 + 260 = 340.
                xReq.CaReq = (0.04 * BodyWeight) + 24 + (3.25 * MilkProduction)
                ' Minerals stated as a fraction of dry matter are multiplied by 1000; the rest use
                ' a per-lb factor directly.
                xReq.ClReq = xReq.DMReq * 0.0025 * 1000
                xReq.CoReq = xReq.DMReq * 0.1
                xReq.CuReq = xReq.DMReq * 10
                xReq.FeReq = xReq.DMReq * 100
                xReq.IReq = xReq.DMReq * 0.6
                xReq.KReq = xReq.DMReq * 0.01 * 1000
                xReq.MgReq = xReq.DMReq * 0.0025 * 1000
                xReq.MnReq = xReq.DMReq * 40
                xReq.NaReq = xReq.DMReq * 0.0018 * 1000
                xReq.PReq = xReq.DMReq * 0.004 * 1000
                ' The sulfur boundary is after day 22, so day 22 itself still gets 0.002 while NDF
                ' and ADF already use their later values.
                xReq.SReq = IIf(DaysInMilk > 22, 0.0025, 0.002) * xReq.DMReq * 1000
                xReq.SeReq = xReq.DMReq * 0.3
                xReq.ZnReq = xReq.DMReq * 40

                ' Mycotoxin ceilings scale with intake. The fumonisin factor differs by branch:
                ' 50000 here, 50 for dry cows and 500 for heifers.
                xReq.AftMax = xReq.DMReq * 20
                xReq.DonMax = xReq.DMReq * 500
                xReq.FumMax = xReq.DMReq * 50000
                xReq.T2Max = xReq.DMReq * 100
                xReq.ZarMax = xReq.DMReq * 250

                ' MP is twice the sum of the ten amino-acid figures, raised a further 15% through
                ' day 14.
                If DaysInMilk > 14 Then '	Stage 2 and 3
                    xReq.MPReq = ((xReq.ArgReq + xReq.HisReq + xReq.IleReq + xReq.LeuReq + xReq.LysReq + xReq.MetReq + xReq.PheReq + xReq.ThrReq + xReq.TrpReq + xReq.ValReq) * 2)
                Else			'	Stage 1 ME*1.15
                    xReq.MPReq = ((xReq.ArgReq + xReq.HisReq + xReq.IleReq + xReq.LeuReq + xReq.LysReq + xReq.MetReq + xReq.PheReq + xReq.ThrReq + xReq.TrpReq + xReq.ValReq) * 2) * 1.15
                End If
            Case "Dry Cow"
                Dim PrgLbs As Decimal, ReqTlNeLbs_NRC_DryExp As Decimal
                Dim AvgDlyGnLbs_NRC_DryCow As Decimal, CalfBirthWeightLbs_NRC_DryExp As Decimal
                Dim NFCFrac As Decimal

                ' Cows further out than 60 days are treated as 60 days from calving in every
                ' formula below, including the glucose pregnancy term.
                If DaysToCalf > 60 Then DaysToCalf = 60

                PrgLbs = 0
                AvgDlyGnLbs_NRC_DryCow = 0
                ReqTlNeLbs_NRC_DryExp = 0
                ' Breed birth weight spread over 60 days; 38 lbs gives about 0.633, which feeds
                ' the pregnancy parts of the amino-acid figures.
                CalfBirthWeightLbs_NRC_DryExp = Breed_BirthWt / 60
                ' Gains are spread over the remaining days only when more than 14 remain. IIf
                ' evaluates both branches, and the divisor here lies between 15 and 60.
                If DaysToCalf > 14 Then
                    PrgLbs = IIf(Breed_BRM - BodyWeight < 0, 0, (Breed_BRM - BodyWeight) / DaysToCalf)
                    AvgDlyGnLbs_NRC_DryCow = IIf(3.5 - BodyCondScore < 0, 0, (Breed_AvgDailyGain * (3.5 - BodyCondScore)) / DaysToCalf) 'lbs
                    ' Condition gain is capped at 0.105% of mature weight per day, which is 0.6825
                    ' lbs for a mature weight of 650.
                    If AvgDlyGnLbs_NRC_DryCow > 0.00105 * Breed_BRM Then AvgDlyGnLbs_NRC_DryCow = 0.00105 * Breed_BRM
                Else
                    PrgLbs = 0
                    AvgDlyGnLbs_NRC_DryCow = 0
                End If
                ReqTlNeLbs_NRC_DryExp = PrgLbs + AvgDlyGnLbs_NRC_DryCow
                If DaysToCalf < 15 Then
                    ' In the last two weeks, intake drops 0.001 of body weight for each day nearer
                    ' calving. Four days out gives 0.009 * BodyWeight, and calving day gives
                    ' 0.005.
                    xReq.DMReq = (0.019 - ((14 - DaysToCalf) * 0.001)) * BodyWeight
                Else
                    xReq.DMReq = 0.019 * BodyWeight
                End If
                xReq.NegReq = 0
                ' Gain counts at 5.1 * 0.2 per lb. The two maintenance terms on BodyWeight^0.75
                ' add up to 0.114443.
                xReq.NelReq = (5.1 * ReqTlNeLbs_NRC_DryExp * 0.2) + (0.083 * BodyWeight ^ 0.75) + (0.031443 * BodyWeight ^ 0.75)
                xReq.NemReq = 0
                ' Mcal
                xReq.MEReq = ((xReq.NelReq * 4.184) + 0.19) / 0.703 / 4.184

                ' Close to calving, fiber shares and the effective-fiber fraction are lower than
                ' earlier in the dry period.
                If DaysToCalf < 15 Then
                    xReq.ADFReq = 0.25 * xReq.DMReq
                    xReq.NDFReq = 0.38 * xReq.DMReq
                    xReq.NDFEffReq = xReq.NDFReq * 0.65
                Else
                    xReq.ADFReq = 0.28 * xReq.DMReq
                    xReq.NDFReq = 0.45 * xReq.DMReq
                    xReq.NDFEffReq = xReq.NDFReq * 0.8
                End If
                ' The pregnancy term grows toward calving: (60 - DaysToCalf) * 0.014 + 0.2 runs
                ' from 0.2 at 60 days to 1.04 at calving. It is then scaled by 17.2 and birth
                ' weight.
                xReq.GlucoseReq = (BodyWeight ^ 0.75 * 3.3 / 1000) + (xReq.DMReq * 26.2 / 1000) + (17.2 * ((60 - DaysToCalf) * 0.014 + 0.2) * Breed_BirthWt / 1000)
                ' lbs
                If DaysToCalf >= 15 Then
                    xReq.CPReq = xReq.DMReq * 0.13
                Else
                    xReq.CPReq = xReq.DMReq * 0.155
                End If
                NFCFrac = SumOfDM("NFCPct") * 0.01
                xReq.RDPReq = NFCFrac / 3.2

                ' g
                If DaysToCalf < 15 Then
                    ' Within 14 days of calving, maintenance rises 15% and the full pregnancy term
                    ' applies. There is no gain term, because gain is 0 then.
                    xReq.ArgReq = (0.1015 * BodyWeight ^ 0.75) * 1.15 + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 25)
                    xReq.HisReq = (0.0381 * BodyWeight ^ 0.75) * 1.15 + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 9.6)
                    xReq.IleReq = (0.100985 * BodyWeight ^ 0.75) * 1.15 + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 14)
                    xReq.LeuReq = (0.186434 * BodyWeight ^ 0.75) * 1.15 + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 25.6)
                    xReq.LysReq = (0.186434 * BodyWeight ^ 0.75) * 1.15 + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 27.6)
                    xReq.MetReq = (0.054376 * BodyWeight ^ 0.75) * 1.15 + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 8)
                    xReq.PheReq = (0.0555 * BodyWeight ^ 0.75) * 1.15 + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 14)
                    xReq.ThrReq = (0.1015 * BodyWeight ^ 0.75) * 1.15 + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 14.4)
                    xReq.TrpReq = (0.008 * BodyWeight ^ 0.75) * 1.15 + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 2)
                    xReq.ValReq = (0.116521 * BodyWeight ^ 0.75) * 1.15 + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 18)
                Else
                    ' Earlier in the dry period, a quarter of the combined gain adds a growth term
                    ' and the pregnancy term is taken at 90%.
                    xReq.ArgReq = (ReqTlNeLbs_NRC_DryExp * 0.25 * 43.3) + (0.1015 * BodyWeight ^ 0.75) + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 25 * 0.9)
                    xReq.HisReq = (ReqTlNeLbs_NRC_DryExp * 0.25 * 16) + (0.0381 * BodyWeight ^ 0.75) + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 9.6 * 0.9)
                    xReq.IleReq = (ReqTlNeLbs_NRC_DryExp * 0.25 * 23.3) + (0.100985 * BodyWeight ^ 0.75) + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 14 * 0.9)
                    xReq.LeuReq = (ReqTlNeLbs_NRC_DryExp * 0.25 * 42) + (0.186434 * BodyWeight ^ 0.75) + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 25.6 * 0.9)
                    xReq.LysReq = (ReqTlNeLbs_NRC_DryExp * 0.25 * 46) + (0.186434 * BodyWeight ^ 0.75) + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 27.6 * 0.9)
                    xReq.MetReq = (ReqTlNeLbs_NRC_DryExp * 0.25 * 13.3) + (0.054376 * BodyWeight ^ 0.75) + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 8 * 0.9)
                    xReq.PheReq = (ReqTlNeLbs_NRC_DryExp * 0.25 * 23.3) + (0.0555 * BodyWeight ^ 0.75) + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 14 * 0.9)
                    xReq.ThrReq = (ReqTlNeLbs_NRC_DryExp * 0.25 * 24) + (0.1015 * BodyWeight ^ 0.75) + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 14.4 * 0.9)
                    xReq.TrpReq = (ReqTlNeLbs_NRC_DryExp * 0.25 * 3.3) + (0.008 * BodyWeight ^ 0.75) + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 2 * 0.9)
                    xReq.ValReq = (ReqTlNeLbs_NRC_DryExp * 0.25 * 30) + (0.116521 * BodyWeight ^ 0.75) + (CalfBirthWeightLbs_NRC_DryExp ^ 0.7 * 18 * 0.9)
                End If

                ' IU
                If DaysToCalf < 15 Then
                    xReq.VitAReq = xReq.DMReq * 8.8
                    xReq.VitDReq = xReq.DMReq * 2.2
                    ' Vitamin E is a fixed amount for dry cows, not scaled by intake.
                    xReq.VitEReq = 1500
                Else
                    xReq.VitAReq = xReq.DMReq * 6.6
                    xReq.VitDReq = xReq.DMReq * 1.2
                    xReq.VitEReq = 1000
                End If
                xReq.CaReq = 0.004 * xReq.DMReq * 1000
                xReq.ClReq = 0.0025 * xReq.DMReq * 1000
                xReq.CoReq = xReq.DMReq * 0.1
                xReq.CuReq = xReq.DMReq * 12
                xReq.FeReq = xReq.DMReq * 100
                xReq.IReq = xReq.DMReq * 0.25
                xReq.KReq = xReq.DMReq * 0.008 * 1000
                xReq.MgReq = xReq.DMReq * 0.002 * 1000
                xReq.MnReq = xReq.DMReq * 40
                xReq.NaReq = xReq.DMReq * 0.001 * 1000
                xReq.PReq = xReq.DMReq * 0.0026 * 1000
                xReq.SReq = 0.0017 * xReq.DMReq * 1000
                xReq.SeReq = xReq.DMReq * 0.3
                xReq.ZnReq = xReq.DMReq * 40

                xReq.AftMax = xReq.DMReq * 20
                xReq.DonMax = xReq.DMReq * 500
                xReq.FumMax = xReq.DMReq * 50
                xReq.T2Max = xReq.DMReq * 100
                xReq.ZarMax = xReq.DMReq * 250

                ' MP is the amino-acid sum times 2.22, against 2 for lactating cows and 2.44 for
                ' heifers.
                xReq.MPReq = ((xReq.ArgReq + xReq.HisReq + xReq.IleReq + xReq.LeuReq + xReq.LysReq + xReq.MetReq + xReq.PheReq + xReq.ThrReq + xReq.TrpReq + xReq.ValReq) * 2.22)
                ' Dry cows get no fat or NFC requirement.
                xReq.FatReq = 0 ' lbs
                xReq.NFCReq = 0
            Case "Heifer"
                Breed_AvgDailyGain = BodyWeight * 0.1

                Dim AvgDlyGnLbs_NRC_DryCow, ReqTlNeLbs_NRC_DryExp As Decimal

                Dim DaysToBRM As Decimal
                Dim CADG As Decimal
                Dim HeiferADG, BRM As Decimal
                Dim CalfBirthWeightLbs_NRC_DryExp As Decimal
                Dim DaysPregnant As Decimal
                Dim NFCFrac As Decimal

                Dim Trn_BRM As Decimal
                Dim PregnancyNeg As Decimal
                Dim BreedGroup As Integer

                AvgDlyGnLbs_NRC_DryCow = 0
                CADG = 0
                ReqTlNeLbs_NRC_DryExp = 0
                ' Months until freshening at 30 days per month: ages 24 and 6 give 540. At or past
                ' AgeAtFresh this is 0 or negative.
                DaysToBRM = (((AgeAtFresh) - (AgeInMonths)) * 30)
                CalfBirthWeightLbs_NRC_DryExp = Breed_BirthWt / 60

                PregnancyNeg = 0
                ' Pregnancy energy applies only in the last 60 days before freshening. A 38 lb
                ' birth weight gives 0.633 * 5.2, about 3.29.
                If DaysToBRM <= 60 Then PregnancyNeg = CalfBirthWeightLbs_NRC_DryExp * 5.2

                BreedGroup = 0
                Trn_BRM = 0
                ' Target weight by breed: group 1 uses 84% and group 2 uses 93% of mature weight.
                ' Other names use 100% with no gain cap. Holstein at 650 gives 604.5.
                Select Case BreedName
                    Case "Ayrshire", "Australian Red", "Guernsey", "Jersey"
                        BreedGroup = 1
                        Trn_BRM = Breed_BRM * 0.84
                    Case "Brown Swiss", "Holstein", "M. Shorthorn", "Simmental"
                        BreedGroup = 2
                        Trn_BRM = Breed_BRM * 0.93
                    Case Else
                        Trn_BRM = Breed_BRM
                End Select

                BRM = Trn_BRM - BodyWeight
                HeiferADG = 0
                ' Gain needed to reach the target: (604.5 - 400) / 540 is about 0.379 lbs. It
                ' stays 0 when DaysToBRM is not positive and is negative if the heifer is already
                ' above target.
                If DaysToBRM > 0 Then HeiferADG = BRM / DaysToBRM
                ' Equals 283 - DaysToBRM, so it reaches 205 only when 78 or fewer days remain.
                DaysPregnant = 283 - ((AgeAtFresh * 30) - (AgeInMonths * 30))

                ' Daily gain caps apply only to the two named breed groups.
                If BreedGroup = 1 And HeiferADG > 0.85 Then HeiferADG = 0.85D
                If BreedGroup = 2 And HeiferADG > 1.45 Then HeiferADG = 1.45D

                If DaysPregnant < 205 Then CalfBirthWeightLbs_NRC_DryExp = 0

                ' The condition target is 2.75 before 16 months and 3.5 from then on.
                If AgeInMonths < 16 Then
                    CADG = 2.75 - BodyCondScore
                Else
                    CADG = 3.5 - BodyCondScore
                End If

                If CADG < 0 Or DaysToBRM = 0 Then
                    CADG = 0
                Else
                    ' Spreads the condition shortfall over the remaining days on a tenth of body
                    ' weight. 400 lbs, score 2.5 at 6 months gives 40 * 0.25 / 540, about 0.0185.
                    ' The next step zeroes it in the last 60 days, which also covers negative
                    ' DaysToBRM.
                    CADG = BodyWeight * 0.1 * CADG / DaysToBRM
                End If

                If DaysToBRM <= 60 Then CADG = 0

                If BreedGroup = 1 Then
                    ' 400 lbs in group 2 gives 4 * (2.45 - 0.04) = 9.64 lbs; group 1 starts from
                    ' 2.64 instead.
                    xReq.DMReq = (BodyWeight / 100) * (2.64 - (0.01 * BodyWeight / 100))
                Else
                    xReq.DMReq = (BodyWeight / 100) * (2.45 - (0.01 * BodyWeight / 100))
                End If

                If BreedGroup = 1 Then
                    ' Group 1 maintenance is linear in weight; other breeds use 0.088 *
                    ' BodyWeight^0.75.
                    xReq.NemReq = (0.01602 * BodyWeight) + 1.271
                Else
                    xReq.NemReq = 0.088 * BodyWeight ^ 0.75
                End If

                ' Gain energy is 3.2 per lb of combined gain plus pregnancy energy. Lactation
                ' energy, ME and glucose are 0 for heifers.
                xReq.NegReq = PregnancyNeg + ((HeiferADG + CADG) * 3.2)
                xReq.NelReq = 0
                ' Mcal
                xReq.MEReq = 0

                If AgeInMonths < 8 Then
                    xReq.NDFReq = xReq.DMReq * 0.25
                    xReq.ADFReq = xReq.DMReq * 0.16
                Else
                    xReq.NDFReq = xReq.DMReq * 0.4
                    xReq.ADFReq = xReq.DMReq * 0.3
                End If

                xReq.GlucoseReq = 0

                ' lbs
                If AgeInMonths < 11 Or DaysToBRM <= 60 Then
                    ' The higher crude protein share applies before 11 months or in the last 60
                    ' days before freshening.
                    xReq.CPReq = xReq.DMReq * 0.155
                Else
                    xReq.CPReq = xReq.DMReq * 0.13
                End If

                NFCFrac = SumOfDM("NFCPct") * 0.01
                xReq.RDPReq = NFCFrac / 3.2
                ' g
                xReq.ArgReq = (0.1015 * BodyWeight ^ 0.75) + ((HeiferADG + CADG) * 21.65)
                xReq.HisReq = (0.0381 * BodyWeight ^ 0.75) + ((HeiferADG + CADG) * 8)
                xReq.IleReq = (0.100985 * BodyWeight ^ 0.75) + ((HeiferADG + CADG) * 11.65)
                xReq.LeuReq = (0.186434 * BodyWeight ^ 0.75) + ((HeiferADG + CADG) * 21)
                xReq.LysReq = (0.186434 * BodyWeight ^ 0.75) + ((HeiferADG + CADG) * 23)
                xReq.MetReq = (0.054376 * BodyWeight ^ 0.75) + ((HeiferADG + CADG) * 6.65)
                xReq.PheReq = (0.0555 * BodyWeight ^ 0.75) + ((HeiferADG + CADG) * 11.65)
                xReq.ThrReq = (0.1015 * BodyWeight ^ 0.75) + ((HeiferADG + CADG) * 12)
                xReq.TrpReq = (0.008 * BodyWeight ^ 0.75) + ((HeiferADG + CADG) * 1.65)
                xReq.ValReq = (0.116521 * BodyWeight ^ 0.75) + ((HeiferADG + CADG) * 15)
                ' MP is the amino-acid sum times 2.44.
                xReq.MPReq = ((xReq.ArgReq + xReq.HisReq + xReq.IleReq + xReq.LeuReq + xReq.LysReq + xReq.MetReq + xReq.PheReq + xReq.ThrReq + xReq.TrpReq + xReq.ValReq) * 2.44)

                ' IU
                xReq.VitAReq = 4 * xReq.DMReq
                ' IU
                xReq.VitDReq = xReq.DMReq * 1.25
                ' IU
                xReq.VitEReq = 300
                ' Heifer minerals all scale with intake, most with smaller factors than lactating
                ' cows.
                xReq.CaReq = 0.004 * xReq.DMReq * 1000
                xReq.ClReq = 0.002 * xReq.DMReq * 1000
                xReq.CoReq = xReq.DMReq * 0.1
                xReq.CuReq = xReq.DMReq * 12
                xReq.FeReq = xReq.DMReq * 100
                xReq.IReq = xReq.DMReq * 0.25
                xReq.KReq = xReq.DMReq * 0.0065 * 1000
                xReq.MgReq = xReq.DMReq * 0.0016 * 1000
                xReq.MnReq = xReq.DMReq * 40
                xReq.NaReq = xReq.DMReq * 0.001 * 1000
                xReq.PReq = xReq.DMReq * 0.003 * 1000
                xReq.SReq = 0.0016 * xReq.DMReq * 1000
                xReq.SeReq = xReq.DMReq * 0.3
                xReq.ZnReq = xReq.DMReq * 40

                xReq.AftMax = xReq.DMReq * 20
                xReq.DonMax = xReq.DMReq * 500
                xReq.FumMax = xReq.DMReq * 500
                xReq.T2Max = xReq.DMReq * 100
                xReq.ZarMax = xReq.DMReq * 250

                ' Heifers get no fat or NFC requirement.
                xReq.FatReq = 0
                xReq.NFCReq = 0
        End Select

        ' Exit Sub keeps the normal path from falling into the handler.
        xReq = Nothing
        Exit Sub
ErrHandle:
        ' Logs the procedure name, error number and description. Nothing here rethrows, so control
        ' returns to the caller after logging.
        LogError("CalcInt.CalcReq Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class

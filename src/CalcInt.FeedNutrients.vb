' Derives a feed's nutrient fractions, digestibilities, rumen volatile fatty acid amounts and a
' total digestible nutrient percentage from its composition percentages and dry-matter amount. A
' single routine writes every result onto the feed record it is given. Body weight comes from the
' shared Rat collection when it is set. The steps must run in this order because later ones read
' earlier results: NFC comes before its digestibility and soluble fraction, NDF digestibility
' before digested NDF, and digested NDF and degraded starch before the VFA amounts. The NDF ratio,
' available carbohydrate, bacterial protein and fatty acid terms are then summed into TDN, and a
' runtime error jumps to a handler that logs the failing line.
Partial Friend Class CalcInt

#Region "Calculate Feed Nutrition"
    ''' <summary>
    ''' Results land on the passed record in place, and the caller reads them from there after the
    ''' call.
    ''' </summary>
    Private Sub CalcFeedNuts(ByRef Feed As iFeedRec)
        On Error GoTo ErrHandler

        With Feed
            Dim BodyWt As Decimal = 0
            ' BodyWt stays 0 when Rat is Nothing, which turns off the intake-based NDF
            ' digestibility depression further down.
            If Rat IsNot Nothing Then BodyWt = CDec(Rat("BodyWeight").DataValue)

            Dim CalcNEL As Boolean = False
            If Rat IsNot Nothing Then CalcNEL = CBool(Rat("CalculateNel").DataValue)

            'Although Standard does not have them anymore, keep internal set for those stored in feed files
            If .FeedSource = "Standard" Then .ArgPct = (.CPPct * .ArgF1) + .ArgF2
            ' Each amino acid is a linear function of crude protein, e.g. CPPct 20, HisF1 0.02,
            ' HisF2 0.1 gives HisPct 0.5; feeds from other sources keep their stored values.
            If .FeedSource = "Standard" Then .HisPct = (.CPPct * .HisF1) + .HisF2
            If .FeedSource = "Standard" Then .IlePct = (.CPPct * .IleF1) + .IleF2
            If .FeedSource = "Standard" Then .LeuPct = (.CPPct * .LeuF1) + .LeuF2
            If .FeedSource = "Standard" Then .LysPct = (.CPPct * .LysF1) + .LysF2
            If .FeedSource = "Standard" Then .MetPct = (.CPPct * .MetF1) + .MetF2
            If .FeedSource = "Standard" Then .PhePct = (.CPPct * .PheF1) + .PheF2
            If .FeedSource = "Standard" Then .ThrPct = (.CPPct * .ThrF1) + .ThrF2
            If .FeedSource = "Standard" Then .TrpPct = (.CPPct * .TrpF1) + .TrpF2
            If .FeedSource = "Standard" Then .ValPct = (.CPPct * .ValF1) + .ValF2


            ' FatOPct is whatever remains after the listed fatty acids and omega, e.g. a listed
            ' sum of 80 leaves 20.
            .FatOPct = 100 - (.C120Pct + .C140Pct + .C160Pct + .C161Pct + .C180Pct + .C181Pct + .C182Pct + .C183Pct + .OmegaPct)
            .FatSPct = .C120Pct + .C140Pct + .C160Pct + .C180Pct
            .FatUPct = 100 - (.C120Pct + .C140Pct + .C160Pct + .C180Pct)
            'Calc Starch amt and Degradad Starch.
            .StarchAmt = .DMAmt * .StarchPct * 0.01
            ' Degraded starch is DM times starch fraction times degradable fraction: DMAmt 10,
            ' StarchPct 30, StarchDegPct 60 gives 1.8.
            .StarchDegAmt = .DMAmt * .StarchPct * 0.01 * .StarchDegPct * 0.01

            'Calc Degradad Starch.
            .StarchDegAmt = .DMAmt * .StarchPct * 0.01 * .StarchDegPct * 0.01

            'Calc NFC.
            Dim NFCPct As Decimal = 100 - (.NDFPct + .CPPct + .FatPct + .AshPct)
            ' Clamped so that NDF, CP, fat and ash summing past 100 (e.g. 105) yield 0 rather than
            ' -5.
            If NFCPct < 0 Then NFCPct = 0
            .NFCPct = NFCPct
            ' SolNDPct is not clamped, so it goes negative when starch plus sugar exceed NFC.
            .SolNDPct = .NFCPct - (.StarchPct + .SugarPct)

            'Calculate NFC Digestibility.
            .NFCAmt = (.DMAmt * .StarchPct * 0.01 * .StarchDigPct * 0.01) + (.DMAmt * .SugarPct * 0.01) + (.DMAmt * .SolNDPct * 0.01)
            ' Guards the division: NFCPct 40 and DMAmt 10 give a denominator of 4, so an NFCAmt of
            ' 3 yields 75.
            If .NFCPct * .DMAmt > 0 Then
                .NFCDigPct = (.NFCAmt / (.NFCPct * 0.01 * .DMAmt)) * 100
            Else
                .NFCDigPct = 0
            End If

            'Calc NDF amt based on NDF Percent.
            .NDFAmt = .DMAmt * .NDFPct * 0.01

            'Calc NDF Digestibility.
            Select Case .FeedClass
                ' The regression is picked by feed class code, and any unlisted class gets 0
                ' digestibility.
                Case "AHY"
                    .NDFDigPct = 62.759 - (3.041 * .LigninPct)
                Case "ASIL"
                    .NDFDigPct = 91.424 - (6.159 * .LigninPct) + (0.875 * .AshPct) - (0.647 * .NFCPct)
                Case "BPAVG", "BPF", "BPS", "BRASS", "GRN", "LHY", "LPST", "LSIL"
                    ' Skips the lignin ratio when NDICP is not below NDF, since that would divide
                    ' by zero or a negative.
                    If .NDFPct - .NDICPPct > 0 Then
                        .NDFDigPct = 0.75 * (.NDFPct - .NDICPPct - .LigninPct) * (1 - ((.LigninPct / (.NDFPct - .NDICPPct)) ^ 0.667)) / .NDFPct * 100
                    Else
                        .NDFDigPct = 0
                    End If
                Case "CS", "CSP"
                    If .NDFPct > 0 Then
                        .NDFDigPct = (74.92 - (0.07 * .DMPct) - (0.846 * .ADFPct) + (0.52 * .NDFPct) - (2.22 * .LigninPct) / .NDFPct * 100) * .PrFact
                    Else
                        .NDFDigPct = 0
                    End If
                Case "GHY", "GPAS"
                    ' Lignin sits in a denominator here, so zero or negative lignin yields 0.
                    If .LigninPct > 0 Then
                        .NDFDigPct = (70.86 - (0.507 * .NDICPPct) - (0.888 * .ADFPct)) * (1.772 * (1 - 2.718 ^ (-0.9102 * (3.85 / .LigninPct))))
                    Else
                        .NDFDigPct = 0
                    End If
                Case "GRNSH", "GRNSP", "GRNSS"
                    .NDFDigPct = 49.81 + (1.195 * .CPPct) + (0.754 * .ADFPct) - (0.45 * .NDFPct) - (0.371 * (.LigninPct ^ 2))
                Case "GSIL"
                    .NDFDigPct = 85.508 + (0.414 * .CPPct) - (9.518 * .LigninPct) + (0.52 * (.LigninPct ^ 2))
                Case "MHY", "MSIL"
                    .NDFDigPct = 65.479 - (3.218 * .LigninPct)
                Case "SRHY", "SRPS", "SRSIL"
                    .NDFDigPct = 128.2 - (3.512 * .CPPct) - (9.998 * .LigninPct) + (0.952 * .CaPct)
                Case "STR"
                    .NDFDigPct = 64.159 + (1.34 * .CPPct) - (17.0057 * .ADICPPct) - (2.337 * .CaPct)
                Case "TRGP", "TRHY", "TRSIL"
                    .NDFDigPct = 27.41 + (0.072 * .CPPct)
                Case Else
                    .NDFDigPct = 0
            End Select

            'Calc NDF Digestibility depression based on intake.
            Dim NDFDigDepress As Decimal = 0
            ' Four points per percent of body weight eaten above 3%: DMAmt 20 and BodyWt 500 give
            ' 4%, so the depression is 4. Intake below 3% gives a negative value, which raises
            ' digestibility.
            If BodyWt > 0 Then NDFDigDepress = ((.DMAmt / BodyWt * 100) - 3) * 4

            'Calc Digested NDF amt.
            .NDFDigAmt = .DMAmt * .NDFPct * 0.01 * (.NDFDigPct - NDFDigDepress) * 0.01 - .StarchAmt * 0.072
            ' Effective NDF is the sum of the two particle-size fractions.
            .NDFEffPct = .NDF08to19Pct + .NDF19to99Pct

            'Calc RDP amts.
            .RDPAmt = .DMAmt * .CPPct * 0.01 * .RDPPct * 0.01
            .RDPUreaAmt = .DMAmt * .CPPct * 0.01 * .RDPUreaPct * 0.01

            'Calc Volatile Fatty Acids.
            .AcetateAmt = (.NDFDigAmt * 0.7102) + (.StarchDegAmt * 0.5506) + (.DMAmt * .SugarPct * 0.01 * 0.4897) + (.DMAmt * .SolNDPct * 0.01 * 0.7528) + ((.RDPAmt - .RDPUreaAmt) * 0.5157)
            .PropionateAmt = (.NDFDigAmt * 0.0885) + (.StarchDegAmt * 0.3028) + (.DMAmt * .SugarPct * 0.01 * 0.2077) + (.DMAmt * .SolNDPct * 0.01 * 0.1605) + ((.RDPAmt - .RDPUreaAmt) * 0.3573)
            .ButyrateAmt = (.NDFDigAmt * 0.1521) + (.StarchDegAmt * 0.1055) + (.DMAmt * .SugarPct * 0.01 * 0.3026) + (.DMAmt * .SolNDPct * 0.01 * 0.0606) + ((.RDPAmt - .RDPUreaAmt) * 0.074)
            .ISOAmt = (.NDFDigAmt * 0.0492) + (.StarchDegAmt * 0.0419) + (.DMAmt * .SugarPct * 0.01 * 0) + (.DMAmt * .SolNDPct * 0.01 * 0.0421) + ((.RDPAmt - .RDPUreaAmt) * 0.053)
            .VFAAmt = .AcetateAmt + .PropionateAmt + .ButyrateAmt + .ISOAmt

            'Fatty acid portion of fat.
            Dim FattyAcidFatPct As Decimal = .FatPct * (.FattyAcidPct * 0.01)

            'Calculate NDF ratio.
            Dim NDFRatio As Decimal = 0
            ' The ratio is zero whenever NDICP is not below NDF, which keeps the lignin division
            ' safe.
            If (.NDFPct - .NDICPPct) = 0 Or .NDFPct < .NDICPPct Then
                NDFRatio = 0
            Else
                ' The protein factor is applied only below 2; PrFact 2.5 uses 1 instead.
                NDFRatio = IIf(.PrFact < 2, .PrFact, 1) * (0.75 * (.NDFPct - .NDICPPct - .LigninPct) * (1 - ((.LigninPct / (.NDFPct - .NDICPPct)) ^ 0.667)))
            End If
            'Calculate Non Fibrous Nutrients (Available CH2O.)
            Dim NonFibrousNutPct As Decimal = 0.98 * (100 - (.NDFPct - .NDICPPct + .CPPct + .FatPct + .AshPct)) * .PrFact
            'Bactrial Amino Acids.
            Dim MlBCPPct As Decimal = 0
            Select Case .FeedClass
                Case "BPAVG", "BPF", "BPS", "GRN", "GRNSH", "GRNSP", "GRNSS"
                    ' Concentrates lose protein linearly with the ADICP share: CPPct 20, ADICPPct
                    ' 2 gives 0.96 × 20 = 19.2.
                    If .CPPct <> 0 Then MlBCPPct = (1 - 0.4 * (.ADICPPct / .CPPct)) * .CPPct
                Case "AHY", "ASIL", "BRASS", "LHY", "LPST", "LSIL", "CS", "CSP", "GHY", _
                    "GPAS", "GSIL", "MHY", "MSIL", "SRHY", "SRPS", "SRSIL", "STR", "TRGP", "TRHY", "TRSIL"
                    ' Forages lose protein exponentially with the ADICP share: CPPct 20, ADICPPct
                    ' 2 gives 20 × e^-0.12 ≈ 17.7.
                    If .CPPct <> 0 Then MlBCPPct = .CPPct * (2.7182818 ^ (-1.2 * (.ADICPPct / .CPPct)))
                Case Else
                    MlBCPPct = 0
            End Select

            'Cumulated Sum Of Other Units.
            Dim TdnSumPct As Decimal = NonFibrousNutPct + MlBCPPct + (2.25 * FattyAcidFatPct) + _
                NDFRatio - 7
            ' The sum minus the fixed 7 is floored at 0 before it is stored as TDN.
            If TdnSumPct < 0 Then TdnSumPct = 0
            .TDNPct = TdnSumPct

        End With
        Exit Sub

ErrHandler:
        ' Erl gives the numbered line where the error was raised, so the log pinpoints the failing
        ' step.
        LogError("CalcInt.CalcFeedNuts Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

#End Region

End Class

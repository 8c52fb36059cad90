''' <summary>
''' Tops up a ration with its designated balancer feeds until nutrient requirements are met or a
''' feed reaches its limit. For each nutrient group the code compares the requirement in
''' BalancerRation._TotRec.ReqDataValues with the current total, counting a negative total as zero.
''' It then reads the feed assigned to that group from SetBalnFeeds, puts it in the ration with
''' AddFeed if it is missing, and raises its dry matter amount. Amino acids, lysine and methionine
''' are raised in 0.01 steps with a recalculation after each step. The other nutrients go through
''' AddAmount, which measures the effect of one unit of dry matter and scales from it. Every step
''' runs from the constructor in a fixed order and reads the same ration totals, so each step sees
''' what earlier steps added.
''' </summary>
Friend Class BalancerListFinisher
    ''' <summary>
    ''' Creating the object does all the work; there is no separate entry point. Each step reads the
    ''' totals as the steps before it left them. Reordering these calls can therefore change how
    ''' much of each feed is added, because a feed added early can shrink or close a gap that a
    ''' later step checks.
    ''' </summary>
    Friend Sub New()
        MyClass.FinishAASrc()
        MyClass.FinishLysSrc()
        MyClass.FinishMetSrc()
        MyClass.FinishFatSrc()
        ' The combined calcium-phosphorus source runs before the single calcium and phosphorus
        ' sources, which then fill only what is left. Example: with Ca short 5 and P short 3, the
        ' CaP feed is sized for the P gap of 3, and FinishCaSrc sees whatever Ca gap remains after
        ' that.
        MyClass.FinishCaPSrc()
        MyClass.FinishCaSrc()
        MyClass.FinishPSrc()
        MyClass.FinishMgSrc()
        MyClass.FinishKSrc()
        MyClass.FinishSSrc()
        MyClass.FinishClSrc()
        MyClass.FinishNaSrc()
        MyClass.FinishTMSrc()
        MyClass.FinishSeSrc()
        MyClass.FinishVitADSrc()
        MyClass.FinishVitESrc()
    End Sub

    ''' <summary>
    ''' Has an empty body, so calling it changes nothing.
    ''' </summary>
    Overloads Sub Dispose()

    End Sub
    ''' <summary>
    ''' Picks the amino acid with the largest unmet gap among the eight and adds the configured
    ''' amino acid source feed. It raises that feed's dry matter in 0.01 steps and picks the largest
    ''' gap again after every step. It stops when all eight are met, the LimitAmt look-ahead trips,
    ''' or the exit test at the top of the loop fires.
    ''' </summary>
    Private Sub FinishAASrc()
        On Error GoTo ErrorHandler
        'Uses these fields for its basis for further separation later
        'ArgTot HisTot IleTot LeuTot PheTot ThrTot TrpTot ValTot
        'Check to see which is the limiting factor (un-met) by percentage by miscellaneous protein
        Dim LimitingDiff As Decimal = 0
        ' LimitingDiff starts at zero, so only a real shortfall (requirement above total) can be
        ' picked. When nothing is short, LimitingDiff stays zero and LimitingField stays empty.
        Dim LimitingField As String = ""
        Dim ArgReq As Decimal = BalancerRation._TotRec.ReqDataValues.ArgReq
        ' Clamping a negative total to zero keeps the gap from exceeding the requirement. Example:
        ' ArgReq 10 with ArgTot -2 gives a gap of 10, not 12.
        Dim ArgTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.ArgTot < 0, 0, BalancerRation._TotRec.TotDataValues.ArgTot)
        ' The strict comparison means that on a tie the amino acid checked earlier keeps the spot.
        ' Example: Arg short 0.5 and His short 0.5 leaves LimitingField as "ArgTot".
        If ArgReq > ArgTot AndAlso (ArgReq - ArgTot > LimitingDiff) Then
            LimitingDiff = ArgReq - ArgTot
            LimitingField = "ArgTot"
        End If
        Dim HisReq As Decimal = BalancerRation._TotRec.ReqDataValues.HisReq
        Dim HisTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.HisTot < 0, 0, BalancerRation._TotRec.TotDataValues.HisTot)
        If HisReq > HisTot AndAlso (HisReq - HisTot > LimitingDiff) Then
            LimitingDiff = HisReq - HisTot
            LimitingField = "HisTot"
        End If
        Dim IleReq As Decimal = BalancerRation._TotRec.ReqDataValues.IleReq
        Dim IleTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.IleTot < 0, 0, BalancerRation._TotRec.TotDataValues.IleTot)
        If IleReq > IleTot AndAlso (IleReq - IleTot > LimitingDiff) Then
            LimitingDiff = IleReq - IleTot
            LimitingField = "IleTot"
        End If
        Dim LeuReq As Decimal = BalancerRation._TotRec.ReqDataValues.LeuReq
        Dim LeuTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.LeuTot < 0, 0, BalancerRation._TotRec.TotDataValues.LeuTot)
        If LeuReq > LeuTot AndAlso (LeuReq - LeuTot > LimitingDiff) Then
            LimitingDiff = LeuReq - LeuTot
            LimitingField = "LeuTot"
        End If
        Dim PheReq As Decimal = BalancerRation._TotRec.ReqDataValues.PheReq
        Dim PheTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.PheTot < 0, 0, BalancerRation._TotRec.TotDataValues.PheTot)
        If PheReq > PheTot AndAlso (PheReq - PheTot > LimitingDiff) Then
            LimitingDiff = PheReq - PheTot
            LimitingField = "PheTot"
        End If
        Dim ThrReq As Decimal = BalancerRation._TotRec.ReqDataValues.ThrReq
        Dim ThrTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.ThrTot < 0, 0, BalancerRation._TotRec.TotDataValues.ThrTot)
        If ThrReq > ThrTot AndAlso (ThrReq - ThrTot > LimitingDiff) Then
            LimitingDiff = ThrReq - ThrTot
            LimitingField = "ThrTot"
        End If
        Dim TrpReq As Decimal = BalancerRation._TotRec.ReqDataValues.TrpReq
        Dim TrpTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.TrpTot < 0, 0, BalancerRation._TotRec.TotDataValues.TrpTot)
        If TrpReq > TrpTot AndAlso (TrpReq - TrpTot > LimitingDiff) Then
            LimitingDiff = TrpReq - TrpTot
            LimitingField = "TrpTot"
        End If
        Dim ValReq As Decimal = BalancerRation._TotRec.ReqDataValues.ValReq
        Dim ValTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.ValTot < 0, 0, BalancerRation._TotRec.TotDataValues.ValTot)
        If ValReq > ValTot AndAlso (ValReq - ValTot > LimitingDiff) Then
            LimitingDiff = ValReq - ValTot
            LimitingField = "ValTot"
        End If

        ' If no amino acid is short, no feed is looked up or added.
        If LimitingDiff > 0 Then
            Dim AASrc As String = ""
            ' Reads the FeedRef set for 'AASrc'. The filter skips rows whose FeedRef is null or
            ' empty.
            AASrc = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='AASrc' AND FeedRef IS NOT NULL AND FeedRef<>''")

            ' With no source configured, the ration is left unchanged.
            If AASrc.Length = 0 Then Exit Sub
            ' AddFeed does nothing if the feed is already in the ration. In that case the feed's
            ' existing DMAmt is kept and the loop adds on top of it.
            AddFeed(FeedRef:=AASrc)
            Dim AAFeed As FeedRec
            ' Fetches the ration's own copy of the feed. The result is Nothing when AddFeed could
            ' not add it, for example when the ref is not in SetFeeds.
            AAFeed = BalancerRation._FeedInt.Feed(AASrc)
            If AAFeed Is Nothing Then Exit Sub
            'If the the Feed is NOT src for anything then let the user know and exit
            'ArgTot HisTot IleTot LeuTot PheTot ThrTot TrpTot ValTot
            If AAFeed("ArgPct").DataValue <= 0 And AAFeed("HisPct").DataValue <= 0 And AAFeed("IlePct").DataValue <= 0 And AAFeed("LeuPct").DataValue <= 0 And
                AAFeed("PhePct").DataValue <= 0 And AAFeed("ThrPct").DataValue <= 0 And AAFeed("TrpPct").DataValue <= 0 And AAFeed("ValPct").DataValue <= 0 Then
                MsgBox(Translation.Translate("Error.BalancerNoSource", "The selected balancer feed is not a source of") & " " & _
                Translation.Translate("Title.AA", "Amino Acids"), MsgBoxStyle.Exclamation, Translation.Translate("Error.Invalid", "Invalid"))
                Exit Sub
            End If
            Dim LimitsMet As Boolean = False
            ' When LimitAmt is not positive, this loop ends when every amino acid gap is
            ' closed or the feed has none of the amino acid that is most short.
            While LimitingDiff > 0
                ' Dropping the last three characters, "Tot", from LimitingField gives the percent
                ' field name. For example, "ThrTot" becomes "ThrPct".
                If AAFeed("LimitAmt").DataValue <= 0 And AAFeed(LimitingField.Substring(0, LimitingField.Length - 3) & "Pct").DataValue <= 0 Then Exit While
                ' The 0.01 look-ahead stops the loop one step before DMAmt would reach LimitAmt.
                ' Example: with LimitAmt 2 and DMAmt 1.99, 1.99 + 0.01 >= 2 holds, so DMAmt stays
                ' at 1.99.
                If AAFeed("DMAmt").DataValue + 0.01 >= AAFeed("LimitAmt").DataValue And AAFeed("LimitAmt").DataValue > 0 Then
                    LimitsMet = True
                    Exit While
                Else
                    ' Each pass adds a fixed 0.01 of dry matter. Closing a gap that needs 1.5
                    ' units therefore takes 150 passes, each with a full recalculation.
                    AAFeed("DMAmt").DataValue = AAFeed("DMAmt").DataValue + 0.01
                    'Recalculate the newly changed feed
                    Dim I As New CalcInt(BalancerRation, AAFeed, AAFeed("DMAmt"), ePropertyName.DataValue, ePropertyName.DMConcentration)

                    'ArgTot HisTot IleTot LeuTot PheTot ThrTot TrpTot ValTot
                    LimitingDiff = 0
                    ' Resetting and rescanning lets the target move to another amino acid as soon
                    ' as that one becomes the most short. The same tie and clamp rules as the
                    ' first scan apply.
                    LimitingField = ""
                    'Check each and update limitingamt for field
                    'ArgTot
                    ArgReq = BalancerRation._TotRec.ReqDataValues.ArgReq
                    ArgTot = IIf(BalancerRation._TotRec.TotDataValues.ArgTot < 0, 0, BalancerRation._TotRec.TotDataValues.ArgTot)
                    If ArgReq > ArgTot AndAlso (ArgReq - ArgTot > LimitingDiff) Then
                        LimitingDiff = ArgReq - ArgTot
                        LimitingField = "ArgTot"
                    End If
                    HisReq = BalancerRation._TotRec.ReqDataValues.HisReq
                    HisTot = IIf(BalancerRation._TotRec.TotDataValues.HisTot < 0, 0, BalancerRation._TotRec.TotDataValues.HisTot)
                    If HisReq > HisTot AndAlso (HisReq - HisTot > LimitingDiff) Then
                        LimitingDiff = HisReq - HisTot
                        LimitingField = "HisTot"
                    End If
                    IleReq = BalancerRation._TotRec.ReqDataValues.IleReq
                    IleTot = IIf(BalancerRation._TotRec.TotDataValues.IleTot < 0, 0, BalancerRation._TotRec.TotDataValues.IleTot)
                    If IleReq > IleTot AndAlso (IleReq - IleTot > LimitingDiff) Then
                        LimitingDiff = IleReq - IleTot
                        LimitingField = "IleTot"
                    End If
                    LeuReq = BalancerRation._TotRec.ReqDataValues.LeuReq
                    LeuTot = IIf(BalancerRation._TotRec.TotDataValues.LeuTot < 0, 0, BalancerRation._TotRec.TotDataValues.LeuTot)
                    If LeuReq > LeuTot AndAlso (LeuReq - LeuTot > LimitingDiff) Then
                        LimitingDiff = LeuReq - LeuTot
                        LimitingField = "LeuTot"
                    End If
                    PheReq = BalancerRation._TotRec.ReqDataValues.PheReq
                    PheTot = IIf(BalancerRation._TotRec.TotDataValues.PheTot < 0, 0, BalancerRation._TotRec.TotDataValues.PheTot)
                    If PheReq > PheTot AndAlso (PheReq - PheTot > LimitingDiff) Then
                        LimitingDiff = PheReq - PheTot
                        LimitingField = "PheTot"
                    End If
                    ThrReq = BalancerRation._TotRec.ReqDataValues.ThrReq
                    ThrTot = IIf(BalancerRation._TotRec.TotDataValues.ThrTot < 0, 0, BalancerRation._TotRec.TotDataValues.ThrTot)
                    If ThrReq > ThrTot AndAlso (ThrReq - ThrTot > LimitingDiff) Then
                        LimitingDiff = ThrReq - ThrTot
                        LimitingField = "ThrTot"
                    End If
                    TrpReq = BalancerRation._TotRec.ReqDataValues.TrpReq
                    TrpTot = IIf(BalancerRation._TotRec.TotDataValues.TrpTot < 0, 0, BalancerRation._TotRec.TotDataValues.TrpTot)
                    If TrpReq > TrpTot AndAlso (TrpReq - TrpTot > LimitingDiff) Then
                        LimitingDiff = TrpReq - TrpTot
                        LimitingField = "TrpTot"
                    End If
                    ValReq = BalancerRation._TotRec.ReqDataValues.ValReq
                    ValTot = IIf(BalancerRation._TotRec.TotDataValues.ValTot < 0, 0, BalancerRation._TotRec.TotDataValues.ValTot)
                    If ValReq > ValTot AndAlso (ValReq - ValTot > LimitingDiff) Then
                        LimitingDiff = ValReq - ValTot
                        LimitingField = "ValTot"
                    End If
                End If
                ' Zero means every amino acid is met, so the sub ends. Otherwise the next pass
                ' raises DMAmt again for whichever field is now limiting.
                If LimitingDiff <= 0 Then Exit Sub
            End While
        End If
        Exit Sub
ErrorHandler:
        ' Any runtime error in the sub lands here and is logged with the method name, error number
        ' and description. DMAmt changes made before the error stay in the ration.
        LogError("BalancerInterface.BalancerList.FinishAASrc Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Uses the same stepping as FinishAASrc, for lysine alone. It adds the lysine source, warns
    ''' and stops if the feed has no LysPct, then adds 0.01 DM per pass until LysTot reaches LysReq
    ''' or the LimitAmt look-ahead stops it.
    ''' </summary>
    Private Sub FinishLysSrc()
        On Error GoTo ErrorHandler
        Dim LysReq As Decimal = BalancerRation._TotRec.ReqDataValues.LysReq
        Dim LysTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.LysTot < 0, 0, BalancerRation._TotRec.TotDataValues.LysTot)
        If LysReq > LysTot Then
            Dim LysSrc As String = ""
            LysSrc = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='LysSrc' AND FeedRef IS NOT NULL AND FeedRef<>''")

            ' An unset lysine source leaves the ration as it is.
            If LysSrc.Length = 0 Then Exit Sub
            AddFeed(FeedRef:=LysSrc)
            Dim LFeed As FeedRec
            LFeed = BalancerRation._FeedInt.Feed(LysSrc)
            If LFeed Is Nothing Then Exit Sub
            ' A feed with no lysine could never close the gap, so the loop is never entered.
            If LFeed("LysPct").DataValue <= 0 Then
                MsgBox(Translation.Translate("Error.BalancerNoSource", "The selected balancer feed is not a source of") & " " & _
                Translation.Translate("Title.Lys", "Lysine"), MsgBoxStyle.Exclamation, Translation.Translate("Error.Invalid", "Invalid"))
                Exit Sub
            End If
            Dim LimitsMet As Boolean = False
            ' When LimitAmt is zero or less, only the requirement check below can end this loop.
            ' That check relies on each step raising LysTot.
            While LysReq > LysTot
                'Done to try and escape infinate loop
                If LFeed("DMAmt").DataValue + 0.01 >= LFeed("LimitAmt").DataValue And LFeed("LimitAmt").DataValue > 0 Then
                    LimitsMet = True
                    Exit While
                Else
                    LFeed("DMAmt").DataValue = LFeed("DMAmt").DataValue + 0.01
                    Dim I As New CalcInt(BalancerRation, LFeed, LFeed("DMAmt"), ePropertyName.DataValue, ePropertyName.DMConcentration)
                    'Recalculate the newly changed feed
                    LysReq = BalancerRation._TotRec.ReqDataValues.LysReq
                    ' Both the requirement and the total are re-read after the recalculation, so
                    ' the loop compares current values.
                    LysTot = IIf(BalancerRation._TotRec.TotDataValues.LysTot < 0, 0, BalancerRation._TotRec.TotDataValues.LysTot)
                End If
                ' Checked after every step so the loop exits as soon as the total catches up with
                ' the requirement.
                If LysReq <= LysTot Then
                    LimitsMet = True
                    Exit While
                End If
            End While
        End If

        Exit Sub
ErrorHandler:
        LogError("BalancerInterface.BalancerListFinisher.FinishLysSrc Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Mirrors FinishLysSrc for methionine, using the MetSrc setting, the MetPct field and the
    ''' MetReq/MetTot pair.
    ''' </summary>
    Private Sub FinishMetSrc()
        On Error GoTo ErrorHandler
        Dim MetReq As Decimal = BalancerRation._TotRec.ReqDataValues.MetReq
        Dim MetTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.MetTot < 0, 0, BalancerRation._TotRec.TotDataValues.MetTot)
        ' Nothing is looked up or added unless methionine is short.
        If MetReq > MetTot Then
            Dim MetSrc As String = ""
            MetSrc = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='MetSrc' AND FeedRef IS NOT NULL AND FeedRef<>''")

            If MetSrc.Length = 0 Then Exit Sub
            AddFeed(FeedRef:=MetSrc)
            Dim MFeed As FeedRec
            MFeed = BalancerRation._FeedInt.Feed(MetSrc)
            If MFeed Is Nothing Then Exit Sub
            If MFeed("MetPct").DataValue <= 0 Then
                MsgBox(Translation.Translate("Error.BalancerNoSource", "The selected balancer feed is not a source of") & " " & _
                Translation.Translate("Title.Met", "Methonine"), MsgBoxStyle.Exclamation, Translation.Translate("Error.Invalid", "Invalid"))
                Exit Sub
            End If
            Dim LimitsMet As Boolean = False
            While MetReq > MetTot
                'Done to try and escape infinate loop
                If MFeed("DMAmt").DataValue + 0.01 >= MFeed("LimitAmt").DataValue And MFeed("LimitAmt").DataValue > 0 Then
                    LimitsMet = True
                    Exit While
                Else
                    MFeed("DMAmt").DataValue = MFeed("DMAmt").DataValue + 0.01
                    ' Each pass again adds 0.01 DM and recalculates before MetTot is compared.
                    Dim I As New CalcInt(BalancerRation, MFeed, MFeed("DMAmt"), ePropertyName.DataValue, ePropertyName.DMConcentration)
                    'Recalculate the newly changed feed
                    MetReq = BalancerRation._TotRec.ReqDataValues.MetReq
                    MetTot = IIf(BalancerRation._TotRec.TotDataValues.MetTot < 0, 0, BalancerRation._TotRec.TotDataValues.MetTot)
                End If
                If MetReq <= MetTot Then
                    LimitsMet = True
                    Exit While
                End If
            End While
        End If
        Exit Sub
ErrorHandler:
        LogError("BalancerInterface.BalancerListFinisher.FinishMetSrc Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Sizes the fat source in one step. The whole fat gap goes to AddAmount, which estimates the
    ''' DM needed from a one-unit probe instead of stepping.
    ''' </summary>
    Private Sub FinishFatSrc()
        On Error GoTo ErrorHandler
        Dim FatReq As Decimal = BalancerRation._TotRec.ReqDataValues.FatReq
        Dim FatTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.FatTot < 0, 0, BalancerRation._TotRec.TotDataValues.FatTot)
        If FatReq > FatTot Then
            Dim FatSrc As String = ""
            FatSrc = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='FatSrc' AND FeedRef IS NOT NULL AND FeedRef<>''")

            If FatSrc.Length = 0 Then Exit Sub
            AddFeed(FeedRef:=FatSrc)
            Dim FFeed As FeedRec
            FFeed = BalancerRation._FeedInt.Feed(FatSrc)
            If FFeed Is Nothing Then Exit Sub

            ' Example: FatReq 50 with FatTot 20 asks AddAmount to supply 30 of FatTot.
            AddAmount(FFeed, "FatTot", FatReq - FatTot)

        End If
        Exit Sub
ErrorHandler:
        LogError("BalancerInterface.BalancerListFinisher.FinishFatSrc Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Acts only when both calcium and phosphorus are short. It sizes the combined source by the
    ''' smaller of the two gaps and leaves any remainder to FinishCaSrc and FinishPSrc.
    ''' </summary>
    Private Sub FinishCaPSrc()
        On Error GoTo ErrorHandler
        Dim ConstField As String = ""
        Dim LimitingAmt As Decimal = 0
        Dim CaReq As Decimal = BalancerRation._TotRec.ReqDataValues.CaReq
        Dim CaTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.CaTot < 0, 0, BalancerRation._TotRec.TotDataValues.CaTot)
        Dim PReq As Decimal = BalancerRation._TotRec.ReqDataValues.PReq
        Dim PTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.PTot < 0, 0, BalancerRation._TotRec.TotDataValues.PTot)
        ' If only one of the two is short, nothing happens here, and the single-nutrient step for
        ' that mineral handles it.
        If CaReq > CaTot And PReq > PTot Then
            ' A tie goes to calcium, because this test uses <= and the next one uses strict <.
            ' Example: a Ca gap of 4 and a P gap of 4 give "CaTot" with 4.
            If CaReq - CaTot <= PReq - PTot Then
                ConstField = "CaTot"
                LimitingAmt = (CaReq - CaTot)
            End If
            ' Example: a Ca gap of 5 and a P gap of 3 give ConstField "PTot" with LimitingAmt 3.
            If PReq - PTot < CaReq - CaTot Then
                ConstField = "PTot"
                LimitingAmt = (PReq - PTot)
            End If

            Dim CaPSrc As String = ""
            CaPSrc = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='CaPSrc' AND FeedRef IS NOT NULL AND FeedRef<>''")

            If CaPSrc.Length = 0 Then Exit Sub
            AddFeed(FeedRef:=CaPSrc)
            Dim CaPFeed As FeedRec
            CaPFeed = BalancerRation._FeedInt.Feed(CaPSrc)
            If CaPFeed Is Nothing Then Exit Sub

            ' ConstField is always set by this point, because both gaps are positive and one of
            ' the two branches above has run.
            AddAmount(CaPFeed, ConstField, LimitingAmt)

        End If
        Exit Sub
ErrorHandler:
        LogError("BalancerInterface.BalancerListFinisher.FinishCaPSrc Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Sizes the calcium source by the Ca gap left after FinishCaPSrc has run.
    ''' </summary>
    Private Sub FinishCaSrc()
        On Error GoTo ErrorHandler
        Dim CaReq As Decimal = BalancerRation._TotRec.ReqDataValues.CaReq
        Dim CaTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.CaTot < 0, 0, BalancerRation._TotRec.TotDataValues.CaTot)
        If CaReq > CaTot Then
            Dim CaSrc As String = ""
            CaSrc = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='CaSrc' AND FeedRef IS NOT NULL AND FeedRef<>''")

            If CaSrc.Length = 0 Then Exit Sub
            AddFeed(FeedRef:=CaSrc)
            Dim CaFeed As FeedRec
            CaFeed = BalancerRation._FeedInt.Feed(CaSrc)
            If CaFeed Is Nothing Then Exit Sub

            ' The amount passed is the remaining gap, for example CaReq 12 with CaTot 9 gives 3.
            AddAmount(CaFeed, "CaTot", CaReq - CaTot)

        End If
        Exit Sub
ErrorHandler:
        LogError("BalancerInterface.BalancerListFinisher.FinishCaSrc Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Sizes the phosphorus source by the P gap left after the combined CaP step.
    ''' </summary>
    Private Sub FinishPSrc()
        On Error GoTo ErrorHandler
        Dim PReq As Decimal = BalancerRation._TotRec.ReqDataValues.PReq
        Dim PTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.PTot < 0, 0, BalancerRation._TotRec.TotDataValues.PTot)
        If PReq > PTot Then
            Dim PSrc As String = ""
            PSrc = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='PSrc' AND FeedRef IS NOT NULL AND FeedRef<>''")

            If PSrc.Length = 0 Then Exit Sub
            AddFeed(FeedRef:=PSrc)
            Dim PFeed As FeedRec
            PFeed = BalancerRation._FeedInt.Feed(PSrc)
            If PFeed Is Nothing Then Exit Sub

            ' If this feed supplies no phosphorus, AddAmount shows the warning with the "Title.P"
            ' key.
            AddAmount(PFeed, "PTot", PReq - PTot)

        End If
        Exit Sub
ErrorHandler:
        LogError("BalancerInterface.BalancerListFinisher.FinishPSrc Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Sizes the magnesium source by its gap, using the same lookup, add and AddAmount pattern.
    ''' </summary>
    Private Sub FinishMgSrc()
        On Error GoTo ErrorHandler
        Dim MgReq As Decimal = BalancerRation._TotRec.ReqDataValues.MgReq
        Dim MgTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.MgTot < 0, 0, BalancerRation._TotRec.TotDataValues.MgTot)
        If MgReq > MgTot Then
            Dim MgSrc As String = ""
            MgSrc = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='MgSrc' AND FeedRef IS NOT NULL AND FeedRef<>''")

            If MgSrc.Length = 0 Then Exit Sub
            AddFeed(FeedRef:=MgSrc)
            Dim MFeed As FeedRec
            MFeed = BalancerRation._FeedInt.Feed(MgSrc)
            If MFeed Is Nothing Then Exit Sub

            ' AddAmount works in MgTot units and turns the gap into dry matter through its probe.
            AddAmount(MFeed, "MgTot", MgReq - MgTot)

        End If
        Exit Sub
ErrorHandler:
        LogError("BalancerInterface.BalancerListFinisher.FinishMgSrc Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Sizes the potassium source by the K gap.
    ''' </summary>
    Private Sub FinishKSrc()
        On Error GoTo ErrorHandler
        Dim KReq As Decimal = BalancerRation._TotRec.ReqDataValues.KReq
        Dim KTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.KTot < 0, 0, BalancerRation._TotRec.TotDataValues.KTot)
        If KReq > KTot Then
            Dim KSrc As String = ""
            KSrc = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='KSrc' AND FeedRef IS NOT NULL AND FeedRef<>''")

            If KSrc.Length = 0 Then Exit Sub
            AddFeed(FeedRef:=KSrc)
            Dim KFeed As FeedRec
            KFeed = BalancerRation._FeedInt.Feed(KSrc)
            If KFeed Is Nothing Then Exit Sub

            ' If adding one unit of this feed does not raise KTot, AddAmount leaves DMAmt
            ' unchanged.
            AddAmount(KFeed, "KTot", KReq - KTot)

        End If
        Exit Sub
ErrorHandler:
        LogError("BalancerInterface.BalancerListFinisher.FinishKSrc Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Sizes the sulfur source by the S gap.
    ''' </summary>
    Private Sub FinishSSrc()
        On Error GoTo ErrorHandler
        Dim SReq As Decimal = BalancerRation._TotRec.ReqDataValues.SReq
        Dim STot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.STot < 0, 0, BalancerRation._TotRec.TotDataValues.STot)
        If SReq > STot Then
            Dim SSrc As String = ""
            SSrc = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='SSrc' AND FeedRef IS NOT NULL AND FeedRef<>''")

            If SSrc.Length = 0 Then Exit Sub
            AddFeed(FeedRef:=SSrc)
            Dim SFeed As FeedRec
            SFeed = BalancerRation._FeedInt.Feed(SSrc)
            If SFeed Is Nothing Then Exit Sub

            ' STot is read after every earlier step, so sulfur already supplied by feeds added
            ' before it shrinks this amount.
            AddAmount(SFeed, "STot", SReq - STot)

        End If
        Exit Sub
ErrorHandler:
        LogError("BalancerInterface.BalancerListFinisher.FinishSSrc Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Sizes the chloride source by the Cl gap.
    ''' </summary>
    Private Sub FinishClSrc()
        On Error GoTo ErrorHandler
        ' The lower-case clReq member binds to the same member as ClReq, because VB name lookup
        ' ignores case.
        Dim ClReq As Decimal = BalancerRation._TotRec.ReqDataValues.clReq
        Dim ClTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.ClTot < 0, 0, BalancerRation._TotRec.TotDataValues.ClTot)
        If ClReq > ClTot Then
            Dim ClSrc As String = ""
            ClSrc = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='ClSrc' AND FeedRef IS NOT NULL AND FeedRef<>''")

            If ClSrc.Length = 0 Then Exit Sub
            AddFeed(FeedRef:=ClSrc)
            Dim ClFeed As FeedRec
            ClFeed = BalancerRation._FeedInt.Feed(ClSrc)
            If ClFeed Is Nothing Then Exit Sub

            AddAmount(ClFeed, "ClTot", ClReq - ClTot)

        End If
        Exit Sub
ErrorHandler:
        LogError("BalancerInterface.BalancerListFinisher.FinishClSrc Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Sizes the sodium source by the Na gap.
    ''' </summary>
    Private Sub FinishNaSrc()
        On Error GoTo ErrorHandler
        Dim NaReq As Decimal = BalancerRation._TotRec.ReqDataValues.NaReq
        Dim NaTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.NaTot < 0, 0, BalancerRation._TotRec.TotDataValues.NaTot)
        If NaReq > NaTot Then
            Dim NaSrc As String = ""
            NaSrc = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='NaSrc' AND FeedRef IS NOT NULL AND FeedRef<>''")

            If NaSrc.Length = 0 Then Exit Sub
            AddFeed(FeedRef:=NaSrc)
            Dim NaFeed As FeedRec
            NaFeed = BalancerRation._FeedInt.Feed(NaSrc)
            If NaFeed Is Nothing Then Exit Sub

            ' The Na gap is measured after FinishClSrc has run, so sodium added by the chloride
            ' source is already counted.
            AddAmount(NaFeed, "NaTot", NaReq - NaTot)

        End If
        Exit Sub
ErrorHandler:
        LogError("BalancerInterface.BalancerListFinisher.FinishNaSrc Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Sizes the trace mineral source by the iron gap alone. FeReq and FeTot are the only values
    ''' this step checks.
    ''' </summary>
    Private Sub FinishTMSrc()
        On Error GoTo ErrorHandler
        Dim FeReq As Decimal = BalancerRation._TotRec.ReqDataValues.FeReq
        Dim FeTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.FeTot < 0, 0, BalancerRation._TotRec.TotDataValues.FeTot)
        If FeReq > FeTot Then
            Dim TMSrc As String = ""
            TMSrc = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='TMSrc' AND FeedRef IS NOT NULL AND FeedRef<>''")

            If TMSrc.Length = 0 Then Exit Sub
            AddFeed(FeedRef:=TMSrc)
            Dim FeFeed As FeedRec
            FeFeed = BalancerRation._FeedInt.Feed(TMSrc)
            If FeFeed Is Nothing Then Exit Sub

            ' Other nutrients in this feed change as its DMAmt rises, but the amount added is
            ' chosen only to close the FeTot gap.
            AddAmount(FeFeed, "FeTot", FeReq - FeTot)

        End If
        Exit Sub
ErrorHandler:
        LogError("BalancerInterface.BalancerListFinisher.FinishTMSrc Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Sizes the selenium source by the Se gap.
    ''' </summary>
    Private Sub FinishSeSrc()
        On Error GoTo ErrorHandler
        Dim SeReq As Decimal = BalancerRation._TotRec.ReqDataValues.SeReq
        Dim SeTot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.SeTot < 0, 0, BalancerRation._TotRec.TotDataValues.SeTot)
        If SeReq > SeTot Then
            Dim SeSrc As String = ""
            SeSrc = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='SeSrc' AND FeedRef IS NOT NULL AND FeedRef<>''")

            If SeSrc.Length = 0 Then Exit Sub
            AddFeed(FeedRef:=SeSrc)
            Dim SeFeed As FeedRec
            SeFeed = BalancerRation._FeedInt.Feed(SeSrc)
            If SeFeed Is Nothing Then Exit Sub

            AddAmount(SeFeed, "SeTot", SeReq - SeTot)

        End If
        Exit Sub
ErrorHandler:
        LogError("BalancerInterface.BalancerListFinisher.FinishSeSrc Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Sizes the VitADSrc feed by the vitamin A gap only.
    ''' </summary>
    Private Sub FinishVitADSrc()
        On Error GoTo ErrorHandler
        Dim VitAReq As Decimal = BalancerRation._TotRec.ReqDataValues.VitAReq
        Dim VitATot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.VitATot < 0, 0, BalancerRation._TotRec.TotDataValues.VitATot)
        If VitAReq > VitATot Then
            Dim VitADSrc As String = ""
            VitADSrc = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='VitADSrc' AND FeedRef IS NOT NULL AND FeedRef<>''")

            If VitADSrc.Length = 0 Then Exit Sub
            AddFeed(FeedRef:=VitADSrc)
            Dim D3Feed As FeedRec
            D3Feed = BalancerRation._FeedInt.Feed(VitADSrc)
            If D3Feed Is Nothing Then Exit Sub

            ' The feed is scaled to close the VitATot gap, whatever it adds to other totals.
            AddAmount(D3Feed, "VitATot", VitAReq - VitATot)

        End If
        Exit Sub
ErrorHandler:
        LogError("BalancerInterface.BalancerListFinisher.FinishVitADSrc Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Sizes the vitamin E source by the VitE gap. This is the last step the constructor runs.
    ''' </summary>
    Private Sub FinishVitESrc()
        On Error GoTo ErrorHandler
        Dim VitEReq As Decimal = BalancerRation._TotRec.ReqDataValues.VitEReq
        Dim VitETot As Decimal = IIf(BalancerRation._TotRec.TotDataValues.VitETot < 0, 0, BalancerRation._TotRec.TotDataValues.VitETot)
        If VitEReq > VitETot Then
            Dim VitESrc As String = ""
            VitESrc = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='VitESrc' AND FeedRef IS NOT NULL AND FeedRef<>''")

            If VitESrc.Length = 0 Then Exit Sub
            AddFeed(FeedRef:=VitESrc)
            Dim EFeed As FeedRec
            EFeed = BalancerRation._FeedInt.Feed(VitESrc)
            If EFeed Is Nothing Then Exit Sub

            AddAmount(EFeed, "VitETot", VitEReq - VitETot)

        End If
        Exit Sub
ErrorHandler:
        LogError("BalancerInterface.BalancerListFinisher.FinishVitESrc Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Copies a feed from SetFeeds into the ration unless a feed with the same FeedRef is already
    ''' there. It then saves the ration's feed list.
    ''' </summary>
    Friend Sub AddFeed(ByVal FeedRef As String)
        On Error GoTo ErrorHandler
        ' Doubling single quotes keeps a ref that contains an apostrophe inside the SQL string
        ' literal.
        Dim FeedDV As DataView = Repository.ActiveRep.Database.DataView("SELECT * FROM SetFeeds WHERE FeedRef='" & FeedRef.Replace("'", "''") & "'")
        ' A ref missing from SetFeeds adds nothing. The caller's Feed lookup then returns Nothing
        ' and the caller exits.
        If FeedDV.Count > 0 Then
            For Each Rec As FeedRec In BalancerRation._FeedInt.Feeds
                ' This check stops a feed from being added twice when a source is already in the
                ' ration.
                If Rec("FeedRef").DataValue = FeedRef Then
                    Exit Sub
                End If
            Next Rec
            ' AddNew on the bound view starts a pending row that is committed by EndEdit below.
            Dim NewRow As DataRowView = BalancerRation._FeedInt.Bind.DataView.AddNew
            ' The new record is built with the ration's UOM interface and its RationID.
            Dim NewRec As New FeedRec(NewRow, BalancerRation._UOMInt, BalancerRation._RatRec("RationID").DataValue)
            ' The record joins Feeds only when CopyRecord reports success.
            If BalancerRation._FeedInt.CopyRecord(FeedDV(0), NewRec) Then BalancerRation._FeedInt.Feeds.Add(NewRec)
            ' Places the feed after all existing ones. For example, a current maximum of 7 gives
            ' FeedOrder 8.
            NewRec("FeedOrder").DataValue = BalancerRation._FeedInt.MaxFeedOrder("") + 1
            ' These are set after the copy, so they replace whatever MixID and MixRef the SetFeeds
            ' row held.
            NewRec("MixID").DataValue = -1
            NewRec("MixRef").DataValue = ""
            ' EndEdit commits the pending row so that the Update below includes it.
            NewRow.EndEdit()

            BalancerRation._FeedInt.Update()
        End If
        Exit Sub
ErrorHandler:
        LogError("BalancerInterface.BalancerListFinisher.AddFeed Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
    ''' <summary>
    ''' Raises a feed's DM so that the total named by ConstField in _TotRec rises by Amount. It
    ''' first measures how much that total changes when one unit of dry matter is added, then scales
    ''' from that rate, capped by the feed's LimitAmt.
    ''' </summary>
    Friend Sub AddAmount(ByRef FeedRec As FeedRec, ByRef ConstField As String, ByVal Amount As Decimal)
        On Error GoTo ErrorHandler
        Dim ReturnValue As Object
        Dim TotBefore As Decimal
        Dim addAmt As Decimal
        Dim FormerDMAmt As Decimal = FeedRec("DMAmt").DataValue
        ' The starting total is clamped at zero, the same way the callers clamp their totals.
        TotBefore = IIf(BalancerRation._TotRec(ConstField).DataValue < 0, 0, BalancerRation._TotRec(ConstField).DataValue)
        addAmt = 0
        ' Probe step: add one unit of dry matter and recalculate.
        FeedRec("DMAmt").DataValue = FeedRec("DMAmt").DataValue + 1
        ReturnValue = New CalcInt(BalancerRation, FeedRec, FeedRec("DMAmt"), ePropertyName.DataValue, ePropertyName.DMConcentration)

        ' The rise in the total from that single unit becomes the rate used for scaling.
        addAmt = BalancerRation._TotRec(ConstField).DataValue - TotBefore
        ' The probe unit is removed and the ration is recalculated, so the totals return to their
        ' starting values before the final amount is set.
        FeedRec("DMAmt").DataValue = FormerDMAmt
        ReturnValue = New CalcInt(BalancerRation, FeedRec, FeedRec("DMAmt"), ePropertyName.DataValue, ePropertyName.DMConcentration)
        ' A rise of zero or less means the feed adds none of this nutrient, so the user is warned
        ' and DMAmt stays at its former value.
        If addAmt > 0 Then
            ' This assumes every unit of DM adds the same addAmt. Example: a gap of 30 and a
            ' rise of 12 from the probe give AddMore = 2.5, so DMAmt ends at FormerDMAmt + 2.5.
            Dim AddMore As Decimal = Amount / addAmt
            ' LimitAmt caps the final DMAmt, FormerDMAmt plus AddMore, without removing DM already
            ' in the ration. A LimitAmt of zero or less leaves it uncapped.
            If FormerDMAmt + AddMore > FeedRec("LimitAmt").DataValue And FeedRec("LimitAmt").DataValue > 0 Then AddMore = Math.Max(0D, CDec(FeedRec("LimitAmt").DataValue) - FormerDMAmt)
            ' Example with the cap: FormerDMAmt 1, AddMore 2.5 and LimitAmt 3 give 3.5, which is
            ' more than 3. AddMore becomes 2 and DMAmt ends at 3.
            FeedRec("DMAmt").DataValue = FormerDMAmt + AddMore
            ' The final recalculation updates the ration totals with the new amount before the
            ' next step reads them.
            ReturnValue = New CalcInt(BalancerRation, FeedRec, FeedRec("DMAmt"), ePropertyName.DataValue, ePropertyName.DMConcentration)
        Else
            ' The title key drops "Tot" from ConstField. For example, "MgTot" looks up "Title.Mg"
            ' and falls back to the text "Mg".
            MsgBox(Translation.Translate("Error.BalancerNoSource", "The selected balancer feed is not a source of") & " " & _
            Translation.Translate("Title." & ConstField.Substring(0, ConstField.Length - 3), ConstField.Substring(0, ConstField.Length - 3)), MsgBoxStyle.Exclamation, Translation.Translate("Error.Invalid", "Invalid"))
        End If
        Exit Sub
ErrorHandler:
        ' Errors are logged under this method's name, and any DMAmt change made before the error
        ' is not undone.
        LogError("BalancerInterface.BalancerListFinisher.AddAmount Line " & Erl(), CStr(Err.Number), Err.Description)
    End Sub
End Class

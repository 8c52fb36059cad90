' Derives a feed's energy values, its per-nutrient costs, and the shares and totals of feed mixes.
' CalcFeedEnrg takes energies from user entries or the SetFeeds table. When the CalculateNel flag
' read from Rat is set, it instead computes them from TDNPct and FatPct. CalcFeedCost divides the
' cost amount by dry matter, nutrient percentages and NelEnr, so those must be current before it
' runs. CalcMix walks a mix tree: a child edit recomputes shares, sums, nutrients and cost, then
' climbs to the parent header, while a header edit rescales the children and recurses down into
' sub-mixes. Each routine sends errors to LogError with Err.Erl, the last numbered label reached.
Option Strict Off
Option Explicit On
Imports System.Collections.Generic

Partial Friend Class CalcInt

    '************************************************************
    'Very tempted to rewrite this - just makes the calcs easier
    '*********************************************************************
    Private Sub CalcFeedEnrg(ByRef Feed As iFeedRec, ByVal FieldName As String)
        On Error GoTo ErrorHandler
        Dim HasTDN As Boolean
        Dim TDNPct, MEPct, NetEn, NelKgPct As Decimal
        Dim DE, [ME], NE_m, NE_g, NE_l As Decimal

        Dim strName, feedRef As String
        With Feed
            HasTDN = False
            ' HasTDN stays False when Rat is Nothing, so the stored-value path below is taken.
            If Not Rat Is Nothing Then HasTDN = Rat.Item("CalculateNel").DataValue


            'Set the energy values to ensure the userentered values are set first
            If CType(Feed._FeedRec.Item("NegEnr"), iFieldNum)._UserValue <> -1 Then
                .NegEnr = CType(Feed._FeedRec.Item("NegEnr"), iFieldNum)._UserValue
            End If
            If CType(Feed._FeedRec.Item("NelEnr"), iFieldNum)._UserValue <> -1 Then
                .NelEnr = CType(Feed._FeedRec.Item("NelEnr"), iFieldNum)._UserValue
            End If
            If CType(Feed._FeedRec.Item("NemEnr"), iFieldNum)._UserValue <> -1 Then
                .NemEnr = CType(Feed._FeedRec.Item("NemEnr"), iFieldNum)._UserValue
            End If

            If HasTDN = False Then
                If CType(Feed._FeedRec.Item("NegEnr"), iFieldNum)._UserValue <> -1 Then
                    .NegEnr = CType(Feed._FeedRec.Item("NegEnr"), iFieldNum)._UserValue
                Else
                    ' With no user entry, the value is read from the SetFeeds row for this
                    ' FeedRef; single quotes are doubled so the reference stays one SQL string
                    ' literal.
                    .NegEnr = Repository.ActiveRep.Database.DataValue("SELECT NegEnr FROM SetFeeds WHERE FeedRef='" & .FeedRef.Replace("'", "''") & "'", 0)
                End If
                If CType(Feed._FeedRec.Item("NelEnr"), iFieldNum)._UserValue <> -1 Then
                    .NelEnr = CType(Feed._FeedRec.Item("NelEnr"), iFieldNum)._UserValue
                Else
                    .NelEnr = Repository.ActiveRep.Database.DataValue("SELECT NelEnr FROM SetFeeds WHERE FeedRef='" & .FeedRef.Replace("'", "''") & "'", 0)
                End If
                If CType(Feed._FeedRec.Item("NemEnr"), iFieldNum)._UserValue <> -1 Then
                    .NemEnr = CType(Feed._FeedRec.Item("NemEnr"), iFieldNum)._UserValue
                Else
                    .NemEnr = Repository.ActiveRep.Database.DataValue("SELECT NemEnr FROM SetFeeds WHERE FeedRef='" & .FeedRef.Replace("'", "''") & "'", 0)
                End If


            Else     'TDN and RE calculations
                Dim FAT As Decimal = 0
10:             If .FatPct > 3 Then
                    FAT = .FatPct - 1
                End If

11:             DE = .TDNPct * 0.918 * 0.04409 'Mcal/Kg
                ' The fat term adds 0.0046 per point of FatPct above 3 and nothing at or below it;
                ' TDNPct 70 with FatPct 3 gives DE ≈ 2.8332 and ME ≈ 2.4116, and FatPct 5 adds
                ' 0.0092.
                [ME] = DE * 1.01 - 0.45 + If(0.0046 * ((.FatPct) - 3) > 0, 0.0046 * ((.FatPct) - 3), 0)

                ' When the edited field is MEEnr or NelEnr, the other one is derived from it so
                ' the two stay linked; any other edit derives both from ME.
                If FieldName.ToUpper = "MEEnr".ToUpper Then

                    'Calculate NelEnr from MEEnr
                    Dim FeedNelEnr As Decimal = 0
12:                 FeedNelEnr = ((.MEEnr * 4.184) * 0.703 - 0.19) / 4.184
                    ' MEEnr 2 gives NelEnr ≈ 1.3606; results below zero are clamped to 0.
                    If FeedNelEnr < 0 Then
                        FeedNelEnr = 0
                    End If
                    .NelEnr = FeedNelEnr
                    Feed._FeedRec.Item("NelEnr").UseCalcValue()

                ElseIf FieldName.ToUpper = "NelEnr".ToUpper Then
                    'Calculate MEEnr from NelEnr
                    Dim FeedMEEnr As Decimal = 0
13:                 FeedMEEnr = (((.NelEnr * 4.184) + 0.19) / 0.703) / 4.184
                    ' At NelEnr 0 the formula would still give about 0.0646, so a non-positive
                    ' NelEnr forces MEEnr to 0.
                    If FeedMEEnr < 0 Or .NelEnr <= 0 Then FeedMEEnr = 0
                    .MEEnr = FeedMEEnr
                    Feed._FeedRec.Item("MEEnr").UseCalcValue()

                Else
                    Dim TempNel As Decimal = 0
                    Dim FMEEnr As Decimal = 0
14:                 TempNel = 0.703 * [ME] - 0.19
                    If TempNel < 0 Then TempNel = 0
                    .NelEnr = TempNel
                    ' MEEnr is rebuilt from the clamped NelEnr with the same inverse as the NelEnr
                    ' branch, not copied from ME, so both fields agree with that conversion; ME
                    ' 2.4116 gives NelEnr ≈ 1.5054.
                    FMEEnr = ((TempNel * 4.184) + 0.19) / 0.703 / 4.184
                    If FMEEnr < 0 Or TempNel <= 0 Then FMEEnr = 0
                    .MEEnr = FMEEnr
                End If

                Dim NEma As Decimal = 0
                'These could be simplified but they're from legacy and I don't want to confuse myself
15:             NEma = 1.37 * [ME] - (0.138 * ([ME] ^ 2)) + (0.0105 * ([ME] ^ 3)) - 1.12
                ' ME 2.4116 gives NEma ≈ 1.5286; a negative cubic result becomes 0.
                If NEma < 0 Then NEma = 0
16:             .NemEnr = NEma

                Dim NEg As Decimal = 0
17:             NEg = 1.42 * [ME] - (0.174 * ([ME] ^ 2)) + (0.0122 * ([ME] ^ 3)) - 1.65
                ' ME 2.4116 gives NEg ≈ 0.9337; this branch always overwrites NemEnr and NegEnr,
                ' including user values copied in above.
                If NEg < 0 Then NEg = 0
18:             .NegEnr = NEg
            End If

        End With

ExitProcedure:
        Exit Sub

ErrorHandler:
        ' Err.Erl reports the last numbered label passed (10 to 18), which locates the failing
        ' formula.
        LogError("CalcInt.CalcFeedNuts Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    Private Sub CalcFeedCost(ByRef Feed As iFeedRec)
        On Error GoTo ErrorHandler
        Dim strF As String
        With Feed
            ' The cost is spread over the kilograms in one cost unit; CostAmt 300 with a
            ' conversion result of 1000 gives 0.3. A zero conversion raises a division error that
            ' jumps to ErrorHandler and leaves the remaining cost fields unchanged.
            .CostAsFed = .CostAmt / ConvertUOMValue(1, .CostUOM, "kg", 15)

            ' With DMPct 50 the same example gives CostDM 0.6; every ratio below is guarded, so a
            ' zero or negative divisor yields 0.
            If .DMPct > 0 Then
21:             .CostDM = .CostAmt / ((ConvertUOMValue(1, .CostUOM, "kg", 15) * .DMPct) * 0.01)
            Else
22:             .CostDM = 0
            End If
            If .CPPct > 0 Then
23:             .CostCP = .CostDM / (.CPPct * 0.01)
            Else : .CostCP = 0
            End If
            If .NDFPct > 0 Then
24:             .CostNDF = .CostDM / (.NDFPct * 0.01)
            Else : .CostNDF = 0
            End If
            If .NelEnr > 0 Then
25:             .CostNel = .CostDM / .NelEnr
            Else : .CostNel = 0
            End If
            ' Met and Lys costs use their share of the undegraded protein fraction; MetPct 2 and
            ' RUPPct 40 turn CostDM 0.6 into 0.6 / 0.008 = 75.
            If .MetPct > 0 And .RUPPct > 0 Then
26:             .CostMet = .CostDM / ((.MetPct * 0.01) * .RUPPct * 0.01)
            Else : .CostMet = 0
            End If
            If .LysPct > 0 And .RUPPct > 0 Then
27:             .CostLys = .CostDM / ((.LysPct * 0.01) * .RUPPct * 0.01)
            Else : .CostLys = 0
            End If
            If .StarchPct > 0 Then
28:             .CostStarch = .CostDM / (.StarchPct * 0.01)
            Else : .CostStarch = 0
            End If
            If .SugarPct > 0 Then
29:             .CostSugar = .CostDM / (.SugarPct * 0.01)
            Else : .CostSugar = 0
            End If

            ' Only feeds flagged Purchase get a purchase cost, the per-kg as-fed cost times the
            ' as-fed amount.
            If .Purchase Then
30:             .CostPurchase = .CostAsFed * .AsFedAmt
            Else
31:             .CostPurchase = 0
            End If

        End With

ExitProcedure:
        Exit Sub
ErrorHandler:
        LogError("CalcInt.CalcFeedCost Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub CalcMix(ByRef Feed As iFeedRec, ByVal FieldName As String, Optional ByVal Action As HeaderAction = CalcInt.HeaderAction.None)
        On Error GoTo ErrorHandler
        If Feed Is Nothing Then Exit Sub
        Dim FeedHeader As iFeedRec
        Dim FeedMix As iFeedRec
        Dim FeedMixLst As List(Of iFeedRec) = GetMixLst(Feed)
        ' Created recomputes the whole mix; Updated pushes header changes down to children; the
        ' default None treats the edit as a child change and pushes it up.
        If Action = CalcInt.HeaderAction.Created Then
            CalcMixCons(FeedMixLst)
            CalcMixNuts(GetMixNut(Feed), Feed)
            CalcMixCost(FeedMixLst, Feed, FieldName)
        ElseIf Action = HeaderAction.Updated Then
            ' The header's new totals are split across the children by their current shares before
            ' each child is recalculated.
            If FieldName.ToUpper = "AsFedAmt".ToUpper Or FieldName.ToUpper = "DMAmt".ToUpper Or FieldName.ToUpper = "DMPct".ToUpper Then
                CalcMixCons(FeedMixLst, Feed.AsFedAmt, Feed.DMAmt)
                ' Leaf feeds are recalculated before sub-mix headers so each sub-mix works from
                ' current child values.
                For Each FeedMix In GetMixLst(Feed)   'Calculate all non-mixed first so I can guarantee things can be calculated up the chain
                    If Not FeedMix.FeedMixed Then
                        CalcFeed(FeedMix, FieldName)
                    End If
                Next
                'Now chain down
                For Each FeedHeader In GetMixLst(Feed)
                    If FeedHeader.FeedMixed Then
                        CalcMix(FeedHeader, FieldName, HeaderAction.Updated)
                    End If
                Next
            End If
            'Updated headers also passdown costs and are recalcs
            If FieldName.ToUpper = "CostAmt".ToUpper Or FieldName.ToUpper = "CostUOM".ToUpper Then
                CalcMixCost(FeedMixLst, Feed, FieldName)
            End If
        Else
            ' A child's amount edit recomputes shares, then sums the children back into the
            ' header.
            If FieldName.ToUpper = "AsFedAmt".ToUpper Or FieldName.ToUpper = "DMAmt".ToUpper Or FieldName.ToUpper = "DMPct".ToUpper Then
                CalcMixCons(FeedMixLst)
                CalcMixAmts(FeedMixLst, Feed)
            End If
            'Regardless hits on mix
            CalcMixNuts(GetMixNut(Feed), Feed)
            CalcMixCost(FeedMixLst, Feed, FieldName)

            'Pass it to the feed header if applicable
            FeedHeader = GetMixHdr(Feed)
            If Not FeedHeader Is Nothing Then
                CalcMix(FeedHeader, FieldName)
            End If
        End If
ExitProcedure:
        Exit Sub
ErrorHandler:
        LogError("CalcInt.CalcMix Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub CalcMixCons(ByRef MixLst As List(Of iFeedRec), Optional ByVal AFTot As Decimal = -1, Optional ByVal DMTot As Decimal = -1)
        On Error GoTo ErrorHandler


        Dim TotDM, TotAF As Decimal
        TotAF = 0
        TotDM = 0

        ' The totals are summed first because each share needs the full total.
        For Each FeedMix As iFeedRec In MixLst
            TotAF = TotAF + FeedMix.AsFedAmt
            TotDM = TotDM + FeedMix.DMAmt
        Next
        For Each FeedMix As iFeedRec In MixLst
            ' Children with AsFedAmt 30 and 70 get AsFedCon 30 and 70. A zero total leaves the
            ' shares unchanged.
            If TotAF > 0 Then FeedMix.AsFedCon = (FeedMix.AsFedAmt / TotAF) * 100
            If TotDM > 0 Then FeedMix.DMCon = (FeedMix.DMAmt / TotDM) * 100
            'Only update the amounts if you're working with percent
            If AFTot <> -1 Then
                ' Passing AFTot 200 then rescales those children to 60 and 140; the -1 default
                ' leaves the amounts alone.
                FeedMix.AsFedAmt = AFTot * FeedMix.AsFedCon * 0.01
            End If
            If DMTot <> -1 Then
                FeedMix.DMAmt = DMTot * FeedMix.DMCon * 0.01
            End If
        Next

ExitProcedure:
        Exit Sub
ErrorHandler:
        LogError("CalcInt.CalcMixCons Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    Private Sub CalcMixAmts(ByRef MixLst As List(Of iFeedRec), ByRef Feed As iFeedRec)
        'Sum the amounts from the mix and run parent mix (but only if necessary)
        On Error GoTo ErrorHandler

        Dim dblDM, dblAF As Decimal
        dblDM = 0
        dblAF = 0
        For Each FeedMix As iFeedRec In MixLst
            dblDM = dblDM + FeedMix.DMAmt
            dblAF = dblAF + FeedMix.AsFedAmt
        Next
        Feed.DMAmt = dblDM
        Feed.AsFedAmt = dblAF
        ' DM 40 of as-fed 100 gives DMPct 40; with no as-fed total the previous DMPct is kept.
        If dblAF > 0 Then Feed.DMPct = (dblDM / dblAF) * 100

ExitProcedure:
        Exit Sub
ErrorHandler:
        LogError("CalcInt.CalcMixAmts Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub


End Class

' Balances a ration by repeatedly changing the DMAmt of feeds held in the shared BalancerData, so
' that each constraint's value moves toward its minimum, requirement or maximum. Creating an
' instance runs Balance. Balance prepares the feeds, then calls the search, recovery, trimming and
' improvement stages in a fixed order, and stops as soon as BalancerHalt is set. Each step method
' scores candidate feeds with CalculateSqrDeviation and applies only the best-scoring change
' before it scores again. The Iterations field is shared by the search and improvement loops, and
' SolutionCount measured against BalancerSolutionCount can end both loops.
Option Strict Off
Imports System.Windows.Forms
''' <summary>
''' The class keeps no state except the iteration counter. The feed amounts, constraints and stored
''' results it reads and changes are all reached through BalancerData.
''' </summary>
Friend Class LeastSquaredDeviationSolver
    ''' <summary>
    ''' Counts loop passes across the whole run and is never reset here. ImproveSolution therefore
    ''' starts from the count FindSolution left behind. For example, with BalancerIterations = 20,
    ''' FindSolution stops at 20, and ImproveSolution then runs one pass, reaches 21 and stops
    ''' because 21 &gt; 20.
    ''' </summary>
    Private Iterations As Integer = 0
    ''' <summary>
    ''' The whole balance runs inside the constructor, so constructing the object is the call that
    ''' does the work. ResetFeeds is passed straight on to Balance.
    ''' </summary>
    Friend Sub New(Optional ByVal ResetFeeds As Boolean = True)
        Call Me.Balance(ResetFeeds)
    End Sub
    Public Sub Dispose()
    End Sub
    ''' <summary>
    ''' Runs six stages in order. After each stage, pending window messages are processed and
    ''' BalancerHalt is checked; a halt disposes frmRun and skips the rest. FinalizeSolution runs
    ''' twice: once after the search, and once after ConstrainSolution and ImproveSolution have
    ''' moved the amounts again.
    ''' </summary>
    Friend Sub Balance(Optional ByVal ResetFeeds As Boolean = True)
        On Error GoTo L0
        ' With ResetFeeds the starting amounts come from BalancerData.ResetFeeds. Without it, the
        ' feeds' current amounts are kept and only trimmed.
        If ResetFeeds Then
            Call BalancerData.ResetFeeds()
        Else
            ' Trims the existing amounts toward the target of each feed's Remove range, scored
            ' against requirements and with no cost weighting. The search then begins from the
            ' current ration rather than from reset feeds.
            Call Me.RemoveFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, False, eCostMethod.DMCost)
        End If
        ' DoEvents handles pending window messages before BalancerHalt is read, so the form stays
        ' responsive between the long stages.
        Application.DoEvents()
        If BalancerHalt Then
            frmRun.Dispose()
            Exit Sub
        End If
        ' Builds candidate rations, counting toward SolutionCount, until the iteration or solution
        ' limit is reached.
        Call Me.FindSolution()
        Application.DoEvents()
        If BalancerHalt Then
            frmRun.Dispose()
            Exit Sub
        End If
        ' Runs only when the search produced no counted solution. The stored result with the
        ' lowest deviation that breaks no maximum is then copied back into the feeds.
        If BalancerData.SolutionCount = 0 Then
            Call Me.LoadBestSolution()
        End If
        Application.DoEvents()
        If BalancerHalt Then
            frmRun.Dispose()
            Exit Sub
        End If
        ' Trims surplus from the most expensive feeds first, before the maximum-repair stage.
        Call Me.FinalizeSolution()
        Application.DoEvents()
        If BalancerHalt Then
            frmRun.Dispose()
            Exit Sub
        End If
        ' Forces every constraint back to its maximum or below before the cost-weighted
        ' improvement passes begin.
        Call Me.ConstrainSolution()
        Application.DoEvents()
        If BalancerHalt Then
            frmRun.Dispose()
            Exit Sub
        End If
        ' Continues with the Iterations count left by FindSolution, so a search that used up the
        ' limit leaves room for only one improvement pass.
        Call Me.ImproveSolution()
        Application.DoEvents()
        If BalancerHalt Then
            frmRun.Dispose()
            Exit Sub
        End If
        Call Me.FinalizeSolution()
        Application.DoEvents()
        If BalancerHalt Then
            frmRun.Dispose()
            Exit Sub
        End If
        Exit Sub
' Any runtime error in a stage lands here, so the later stages are skipped. Err.Erl reports the
' numbered line that failed.
L0:
        Call LogError("BalancerInterface.LeastSquaredDeviationSolver.Balance Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Greedy search in two phases. First comes a fixed sequence of whole-ration adds and removes
    ''' against minimums, targets and maximums. Then a loop alternates single-feed swaps aimed at
    ''' the constraint furthest from its bound with broad add/remove sweeps. Every step ends with a
    ''' halt check that returns at once.
    ''' </summary>
    Private Sub FindSolution()
        On Error GoTo L0
        Dim Forage As iBalancerSelection
        Dim Grain As iBalancerSelection
        Dim InBalance As Boolean = False

        ' First fills toward each feed's Add-range minimum. Feeds are scored by squared distance
        ' to the requirements, multiplied by dry-matter cost, so cheap feeds that move the ration
        ' toward the requirements are taken first.
        Call Me.AddFeeds(eConstraintTarget.MinAmt, False, eDeviationMethod.UseRequirement, True, eCostMethod.DMCost)
        Application.DoEvents()
        If BalancerHalt Then Exit Sub

        ' Fills toward the Add-range targets, using the same requirement-based, cost-weighted
        ' scoring.
        Call Me.AddFeeds(eConstraintTarget.TarAmt, False, eDeviationMethod.UseRequirement, True, eCostMethod.DMCost)
        Application.DoEvents()
        If BalancerHalt Then Exit Sub

        ' Adds up to the Add-range maximums, but scores against the constraint bounds. Feeds that
        ' keep constraints inside their min–max window therefore score zero deviation and win
        ' regardless of cost weighting.
        Call Me.AddFeeds(eConstraintTarget.MaxAmt, False, eDeviationMethod.UseConstraintBounds, True, eCostMethod.DMCost)
        Application.DoEvents()
        If BalancerHalt Then Exit Sub

        ' Pulls back toward the Remove-range targets, again scored against the bounds and weighted
        ' by cost.
        Call Me.RemoveFeeds(eConstraintTarget.TarAmt, False, eDeviationMethod.UseConstraintBounds, True, eCostMethod.DMCost)
        Application.DoEvents()
        If BalancerHalt Then Exit Sub

        ' Unlike the earlier steps, this and the following add ignore cost and pick purely by
        ' deviation.
        Call Me.RemoveFeeds(eConstraintTarget.MinAmt, False, eDeviationMethod.UseConstraintBounds, False, eCostMethod.DMCost)
        Application.DoEvents()
        If BalancerHalt Then Exit Sub

        Call Me.AddFeeds(eConstraintTarget.TarAmt, False, eDeviationMethod.UseRequirement, False, eCostMethod.DMCost)
        Application.DoEvents()
        If BalancerHalt Then Exit Sub

        ' Re-checks the ration after the opening sequence and before the loop starts.
        InBalance = BalancerData.VerifySolution()

        Forage = New iBalancerSelection
        Grain = New iBalancerSelection

        ' Each pass has the same pattern: a swap, a broad remove, a broad add, then a verify. It
        ' is repeated for minimums, maximums and targets, then a paired swap, then an optional
        ' deep repair. Forage and Grain are renewed at the start of each swap group, so a feed
        ' excluded in one group can be chosen again in the next.
        Do
            Forage = New iBalancerSelection
            Grain = New iBalancerSelection

            ' Adds one feed for the constraint with the largest percentage shortfall below its
            ' minimum. If the change is applied, the selection is written back into Forage.
            Call Me.SwapFeeds(eBalanceOperation.Add, Forage,
                              eConstraintTarget.MinAmt, False,
                              eDeviationMethod.UseConstraintBounds, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            ' Removes toward the Remove-range targets, scored against the bounds and without cost,
            ' to undo any overshoot the swap caused.
            Call Me.RemoveFeeds(eConstraintTarget.TarAmt, False,
                             eDeviationMethod.UseConstraintBounds,
                             False, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            ' Refills toward targets with ConstrainBounds set, so the ranges FeedAvailable returns
            ' are computed with that restriction.
            Call Me.AddFeeds(eConstraintTarget.TarAmt, True,
                              eDeviationMethod.UseRequirement, False, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            InBalance = BalancerData.VerifySolution()

            ' Removes one feed for the constraint most over its maximum. The chosen feed is stored
            ' in Grain. Grain is not renewed before the target swap below, so that swap skips this
            ' feed.
            Call Me.SwapFeeds(eBalanceOperation.Remove, Grain,
                              eConstraintTarget.MaxAmt, False,
                               eDeviationMethod.UseConstraintBounds,
                              eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            ' Refills toward the targets, scored against the bounds, after the removal swap.
            Call Me.AddFeeds(eConstraintTarget.TarAmt, False,
                               eDeviationMethod.UseConstraintBounds, False, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            ' Then trims toward the targets, scored against the requirements.
            Call Me.RemoveFeeds(eConstraintTarget.TarAmt, True,
                                eDeviationMethod.UseRequirement, False, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            InBalance = BalancerData.VerifySolution()

            Forage = New iBalancerSelection
            Grain = New iBalancerSelection

            ' Same add-swap pattern, now measured against each constraint's requirement rather
            ' than its minimum. Forage was just renewed, so no feed is excluded.
            Call Me.SwapFeeds(eBalanceOperation.Add, Forage,
                                eConstraintTarget.TarAmt, False,
                                 eDeviationMethod.UseConstraintBounds, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            Call Me.RemoveFeeds(eConstraintTarget.TarAmt, False,
                              eDeviationMethod.UseConstraintBounds, False,
                              eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            Call Me.AddFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, False, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            InBalance = BalancerData.VerifySolution()

            ' Removal swap against requirements. If the swap at the earlier Grain step applied a
            ' change, that feed is skipped here.
            Call Me.SwapFeeds(eBalanceOperation.Remove, Grain,
                               eConstraintTarget.TarAmt, False,
                                eDeviationMethod.UseConstraintBounds,
                              eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            Call Me.AddFeeds(eConstraintTarget.TarAmt, False, eDeviationMethod.UseConstraintBounds, False, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            Call Me.RemoveFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, False, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            InBalance = BalancerData.VerifySolution()

            Forage = New iBalancerSelection
            Grain = New iBalancerSelection

            ' Add and remove swaps run back to back with bounds restricted. Each has its own fresh
            ' selection, so the feed added here can still be removed by the next call.
            Call Me.SwapFeeds(eBalanceOperation.Add, Forage, eConstraintTarget.MinAmt, True, eDeviationMethod.UseConstraintBounds, eCostMethod.DMCost)
            Call Me.SwapFeeds(eBalanceOperation.Remove, Grain, eConstraintTarget.MaxAmt, True, eDeviationMethod.UseConstraintBounds, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            InBalance = BalancerData.VerifySolution()

            ' A final requirement-scored add and remove settle the amounts before the repair
            ' check.
            Call Me.AddFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, False, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            Call Me.RemoveFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, False, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            InBalance = BalancerData.VerifySolution()

            ' The deep repair runs once more than half of BalancerIterations has been used, or
            ' while AbsoluteDeviation exceeds 75% of RequirementDeviation. For example, with
            ' BalancerIterations = 40 it starts once Iterations reaches 21, because the counter
            ' only rises at the end of each pass.
            If Iterations > (BalancerIterations * 0.5) Or BalancerData.AbsoluteDeviation > (BalancerData.RequirementDeviation * 0.75) Then
                Forage = New iBalancerSelection
                Grain = New iBalancerSelection
                ' A bounds-scored remove then add resets the ration before the repeated swaps.
                Call Me.RemoveFeeds(eConstraintTarget.TarAmt, False, eDeviationMethod.UseConstraintBounds, False, eCostMethod.DMCost)
                Application.DoEvents()
                If BalancerHalt Then Exit Sub

                Call Me.AddFeeds(eConstraintTarget.TarAmt, False, eDeviationMethod.UseConstraintBounds, False, eCostMethod.DMCost)
                Application.DoEvents()
                If BalancerHalt Then Exit Sub

                ' Repeats a remove-over-maximum swap and an add-under-minimum swap once per
                ' constraint, so 5 constraints give 10 swap calls. Both calls share Forage, so
                ' each swap that applies a change makes the next call skip that feed.
                For C As Integer = 0 To BalancerData.AllConstraints.Count - 1
                    Call Me.SwapFeeds(eBalanceOperation.Remove, Forage, eConstraintTarget.MaxAmt, False, eDeviationMethod.UseConstraintBounds, eCostMethod.DMCost)
                    Call Me.SwapFeeds(eBalanceOperation.Add, Forage, eConstraintTarget.MinAmt, False, eDeviationMethod.UseConstraintBounds, eCostMethod.DMCost)
                    Application.DoEvents()
                    If BalancerHalt Then Exit Sub
                Next

                ' Bounds-scored add and remove with restricted ranges tidy up after the repeated
                ' swaps.
                Call Me.AddFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseConstraintBounds, False, eCostMethod.DMCost)
                Application.DoEvents()
                If BalancerHalt Then Exit Sub

                Call Me.RemoveFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseConstraintBounds, False, eCostMethod.DMCost)
                Application.DoEvents()
                If BalancerHalt Then Exit Sub

                InBalance = BalancerData.VerifySolution()

                ' Operation starts as ReplaceForageWithGrain, so the check below always passes.
                ' SwapNDF runs on every repair pass, forage-to-grain unless the second test picks
                ' grain-to-forage.
                Dim Operation As eSolveMethod = eSolveMethod.ReplaceForageWithGrain
                Dim NDFTot As iBalancerConst = BalancerData.Constraint("NDFTot")
                Dim NDFForTot As iBalancerConst = BalancerData.Constraint("NDFForTot")

                ' Both sides are rounded to NDFTot.Precision, including the NDFForTot values. For
                ' example, an NDFTot minimum of 28 and a value of 30.5 passes the first half,
                ' because 30.5 ≤ 28 × 1.1 = 30.8.
                If Math.Round(NDFTot.ConstValue, NDFTot.Precision) <= Math.Round(NDFTot.ConstMin, NDFTot.Precision) * 1.1 And
                Math.Round(NDFForTot.ConstValue, NDFTot.Precision) >= Math.Round(NDFForTot.ConstMax, NDFTot.Precision) * 0.9 Then
                    Operation = eSolveMethod.ReplaceForageWithGrain
                End If

                ' Selects grain-to-forage when NDFTot is at least 10% above its maximum and
                ' NDFForTot is at most 90% of its minimum. For example, with a maximum of 35 the
                ' NDFTot value must reach 38.5. This test runs after the previous one, so it wins
                ' when both hold.
                If Math.Round(NDFTot.ConstValue, NDFTot.Precision) >= Math.Round(NDFTot.ConstMax, NDFTot.Precision) * 1.1 And
                Math.Round(NDFForTot.ConstValue, NDFTot.Precision) <= Math.Round(NDFForTot.ConstMin, NDFTot.Precision) * 0.9 Then
                    Operation = eSolveMethod.ReplaceGrainWithForage
                End If

                If Operation = eSolveMethod.ReplaceForageWithGrain Or Operation = eSolveMethod.ReplaceGrainWithForage Then
                    Dim NDFForage As New iBalancerSelection
                    Dim NDFGrain As New iBalancerSelection
                    ' The new, empty selections mean no forage or grain is excluded from the NDF
                    ' swap on this pass.
                    Call Me.SwapNDF(Operation, NDFForage, NDFGrain, eConstraintTarget.TarAmt, False, eDeviationMethod.UseConstraintBounds, eCostMethod.DMCost)
                End If

            End If

            ' Do…Loop Until tests at the bottom, so at least one pass runs even when
            ' BalancerIterations is 0. The loop ends when Iterations reaches BalancerIterations or
            ' SolutionCount reaches BalancerSolutionCount.
            Iterations += 1

        Loop Until Iterations >= BalancerIterations Or BalancerData.SolutionCount >= BalancerSolutionCount

        Exit Sub
L0:
        Call LogError("BalancerInterface.LeastSquaredDeviationSolver.FindSolution Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Recovers a ration from the stored results. It sorts AllResults by deviation, lowest first,
    ''' and takes the first result in which no constraint value is above its maximum. Minimums are
    ''' not checked, and values are compared unrounded. If no result qualifies, the feeds keep their
    ''' current amounts.
    ''' </summary>
    Private Sub LoadBestSolution()
        On Error GoTo L0
        Dim L As List(Of iBalancerResult)
        Dim R As iBalancerResult = Nothing

        L = BalancerData.SortResults(eSortMethod.byDeviation, eSortOrder.LowestToHighest, BalancerData.AllResults)

        Dim InViolation As Boolean
        Dim Calc As Object
        ' Because the list is sorted ascending, the first result that passes is the
        ' lowest-deviation one that stays within the maximums.
        For Each R1 As iBalancerResult In L
            InViolation = False
            For Each C As iConstResult In R1.ConstResults
                If C.ConstValue > C.ConstMax Then
                    InViolation = True
                    Exit For
                End If
            Next
            If InViolation = False Then
                R = R1
                Exit For
            End If
        Next


        ' This means a result was found, and only then are the feed amounts overwritten.
        If R Is Nothing = False Then
            For Each F As iFeedResult In R.FeedResults
                ' Each feed in the chosen result sets the amount of the BalancerData feed with the
                ' same FeedRef.
                BalancerData.Feed(F.FeedRef).DMAmt = F.DMAmt
                ' A CalcInt is built from BalancerRation, the feed record and that record's DMAmt
                ' entry, right after the amount is set. Calc is replaced on each feed.
                Calc = New CalcInt(BalancerRation, F.FeedRecord, F.FeedRecord("DMAmt"), ePropertyName.DataValue, ePropertyName.DMConcentration)
            Next F
        End If

        Exit Sub
L0:
        Call LogError("BalancerInterface.LeastSquaredDeviationSolver.LoadBestSolution Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Loops until no constraint exceeds its maximum, applying one MaxAmt-targeted removal sweep
    ''' per pass, or until the user halts.
    ''' </summary>
    Private Sub ConstrainSolution()
        On Error GoTo L0
        Dim InViolation As Boolean = False
        ' This repeats until every constraint is at or below its maximum, rounded to Precision as
        ' VerifySolution compares, or the user halts. Minimums are not checked, and each pass
        ' cuts feeds toward MaxAmt.
        Do
            InViolation = False
            For Each C As iBalancerConst In BalancerData.AllConstraints
                ' Rounding both sides to the constraint's Precision means small excesses count as
                ' met. For example, with Precision 1 a value of 20.04 against a maximum of 20.0
                ' gives 20.0 > 20.0, which is false.
                If Math.Round(C.ConstValue, C.Precision) > Math.Round(C.ConstMax, C.Precision) Then
                    InViolation = True
                    Exit For
                End If
            Next
            If InViolation = True Then
                ' Removal is scored against the constraint bounds, without cost, so the feeds that
                ' bring constraints back inside their windows are cut first.
                Call Me.RemoveFeeds(eConstraintTarget.MaxAmt, False, eDeviationMethod.UseConstraintBounds, False, eCostMethod.DMCost)
            End If
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

        Loop Until InViolation = False
        Exit Sub
L0:
        Call LogError("BalancerInterface.LeastSquaredDeviationSolver.ConstrainSolution Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Cost-focused refinement that uses as-fed cost rather than dry-matter cost. Each pass fills
    ''' up to the Add-range maximum, then trims to target; then trims to the Remove-range minimum
    ''' and refills to target. Every step is weighted by cost so cheaper feeds are preferred.
    ''' </summary>
    Private Sub ImproveSolution()
        On Error GoTo L0
        Dim InBalance As Boolean = False

        Do
            ' Filling all the way to the maximum first and then trimming back lets cheaper feeds
            ' take the place of dearer ones before the amounts settle on target.
            Call Me.AddFeeds(eConstraintTarget.MaxAmt, True, eDeviationMethod.UseRequirement, True, eCostMethod.AsFedCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            Call Me.RemoveFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, True, eCostMethod.AsFedCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            ' A verify sits between the two halves, so each half-pass can be checked on its own.
            InBalance = BalancerData.VerifySolution()
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            ' These two calls run the mirror order, shrinking to the minimum before refilling, so
            ' both directions of change are tried in each pass.
            Call RemoveFeeds(eConstraintTarget.MinAmt, True, eDeviationMethod.UseRequirement, True, eCostMethod.AsFedCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            Call AddFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, True, eCostMethod.AsFedCost)
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            InBalance = BalancerData.VerifySolution()
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            ' This loop ends when Iterations is greater than BalancerIterations, not equal to it.
            ' That allows exactly one pass when FindSolution has already reached the limit.
            Iterations += 1

        Loop Until BalancerData.SolutionCount >= BalancerSolutionCount Or Iterations > BalancerIterations
        Exit Sub
L0:
        Call LogError("BalancerInterface.LeastSquaredDeviationSolver.ImproveSolution Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' One pass over the feeds, ordered from highest to lowest as-fed cost. Each feed gives up the
    ''' target amount of its bounds-restricted Remove range, but only when it holds more than that
    ''' amount. The most expensive feeds are therefore trimmed first, and each feed is visited once.
    ''' </summary>
    Private Sub FinalizeSolution()
        On Error GoTo L0
        Dim Removed As Boolean = False
        Dim L As List(Of iBalancerFeed)
        Dim R As iBalancerRange
        Dim Verified As Boolean

        L = BalancerData.SortFeeds(eSortMethod.byAsFedCost, eSortOrder.HighestToLowest)
        For Each F As iBalancerFeed In L
            R = BalancerData.FeedAvailable(F, eBalanceOperation.Remove, RestrictBounds:=True)
            ' R.TarAmt is negative for a removal. For example, with DMAmt 3.0 and TarAmt -1.2 the
            ' feed drops to 1.8. With TarAmt -3.5 the feed is left alone, because it holds less
            ' than the removal.
            If R.TarAmt < 0 And F.DMAmt > Math.Abs(R.TarAmt) Then
                Removed = True
                F.DMAmt = F.DMAmt + R.TarAmt
            End If
            Application.DoEvents()
            If BalancerHalt Then Exit Sub
        Next F

        ' Verification runs only when at least one feed was trimmed.
        If Removed Then
            Verified = BalancerData.VerifySolution()
        End If
        Exit Sub
L0:
        Call LogError("BalancerInterface.LeastSquaredDeviationSolver.FinalizeSolution Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Greedy filler. In each round it scores every feed's Add-range amount and applies only the
    ''' single best addition. StartPercent, passed as both percent arguments to FeedAvailable,
    ''' widens by 2 each round from 10 up to 100. The method finishes once it is at 100 and a round
    ''' adds nothing worth applying.
    ''' </summary>
    Private Sub AddFeeds(ByVal ConstraintTarget As eConstraintTarget,
                         ByVal ConstrainBounds As Boolean,
                         ByVal DeviationMethod As eDeviationMethod,
                         ByVal UseCostEffect As Boolean,
                         ByVal CostMethod As eCostMethod)
        On Error GoTo L0
        Dim Finished As Boolean = False
        Dim StartPercent As Integer = 10
        Dim StepPercent As Integer = 2

        Finished = False
        StartPercent = 10
        Do
            Dim NewTest As New iBalancerSelection
            ' A Factor of -1 marks that no candidate has been taken yet. Any real ratio then wins
            ' the first comparison.
            NewTest.Factor = -1
            ' Ranges are requested with the current StartPercent, so early rounds offer small
            ' increments and later rounds larger ones.
            For Each F As iBalancerFeed In BalancerData.AllFeeds
                '''''''''''''''''''''''''''''''''''''''''''''' GET RANGE
                Dim R As iBalancerRange = BalancerData.FeedAvailable(F, eBalanceOperation.Add, ConstrainBounds, StartPercent, StartPercent)
                '''''''''''''''''''''''''''''''''''''''''''''' GET AVAIALBLE
                Dim Available As Decimal = 0
                Select Case ConstraintTarget
                    Case eConstraintTarget.MinAmt
                        Available = R.MinAmt
                    Case eConstraintTarget.TarAmt
                        Available = R.TarAmt
                    Case eConstraintTarget.MaxAmt
                        Available = R.MaxAmt
                End Select
                '''''''''''''''''''''''''''''''''''''''''''''' ELIMINATE ZERO AVAIALBLE
                If Available > 0 Then
                    '''''''''''''''''''''''''''''''''''''''''''' GET DEVIATION, COST, & RATIO
                    Dim FeedDeviation As Decimal = Me.CalculateSqrDeviation(F, Available, DeviationMethod)
                    ' IIf evaluates to Object, and Option Strict Off lets it multiply into a
                    ' Decimal. The cost is the available amount times the per-unit cost of the
                    ' chosen basis.
                    Dim FeedCost As Decimal = Available * IIf(CostMethod = eCostMethod.DMCost, F.DMCost, F.FeedCost)
                    ' With cost weighting, deviation is multiplied by cost. For example, deviation
                    ' 4 at cost 2 scores 8, while deviation 5 at cost 1 scores 5, so the second
                    ' feed wins.
                    Dim FeedRatio As Decimal = FeedDeviation * IIf(UseCostEffect, FeedCost, 1)
                    ' The lowest ratio wins. Ratios equal to 4 decimals are settled by the lower
                    ' cost.
                    If NewTest.Factor = -1 Or
                            NewTest.Factor > FeedRatio Or
                            (Math.Round(NewTest.Factor, 4) = Math.Round(FeedRatio, 4) And NewTest.Cost > FeedCost) Then
                        NewTest.Factor = FeedRatio
                        NewTest.Cost = FeedCost
                        NewTest.Feed = F
                        NewTest.Amount = Available
                    End If
                End If
                Application.DoEvents()
                If BalancerHalt Then Exit Sub
            Next
            If NewTest.Feed Is Nothing = False Then
                ' Amounts that round to zero at 4 decimals are not applied, though they still
                ' influence the step logic below.
                If Math.Round(NewTest.Amount, 4) > 0 Then
                    NewTest.Feed.DMAmt = NewTest.Feed.DMAmt + NewTest.Amount
                End If
                ' StartPercent starts at 10 and moves in steps of 2, so it lands exactly on 100
                ' and never passes it.
                If StartPercent < 100 Then
                    StartPercent += StepPercent
                    If StartPercent > 100 Then
                        StartPercent = 100
                    End If
                End If

                ' A round whose best amount is below 0.0001 counts as no progress. It advances the
                ' window one extra step, or ends the method once the window is already at 100.
                If NewTest.Amount < 0.0001 Then
                    If StartPercent = 100 Then
                        Finished = True
                    Else
                        StartPercent += StepPercent
                    End If
                End If

                Application.DoEvents()
                If BalancerHalt Then Exit Sub
            Else
                ' A round where no feed offered a positive amount also advances the window, so the
                ' method always moves toward the finishing condition.
                If StartPercent = 100 Then
                    Finished = True
                Else
                    StartPercent += StepPercent
                End If
            End If
            Application.DoEvents()
            If BalancerHalt Then Exit Sub
        Loop Until Finished = True
        Exit Sub
L0:
        Call LogError("BalancerInterface.LeastSquaredDeviationSolver.AddFeeds Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Mirror of AddFeeds for reductions. Remove-range amounts are negative, and a feed qualifies
    ''' only if it holds more dry matter than it would lose. The best-scoring removal is applied in
    ''' each round, under the same widening 10-to-100 window.
    ''' </summary>
    Private Sub RemoveFeeds(ByVal ConstraintTarget As eConstraintTarget,
                            ByVal ConstrainBounds As Boolean,
                            ByVal DeviationMethod As eDeviationMethod,
                            ByVal UseCostEffect As Boolean,
                            ByVal CostMethod As eCostMethod)
        On Error GoTo L0
        Dim Finished As Boolean = False
        Dim StartPercent As Integer = 10
        Dim StepPercent As Integer = 2

        Finished = False
        StartPercent = 10
        Do
            Dim NewTest As New iBalancerSelection
            NewTest.Factor = -1
            For Each F As iBalancerFeed In BalancerData.AllFeeds
                '''''''''''''''''''''''''''''''''''''''''''''' GET RANGE
                Dim R As iBalancerRange = BalancerData.FeedAvailable(F, eBalanceOperation.Remove, ConstrainBounds, StartPercent, StartPercent)
                '''''''''''''''''''''''''''''''''''''''''''''' GET AVAIALBLE
                Dim Available As Decimal = 0
                Select Case ConstraintTarget
                    Case eConstraintTarget.MinAmt
                        Available = R.MinAmt
                    Case eConstraintTarget.TarAmt
                        Available = R.TarAmt
                    Case eConstraintTarget.MaxAmt
                        Available = R.MaxAmt
                End Select
                '''''''''''''''''''''''''''''''''''''''''''''' ELIMINATE ZERO AVAIALBLE
                If Available < 0 And F.DMAmt > Math.Abs(Available) Then
                    '''''''''''''''''''''''''''''''''''''''''''' GET DEVIATION, COST, & RATIO
                    Dim FeedDeviation As Decimal = Me.CalculateSqrDeviation(F, Available, DeviationMethod)
                    ' Available is negative here, so FeedCost is negative too and represents the
                    ' cost saved by the removal.
                    Dim FeedCost As Decimal = Available * IIf(CostMethod = eCostMethod.DMCost, F.DMCost, F.FeedCost)
                    ' Math.Abs turns the negative cost into a positive weight, so removals of
                    ' expensive feeds score higher and are chosen less readily than removals of
                    ' cheap ones.
                    Dim FeedRatio As Decimal = FeedDeviation * IIf(UseCostEffect, Math.Abs(FeedCost), 1)
                    ' On a tie, the more negative cost wins. For example, a stored cost of -2 is
                    ' replaced by a candidate at -3, favouring the removal that saves more.
                    If NewTest.Factor = -1 Or
                          NewTest.Factor > FeedRatio Or
                            (Math.Round(NewTest.Factor, 4) = Math.Round(FeedRatio, 4) And NewTest.Cost > FeedCost) Then
                        NewTest.Factor = FeedRatio
                        NewTest.Cost = FeedCost
                        NewTest.Feed = F
                        NewTest.Amount = Available
                    End If
                End If
                Application.DoEvents()
                If BalancerHalt Then Exit Sub
            Next
            If NewTest.Feed Is Nothing = False Then
                ' Removals are applied only when they round below zero at 4 decimals.
                If Math.Round(NewTest.Amount, 4) < 0 Then
                    NewTest.Feed.DMAmt = NewTest.Feed.DMAmt + NewTest.Amount
                End If
                If StartPercent < 100 Then
                    StartPercent += StepPercent
                    If StartPercent > 100 Then
                        StartPercent = 100
                    End If
                End If
                ' A best removal smaller than 0.0001 in size counts as no progress, matching the
                ' 0.0001 threshold in AddFeeds.
                If NewTest.Amount > -0.0001 Then
                    If StartPercent = 100 Then
                        Finished = True
                    Else
                        StartPercent += StepPercent
                    End If
                End If
                Application.DoEvents()
                If BalancerHalt Then Exit Sub
            Else
                If StartPercent = 100 Then
                    Finished = True
                Else
                    StartPercent += StepPercent
                End If
            End If
            Application.DoEvents()
            If BalancerHalt Then Exit Sub
        Loop Until Finished = True

        Exit Sub
L0:
        Call LogError("BalancerInterface.LeastSquaredDeviationSolver.RemoveFeeds Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Changes one feed to close the gap on one constraint. For Add, it picks the constraint
    ''' furthest below the chosen bound by percentage. For Remove, it picks the one furthest above.
    ''' It then finds the feed that closes that gap with the lowest deviation per unit of yield.
    ''' PrevSelection, passed by reference, names a feed to skip and receives the new selection when
    ''' a change is applied.
    ''' </summary>
    Private Sub SwapFeeds(ByVal Operation As eBalanceOperation,
                          ByRef PrevSelection As iBalancerSelection,
                          ByVal ConstraintTarget As eConstraintTarget,
                          ByVal ConstrainBounds As Boolean,
                          ByVal DeviationMethod As eDeviationMethod,
                          ByVal CostMethod As eCostMethod)
        On Error GoTo L0
        If Operation = eBalanceOperation.Add Then
            '''''''''''''''''''''''''''''''''''''''''''''' GET CONSTRAINT TO SOLVE FOR
            Dim MinSelection As New iBalancerSelection
            MinSelection.Factor = -1
            For Each C As iBalancerConst In BalancerData.AllConstraints
                Dim SolveFor As Decimal = 0
                Select Case ConstraintTarget
                    Case eConstraintTarget.MinAmt
                        SolveFor = C.ConstMin
                    Case eConstraintTarget.TarAmt
                        SolveFor = C.ConstReq
                    Case eConstraintTarget.MaxAmt
                        SolveFor = C.ConstMax
                End Select
                ' For Add, a constraint qualifies when its value, rounded to its Precision, is at
                ' or below the bound.
                If Math.Round(C.ConstValue, C.Precision) <= Math.Round(SolveFor, C.Precision) Then
                    Dim ConstIndicator As Object = 0
                    ' Gaps are compared as a percentage of the bound. A zero bound gives 0. For
                    ' example, minimum 10 with value 8 scores 20, and minimum 50 with value 45
                    ' scores 10, so the first constraint is chosen and SolveFor holds the absolute
                    ' gap of 2.
                    If SolveFor <> 0 Then ConstIndicator = ((SolveFor - C.ConstValue) / SolveFor) * 100
                    If MinSelection.Factor = -1 Or MinSelection.Factor < ConstIndicator Then
                        MinSelection.Factor = ConstIndicator
                        MinSelection.Constraint = C
                        MinSelection.SolveFor = SolveFor - C.ConstValue
                    End If
                End If
                Application.DoEvents()
                If BalancerHalt Then Exit Sub
            Next
            ' When every constraint is already above the bound, nothing is changed.
            If MinSelection.Constraint Is Nothing Then Exit Sub
            '''''''''''''''''''''''''''''''''''''''''''''' SELECT FEED
            MinSelection.Factor = -1
            For Each F As iBalancerFeed In BalancerData.AllFeeds
                Dim FeedYield As Decimal = BalancerData.FeedYield(F, MinSelection.Constraint)
                ' The skip applies only while PrevSelection holds a FeedRef. An empty FeedRef
                ' allows every feed with positive yield.
                If FeedYield > 0 And (F.FeedRef <> PrevSelection.FeedRef Or PrevSelection.FeedRef.Length = 0) Then
                    '''''''''''''''''''''''''''''''''''''''''''''' GET CUSHION
                    Dim FeedAmt As Decimal = MinSelection.SolveFor / FeedYield
                    '''''''''''''''''''''''''''''''''''''''''''''' GET AVAILABLE
                    Dim FeedBoundAvl As Decimal = BalancerData.FeedAvailable(F, eBalanceOperation.Add, ConstrainBounds).MaxAmt
                    ' The feed is considered only if its Add-range maximum exceeds the amount
                    ' needed, so one feed must be able to cover the full gap.
                    If FeedBoundAvl > FeedAmt Then
                        '''''''''''''''''''''''''''''''''''''''''''''' GET DEVIATION, COST, & RATIO
                        Dim FeedDeviation As Decimal = Me.CalculateSqrDeviation(F, FeedAmt, DeviationMethod)
                        Dim FeedCost As Decimal = FeedAmt * IIf(CostMethod = eCostMethod.DMCost, F.DMCost, F.FeedCost)
                        ' Deviation is divided by yield, so high-yield feeds, which need less
                        ' amount for the same effect, score lower.
                        Dim FeedRatio As Decimal = Decimal.Multiply(FeedDeviation, (1 / FeedYield))
                        ' Ties are judged at 2 decimals here, coarser than the 4 decimals used in
                        ' AddFeeds and RemoveFeeds, and are settled by the lower cost.
                        If MinSelection.Factor = -1 Or
                            MinSelection.Factor > FeedRatio Or
                            (Math.Round(MinSelection.Factor, 2) = Math.Round(FeedRatio, 2) And MinSelection.Cost > FeedCost) Then
                            MinSelection.Factor = FeedRatio
                            MinSelection.Cost = FeedCost
                            MinSelection.Feed = F
                            MinSelection.FeedRef = F.FeedRef
                            MinSelection.Amount = FeedAmt
                        End If
                    End If
                End If
                Application.DoEvents()
                If BalancerHalt Then Exit Sub
            Next
            ' Fallback when no feed fits within its Add range. The same search is repeated, but
            ' the room is measured as FeedMax minus the current DMAmt.
            If MinSelection.Feed Is Nothing Then
                MinSelection.Factor = -1
                For Each F As iBalancerFeed In BalancerData.AllFeeds
                    Dim FeedYield As Decimal = BalancerData.FeedYield(F, MinSelection.Constraint)
                    If FeedYield > 0 And (F.FeedRef <> PrevSelection.FeedRef Or PrevSelection.FeedRef.Length = 0) Then
                        '''''''''''''''''''''''''''''''''''''''''''''' GET CUSHION
                        Dim FeedAmt As Decimal = MinSelection.SolveFor / FeedYield
                        '''''''''''''''''''''''''''''''''''''''''''''' GET AVAILABLE
                        Dim FeedBoundAvl As Decimal = F.FeedMax - F.DMAmt
                        If FeedBoundAvl > FeedAmt Then
                            '''''''''''''''''''''''''''''''''''''''''''''' GET DEVIATION, COST, & RATIO
                            Dim FeedDeviation As Decimal = Me.CalculateSqrDeviation(F, FeedAmt, DeviationMethod)
                            Dim FeedCost As Decimal = FeedAmt * IIf(CostMethod = eCostMethod.DMCost, F.DMCost, F.FeedCost)
                            Dim FeedRatio As Decimal = Decimal.Multiply(FeedDeviation, (1 / FeedYield))
                            If MinSelection.Factor = -1 Or
                                MinSelection.Factor > FeedRatio Or
                            (Math.Round(MinSelection.Factor, 2) = Math.Round(FeedRatio, 2) And MinSelection.Cost > FeedCost) Then
                                MinSelection.Factor = FeedRatio
                                MinSelection.Cost = FeedCost
                                MinSelection.Feed = F
                                MinSelection.FeedRef = F.FeedRef
                                MinSelection.Amount = FeedAmt
                            End If
                        End If
                    End If
                    Application.DoEvents()
                    If BalancerHalt Then Exit Sub
                Next
            End If
            '''''''''''''''''''''''''''''''''''''''''''''' APPLY

            If MinSelection.Feed Is Nothing Then Exit Sub
            ' PrevSelection is updated only when an amount is actually applied, so a skipped swap
            ' leaves the caller's exclusion as it was.
            If Math.Round(MinSelection.Amount, 4) > 0 Then
                PrevSelection = MinSelection
                MinSelection.Feed.DMAmt = MinSelection.Feed.DMAmt + MinSelection.Amount
            End If
            Application.DoEvents()
            If BalancerHalt Then Exit Sub
        End If

        If Operation = eBalanceOperation.Remove Then
            '''''''''''''''''''''''''''''''''''''''''''''' GET CONSTRAINT TO SOLVE FOR
            Dim MinSelection As New iBalancerSelection
            MinSelection.Factor = -1
            For Each C As iBalancerConst In BalancerData.AllConstraints
                Dim SolveFor As Decimal = 0
                Select Case ConstraintTarget
                    Case eConstraintTarget.MinAmt
                        SolveFor = C.ConstMin
                    Case eConstraintTarget.TarAmt
                        SolveFor = C.ConstReq
                    Case eConstraintTarget.MaxAmt
                        SolveFor = C.ConstMax
                End Select
                ' Unlike the Add branch, this comparison is not rounded, so any excess above the
                ' bound qualifies.
                If C.ConstValue > SolveFor Then
                    Dim ConstIndicator As Object = 0
                    ' For example, maximum 5 with value 6 scores (6−5)/5×100 = 20. The gap stored
                    ' in SolveFor is 1.
                    If SolveFor <> 0 Then ConstIndicator = ((C.ConstValue - SolveFor) / SolveFor) * 100
                    If MinSelection.Factor = -1 Or MinSelection.Factor < ConstIndicator Then
                        MinSelection.Factor = ConstIndicator
                        MinSelection.Constraint = C
                        MinSelection.SolveFor = C.ConstValue - SolveFor
                    End If
                End If
                Application.DoEvents()
                If BalancerHalt Then Exit Sub
            Next
            If MinSelection.Constraint Is Nothing Then Exit Sub
            '''''''''''''''''''''''''''''''''''''''''''''' SELECT FEED
            MinSelection.Factor = -1
            For Each F As iBalancerFeed In BalancerData.AllFeeds
                Dim FeedYield As Decimal = BalancerData.FeedYield(F, MinSelection.Constraint)
                If FeedYield > 0 And (F.FeedRef <> PrevSelection.FeedRef Or PrevSelection.FeedRef.Length = 0) Then
                    '''''''''''''''''''''''''''''''''''''''''''''' GET CUSHION
                    Dim FeedAmt As Decimal = -(MinSelection.SolveFor / FeedYield)
                    '''''''''''''''''''''''''''''''''''''''''''''' GET AVAILABLE
                    Dim FeedBoundAvl As Decimal = BalancerData.FeedAvailable(F, eBalanceOperation.Remove, ConstrainBounds).MinAmt
                    ' The Remove-range minimum is negative, and its size must exceed the removal,
                    ' so the feed can cover the whole excess within its range.
                    If FeedBoundAvl < 0 And Math.Abs(FeedBoundAvl) > Math.Abs(FeedAmt) Then
                        '''''''''''''''''''''''''''''''''''''''''''''' GET DEVIATION, COST, & RATIO
                        Dim FeedDeviation As Decimal = Me.CalculateSqrDeviation(F, FeedAmt, DeviationMethod)
                        Dim FeedCost As Decimal = FeedAmt * IIf(CostMethod = eCostMethod.DMCost, F.DMCost, F.FeedCost)
                        Dim FeedRatio As Decimal = Decimal.Multiply(FeedDeviation, (1 / FeedYield))
                        If MinSelection.Factor = -1 Or
                            MinSelection.Factor > FeedRatio Or
                            (Math.Round(MinSelection.Factor, 2) = Math.Round(FeedRatio, 2) And MinSelection.Cost > FeedCost) Then
                            MinSelection.Factor = FeedRatio
                            MinSelection.Cost = FeedCost
                            MinSelection.Feed = F
                            MinSelection.FeedRef = F.FeedRef
                            MinSelection.Amount = FeedAmt
                        End If
                    End If
                End If
                Application.DoEvents()
                If BalancerHalt Then Exit Sub
            Next
            ' Fallback that ignores the range and only requires the feed to hold more than the
            ' removal.
            If MinSelection.Feed Is Nothing Then
                MinSelection.Factor = -1
                For Each F As iBalancerFeed In BalancerData.AllFeeds
                    Dim FeedYield As Decimal = BalancerData.FeedYield(F, MinSelection.Constraint)
                    If FeedYield > 0 And (F.FeedRef <> PrevSelection.FeedRef Or PrevSelection.FeedRef.Length = 0) Then
                        '''''''''''''''''''''''''''''''''''''''''''''' GET CUSHION
                        Dim FeedAmt As Decimal = -(MinSelection.SolveFor / FeedYield)
                        '''''''''''''''''''''''''''''''''''''''''''''' GET AVAILABLE
                        Dim FeedBoundAvl As Decimal = F.DMAmt
                        If FeedBoundAvl > Math.Abs(FeedAmt) Then
                            '''''''''''''''''''''''''''''''''''''''''''''' GET DEVIATION, COST, & RATIO
                            Dim FeedDeviation As Decimal = Me.CalculateSqrDeviation(F, FeedAmt, DeviationMethod)
                            Dim FeedCost As Decimal = FeedAmt * IIf(CostMethod = eCostMethod.DMCost, F.DMCost, F.FeedCost)
                            Dim FeedRatio As Decimal = Decimal.Multiply(FeedDeviation, (1 / FeedYield))
                            If MinSelection.Factor = -1 Or
                                MinSelection.Factor > FeedRatio Or
                            (Math.Round(MinSelection.Factor, 2) = Math.Round(FeedRatio, 2) And MinSelection.Cost > FeedCost) Then
                                MinSelection.Factor = FeedRatio
                                MinSelection.Cost = FeedCost
                                MinSelection.Feed = F
                                MinSelection.FeedRef = F.FeedRef
                                MinSelection.Amount = FeedAmt
                            End If
                        End If
                    End If
                    Application.DoEvents()
                    If BalancerHalt Then Exit Sub
                Next
            End If
            '''''''''''''''''''''''''''''''''''''''''''''' APPLY
            If MinSelection.Feed Is Nothing Then Exit Sub
            ' The removal is applied only when it rounds below zero, and only then does
            ' PrevSelection change.
            If Math.Round(MinSelection.Amount, 4) < 0 Then
                PrevSelection = MinSelection
                MinSelection.Feed.DMAmt = MinSelection.Feed.DMAmt + MinSelection.Amount
            End If
            Application.DoEvents()
            If BalancerHalt Then Exit Sub
        End If
        Exit Sub
L0:
        Call LogError("BalancerInterface.LeastSquaredDeviationSolver.SwapFeeds Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Trades between forages and grains using the NDFTot and NDFForTot constraints, looked up by
    ''' name. Forage-to-grain cuts one forage to bring NDFForTot down to its requirement or minimum,
    ''' then adds one grain to raise NDFTot up to its requirement or maximum. Grain-to-forage does
    ''' the reverse. Each half stops early when its gap is negative or no feed fits.
    ''' </summary>
    Private Sub SwapNDF(ByVal Operation As eSolveMethod,
                        ByRef PrevForage As iBalancerSelection,
                        ByRef PrevGrain As iBalancerSelection,
                        ByVal ConstraintTarget As eConstraintTarget,
                        ByVal ConstrainBounds As Boolean,
                        ByVal DeviationMethod As eDeviationMethod,
                        ByVal CostMethod As eCostMethod)
        On Error GoTo L0
        Dim Constraint1 As iBalancerConst = BalancerData.Constraint("NDFTot")
        Dim Constraint2 As iBalancerConst = BalancerData.Constraint("NDFForTot")
        Dim Selection As New iBalancerSelection
        '''''''''''''''''''''''''''''''''''''''''''''' REPLACE FORAGES WITH GRAINS
        If Operation = eSolveMethod.ReplaceForageWithGrain Then
            Dim Cushion As Decimal
            Select Case ConstraintTarget
                Case eConstraintTarget.TarAmt
                    ' The cushion is how far NDFForTot sits above its requirement, or above its
                    ' minimum for other targets. A negative cushion means there is nothing to cut.
                    Cushion = Constraint2.ConstValue - Constraint2.ConstReq
                Case Else
                    Cushion = Constraint2.ConstValue - Constraint2.ConstMin
            End Select
            If Cushion < 0 Then Exit Sub
            Selection.Factor = -1
            Selection.Feed = Nothing
            For Each F As iBalancerFeed In BalancerData.Forages
                Dim FeedYield As Decimal = BalancerData.FeedYield(F, Constraint2)
                If FeedYield > 0 And (Selection.FeedRef <> PrevForage.FeedRef Or PrevForage.FeedRef.Length = 0) Then
                    '''''''''''''''''''''''''''''''''''''''''''''' GET CUSHION
                    Dim FeedAmt As Decimal = -(Cushion / FeedYield)
                    '''''''''''''''''''''''''''''''''''''''''''''' GET AVAILABLE
                    Dim FeedBoundAvl As Decimal = F.DMAmt
                    If FeedBoundAvl > Math.Abs(FeedAmt) Then
                        '''''''''''''''''''''''''''''''''''''''''''''' GET DEVIATION, COST, & RATIO
                        Dim FeedDeviation As Decimal = Me.CalculateSqrDeviation(F, FeedAmt, DeviationMethod)
                        Dim FeedCost As Decimal = FeedAmt * IIf(CostMethod = eCostMethod.DMCost, F.DMCost, F.FeedCost)
                        ' As in SwapFeeds, deviation per unit of yield decides the choice, and
                        ' ties at 2 decimals go to the lower cost.
                        Dim FeedRatio As Decimal = Decimal.Multiply(FeedDeviation, (1 / FeedYield))
                        If Selection.Factor = -1 Or
                            Selection.Factor > FeedRatio Or
                            (Math.Round(Selection.Factor, 2) = Math.Round(FeedRatio, 2) And Selection.Cost > FeedCost) Then
                            Selection.Factor = FeedRatio
                            Selection.Cost = FeedCost
                            Selection.Feed = F
                            Selection.FeedRef = F.FeedRef
                            Selection.Amount = FeedAmt
                        End If
                    End If
                End If
                Application.DoEvents()
                If BalancerHalt Then Exit Sub
            Next
            If Selection.Feed Is Nothing Then Exit Sub
            ' The forage cut is applied, and PrevForage is updated, only when it rounds below
            ' zero.
            If Math.Round(Selection.Amount, 4) < 0 Then
                PrevForage = Selection
                Selection.Feed.DMAmt = Selection.Feed.DMAmt + Selection.Amount
            End If
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            ' NDFTot's remaining room is read after the forage cut, up to its requirement for
            ' TarAmt or up to its maximum otherwise.
            Dim SolveFor As Decimal = 0
            Select Case ConstraintTarget
                Case eConstraintTarget.TarAmt
                    SolveFor = Constraint1.ConstReq - Constraint1.ConstValue
                Case Else
                    SolveFor = Constraint1.ConstMax - Constraint1.ConstValue
            End Select
            If SolveFor < 0 Then Exit Sub
            Selection.Factor = -1
            Selection.Feed = Nothing
            For Each F As iBalancerFeed In BalancerData.Grains
                Dim FeedYield As Decimal = BalancerData.FeedYield(F, Constraint1)
                If FeedYield > 0 And (Selection.FeedRef <> PrevGrain.FeedRef Or PrevGrain.FeedRef.Length = 0) Then
                    '''''''''''''''''''''''''''''''''''''''''''''' GET CUSHION
                    Dim FeedAmt As Decimal = SolveFor / FeedYield
                    '''''''''''''''''''''''''''''''''''''''''''''' GET AVAILABLE
                    Dim FeedBoundAvl As Decimal = F.FeedMax - F.DMAmt
                    If FeedBoundAvl > FeedAmt Then
                        '''''''''''''''''''''''''''''''''''''''''''''' GET DEVIATION, COST, & RATIO
                        Dim FeedDeviation As Decimal = Me.CalculateSqrDeviation(F, FeedAmt, DeviationMethod)
                        Dim FeedCost As Decimal = FeedAmt * IIf(CostMethod = eCostMethod.DMCost, F.DMCost, F.FeedCost)
                        Dim FeedRatio As Decimal = Decimal.Multiply(FeedDeviation, (1 / FeedYield))
                        If Selection.Factor = -1 Or
                        Selection.Factor > FeedRatio Or
                        (Math.Round(Selection.Factor, 2) = Math.Round(FeedRatio, 2) And Selection.Cost > FeedCost) Then
                            Selection.Factor = FeedRatio
                            Selection.Cost = FeedCost
                            Selection.Feed = F
                            Selection.FeedRef = F.FeedRef
                            Selection.Amount = FeedAmt
                        End If
                    End If
                End If
                Application.DoEvents()
                If BalancerHalt Then Exit Sub
            Next
            If Selection.Feed Is Nothing Then Exit Sub
            ' The grain addition is applied only when it rounds above zero.
            If Math.Round(Selection.Amount, 4) > 0 Then
                PrevGrain = Selection
                Selection.Feed.DMAmt = Selection.Feed.DMAmt + Selection.Amount
            End If
            Application.DoEvents()
            If BalancerHalt Then Exit Sub
        End If
        '''''''''''''''''''''''''''''''''''''''''''''' REPLACE GRAINS WITH FORAGES
        If Operation = eSolveMethod.ReplaceGrainWithForage Then
            Dim SolveFor As Decimal = 0
            Select Case ConstraintTarget
                Case eConstraintTarget.TarAmt
                    ' Excess NDFTot above its requirement, or above its minimum for other targets,
                    ' is the amount to take out through grains.
                    SolveFor = Constraint1.ConstValue - Constraint1.ConstReq
                Case Else
                    SolveFor = Constraint1.ConstValue - Constraint1.ConstMin
            End Select
            If SolveFor < 0 Then Exit Sub
            Selection.Factor = -1
            Selection.Feed = Nothing
            For Each F As iBalancerFeed In BalancerData.Grains
                Dim FeedYield As Decimal = BalancerData.FeedYield(F, Constraint1)
                If FeedYield > 0 And (Selection.FeedRef <> PrevGrain.FeedRef Or PrevGrain.FeedRef.Length = 0) Then
                    '''''''''''''''''''''''''''''''''''''''''''''' GET CUSHION
                    Dim FeedAmt As Decimal = -(SolveFor / FeedYield)
                    '''''''''''''''''''''''''''''''''''''''''''''' GET AVAILABLE
                    Dim FeedBoundAvl As Decimal = F.DMAmt
                    If FeedBoundAvl > Math.Abs(FeedAmt) Then
                        '''''''''''''''''''''''''''''''''''''''''''''' GET DEVIATION, COST, & RATIO
                        Dim FeedDeviation As Decimal = Me.CalculateSqrDeviation(F, FeedAmt, DeviationMethod)
                        Dim FeedCost As Decimal = FeedAmt * IIf(CostMethod = eCostMethod.DMCost, F.DMCost, F.FeedCost)
                        Dim FeedRatio As Decimal = Decimal.Multiply(FeedDeviation, (1 / FeedYield))
                        If Selection.Factor = -1 Or
                            Selection.Factor > FeedRatio Or
                            (Math.Round(Selection.Factor, 2) = Math.Round(FeedRatio, 2) And Selection.Cost > FeedCost) Then
                            Selection.Factor = FeedRatio
                            Selection.Cost = FeedCost
                            Selection.Feed = F
                            Selection.FeedRef = F.FeedRef
                            Selection.Amount = FeedAmt
                        End If
                    End If
                End If
                Application.DoEvents()
                If BalancerHalt Then Exit Sub
            Next
            If Selection.Feed Is Nothing Then Exit Sub
            ' The grain cut is applied, and PrevGrain is updated, only when it rounds below zero.
            If Math.Round(Selection.Amount, 4) < 0 Then
                PrevGrain = Selection
                Selection.Feed.DMAmt = Selection.Feed.DMAmt + Selection.Amount
            End If
            Application.DoEvents()
            If BalancerHalt Then Exit Sub

            SolveFor = 0
            Select Case ConstraintTarget
                Case eConstraintTarget.TarAmt
                    ' Room left in NDFForTot after the grain cut, up to its requirement or its
                    ' maximum, is filled with one forage.
                    SolveFor = Constraint2.ConstReq - Constraint2.ConstValue
                Case Else
                    SolveFor = Constraint2.ConstMax - Constraint2.ConstValue
            End Select
            If SolveFor < 0 Then Exit Sub
            Selection.Factor = -1
            Selection.Feed = Nothing
            For Each F As iBalancerFeed In BalancerData.Forages
                Dim FeedYield As Decimal = BalancerData.FeedYield(F, Constraint2)
                If FeedYield > 0 And (Selection.FeedRef <> PrevForage.FeedRef Or PrevForage.FeedRef.Length = 0) Then
                    '''''''''''''''''''''''''''''''''''''''''''''' GET CUSHION
                    Dim FeedAmt As Decimal = SolveFor / FeedYield
                    '''''''''''''''''''''''''''''''''''''''''''''' GET AVAILABLE
                    Dim FeedBoundAvl As Decimal = F.FeedMax - F.DMAmt
                    If FeedBoundAvl > FeedAmt Then
                        '''''''''''''''''''''''''''''''''''''''''''''' GET DEVIATION, COST, & RATIO
                        Dim FeedDeviation As Decimal = Me.CalculateSqrDeviation(F, FeedAmt, DeviationMethod)
                        Dim FeedCost As Decimal = FeedAmt * IIf(CostMethod = eCostMethod.DMCost, F.DMCost, F.FeedCost)
                        Dim FeedRatio As Decimal = Decimal.Multiply(FeedDeviation, (1 / FeedYield))
                        If Selection.Factor = -1 Or
                       Selection.Factor > FeedRatio Or
                       (Math.Round(Selection.Factor, 2) = Math.Round(FeedRatio, 2) And Selection.Cost > FeedCost) Then
                            Selection.Factor = FeedRatio
                            Selection.Cost = FeedCost
                            Selection.Feed = F
                            Selection.FeedRef = F.FeedRef
                            Selection.Amount = FeedAmt
                        End If
                    End If
                End If
                Application.DoEvents()
                If BalancerHalt Then Exit Sub
            Next
            If Selection.Feed Is Nothing Then Exit Sub
            ' The forage addition is applied only when it rounds above zero.
            If Math.Round(Selection.Amount, 4) > 0 Then
                PrevForage = Selection
                Selection.Feed.DMAmt = Selection.Feed.DMAmt + Selection.Amount
            End If
            Application.DoEvents()
            If BalancerHalt Then Exit Sub
        End If

        Exit Sub
L0:
        Call LogError("BalancerInterface.LeastSquaredDeviationSolver.SwapNDF Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    ''' <summary>
    ''' Scores a proposed change to a single feed. Each constraint's value is projected as
    ''' ConstValue plus amount times the feed's yield for that constraint, and the squared gaps are
    ''' summed. Negative amounts score removals the same way. The constraints themselves are not
    ''' changed.
    ''' </summary>
    Private Function CalculateSqrDeviation(ByVal Feed As iBalancerFeed,
                                           ByVal FeedAmount As Decimal,
                                           ByVal DeviationMethod As eDeviationMethod) As Decimal

        Dim Deviation As Decimal = 0
        For Each C As iBalancerConst In BalancerData.AllConstraints
            Dim CAdded As Decimal = C.ConstValue + (FeedAmount * BalancerData.FeedYield(Feed, C))
            ' Bounds scoring counts only the part outside the min–max window. For example, min 10,
            ' max 20 and value 18 with an added 4 units at yield 1 projects to 22, scoring
            ' (20−22)² = 4. A value inside the window scores 0.
            If DeviationMethod = eDeviationMethod.UseConstraintBounds Then
                If CAdded < C.ConstMin Then
                    Deviation += ((C.ConstMin - CAdded) ^ 2)
                End If
                If CAdded > C.ConstMax Then
                    Deviation += ((C.ConstMax - CAdded) ^ 2)
                End If
            Else
                ' Requirement scoring always counts the distance to ConstReq. With the same
                ' projection of 22 and a requirement of 15, it scores 49.
                Deviation += ((C.ConstReq - CAdded) ^ 2)
            End If
        Next
        ' The ^ operator works in Double, and Option Strict Off converts the result back into this
        ' Decimal total.
        Return Deviation
    End Function
End Class

''' <summary>
''' Builds a ration by changing each feed's DMAmt in BalancerData in place: forages first, then
''' non-forages, then repeated add, remove and swap passes, then cost-driven improvement. Every pass
''' polls BalancerHalt after Application.DoEvents, so a user stop ends the run at the next check.
''' </summary>
Public Class FixedForageSolver


    '*****************************************************************************************************
    'initialize class variables
    '

    Private Iterations As Integer = 0
    '
    '*****************************************************************************************************

    '*****************************************************************************************************
    'Create class and balance
    '

    Friend Sub New(Optional ByVal ResetFeeds As Boolean = True)
        ' Creating the object runs the full balance on the calling thread. The constructor returns
        ' only when every stage has finished or the user has halted.
        Balance(ResetFeeds)
    End Sub
    '
    '*****************************************************************************************************

    '*****************************************************************************************************
    'Dispose of class
    '

    Public Sub Dispose()

        'do nothing

    End Sub
    '
    '*****************************************************************************************************


    '************************************************************************************************
    'Balance()
    '
    'Parameters:
    '    ResetFeeds
    'Returns:
    '    none
    '
    'Runs the solver stages in turn: find, load best, finalize, constrain, improve and
    'finalize again. Stops when the user halts the balancer.
    '
    Friend Sub Balance(Optional ByVal ResetFeeds As Boolean = True)
        On Error GoTo EH


        'reset feeds
        If ResetFeeds = True Then
            BalancerData.ResetFeeds() 'Call to ResetFeeds subroutine
        Else
            ' Current amounts are kept. This repeatedly takes out the feed whose target-amount
            ' removal leaves the least squared deviation from requirements. It stops when no feed
            ' has both a negative target amount and a positive DMAmt.
            RemoveFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, False, eCostMethod.DMCost)       'Remove all feeds
        End If
        Application.DoEvents()
        ' Only the halt exits dispose frmRun; the normal end of Balance does not.
        If BalancerHalt = True Then frmRun.Dispose() : Exit Sub

        'find solution
        FindSolution()
        Application.DoEvents()
        If BalancerHalt = True Then frmRun.Dispose() : Exit Sub

        'load best solution
        If BalancerData.SolutionCount = 0 Then
            ' This runs only when FindSolution recorded no solution. The lowest-deviation stored
            ' result that breaks no maximum becomes the starting point; otherwise the current
            ' amounts carry on.
            LoadBestSolution()
        End If
        Application.DoEvents()
        If BalancerHalt = True Then frmRun.Dispose() : Exit Sub

        'finalize solution
        FinalizeSolution()
        Application.DoEvents()
        If BalancerHalt = True Then frmRun.Dispose() : Exit Sub

        'constrain solution
        ConstrainSolution()
        Application.DoEvents()
        If BalancerHalt = True Then frmRun.Dispose() : Exit Sub

        'improve solution
        ImproveSolution()
        Application.DoEvents()
        If BalancerHalt = True Then frmRun.Dispose() : Exit Sub

        'finalize solution
        FinalizeSolution()
        Application.DoEvents()
        If BalancerHalt = True Then frmRun.Dispose() : Exit Sub

        Exit Sub

EH:
        LogError("BalancerInterface.FixedForageSolver.Balance Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub
    '
    '************************************************************************************************

    '************************************************************************************************
    'FindSolution()
    '
    'Parameters:
    '    none
    'Returns:
    '    None
    '
    'Initial finding of solution for feeds.
    '
    Private Sub FindSolution()
        On Error GoTo EH

        Dim Verified As Boolean

        ' Forages are placed first, so the non-forage passes below see constraint values that
        ' already include them.
        SetForages()
        Application.DoEvents()
        If BalancerHalt = True Then Exit Sub

        ' These are three passes at the Min, Tar and Max ends of each non-forage's available
        ' range. Each pass only adds, so amounts from an earlier pass are kept and built on.
        SetNonForages(eConstraintTarget.MinAmt, False, False)
        Verified = BalancerData.VerifySolution()
        Application.DoEvents()
        If BalancerHalt = True Then Exit Sub

        SetNonForages(eConstraintTarget.TarAmt, False, False)
        Verified = BalancerData.VerifySolution()
        Application.DoEvents()
        If BalancerHalt = True Then Exit Sub

        SetNonForages(eConstraintTarget.MaxAmt, False, False)
        Verified = BalancerData.VerifySolution()
        Application.DoEvents()
        If BalancerHalt = True Then Exit Sub

        'balance
        If Verified = True Then GoTo DoneBalance
        ' This is reached only when the MaxAmt pass did not verify. Verified holds just the last
        ' VerifySolution result, because each call overwrites the one before.
        RemoveFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, True, eCostMethod.DMCost)
        Verified = BalancerData.VerifySolution()
        Application.DoEvents()
        If BalancerHalt = True Then Exit Sub

        AddFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, True, eCostMethod.DMCost)
        Verified = BalancerData.VerifySolution()
        Application.DoEvents()
        If BalancerHalt = True Then Exit Sub

        'balance
        If Verified = True Then GoTo DoneBalance
        ' There is no VerifySolution between this removal and the following add; the pair is
        ' checked together afterwards.
        RemoveFeeds(eConstraintTarget.MinAmt, True, eDeviationMethod.UseRequirement, True, eCostMethod.DMCost)
        Application.DoEvents()
        If BalancerHalt = True Then Exit Sub

        AddFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, True, eCostMethod.DMCost)
        Application.DoEvents()
        If BalancerHalt = True Then Exit Sub

        Verified = BalancerData.VerifySolution()
        Application.DoEvents()
        If BalancerHalt = True Then Exit Sub

        AddFeeds(eConstraintTarget.MaxAmt, True, eDeviationMethod.UseRequirement, True, eCostMethod.DMCost)
        Application.DoEvents()
        If BalancerHalt = True Then Exit Sub

        RemoveFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, True, eCostMethod.DMCost)
        Application.DoEvents()
        If BalancerHalt = True Then Exit Sub

        'check for solutions
        Verified = BalancerData.VerifySolution()
        Application.DoEvents()
        If BalancerHalt = True Then Exit Sub


DoneBalance:
        If Verified = True Then GoTo Complete

        Dim VerifyCnt As Integer
        Dim NoChangeStop As Boolean
        NoChangeStop = False
        ' The loop is capped by the iterations set in the balancer settings.
        VerifyCnt = 0

        'balance solution loop
        Do
            'counter
            VerifyCnt = VerifyCnt + 1

            'set flag
            Dim Changed As Boolean
            ' Changed is set only by the second and third remove/add pairs. The first pair's
            ' result is not counted, so a pass where only the first pair moves feeds still ends
            ' the loop.
            Changed = False

            'balance
            RemoveFeeds(eConstraintTarget.TarAmt, False, eDeviationMethod.UseConstraintBounds, False, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            'balance
            AddFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, False, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            'check for soultion
            Verified = BalancerData.VerifySolution()
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            'balance
            If RemoveFeeds(eConstraintTarget.MinAmt, False, eDeviationMethod.UseConstraintBounds, False, eCostMethod.DMCost) = True Then Changed = True
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub
            If AddFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, False, eCostMethod.DMCost) = True Then Changed = True
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            'check for solutions
            Verified = BalancerData.VerifySolution()
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            If AddFeeds(eConstraintTarget.MaxAmt, False, eDeviationMethod.UseConstraintBounds, False, eCostMethod.DMCost) = True Then Changed = True
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub
            If RemoveFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, False, eCostMethod.DMCost) = True Then Changed = True
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            'check for soultions
            Verified = BalancerData.VerifySolution()
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            'exit loop if no changes in this iteration
            If Changed = False Then NoChangeStop = True

            'exit if loop becomes large
            If VerifyCnt >= BalancerIterations Then NoChangeStop = True

        Loop Until NoChangeStop = True

        'check for solutions
        If Verified = True Then GoTo Complete


        'balance
        'if we stop early then forages at MaxAmt get removed and we fail to find a solution or sub-optimal solution

        Dim SwapVerifyCnt As Integer
        Dim SwapNoChangeStop As Boolean
        SwapNoChangeStop = False
        ' This loop has the same cap as the one above.
        SwapVerifyCnt = 0

        Do
            SwapVerifyCnt = SwapVerifyCnt + 1

            'define selection classes
            Dim AddSelection As iBalancerSelection
            Dim RemoveSelection As iBalancerSelection
            Dim SwapChanged As Boolean
            SwapChanged = False
            ' Both selections are created fresh on each pass. The PrevSelection that SwapFeeds
            ' compares against is therefore a new selection every pass, until SwapFeeds replaces
            ' it with one it applied.
            AddSelection = New iBalancerSelection
            RemoveSelection = New iBalancerSelection

            ' First add toward the minimum of the constraint furthest below its ConstMin. Then
            ' remove toward the maximum of the constraint furthest above its ConstMax. The regular
            ' remove/add passes below then rebalance around the swap.
            SwapFeeds(eBalanceOperation.Add, AddSelection, eConstraintTarget.MinAmt, True, eDeviationMethod.UseConstraintBounds, eCostMethod.DMCost)
            SwapFeeds(eBalanceOperation.Remove, RemoveSelection, eConstraintTarget.MaxAmt, True, eDeviationMethod.UseConstraintBounds, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            'balance
            RemoveFeeds(eConstraintTarget.TarAmt, False, eDeviationMethod.UseConstraintBounds, False, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            AddFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, False, eCostMethod.DMCost)
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            'check for solutions
            Verified = BalancerData.VerifySolution()
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            'balance
            If RemoveFeeds(eConstraintTarget.MinAmt, False, eDeviationMethod.UseConstraintBounds, False, eCostMethod.DMCost) = True Then SwapChanged = True
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub
            If AddFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, False, eCostMethod.DMCost) = True Then SwapChanged = True
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            'check for solutions
            Verified = BalancerData.VerifySolution()
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            If AddFeeds(eConstraintTarget.MaxAmt, False, eDeviationMethod.UseConstraintBounds, False, eCostMethod.DMCost) = True Then SwapChanged = True
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub
            If RemoveFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, False, eCostMethod.DMCost) = True Then SwapChanged = True
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            'check for solutions
            Verified = BalancerData.VerifySolution()
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            'exit loop if no changes in this iteration
            If SwapChanged = False Then SwapNoChangeStop = True

            'exit if loop becomes large
            If SwapVerifyCnt >= BalancerIterations Then SwapNoChangeStop = True

        Loop Until SwapNoChangeStop = True

Complete:
        Exit Sub

EH:
        LogError("BalancerInterface.FixedForageSolver.FindSolution Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub
    '
    '************************************************************************************************

    '************************************************************************************************
    'LoadBestSolution
    '
    'Parameters:
    '    None
    'Returns:
    '    None
    '
    'Sorts results by deviation and loads the first one that exceeds no constraint maximum.
    'This will be used as the initial solution.
    '
    Private Sub LoadBestSolution()
        On Error GoTo EH

        Dim ConstraintResults As List(Of iBalancerResult)
        Dim LowResult As iBalancerResult = Nothing
        Dim Valid As Boolean

        'sort results
        ConstraintResults = BalancerData.SortResults(eSortMethod.byDeviation, eSortOrder.LowestToHighest, BalancerData.AllResults)

        'find lowest
        For Each Result As iBalancerResult In ConstraintResults
            ' Results come sorted lowest deviation first, so the first result with no ConstValue
            ' above ConstMax is the best admissible one. Values below ConstMin do not disqualify a
            ' result.
            Valid = True

            'check constraints for exceed
            For Each Constraint As iConstResult In Result.ConstResults
                If Constraint.ConstValue > Constraint.ConstMax Then
                    Valid = False : Exit For
                End If
            Next Constraint

            'if valid solutions
            If Valid = True Then LowResult = Result : Exit For

        Next Result

        ' If there are no stored results, or every one exceeds some maximum, no amounts are
        ' changed.
        If LowResult IsNot Nothing Then
            'load results
            For Each thisResult As iFeedResult In LowResult.FeedResults
                BalancerData(thisResult.FeedRef).DMAmt = thisResult.DMAmt
                ' Calc is not read after it is constructed.
                Dim Calc As Object = New CalcInt(BalancerRation, thisResult.FeedRecord, thisResult.FeedRecord!DMAmt, ePropertyName.DataValue, ePropertyName.DMConcentration)
            Next thisResult
        End If
        Exit Sub

EH:
        LogError("BalancerInterface.FixedForageSolver.LoadBestSolution Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)



    End Sub
    '
    '************************************************************************************************

    '************************************************************************************************
    'ConstrainSolution()
    '
    'Parameters:
    '    none
    'Returns:
    '    None
    '
    'Attempt to constain solution if it exceeds any constraints. Balancing to the HIGHER
    'end of the bounds sometimes results in exceeding a constraint boundary. This method 
    'reduces feeds until there are no constraints exceeded.
    '
    Private Sub ConstrainSolution()
        On Error GoTo EH

        Dim Change As Boolean

ReRun:
        ' Each pass rechecks every constraint after the removals and VerifySolution. The method
        ' ends when a pass finds no ConstValue above ConstMax, when no feed can be removed, or
        ' when the user halts.
        Change = False

        'check for exceeded constraints
        For Each Constraint As iBalancerConst In BalancerData.AllConstraints
            If Constraint.ConstValue > Constraint.ConstMax Then
                Change = True : Exit For
            End If
        Next

        'remove feeds until exceeded constraints are resolved
        If Change = True Then
            ' This removal uses bounds-based deviation. Removals are scored only on how far
            ' constraints sit outside ConstMin to ConstMax, so a removal that stays inside the
            ' bounds adds no deviation.
            Change = RemoveFeeds(eConstraintTarget.MaxAmt, False, eDeviationMethod.UseConstraintBounds, False, eCostMethod.DMCost)
        End If
        Application.DoEvents()
        If BalancerHalt = True Then Exit Sub

        'verify solution will clean up any solutions that exceed contraints at the requirement level
        BalancerData.VerifySolution()
        Application.DoEvents()
        If BalancerHalt = True Then Exit Sub

        If Change = True Then GoTo ReRun

        Exit Sub

EH:
        LogError("BalancerInterface.FixedForageSolver.ConstrainSolution Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub
    '
    '************************************************************************************************

    '************************************************************************************************
    'ImproveSolution()
    '
    'Parameters:
    '    none
    'Returns:
    '    None
    '
    'Search for better solution.  We will interate this process until
    'the user-specified number of solutions are founds and/or the
    'maximum iterations are reached.
    '
    Private Sub ImproveSolution()
        On Error GoTo EH

        Dim Verified As Boolean


        ' This runs at least once. Unlike the earlier stages it uses AsFedCost and weights by
        ' cost. Among similar deviations, cheaper additions and removals of costlier feeds are
        ' preferred.
        Do
            AddFeeds(eConstraintTarget.MaxAmt, True, eDeviationMethod.UseRequirement, True, eCostMethod.AsFedCost)
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            RemoveFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, True, eCostMethod.AsFedCost)
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            'check for solution
            Verified = BalancerData.VerifySolution()
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            RemoveFeeds(eConstraintTarget.MinAmt, True, eDeviationMethod.UseRequirement, True, eCostMethod.AsFedCost)
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            AddFeeds(eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, True, eCostMethod.AsFedCost)
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            'check for solution
            Verified = BalancerData.VerifySolution()
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

            ' Iterations is a field, so the count carries over between calls on this instance. The
            ' exit test uses >, so BalancerIterations = 50
            ' allows up to 51 passes if the solution count is not reached first.
            Iterations += 1

            'iterate until desired number of solutions found and/or reach max loop iterations
        Loop Until BalancerData.SolutionCount >= BalancerSolutionCount Or Iterations > BalancerIterations

        Exit Sub

EH:
        LogError("BalancerInterface.FixedForageSolver.ImproveSolution Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)

    End Sub
    '
    '************************************************************************************************

    '************************************************************************************************
    'FinalizeSolution()
    '
    'Parameters:
    '    none
    'Returns:
    '    None
    '
    'Finalize the solution by checking for feeds instructed to be balanced to the lower end of
    'the bounds. When balanced in this way the AsFed concentration should be lower.
    '
    Private Sub FinalizeSolution()
        On Error GoTo EH

        Dim Change As Boolean
        Dim Verified As Boolean


        ' Feeds are visited from highest to lowest as-fed cost. Each cut changes DMAmt before the
        ' next feed's range is read.
        Dim FeedList As List(Of iBalancerFeed) = BalancerData.SortFeeds(eSortMethod.byAsFedCost, eSortOrder.HighestToLowest, Nothing)

        For Each Feed As iBalancerFeed In FeedList 'Parse through all feeds

            Dim FeedRange As iBalancerRange = BalancerData.FeedAvailable(Feed, eBalanceOperation.Remove, True, 100, 100)

            ' A negative TarAmt from the Remove range means the feed should come down. The cut is
            ' applied only when the feed holds more than that, so DMAmt stays above zero. Example:
            ' DMAmt 3.0 and TarAmt -0.5 give 2.5; with DMAmt 0.4 the feed is left as it is rather
            ' than cut to zero.
            If FeedRange.TarAmt < 0 And Feed.DMAmt > Math.Abs(FeedRange.TarAmt) Then 'Feeds instructed to be fed at lower concentration

                Change = True
                Feed.DMAmt += FeedRange.TarAmt

            End If

            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub

        Next Feed

        ' VerifySolution runs only when at least one feed was cut. Change is local and starts
        ' False, and nothing sets it back to False.
        If Change = True Then Verified = BalancerData.VerifySolution()

        Exit Sub

EH:
        LogError("BalancerInterface.FixedForageSolver.FinalizeSolution Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub
    '
    '************************************************************************************************

    '************************************************************************************************
    'SetForages()
    '
    'Parameters:
    '    None
    'Returns:
    '    None
    '
    'Balancing is constrained to 10% and increased by 2% as follows:
    '    10,12,14,16,... up to 100
    'Forage is added only REQ level because:
    '    1. Forage has immediate nutrition such as NDF, Pef, TDN(prot), etc.
    '
    'We add the forage with the lowest product of deviation and cost.
    'If two are the same, we add the lowest cost feed.
    '
    Private Sub SetForages()
        On Error GoTo EH
        '
        Dim EndLoop As Boolean                              'Tracks whether to EndLoop of adding forages
        Dim ConstraintPct As Integer                        'Tracks the current constraint percentage
        Dim IncSize As Integer                              'Tracks the increment of constraint percentage
        Dim AmountNeeded As Decimal                         'Tracks the amount of feed needed to balance
        Dim ThisPriceFeed As Decimal                        'Tracks calculated price of feed per constraint
        Dim ThisDev As Decimal
        Dim TargetRes As iBalancerRange                     'Tracks available amount


        'loop to balance
        'targets increasing bounds until forages constraint met or maximized
        EndLoop = False
        ' ConstraintPct walks 10, 12, 14 and so on up to 100 in steps of IncSize. At 100 it stays
        ' there, and forage keeps being added until no forage offers a positive amount.
        ConstraintPct = 10
        IncSize = 2
        ConstraintPct = 10


ParseForages:
        Dim ThisSelection As New iBalancerSelection
        ' A Factor of -1 marks that nothing is chosen yet. Only candidates whose amount rounds
        ' above zero are compared.
        ThisSelection.Factor = -1

        'Loop through forage feeds at the current constraint percentage
        For Each thisFeed As iBalancerFeed In BalancerData.Forages

            'Set TargetRes to the available range of an increment of the forage
            TargetRes = BalancerData.FeedAvailable(thisFeed, eBalanceOperation.Add, True, ConstraintPct, ConstraintPct)

            'Set the AmountNeeded based on scanning the constraint 10%,12%,14%... 100%
            AmountNeeded = TargetRes.TarAmt

            'Set the FeedAmount to the ceiling of the amount needed to rebalance
            If Math.Round(AmountNeeded, 4) > 0 Then

                'get deviation
                ThisDev = CalculateSqrDeviation(thisFeed, AmountNeeded, eDeviationMethod.UseRequirement)

                'get price per constraint
                ThisPriceFeed = AmountNeeded * thisFeed.DMCost

                'calculate effect
                Dim ThisEffect As Decimal = ThisDev * ThisPriceFeed

                'add forage with best effect
                If ThisSelection.Factor = -1 _
                Or ThisSelection.Factor > ThisEffect _
                Or Math.Round(ThisSelection.Factor, 4) = Math.Round(ThisEffect, 4) _
                And ThisSelection.Cost > ThisPriceFeed Then
                    ' VB's And binds tighter than Or. A candidate therefore wins if nothing is
                    ' chosen yet, if its effect is lower, or if the effects match to 4 decimals
                    ' and it is cheaper. The effect is squared deviation times price: deviation 4
                    ' with 2 kg at DMCost 0.25 gives price 0.5 and effect 2.0.
                    ThisSelection.Factor = ThisEffect
                    ThisSelection.Cost = ThisPriceFeed
                    ThisSelection.Feed = thisFeed
                    ThisSelection.Amount = AmountNeeded
                End If

            End If

            'display
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub
        Next thisFeed

        'add forage with best effect
        If ThisSelection.Feed IsNot Nothing Then

            'display in output, and set amount if sufficient amount
            If Math.Round(ThisSelection.Amount, 4) > 0 Then
                ThisSelection.Feed.DMAmt += ThisSelection.Amount
                DisplayOutput("SETFORAGES: " & "ConPct=" & ConstraintPct & " " & CStr(Math.Round(ThisSelection.Amount, 4)) & "kg" & " of " & ThisSelection.Feed.FeedName)
            End If

            'reset increment, if incremented
            If ConstraintPct < 100 Then
                ' After a pick the percentage moves up one step, capped at 100.
                ConstraintPct += IncSize
                If ConstraintPct > 100 Then ConstraintPct = 100
            End If

            ' A pick under 0.0001 kg advances the percentage a second time, 4 points in all. If
            ' the percentage is already at 100, it ends forage placement.
            If CDbl(ThisSelection.Amount) < 0.0001 Then
                If ConstraintPct >= 100 Then
                    EndLoop = True
                Else
                    ConstraintPct += IncSize
                End If
            End If

            ' Forage placement stops as soon as the value BalancerData.Constraint("NDFForTot")
            ' gives for 100 is at or below zero, even before the percentage reaches 100.
            If BalancerData.Constraint("NDFForTot")(100) <= 0 Then
                EndLoop = True
            End If

            'display
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub


        Else
            ' No forage had a positive amount at this percentage, so move to the next one, or stop
            ' once 100 has been scanned.
            If ConstraintPct >= 100 Then
                EndLoop = True
            Else
                ConstraintPct += IncSize
            End If

        End If


        'display
        Application.DoEvents()
        If BalancerHalt = True Then Exit Sub

        'increment
        If EndLoop = False Then GoTo ParseForages

        Exit Sub

EH:
        LogError("BalancerInterface.FixedForageSolver.SetForages Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)

    End Sub
    '
    '************************************************************************************************

    '************************************************************************************************
    'SetNonForages(ByVal ConstraintTarget As Integer)
    '
    'Parameters:
    '    ConstraintTarget      A value from the eConstrainTarget enumeration 
    '                           that tells us what constraint to scan.
    'Returns:
    '    None
    '
    'Balancing is constrained to 10% and increased by 2% as follows:
    '    10,12,14,16,... up to 100
    '
    'We add the feed that will have the least deviation and thus minimizing error.
    'If two are the same, we add the lowest cost feed.
    '
    'This is called three times as follows:
    'MinAmt: Once for only MinAmt
    'TarAmt: Once for only TarAmt
    'MaxAmt: Once for only MaxAmt
    '
    Private Sub SetNonForages(ByVal ConstraintTarget As eConstraintTarget _
    , ByVal ConstrainBounds As Boolean _
    , ByVal UseCostEffect As Boolean _
    )
        On Error GoTo EH
        '
        Dim EndLoop As Boolean                      'Tracks whether to EndLoop of adding feeds
        Dim ConstraintPct As Integer                'Tracks the current constraint percentage
        Dim IncSize As Integer                      'Tracks the increment of constraint percentage
        Dim AmountNeeded As Decimal                 'Tracks the amount of feed needed to balance
        Dim ThisPriceFeed As Decimal                'Tracks calculated price of feed per constraint
        Dim ThisDev As Decimal
        Dim ThisConstDev As Decimal

        'loop to balance
        'targets increasing bounds until fixed constraint met or maximized
        EndLoop = False
        ConstraintPct = 10
        IncSize = 2
        ConstraintPct = 10


ParseFeeds:
        'define selection class
        Dim ThisSelection As New iBalancerSelection
        ' This uses the same percentage walk and selection as SetForages, but over non-forages and
        ' with no NDF stop. With UseCostEffect False the factor is the squared deviation alone,
        ' and FindSolution always passes False for both flags.
        ThisSelection.Factor = -1

        'loop through feeds to constrain percentage(ConstraintPct) of the Feeds
        For Each farmFeed As iBalancerFeed In BalancerData.NonForages
            Dim TargetRes As IBalancerRange
            'set to the available range of an increment of the feeds constraints not it's min or max
            TargetRes = BalancerData.FeedAvailable(farmFeed, eBalanceOperation.Add, ConstrainBounds, ConstraintPct, ConstraintPct)

            AmountNeeded = 0
            Select Case ConstraintTarget
                ' ConstraintTarget picks which end of the available range is tried. Any other
                ' value leaves AmountNeeded at 0, so no feed is chosen.
                Case eConstraintTarget.MinAmt : AmountNeeded = TargetRes.MinAmt
                Case eConstraintTarget.TarAmt : AmountNeeded = TargetRes.TarAmt
                Case eConstraintTarget.MaxAmt : AmountNeeded = TargetRes.MaxAmt
            End Select


            'Set the FeedAmt to the ceiling of the amount needed to constraint
            If Math.Round(AmountNeeded, 4) > 0 Then

                'get deviation
                ThisDev = CalculateSqrDeviation(farmFeed, AmountNeeded, eDeviationMethod.UseRequirement)

                'get price per constraint
                ThisPriceFeed = AmountNeeded * farmFeed.DMCost

                'get weighted effect of cost and deviation
                ThisConstDev = (ThisDev * IIf(UseCostEffect = True, ThisPriceFeed, 1))

                'add feed with best effect
                If ThisSelection.Factor = -1 _
                Or ThisSelection.Factor > ThisConstDev _
                Or Math.Round(ThisSelection.Factor, 4) = Math.Round(ThisConstDev, 4) _
                And ThisSelection.Cost > ThisPriceFeed Then
                    ThisSelection.Factor = ThisConstDev
                    ThisSelection.Cost = ThisPriceFeed
                    ThisSelection.Feed = farmFeed
                    ThisSelection.Amount = AmountNeeded
                End If
            End If

            'display
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub
        Next farmFeed

        'add feed with best effect
        If ThisSelection.Feed IsNot Nothing Then

            'display in output, and set amount if sufficient amount
            If Math.Round(ThisSelection.Amount, 4) > 0 Then
                ThisSelection.Feed.DMAmt += ThisSelection.Amount
                DisplayOutput("SETNONFORAGES: " & "ConPct=" & ConstraintPct & " " & CStr(Math.Round(ThisSelection.Amount, 4)) & "kg" & " of " & ThisSelection.Feed.FeedName)
            End If

            'if incremented, then reset
            If ConstraintPct < 100 Then
                ConstraintPct += IncSize
                If ConstraintPct > 100 Then ConstraintPct = 100
            End If

            If CDbl(ThisSelection.Amount) < 0.0001 Then
                If ConstraintPct >= 100 Then
                    EndLoop = True
                Else
                    ConstraintPct += IncSize
                End If
            End If

            'display
            Application.DoEvents()
            If BalancerHalt = True Then Exit Sub
        Else
            If ConstraintPct >= 100 Then
                EndLoop = True
            Else
                ConstraintPct += IncSize
            End If

        End If

        'display
        Application.DoEvents()
        If BalancerHalt = True Then Exit Sub


        If EndLoop = False Then GoTo ParseFeeds

        Exit Sub

EH:
        LogError("BalancerInterface.FixedForageSolver.SetNonForages Line " & CStr(Err.Erl) _
        , CStr(Err.Number), Err.Description, True)

    End Sub

    '
    '************************************************************************************************

    '************************************************************************************************
    'AddFeeds(ByVal ConstraintTarget As Integer) As Boolean
    '
    'Parameters:
    '    ConstraintTarget       A value from the eConstraintTarget enumeration 
    '                           that tells us what constraint to scan.
    '    ByVal ConstrainBounds  
    '                           eConstrainTarget.MaxAmt, we want in bounds
    '                           but not at MaxStep()
    '                           True for MinAmt or TarAmt
    '
    '
    '    ByVal DeviationMethod  
    '                           Use the constraint bounds to calculated the
    '                           weighted deviation. Otherwise, don't factor
    '                           in bounds and just calculate using the
    '                           requirement value. the weighted deviation.
    '                           This typically does not happen
    '
    '    CostMethod             When determining best effect, we may
    '                           choose to factor in the cost per 
    '                           constraint effect or not.
    '
    '    UseCostEffect As Boolean 
    '                           true - use deviation and cost effect constraint
    '                           false - use deviation only
    '
    'Returns:
    '    Success As Boolean     Returns false if not adjustments were made.
    '                           returns true otherwise.
    '
    'We scan through all the feeds and determine the the feed that would best
    'balance for a given constraint based upon a least deviation and if 
    'two deviations between feeds are the same we use the feed with the lowest
    'cost.
    'We add the feed effecting the constraint by a sufficient amount
    'thus minimizing error.
    '
    Private Function AddFeeds(ByVal ConstraintTarget As eConstraintTarget _
    , ByVal ConstrainBounds As Boolean _
    , ByVal DeviationMethod As eDeviationMethod _
    , ByVal UseCostEffect As Boolean _
    , ByVal CostMethod As eCostMethod _
    ) As Boolean
        On Error GoTo EH
        '
        Dim AddedFeeds As Boolean                       'Flag that indicates whether we added feeds
        Dim EndLoop As Boolean                          'Tracks whether to EndLoop of adding feeds
        Dim AmountNeeded As Decimal                     'Tracks the amount of feed needed to balance
        Dim ThisPriceFeed As Decimal                    'Tracks calculated price of feed per constraint
        Dim ThisDev As Decimal                          'Tracks the theratio change needed for a constraint
        Dim ThisConstDev As Decimal                     'Tracks the weighte deviation of constraint 
        Dim TargetRes As IBalancerRange


        'set flag
        AddedFeeds = False

        'loop to balance
        'targets increasing bounds until fixed constraint met or maximized
        EndLoop = False

Add:
        'define selection factors
        Dim ThisSelection As New iBalancerSelection
        ' Each pass scans every feed at its full range and adds the single best one. Any chosen
        ' feed has passed the same rounded-above-zero test and is added, so each pass either adds
        ' feed or finds nothing and ends the loop.
        ThisSelection.Factor = -1

        'Loop through all feeds at their full available range
        For Each farmFeed As iBalancerFeed In BalancerData.AllFeeds

            'Set TargetRes to the available range of an increment of the feed
            TargetRes = BalancerData.FeedAvailable(farmFeed, eBalanceOperation.Add, ConstrainBounds, 100, 100)

            'Set the AmountNeeded based on the constraint target
            AmountNeeded = 0
            ' CostMethod DMCost prices each candidate by DMCost; any other value prices it by
            ' FeedCost.
            Select Case ConstraintTarget
                Case eConstraintTarget.MinAmt : AmountNeeded = TargetRes.MinAmt
                Case eConstraintTarget.TarAmt : AmountNeeded = TargetRes.TarAmt
                Case eConstraintTarget.MaxAmt : AmountNeeded = TargetRes.MaxAmt
            End Select


            'Set the FeedAmount to the ceiling of the amount needed to rebalance
            If Math.Round(AmountNeeded, 4) > 0 Then

                'get deviation
                ThisDev = CalculateSqrDeviation(farmFeed, AmountNeeded, DeviationMethod)

                'get price per constraint based on cost or feed cost
                ThisPriceFeed = AmountNeeded * IIf(CostMethod = eCostMethod.DMCost, farmFeed.DMCost, farmFeed.FeedCost)

                'get weighted effect of cost and deviation
                ThisConstDev = ThisDev * IIf(UseCostEffect, ThisPriceFeed, 1)

                'add feed with best effect
                If ThisSelection.Factor = -1 _
                Or ThisSelection.Factor > ThisConstDev _
                Or Math.Round(ThisSelection.Factor, 4) = Math.Round(ThisConstDev, 4) _
                And ThisSelection.Cost > ThisPriceFeed Then
                    ThisSelection.Factor = ThisConstDev
                    ThisSelection.Cost = ThisPriceFeed
                    ThisSelection.Feed = farmFeed
                    ThisSelection.Amount = AmountNeeded

                End If

            End If

            'display
            Application.DoEvents()
            If BalancerHalt = True Then GoTo Done_Add
        Next farmFeed

        'add feed with best effect
        If ThisSelection.Feed IsNot Nothing Then

            'display in output, and set amount if sufficient amount
            If Math.Round(ThisSelection.Amount, 4) > 0 Then
                ' This becomes True once any feed is added in this call. The callers' loops use it
                ' to detect a pass with no change.
                AddedFeeds = True
                ThisSelection.Feed.DMAmt += ThisSelection.Amount
                DisplayOutput("ADDFEEDS: " & CStr(Math.Round(ThisSelection.Amount, 4)) & "kg" & " of " & ThisSelection.Feed.FeedName)
            End If

        Else
            EndLoop = True
        End If

        'display
        Application.DoEvents()
        If BalancerHalt = True Then GoTo Done_Add

        'increment
        If EndLoop = False Then GoTo Add

Done_Add:
        Return AddedFeeds

EH:
        ' An error ends the call without logging. The flag still tells the caller whether anything
        ' was added before it.
        Return AddedFeeds
    End Function
    '
    '************************************************************************************************

    '************************************************************************************************
    'RemoveFeeds(ByVal ConstraintTarget As Integer) As Boolean
    '
    'Parameters:
    '    ConstraintTarget       A value from the eConstraintTarget enumeration 
    '                           that tells us what constraint to scan.
    '    ByVal ConstrainBounds  
    '                           eConstrainTarget.MaxAmt, we want in bounds
    '                           but not at MaxStep()
    '                           True for MinAmt or TarAmt
    '
    '    ByVal DeviationMethod  
    '                           Use the constraint bounds to calculated the
    '                           weighted deviation. Otherwise, don't factor
    '                           in bounds and just calculate using the
    '                           requirement value. the weighted deviation.
    '                           This typically does not happen
    '
    '    CostMethod             When determining best effect, we may
    '                           choose to factor in the cost per 
    '                           constraint effect or not.
    '
    '    UseCostEffect As Boolean 
    '                           true - use deviation and cost effect constraint
    '                           false - use deviation only
    '
    'Returns:
    '    Success As Boolean     Returns false if not adjustments were made.
    '                           returns true otherwise.
    '
    'We scan through all the feeds and determine the the feed that would best
    'balance for a given constraint based upon a least deviation and if 
    'two deviations between feeds are the same we use the feed with the lowest
    'cost.
    '
    'We remove the feed effecting the constraint by a sufficient amount
    'thus minimizing error.
    '
    Private Function RemoveFeeds(ByVal ConstraintTarget As eConstraintTarget _
    , ByVal ConstrainBounds As Boolean _
    , ByVal DeviationMethod As eDeviationMethod _
    , ByVal UseCostEffect As Boolean _
    , ByVal CostMethod As eCostMethod _
    ) As Boolean
        On Error GoTo EH
        '
        Dim RemovedFeeds As Boolean                         'Flag that indicates whether we removed feeds
        Dim EndLoop As Boolean                              'Tracks whether to EndLoop of removing feeds
        Dim AmountNeeded As Decimal                         'Tracks the amount of feed needed to balance
        Dim ThisPriceFeed As Decimal                        'Tracks calculated price of feed per constraint
        Dim ThisDev As Decimal
        Dim ThisConstDev As Decimal
        Dim TargetRes As iBalancerRange

        'loop to balance
        'targets increasing bounds until fixed constraint met or maximized
        RemovedFeeds = False
        EndLoop = False

Remove:
        'define selection vars
        Dim ThisSelection As New iBalancerSelection
        ' This mirrors AddFeeds with negative amounts. A feed is a candidate only if its rounded
        ' target is below zero and it currently holds a rounded positive DMAmt.
        ThisSelection.Factor = -1

        'Loop through all feeds at their full available range
        For Each farmFeed As iBalancerFeed In BalancerData.AllFeeds

            'Set TargetRes to the available range of an increment of the feed
            TargetRes = BalancerData.FeedAvailable(farmFeed, eBalanceOperation.Remove, ConstrainBounds, 100, 100)

            'Set the AmountNeeded based on the constraint target
            AmountNeeded = 0
            Select Case ConstraintTarget
                Case eConstraintTarget.MinAmt : AmountNeeded = TargetRes.MinAmt
                Case eConstraintTarget.TarAmt : AmountNeeded = TargetRes.TarAmt
                Case eConstraintTarget.MaxAmt : AmountNeeded = TargetRes.MaxAmt
            End Select

            'Set the FeedAmount to the ceiling of the amount needed to rebalance
            If Math.Round(AmountNeeded, 4) < 0 And Math.Round(farmFeed.DMAmt, 4) > 0 Then

                ' The removal is clipped to what the feed holds, so DMAmt never goes negative.
                ' Example: DMAmt 1.2 with a target of -2.0 gives -1.2.
                If farmFeed.DMAmt < Math.Abs(AmountNeeded) Then
                    AmountNeeded = -farmFeed.DMAmt
                End If

                'get deviation
                ThisDev = CalculateSqrDeviation(farmFeed, AmountNeeded, DeviationMethod)

                'get price per constraint based on cost or feed cost
                ThisPriceFeed = AmountNeeded * IIf(CostMethod = eCostMethod.DMCost, farmFeed.DMCost, farmFeed.FeedCost)

                'get weighted effect of cost and deviation
                ThisConstDev = ThisDev / IIf(UseCostEffect = True And ThisPriceFeed <> 0, Math.Abs(ThisPriceFeed), 1)

                'add feed with best effect
                If ThisSelection.Factor = -1 _
                Or ThisSelection.Factor > ThisConstDev _
                Or Math.Round(ThisSelection.Factor, 4) = Math.Round(ThisConstDev, 4) _
                And ThisSelection.Cost > ThisPriceFeed Then
                    ' With UseCostEffect the deviation is divided by the absolute price, so
                    ' removing costlier feed lowers the factor. A deviation of 2 gives 4 for a
                    ' removal worth 0.5, but 1 for one worth 2.0; a feed with no cost keeps its
                    ' plain deviation. ThisPriceFeed is negative here, so the cheaper tie-break
                    ' favours the larger saving.
                    ThisSelection.Factor = ThisConstDev
                    ThisSelection.Cost = ThisPriceFeed
                    ThisSelection.Feed = farmFeed
                    ThisSelection.Amount = AmountNeeded
                End If
            End If

            'display
            Application.DoEvents()
            If BalancerHalt = True Then GoTo done_remove
        Next farmFeed

        'remove feed with best effect
        If ThisSelection.Feed IsNot Nothing Then

            'display in output, and set amount if sufficient amount
            If Math.Round(ThisSelection.Amount, 4) < 0 Then
                RemovedFeeds = True
                ThisSelection.Feed.DMAmt += ThisSelection.Amount
                DisplayOutput("REMOVEFEEDS: " & CStr(Math.Round(ThisSelection.Amount, 4)) & "kg" & " of " & ThisSelection.Feed.FeedName)
            End If


        Else
            ' The loop ends when no feed qualifies. Every chosen feed has a rounded negative
            ' amount and is removed, so each pass either removes feed or ends.
            EndLoop = True
        End If


        'display
        Application.DoEvents()
        If BalancerHalt = True Then GoTo done_remove

        'increment
        If EndLoop = False Then GoTo Remove

done_remove:
        Return RemovedFeeds

EH:
        ' An error ends the call without logging. The caller still learns whether any feed was
        ' removed before it.
        Return RemovedFeeds
    End Function
    '
    '************************************************************************************************

    '************************************************************************************************
    'SwapFeeds(ByVal Operation As Integer)
    '
    'Parameters:
    '    Operation              Add or Remove Feeds
    '    PrevSelection          Tracks the previous feed selection
    '                           so we can avoid adding/removing the same feed.
    '    ConstraintTarget       A value from the eConstraintTarget enumeration 
    '                           that tells us what constraint to scan.
    '    ByVal ConstrainBounds  
    '                           eConstrainTarget.MaxAmt, we want in bounds
    '                           but not at MaxStep()
    '                           True for MinAmt or TarAmt
    '
    '
    '    ByVal DeviationMethod  
    '                           Use the constraint bounds to calculated the
    '                           weighted deviation. Otherwise, don't factor
    '                           in bounds and just calculate using the
    '                           requirement value. the weighted deviation.
    '                           This typically does not happen
    '
    '    CostMethod             When determining best effect, we may
    '                           choose to factor in the cost per 
    '                           constraint effect or not.
    '
    '
    'Returns:
    '     None, Balancing code already encoded into the balancer
    '
    Private Sub SwapFeeds(ByVal Operation As eBalanceOperation _
    , ByRef PrevSelection As iBalancerSelection _
    , ByVal ConstraintTarget As eConstraintTarget _
    , ByVal ConstrainBounds As Boolean _
    , ByVal DeviationMethod As eDeviationMethod _
    , ByVal CostMethod As eCostMethod _
    )
        On Error GoTo EH
        '
        Dim ThisDev As Decimal                          'Tracks the deviation from target
        Dim ThisPriceFeed As Decimal
        Dim ThisConstDev As Decimal
        '
        If Operation = eBalanceOperation.Add Then
            Dim AddSelection As New iBalancerSelection
            ' Only one of the two branches runs per call, and each makes at most one adjustment.
            ' PrevSelection is ByRef, so after a change it refers to this call's selection object.
            AddSelection.Factor = -1

            'the constraint with the largest pct difference between the constraint and target
            'is the most difference to its target. Using this strategy will always scan this
            'constraint first and therefore default to using the most optimal feed to fulfill 
            'the constraint.

            '/**** Find the constraint that has adversierly affected the most by not meeting its required target ****/
            '
            For Each Constraint As iBalancerConst In BalancerData.AllConstraints
                Dim ConstraintTarget1 As Decimal = 0
                Select Case ConstraintTarget
                    Case eConstraintTarget.MinAmt : ConstraintTarget1 = Constraint.ConstMin
                    Case eConstraintTarget.TarAmt : ConstraintTarget1 = Constraint.ConstReq
                    Case eConstraintTarget.MaxAmt : ConstraintTarget1 = Constraint.ConstMax
                End Select

                ' Add considers only constraints at or below the target when both values are
                ' rounded to the constraint's Precision. The Remove branch compares unrounded
                ' values.
                If Math.Round(Constraint.ConstValue, Constraint.Precision) > Math.Round(ConstraintTarget1, Constraint.Precision) Then
                    'do nothing constraint is already above its target
                Else

                    'calculate pct difference between the constraint and target
                    Dim pctDiff As Object = 0
                    If ConstraintTarget1 <> 0 Then
                        ' This is the shortfall as a percent of the target, e.g. target 16 and
                        ' value 14 give 12.5. A target of 0 leaves pctDiff at 0, so that
                        ' constraint loses to any constraint with a positive shortfall.
                        pctDiff = ((ConstraintTarget1 - Constraint.ConstValue) / ConstraintTarget1) * 100
                    End If

                    'find the constraint that is the worst offender of a target we cannot meet
                    If AddSelection.Factor = -1 Or AddSelection.Factor < pctDiff Then
                        AddSelection.Factor = pctDiff
                        AddSelection.Constraint = Constraint
                        ' SolveFor is the raw shortfall in constraint units; it is later divided
                        ' by each feed's yield.
                        AddSelection.SolveFor = ConstraintTarget1 - Constraint.ConstValue
                    End If
                End If

                ' Check out if user want to exit
                System.Windows.Forms.Application.DoEvents()

                If BalancerHalt = True Then Exit Sub
            Next

            '/**** Find the feeds that best balance the constraint that is the most offender ***/

            'If we have a "Add" constraint that we are targetting 
            If AddSelection.Constraint IsNot Nothing Then

                'Add selection factors
                AddSelection.Factor = -1

                'We are looking at feeds that can affect this constraint
                For Each farmFeed As iBalancerFeed In BalancerData.AllFeeds

                    'Calculate increment on feed based on its constraint
                    Dim FeedIncrement As Decimal = BalancerData.FeedYield(farmFeed, AddSelection.Constraint)

                    'If the farmFeed has a constraint frrom AddSelection.Constraint, or we do not have a duplicate
                    If (FeedIncrement > 0) And ((AddSelection.FeedRef <> PrevSelection.FeedRef) _
                    Or (PrevSelection.FeedRef.Length = 0)) Then

                        ' This is the amount that would close the shortfall on its own: SolveFor 2
                        ' with yield 0.5 gives 4 kg. Only feeds with positive yield are tried.
                        Dim SetAmount As Decimal = AddSelection.SolveFor / FeedIncrement
                        '
                        Dim FeedMax As Decimal = BalancerData.FeedAvailable(farmFeed, eBalanceOperation.Add, ConstrainBounds, 100, 100).MaxAmt
                        ' This first pass accepts a feed only if its available Add range under
                        ' ConstrainBounds can take the full amount.
                        If FeedMax > SetAmount Then
                            ThisDev = CalculateSqrDeviation(farmFeed, SetAmount, DeviationMethod)                           'for the constraint being balanced by the feed
                            ThisPriceFeed = SetAmount * IIf(CostMethod = eCostMethod.DMCost, farmFeed.DMCost, farmFeed.FeedCost)      'gets price of feed per constraint
                            ' Dividing by the yield favours feeds that move this constraint the
                            ' most per kg.
                            ThisConstDev = ThisDev * (1 / FeedIncrement)                                            'gets weighted effect for the constraint
                            '
                            If AddSelection.Factor = -1 _
                            Or AddSelection.Factor > ThisConstDev _
                            Or Math.Round(AddSelection.Factor, 2) = Math.Round(ThisConstDev, 2) _
                            And AddSelection.Cost > ThisPriceFeed Then
                                AddSelection.Factor = ThisConstDev
                                AddSelection.Cost = ThisPriceFeed
                                AddSelection.Feed = farmFeed
                                AddSelection.FeedRef = farmFeed.FeedRef
                                AddSelection.Amount = SetAmount
                            End If

                        End If
                    End If

                    'display where we are at
                    Application.DoEvents()
                    If BalancerHalt = True Then Exit Sub
                Next farmFeed

                'if no feed found within the available range then try the feed maximum
                If AddSelection.Feed Is Nothing Then
                    AddSelection.Factor = -1
                    For Each farmFeed As iBalancerFeed In BalancerData.AllFeeds
                        Dim FeedIncrement As Decimal = BalancerData.FeedYield(farmFeed, AddSelection.Constraint)
                        If (FeedIncrement > 0) And ((AddSelection.FeedRef <> PrevSelection.FeedRef) Or (PrevSelection.FeedRef.Length = 0)) Then

                            Dim SetAmount As Decimal = AddSelection.SolveFor / FeedIncrement
                            ' The fallback ignores the constraint-based range and only needs room
                            ' below FeedMax. FeedMax 10 and DMAmt 7 leave 3 kg, which is enough
                            ' for SetAmount 2.5 but not for 4.
                            Dim MaxDx As Decimal = (farmFeed.FeedMax - farmFeed.DMAmt)

                            If MaxDx > SetAmount Then
                                '
                                ThisDev = CalculateSqrDeviation(farmFeed, SetAmount, DeviationMethod)
                                ThisPriceFeed = SetAmount * IIf(CostMethod = eCostMethod.DMCost, farmFeed.DMCost, farmFeed.FeedCost)
                                ThisConstDev = ThisDev * (1 / FeedIncrement)
                                '
                                If AddSelection.Factor = -1 _
                                Or AddSelection.Factor > ThisConstDev _
                                Or Math.Round(AddSelection.Factor, 2) = Math.Round(ThisConstDev, 2) _
                                And AddSelection.Cost > ThisPriceFeed Then
                                    AddSelection.Factor = ThisConstDev
                                    AddSelection.Cost = ThisPriceFeed
                                    AddSelection.Feed = farmFeed
                                    AddSelection.FeedRef = farmFeed.FeedRef
                                    AddSelection.Amount = SetAmount
                                End If

                            End If
                        End If

                        'Display progress report
                        Application.DoEvents()
                        If BalancerHalt = True Then Exit Sub
                    Next farmFeed
                End If

                'if feed selected then add
                If AddSelection.Feed Is Nothing Then
                    Exit Sub
                Else
                    'Display in output, and Selection Amount if Sufficient amount
                    If Math.Round(AddSelection.Amount, 4) > 0 Then
                        ' PrevSelection is recorded only when an amount is actually applied. A
                        ' selection that rounds to zero leaves it unchanged.
                        PrevSelection = AddSelection
                        AddSelection.Feed.DMAmt += AddSelection.Amount
                        '
                        DisplayOutput("SWAPFEEDS: " & CStr(Math.Round(AddSelection.Amount, 4)) & "kg" & " of " & AddSelection.Feed.FeedName)
                    End If

                    'Display Where We Are At
                    Application.DoEvents()
                    If BalancerHalt = True Then Exit Sub
                End If

            End If
        End If
        '
        '************************************************************************************************
        '
        If Operation = eBalanceOperation.Remove Then
            Dim RemoveSelection As New iBalancerSelection
            RemoveSelection.Factor = -1


            '/**** Find the constraint that is most offended by exceeding its target ****/
            For Each Constraint As iBalancerConst In BalancerData.AllConstraints
                Dim ConstraintTarget1 As Decimal = 0
                Select Case ConstraintTarget
                    Case eConstraintTarget.MinAmt : ConstraintTarget1 = Constraint.ConstMin
                    Case eConstraintTarget.TarAmt : ConstraintTarget1 = Constraint.ConstReq
                    Case eConstraintTarget.MaxAmt : ConstraintTarget1 = Constraint.ConstMax
                End Select

                'is a constraint is greater than the target amount

                If Constraint.ConstValue > ConstraintTarget1 Then

                    'calculate pct difference between the constraint and target
                    Dim pctDiff As Object
                    pctDiff = 0
                    If ConstraintTarget1 <> 0 Then
                        ' This is the excess as a percent of the target, e.g. ConstMax 20 with
                        ' value 23 gives 15.
                        pctDiff = ((Constraint.ConstValue - ConstraintTarget1) / ConstraintTarget1) * 100
                    End If

                    'find the constraint that is the worst offender of a target we cannot meet
                    If RemoveSelection.Factor = -1 Or RemoveSelection.Factor < pctDiff Then
                        RemoveSelection.Factor = pctDiff
                        RemoveSelection.Constraint = Constraint
                        ' SolveFor stays positive here; SetAmount below negates it into a removal.
                        RemoveSelection.SolveFor = Constraint.ConstValue - ConstraintTarget1
                    End If
                End If

                ' Check out if user want to exit
                System.Windows.Forms.Application.DoEvents()

                If BalancerHalt = True Then Exit Sub
            Next

            '/**** Find the feeds that have the greatest effect on balancing the constraint that is exceeding its target ***/

            'If we have a Remove constraint that we are targetting 
            If RemoveSelection.Constraint IsNot Nothing Then

                'Add selection factors
                RemoveSelection.Factor = -1

                'We are looking at feeds that can affect this constraint
                For Each FarmFeed As iBalancerFeed In BalancerData.AllFeeds

                    'Calculate increment on feed based on its constraint
                    Dim FeedIncrement As Decimal = BalancerData.FeedYield(FarmFeed, RemoveSelection.Constraint)

                    'If the farmFeed has a constraint from RemoveSelection.Constraint, or we do not have a duplicate
                    If (FeedIncrement > 0) And ((RemoveSelection.FeedRef <> PrevSelection.FeedRef) _
                    Or (PrevSelection.FeedRef.Length = 0)) Then

                        '
                        Dim SetAmount As Decimal = -(RemoveSelection.SolveFor / FeedIncrement)
                        '
                        Dim AmountToEffect As Decimal = BalancerData.FeedAvailable(FarmFeed, eBalanceOperation.Remove, ConstrainBounds, 100, 100).MinAmt
                        ' The Remove range's MinAmt must be negative and larger in size than the
                        ' removal. MinAmt -3 allows SetAmount -2 but not -4.
                        If AmountToEffect < 0 And Math.Abs(AmountToEffect) > Math.Abs(SetAmount) Then
                            ThisDev = CalculateSqrDeviation(FarmFeed, SetAmount, DeviationMethod)                           'for the constraint being balanced by the feed
                            ThisPriceFeed = SetAmount * IIf(CostMethod = eCostMethod.DMCost, FarmFeed.DMCost, FarmFeed.FeedCost)      'gets price of feed per constraint
                            ThisConstDev = ThisDev * (1 / FeedIncrement)                                            'gets weighted effect for the constraint
                            '
                            If RemoveSelection.Factor = -1 _
                            Or RemoveSelection.Factor > ThisConstDev _
                            Or Math.Round(RemoveSelection.Factor, 2) = Math.Round(ThisConstDev, 2) _
                            And RemoveSelection.Cost > ThisPriceFeed Then
                                RemoveSelection.Factor = ThisConstDev
                                RemoveSelection.Cost = ThisPriceFeed
                                RemoveSelection.Feed = FarmFeed
                                RemoveSelection.FeedRef = FarmFeed.FeedRef
                                RemoveSelection.Amount = SetAmount
                            End If

                        End If
                    End If

                    'display where we are at
                    Application.DoEvents()
                    If BalancerHalt = True Then Exit Sub
                Next FarmFeed

                'if no feed found within the available range then try the current feed amount
                If RemoveSelection.Feed Is Nothing Then
                    RemoveSelection.Factor = -1
                    For Each farmFeed As iBalancerFeed In BalancerData.AllFeeds
                        Dim FeedIncrement As Decimal = BalancerData.FeedYield(farmFeed, RemoveSelection.Constraint)
                        If (FeedIncrement > 0) And ((RemoveSelection.FeedRef <> PrevSelection.FeedRef) Or (PrevSelection.FeedRef.Length = 0)) Then

                            Dim SetAmount As Decimal = -(RemoveSelection.SolveFor / FeedIncrement)
                            '
                            Dim AmountToEffect As Decimal = farmFeed.DMAmt
                            ' The fallback needs only that the feed holds more than the removal,
                            ' so DMAmt stays above zero.
                            If AmountToEffect > Math.Abs(SetAmount) Then
                                '
                                ThisDev = CalculateSqrDeviation(farmFeed, SetAmount, DeviationMethod)
                                ThisPriceFeed = SetAmount * IIf(CostMethod = eCostMethod.DMCost, farmFeed.DMCost, farmFeed.FeedCost)
                                ThisConstDev = ThisDev * (1 / FeedIncrement)
                                '
                                If RemoveSelection.Factor = -1 _
                                Or RemoveSelection.Factor > ThisConstDev _
                                Or Math.Round(RemoveSelection.Factor, 2) = Math.Round(ThisConstDev, 2) _
                                And RemoveSelection.Cost > ThisPriceFeed Then
                                    RemoveSelection.Factor = ThisConstDev
                                    RemoveSelection.Cost = ThisPriceFeed
                                    RemoveSelection.Feed = farmFeed
                                    RemoveSelection.FeedRef = farmFeed.FeedRef
                                    RemoveSelection.Amount = SetAmount
                                End If

                            End If
                        End If

                        'Display progress report
                        Application.DoEvents()
                        If BalancerHalt = True Then Exit Sub
                    Next farmFeed
                End If

                'if feed selected then remove
                If RemoveSelection.Feed Is Nothing Then
                    Exit Sub
                Else
                    'Display in output, and Selection Amount if Sufficient amount
                    If Math.Round(RemoveSelection.Amount, 4) < 0 Then
                        ' As in the Add branch, PrevSelection is recorded only when a removal is
                        ' actually applied.
                        PrevSelection = RemoveSelection
                        RemoveSelection.Feed.DMAmt += RemoveSelection.Amount
                        '
                        DisplayOutput("SWAPFEEDS: " & CStr(Math.Round(RemoveSelection.Amount, 4)) & "kg" & " of " & RemoveSelection.Feed.FeedName)
                    End If

                    'Display Where We Are At
                    Application.DoEvents()
                    If BalancerHalt = True Then Exit Sub
                End If

            End If
        End If

        Exit Sub

EH:
        LogError("BalancerInterface.FixedForageSolver.SwapFeeds Line " & CStr(Err.Erl) _
        , CStr(Err.Number), Err.Description, True)
    End Sub
    '
    '************************************************************************************************

    '************************************************************************************************
    'CalculateSqrDeviation(ByVal Feed As iBalancerFeed, ByVal FeedAmount As Decimal) As Decimal
    '
    'Parameters:
    '    Feed                       The Feed we are using.
    '
    '    FeedAmount                 The amount of feed we are adding
    '                               or removing
    '
    '    DeviationMethod  
    '                               Use the constraint bounds to calculated the
    '                               weighted deviation. Otherwise, don't factor
    '                               in bounds and just calculate using the
    '                               requirement value. the weighted deviation.
    '                               This typically does not happen
    '
    'Returns:
    '    Deviation                 The deviation of the feed and deviation
    '                              if ConstraintBounds is True, we do not use
    '                              deviation in constraint range, only beyond bounds.
    '
    Private Function CalculateSqrDeviation(ByVal Feed As iBalancerFeed _
    , ByVal FeedAmount As Decimal _
    , ByVal DeviationMethod As eDeviationMethod _
    ) As Decimal
        '
        Dim DevSum As Decimal           'Tracks the sum of squared error of feed changes
        ' Scores a change without applying it. DMAmt is not touched, and each constraint is
        ' projected as ConstValue plus FeedAmount times the feed's yield, summed over all
        ' constraints.
        Dim ConstVal As Decimal         'Tracks the deviation of the constraint values (ConstantVal)
        '
        DevSum = 0

        'Calculate the sum of deviation from that target for feed in relationship to the feed amount.
        For Each formBalanceCon As iBalancerConst In BalancerData.AllConstraints

            'get constraint value with adjustment of feed amount * production
            ConstVal = formBalanceCon.ConstValue + (FeedAmount * BalancerData.FeedYield(Feed, formBalanceCon))

            'if using boundaries we do not consider deviation of constraint is in bounds and only care 
            'if it is out of bounds
            If DeviationMethod = eDeviationMethod.UseConstraintBounds Then

                'if constraint is less or min, then it is out of bounds from getting lower
                'warning: we add a square to also convert it to a positive value
                If ConstVal < formBalanceCon.ConstMin Then _
                DevSum += (formBalanceCon.ConstMin - ConstVal) ^ 2

                'if constraint is more or max, nthe it is out of bounds getting higher
                'warning: we add a square to also convert it to a positive value
                If ConstVal > formBalanceCon.ConstMax Then _
                DevSum += (formBalanceCon.ConstMax - ConstVal) ^ 2


            Else 'else use the deviation of constraint from requirement to calculate deviation
                ' Requirement mode counts every constraint, in bounds or not. Req 16 and value 14,
                ' with FeedAmount 2 at yield 0.5, project to 15 and add 1. In bounds mode the same
                ' projection adds 0.25 with ConstMin 15.5 and nothing with ConstMin 15.
                DevSum += (formBalanceCon.ConstReq - ConstVal) ^ 2
            End If  'UseContraintBounds

        Next formBalanceCon

        ' The ^ operator yields Double, so each term passes through Double before the sum is
        ' stored back as Decimal.
        Return DevSum

    End Function
    '
    '************************************************************************************************


    Private Sub DisplayOutput(Optional ByVal Operation As String = "")

    End Sub


End Class

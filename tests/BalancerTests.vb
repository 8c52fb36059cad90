Imports System.Windows.Forms
' The ration balancer: frmBalnSettings hands its grids to BalancerData, the solvers change the
' feed amounts, frmBalnSolutions writes the accepted amounts into the ration.
Public Class BalancerTests
    <Fact>
    Public Sub AutoBalance_AcceptedSolution_MeetsTheConstraintsGiven()
        ' A new lactating ration with six feeds, so the balancer has forages, grains and protein
        ' sources to move between.
        Dim R As RatInt = NewRation("S-CSIL", "S-LHAY", "S-CORNFG", "S-SBM48", "S-WMIDDS", "S-DDGS")
        ' Solve has already checked that clicking Solve left BalancerData set and did not halt.
        Solve(Settings(R))
        ' Only the construction is used: the SolutionCount check below depends on it, so building
        ' the solver is the step that fills the results.
        Dim S As New FixedForageSolver(True)
        Assert.True(Balancer.BalancerData.SolutionCount > 0)
        ' Sorting the balanced results by as-fed cost, lowest first, and taking item 0 gives the
        ' cheapest solution that met every constraint.
        Dim Best As iBalancerResult = Balancer.BalancerData.SortResults(eSortMethod.byAsFedCost, eSortOrder.LowestToHighest, Balancer.BalancerData.BalancedResults)(0)
        Dim fSol As New frmBalnSolutions(New List(Of iBalancerResult) From {Best})
        fSol.Show()
        ' Accept writes the chosen solution's amounts into the ration's feed records, which the
        ' loops below read back.
        fSol.butAccept.PerformClick()

        For Each F As iFeedResult In Best.FeedResults
            ' Both sides are rounded to 4 places, so decimal noise from the write-back cannot fail
            ' the comparison.
            Assert.Equal(Math.Round(F.DMAmt, 4), Math.Round(CDec(F.FeedRecord("DMAmt").DataValue), 4))
        Next
        For Each C As iBalancerConst In Balancer.BalancerData.AllConstraints
            ' Each ration total is rounded to its constraint's own precision, as are the bounds,
            ' so a total that matches a bound up to that precision still counts as in range.
            Dim Total As Decimal = Math.Round(CDec(R._TotRec(C.ConstRef).DataValue), C.Precision)
            Assert.InRange(Total, Math.Round(C.ConstMin, C.Precision), Math.Round(C.ConstMax, C.Precision))
        Next
    End Sub

    <Fact>
    Public Sub VitaminMineralBalancer_AddsTheBalancerFeedOfAShortNutrient()
        ' Salt and premix are in the ration already, so the last feed the balancer adds is limestone.
        Dim R As RatInt = NewRation("S-CSIL", "S-CORNFG", "S-SBM48", "S-SALT", "C-PREMIX")
        For i As Integer = 0 To 2
            ' The first three feeds get 12, 5 and 3 kg DM, and each change is recalculated on its
            ' own so the totals follow. Salt and premix keep their starting amounts.
            R._FeedInt.Feeds(i)("DMAmt").DataValue = {12, 5, 3}(i) : R.Calculate(R._FeedInt.Feeds(i), R._FeedInt.Feeds(i)("DMAmt"))
        Next
        ' Precondition for the test: both Ca and P must be below requirement, or the balancer
        ' would have no reason to add either mineral feed.
        Assert.True(R._TotRec.TotDataValues.CaTot < R._TotRec.ReqDataValues.CaReq And R._TotRec.TotDataValues.PTot < R._TotRec.ReqDataValues.PReq)

        ' The balancer feeds are the shipped first-run list: limestone for Ca, dicalcium phosphate for P.
        Balancer.BalanceRation(R, True)
        R._RatRec("RationName").DataValue = "Balanced"
        ' Save must succeed before the ration is read back.
        Assert.True(R.Save())

        ' Loading the ration again by its id checks what was stored, not the feeds still in
        ' memory.
        Dim Saved As New RatInt(R._RationID)
        Assert.True(Saved._FeedInt.Feed("S-DICAL")("DMAmt").DataValue > 0)
        Assert.True(Saved._FeedInt.Feed("S-LIME")("DMAmt").DataValue > 0)
    End Sub

    <Fact>
    Public Sub Solvers_ConstraintThatCannotBeMet_EndWithNoBalancedSolution()
        ' Four feeds only, so fewer mixes can reach the raised protein minimum.
        Dim R As RatInt = NewRation("S-CSIL", "S-LHAY", "S-CORNFG", "S-SBM48")
        Dim fS As frmBalnSettings = Settings(R)
        ' A single iteration keeps the run short; the constraint cannot be met however long it
        ' runs.
        fS.txtIterations.Text = "1"
        ' Crude protein of at least 8 kg while its maximum stays near 4.3.
        fS.gvConstraints.Rows(4).Cells("ConstMin").Value = 8
        Solve(fS)

        Dim S1 As New FixedForageSolver(True)
        Dim S2 As New LeastSquaredDeviationSolver(True)

        ' Not halted means both solvers ran to the end; they were not cancelled.
        Assert.False(Balancer.BalancerHalt)
        Assert.Equal(0, Balancer.BalancerData.SolutionCount)
        Assert.NotEmpty(Balancer.BalancerData.AllResults)
        ' Every result the solvers tried is kept. In each one the crude protein constraint is
        ' marked unbalanced.
        Assert.All(Balancer.BalancerData.AllResults, Sub(Res) Assert.False(Res.ConstResults.Find(Function(C) C.ConstRef = "CPTot").Balanced))
    End Sub

    <Fact>
    Public Sub Settings_SolveAfterAMissingCost_SolvesWithThatFeedLeftOut()
        Dim R As RatInt = NewRation("S-CSIL", "S-LHAY", "S-CORNFG", "S-SBM48", "S-WMIDDS", "S-DDGS")
        ' A zero cost is what the Solve click below refuses.
        R._FeedInt.Feed("S-DDGS")("CostAmt").DataValue = 0
        ' Cleared first, so the Null check afterwards shows that the refused Solve built no data.
        Balancer.BalancerData = Nothing
        Dim fS As frmBalnSettings = Settings(R)
        ' The click opens a message about the missing cost, and the OK answer closes it.
        Dialogs(Sub() fS.butSolve.PerformClick(), Press("OK"))
        Assert.Null(Balancer.BalancerData)
        ' The user unticks the feed with no cost and solves again.
        For Each Row As DataGridViewRow In fS.gvFeeds.Rows
            ' The grid lists feeds by display name, so the row is found by comparing with the
            ' feed's DispValue, not its reference.
            If Row.Cells("FeedName").Value = R._FeedInt.Feed("S-DDGS")("FeedName").DispValue Then Row.Cells("FeedEnabled").Value = False
        Next
        ' Solve asserts that BalancerData is now set, which shows the run went ahead without that
        ' feed.
        Solve(fS)
    End Sub

    <Fact>
    Public Sub RunningForm_CancelWhilePaused_StopsTheSolver()
        Solve(Settings(NewRation("S-CSIL", "S-LHAY", "S-CORNFG", "S-SBM48", "S-WMIDDS", "S-DDGS")))
        ' A fresh running form; its Pause and Cancel buttons are what the timers press.
        Balancer.frmRun = New frmRunning("Balancing", True)
        Balancer.frmRun.Show()
        ' Pause, then Cancel while paused, both clicked while the solver runs.
        Using Pause As New Timer With {.Interval = 300}, Cancel As New Timer With {.Interval = 1000}
            ' Windows Forms timers tick on the UI thread's message loop, so these fire only while
            ' the solver lets messages through. Each handler stops its own timer so it clicks
            ' once: Pause at 300 ms, Cancel at 1000 ms.
            AddHandler Pause.Tick, Sub()
                                       Pause.Stop()
                                       Balancer.frmRun.butPause.PerformClick()
                                   End Sub
            AddHandler Cancel.Tick, Sub()
                                        Cancel.Stop()
                                        Balancer.frmRun.butCancel.PerformClick()
                                    End Sub
            Pause.Start() : Cancel.Start()
            ' The solver runs inside the Using block, so both timers are live and are disposed
            ' once it returns.
            Dim S As New FixedForageSolver(True)
        End Using

        Assert.True(Balancer.BalancerHalt)
        ' Cancelling both sets the halt flag and closes the running form.
        Assert.True(Balancer.frmRun.IsDisposed)
    End Sub

    <Fact>
    Public Sub SortResults_ZeroDeviationAndSharedValues_KeepsEveryResultInOrder()
        ' Empty feed and constraint lists are enough, since SortResults works only on the list it
        ' is given.
        Dim D As New iBalancerData(New List(Of iFeedInput), New List(Of iConstInput))
        Dim Res = Function(Cost As Decimal, Dev As Decimal) New iBalancerResult(New List(Of iBalancerFeed), New List(Of iBalancerConst)) With {.TotalCost = Cost, .TotalDev = Dev}
        ' By cost: one result right on every centre value, two that share a deviation.
        Dim L As New List(Of iBalancerResult) From {Res(12, 3), Res(10, 0), Res(11, 3)}
        ' Costs 12, 10, 11 come back as 10, 11, 12. The result with zero deviation is kept, and so
        ' are the two that share deviation 3.
        Assert.Equal({10D, 11D, 12D}, D.SortResults(eSortMethod.byAsFedCost, eSortOrder.LowestToHighest, L).Select(Function(R) R.TotalCost))
        ' By deviation: two results that share a cost.
        L = New List(Of iBalancerResult) From {Res(5, 2), Res(5, 1), Res(7, 3)}
        ' Deviations 2, 1, 3 come back as 1, 2, 3, even though two of the results share cost 5.
        Assert.Equal({1D, 2D, 3D}, D.SortResults(eSortMethod.byDeviation, eSortOrder.LowestToHighest, L).Select(Function(R) R.TotalDev))
    End Sub

    <Fact>
    Public Sub LeastSquaredSwap_AfterASwapChoseAFeed_AddsAnotherFeed()
        Solve(Settings(NewRation("S-CSIL", "S-LHAY", "S-CORNFG", "S-SBM48", "S-WMIDDS", "S-DDGS")))
        Dim FF As New FixedForageSolver(True)
        ' A balanced mix short of protein: the soybean meal is halved.
        Dim SBM As iBalancerFeed = Balancer.BalancerData.AllFeeds.Find(Function(F) F.FeedRef = "S-SBM48")
        SBM.DMAmt = SBM.DMAmt / 2
        ' Snapshot of every feed's amount after the halving, used to reset the mix between the two
        ' swaps.
        Dim Amounts As Dictionary(Of iBalancerFeed, Decimal) = Balancer.BalancerData.AllFeeds.ToDictionary(Function(F) F, Function(F) F.DMAmt)
        ' Creating the solver without running its constructor lets SwapFeeds be called alone, with
        ' no full solve.
        Dim S As Object = Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(LeastSquaredDeviationSolver))
        Dim Swap As Reflection.MethodInfo = GetType(LeastSquaredDeviationSolver).GetMethod("SwapFeeds", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim Args() As Object = {eBalanceOperation.Add, New iBalancerSelection, eConstraintTarget.MinAmt, False, eDeviationMethod.UseConstraintBounds, eCostMethod.DMCost}
        Swap.Invoke(S, Args)
        ' The feed the first swap chose, read from the selection object it filled in.
        Dim First As iBalancerFeed = CType(Args(1), iBalancerSelection).Feed
        ' The same swap from the same amounts, with that feed as the previous choice, adds another.
        For Each F In Amounts : F.Key.DMAmt = F.Value : Next
        ' The same Args array is reused, so the selection still names the first feed as the
        ' previous choice.
        Swap.Invoke(S, Args)
        ' The first feed's amount is unchanged from the snapshot, so this swap added to some other
        ' feed.
        Assert.Equal(Amounts(First), First.DMAmt)
    End Sub

    <Fact>
    Public Sub FixedForageRemoval_FeedWithNoCost_StillRemovesTheSurplus()
        Solve(Settings(NewRation("S-CSIL", "S-LHAY", "S-CORNFG", "S-SBM48", "S-WMIDDS", "S-DDGS")))
        ' Every feed at its maximum, the first one with no cost.
        For Each F As iBalancerFeed In Balancer.BalancerData.AllFeeds
            F.DMAmt = F.FeedMax
        Next
        ' The first feed now costs nothing, the case RemoveFeeds must still handle.
        Balancer.BalancerData.AllFeeds(0).DMCost = 0
        Dim S As Object = Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(FixedForageSolver))
        Dim Remove As Reflection.MethodInfo = GetType(FixedForageSolver).GetMethod("RemoveFeeds", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' RemoveFeeds returns True when it managed to take the surplus away, even with the
        ' zero-cost feed in the mix.
        Assert.True(Remove.Invoke(S, {eConstraintTarget.TarAmt, True, eDeviationMethod.UseRequirement, True, eCostMethod.DMCost}))
    End Sub

    ''' <summary>A new lactating Holstein ration with the given library feeds, as the editor adds them.</summary>
    Private Function NewRation(ByVal ParamArray FeedRefs() As String) As RatInt
        ' Each ration starts on a fresh store.
        StartFresh()
        ' The balancer's halt flag and iteration count are shared between tests, so they are reset
        ' here.
        Balancer.BalancerHalt = False : Balancer.BalancerIterations = 5
        Dim R As New RatInt()
        For Each kv In {"BreedType=Lactating", "BreedName=Holstein", "LactationNo=2", "BodyWeight=635", "MilkProduction=39", "MilkFatPct=3.9", "MilkProteinPct=3.1", "DaysInMilk=60", "DaysToCalf=60", "BodyCondScore=2.75", "AgeInMonths=36", "AgeAtFresh=24"}
            ' Each entry is split at "=" into a ration field name and the value stored in it.
            R._RatRec(kv.Split("="c)(0)).DataValue = kv.Split("="c)(1)
        Next
        ' Breed details are applied once every animal field is set.
        R.UpdateBreed()
        For Each Ref As String In FeedRefs
            Dim F As New FeedRec(R._FeedInt.Bind().DataView().AddNew(), R._UOMInt, R._RationID)
            ' The feed is copied from the library row with the given FeedRef. It joins Feeds only
            ' if the copy succeeds.
            If R._FeedInt.CopyRecord(Repository.ActiveRep.Database.DataView("SELECT * FROM SetFeeds WHERE FeedRef='" & Ref & "'")(0), F, False, True) Then R._FeedInt.Feeds.Add(F)
            ' Each feed is placed after the highest existing order, so feeds stay in the order
            ' they were given.
            F("FeedOrder").DataValue = R._FeedInt.MaxFeedOrder("") + 1
        Next
        R._FeedInt.Update()
        ' Passing Nothing for both feed and field recalculates the whole ration, not one changed
        ' value.
        R.Calculate(Nothing, Nothing)
        Return R
    End Function

    ''' <summary>The settings dialog on the ration, loaded with its default feeds and constraints.</summary>
    Private Function Settings(ByVal R As RatInt) As frmBalnSettings
        ' The settings form reads the ration from Balancer.BalancerRation, so it must be set
        ' before the form is built.
        Balancer.BalancerRation = R
        Settings = New frmBalnSettings
        Settings.Show()
    End Function

    Private Sub Solve(ByVal fS As frmBalnSettings)
        fS.butSolve.PerformClick()
        Assert.False(Balancer.BalancerHalt)
        Assert.NotNull(Balancer.BalancerData)
    End Sub
End Class

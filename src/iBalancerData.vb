''' <summary>
''' Holds the working set for a ration balancer: the feeds, the constraints, a yield entry for every
''' feed and constraint pair, and each candidate result recorded so far. The constructor builds the
''' pairs and marks a feed with no yield toward any constraint as not viable, so the filtered feed
''' lists leave it out. Callers change feed DMAmt values. FeedAvailable turns yields and constraint
''' gaps into how far one feed may move. VerifySolution checks the current amounts against
''' constraint and feed limits, stores each state that is not a duplicate as a result, and counts
''' the balanced ones. SortFeeds and SortResults order feeds by cost and results by cost or
''' deviation.
''' </summary>
Friend Class iBalancerData
    ''' <summary>
    ''' Every feed, viable or not. Feed, ResetFeeds, the cost totals and VerifySolution read this
    ''' list directly, while the filtered lists below skip non-viable feeds.
    ''' </summary>
    Private BalancerFeeds As New List(Of iBalancerFeed)
    Private BalancerConsts As New List(Of iBalancerConst)
    ''' <summary>
    ''' One entry per feed and constraint pair, created in the constructor and in AddFeed, and
    ''' searched linearly by FeedYield.
    ''' </summary>
    Private BalancerYields As New List(Of iBalancerYield)
    Private BalancerResults As New List(Of iBalancerResult)
    ''' <summary>
    ''' Incremented only by VerifySolution, once for each balanced result it stores.
    ''' </summary>
    Friend SolutionCount As Integer = 0

    '
    'Properties
    '
    Friend ReadOnly Property AllFeeds() As List(Of iBalancerFeed)
        Get
            ' Builds a new list on each call, leaving out feeds the constructor marked not viable
            ' because their total yield was zero.
            Dim F As New List(Of iBalancerFeed)
            For Each BalancerFeed As iBalancerFeed In BalancerFeeds
                If BalancerFeed.IsViable Then F.Add(BalancerFeed)
            Next

            Return F
        End Get
    End Property
    Friend ReadOnly Property Forages() As List(Of iBalancerFeed)
        Get
            Dim F As New List(Of iBalancerFeed)
            ' Built from AllFeeds, so the viability filter already applies, and the type must
            ' equal "Forage" exactly.
            For Each BalancerFeed As iBalancerFeed In AllFeeds
                If BalancerFeed.FeedType = "Forage" Then F.Add(BalancerFeed)
            Next

            Return F
        End Get
    End Property
    Friend ReadOnly Property NonForages() As List(Of iBalancerFeed)
        Get
            Dim F As New List(Of iBalancerFeed)
            For Each BalancerFeed As iBalancerFeed In AllFeeds
                ' Everything whose type is not "Forage", grains included.
                If BalancerFeed.FeedType <> "Forage" And BalancerFeed.IsViable Then F.Add(BalancerFeed)
            Next

            Return F
        End Get
    End Property
    Friend ReadOnly Property Grains() As List(Of iBalancerFeed)
        Get
            Dim F As New List(Of iBalancerFeed)
            For Each BalancerFeed As iBalancerFeed In AllFeeds
                If BalancerFeed.FeedType = "Grain" And BalancerFeed.IsViable Then F.Add(BalancerFeed)
            Next

            Return F
        End Get
    End Property
    Default Friend ReadOnly Property Feed(ByVal FeedRef As String) As iBalancerFeed
        Get
            Dim F As iBalancerFeed = Nothing
            ' Searches the unfiltered list, so non-viable feeds are found too, and the first match
            ' wins. It returns Nothing when no feed has the ref, and callers such as
            ' VerifySolution dereference the result.
            For Each BalancerFeed As iBalancerFeed In BalancerFeeds
                If BalancerFeed.FeedRef = FeedRef Then
                    F = BalancerFeed
                    Exit For
                End If
            Next

            Return F
        End Get
    End Property
    Friend ReadOnly Property FeedYield(ByVal BalancerFeed As iBalancerFeed, ByVal BalancerConstraint As iBalancerConst) As Decimal
        Get
            ' When no pair entry matches, the Get ends without a Return and yields Decimal 0,
            ' which FeedAvailable treats as a constraint this feed does not affect.
            For Each BalancerYield As iBalancerYield In BalancerYields
                If BalancerYield.FeedRef = BalancerFeed.FeedRef And BalancerYield.ConstRef = BalancerConstraint.ConstRef Then
                    Return BalancerYield.YieldPerKg
                End If
            Next
        End Get
    End Property
    ''' <summary>
    ''' Works out how much of one feed can be added or removed while keeping each constraint's
    ''' minimum, target and maximum in reach. For each constraint, it divides the constraint's gap
    ''' by the feed's yield to get an amount of feed. It keeps the tightest amount over all
    ''' constraints and then caps it by the feed's own FeedMin and FeedMax room.
    ''' </summary>
    Friend ReadOnly Property FeedAvailable(ByVal BalancerFeed As iBalancerFeed, ByVal Operation As eBalanceOperation, Optional ByVal RestrictBounds As Boolean = True, Optional ByVal PercentofConstraint As Integer = 100, Optional ByVal PercentofTotalDM As Integer = 100) As iBalancerRange
        Get
            Dim BalancerRange As New iBalancerRange
            ' -1000 marks an amount that no constraint has set yet. Any amount still at -1000 at
            ' the end becomes 0.
            Dim Amt1 As Decimal = -1000
            Dim Amt2 As Decimal = -1000
            Dim Amt3 As Decimal = -1000

            For Each BalancerConstraint As iBalancerConst In BalancerConsts
                Dim BalancerYield As Decimal = FeedYield(BalancerFeed, BalancerConstraint)

                Dim MinRequired As Decimal = 0
                ' The total dry-matter constraint is scaled by PercentofTotalDM and every other
                ' constraint by PercentofConstraint. The same choice repeats for the target and
                ' the maximum below.
                If BalancerConstraint.ConstRef = "DMAmtTot" Then
                    MinRequired = BalancerConstraint.MinRequired(PercentofTotalDM)
                Else
                    MinRequired = BalancerConstraint.MinRequired(PercentofConstraint)
                End If

                Dim ConstValue As Decimal = 0
                If BalancerConstraint.ConstRef = "DMAmtTot" Then
                    ConstValue = BalancerConstraint(PercentofTotalDM)
                Else
                    ConstValue = BalancerConstraint(PercentofConstraint)
                End If

                Dim MaxAllowed As Decimal = 0
                If BalancerConstraint.ConstRef = "DMAmtTot" Then
                    MaxAllowed = BalancerConstraint.MaxAllowed(PercentofTotalDM)
                Else
                    MaxAllowed = BalancerConstraint.MaxAllowed(PercentofConstraint)
                End If

                ' Constraints the feed yields nothing toward are skipped, which also avoids
                ' dividing by zero.
                If BalancerYield > 0 Then
                    ' When removing, amounts are negative and the largest one, the one closest to
                    ' zero, is kept. Example: with yield 0.5 and minimum gaps of -2 and -1, the
                    ' ratios are -4 and -2, so Amt1 ends at -2.
                    If Operation = eBalanceOperation.Remove Then
                        If Amt1 = -1000 Or Amt1 < MinRequired / BalancerYield Then
                            ' A gap that is not negative leaves no room to remove. It forces 0
                            ' when RestrictBounds is set, and otherwise leaves the current amount
                            ' unchanged.
                            If MinRequired < 0 Then
                                Amt1 = MinRequired / BalancerYield
                            ElseIf RestrictBounds Then
                                Amt1 = 0
                            End If
                        End If
                        If Amt2 = -1000 Or Amt2 < ConstValue / BalancerYield Then
                            If ConstValue < 0 Then
                                Amt2 = ConstValue / BalancerYield
                            ElseIf RestrictBounds Then
                                Amt2 = 0
                            End If
                        End If
                        If Amt3 = -1000 Or Amt3 < MaxAllowed / BalancerYield Then
                            If MaxAllowed < 0 Then
                                Amt3 = MaxAllowed / BalancerYield
                            ElseIf RestrictBounds Then
                                Amt3 = 0
                            End If
                        End If
                    Else
                        ' When adding, the smallest ratio is kept. Example: yields 0.2 and 0.5
                        ' with minimum gaps 1.0 and 0.4 give ratios 5 and then 0.8, so Amt1 ends
                        ' at 0.8.
                        If Amt1 = -1000 Or Amt1 > MinRequired / BalancerYield Then
                            If MinRequired > 0 Then
                                Amt1 = MinRequired / BalancerYield
                            ElseIf RestrictBounds Then
                                Amt1 = 0
                            End If
                        End If
                        If Amt2 = -1000 Or Amt2 > ConstValue / BalancerYield Then
                            If ConstValue > 0 Then
                                Amt2 = ConstValue / BalancerYield
                            ElseIf RestrictBounds Then
                                Amt2 = 0
                            End If
                        End If
                        If Amt3 = -1000 Or Amt3 > MaxAllowed / BalancerYield Then
                            If MaxAllowed > 0 Then
                                Amt3 = MaxAllowed / BalancerYield
                            ElseIf RestrictBounds Then
                                Amt3 = 0
                            End If
                        End If
                    End If
                End If
            Next

            ' CommonAmt1 is the room above FeedMin, or 0 if the feed is already below it.
            ' CommonAmt2 is the room below FeedMax. Example: FeedMin 1, FeedMax 10, DMAmt 8 gives
            ' 7 and 2.
            Dim CommonAmt1 As Decimal = If(BalancerFeed.DMAmt < BalancerFeed.FeedMin, 0, BalancerFeed.DMAmt - BalancerFeed.FeedMin)
            Dim CommonAmt2 As Decimal = BalancerFeed.FeedMax - BalancerFeed.DMAmt

            ' An amount above the FeedMax room becomes that room, but only when FeedMax > 0. An
            ' amount whose size exceeds the FeedMin room becomes that room, but only when FeedMin
            ' > 0. With the example above, Amt1 = 3.5 becomes MinAmt 2. IIf evaluates every branch
            ' and returns Object, which is converted to Decimal.
            BalancerRange.MinAmt = IIf(Amt1 = -1000, 0, IIf(Amt1 > CommonAmt2 And BalancerFeed.FeedMax > 0, CommonAmt2, IIf(Math.Abs(Amt1) > CommonAmt1 And BalancerFeed.FeedMin > 0, CommonAmt1, Amt1)))
            BalancerRange.TarAmt = IIf(Amt2 = -1000, 0, IIf(Amt2 > CommonAmt2 And BalancerFeed.FeedMax > 0, CommonAmt2, IIf(Math.Abs(Amt2) > CommonAmt1 And BalancerFeed.FeedMin > 0, CommonAmt1, Amt2)))
            BalancerRange.MaxAmt = IIf(Amt3 = -1000, 0, IIf(Amt3 > CommonAmt2 And BalancerFeed.FeedMax > 0, CommonAmt2, IIf(Math.Abs(Amt3) > CommonAmt1 And BalancerFeed.FeedMin > 0, CommonAmt1, Amt3)))

            Return BalancerRange
        End Get
    End Property
    ''' <summary>
    ''' Puts every feed, viable or not, back at its FeedMin amount.
    ''' </summary>
    Friend Sub ResetFeeds()
        For Each BalancerFeed As iBalancerFeed In BalancerFeeds
            BalancerFeed.DMAmt = BalancerFeed.FeedMin
        Next
    End Sub
    Friend Sub AddFeed(ByVal FeedRef As String)
        ' Single quotes are doubled so that a ref containing an apostrophe stays one SQL string
        ' literal. If no SetFeeds row matches, nothing changes.
        Dim TempView As DataView = Repository.ActiveRep.Database.DataView("SELECT * FROM SetFeeds WHERE FeedRef='" & FeedRef.Replace("'", "''") & "'")
        If TempView.Count > 0 Then
            ' Adds a new row to the ration's feed view and binds a FeedRec to it, using the
            ' ration's RationID.
            Dim FRRow As DataRowView = Balancer.BalancerRation._FeedInt.Bind().DataView().AddNew()
            Dim FR As New FeedRec(FRRow, Balancer.BalancerRation._UOMInt, CInt(Balancer.BalancerRation._RatRec("RationID").DataValue), -1, "-1")
            ' FR joins the Feeds collection only when CopyRecord reports success. The field writes
            ' and the Update below run either way.
            If Balancer.BalancerRation._FeedInt.CopyRecord(TempView(0), FR, False, True) Then Balancer.BalancerRation._FeedInt.Feeds.Add(FR)
            ' These writes come after the copy, so they overwrite whatever was copied into these
            ' fields. FeedOrder places the feed after the current highest order.
            FR("FeedOrder").DataValue = Balancer.BalancerRation._FeedInt.MaxFeedOrder("") + 1
            FR("MixID").DataValue = -1
            FR("MixRef").DataValue = ""
            ' EndEdit commits the new row to the view before Update persists the feed interface.
            FRRow.EndEdit()
            Balancer.BalancerRation._FeedInt.Update()

            Dim BalancerFeed As New iBalancerFeed(FR)
            BalancerFeeds.Add(BalancerFeed)
            ' A yield entry is created for every existing constraint, so FeedYield and
            ' FeedAvailable find entries for the new feed.
            For Each BalancerConstraint As iBalancerConst In BalancerConsts
                BalancerYields.Add(New iBalancerYield(BalancerFeed, BalancerConstraint))
            Next
        End If
    End Sub
    Friend ReadOnly Property AllConstraints() As List(Of iBalancerConst)
        Get
            Return BalancerConsts
        End Get
    End Property
    Friend ReadOnly Property Constraint(ByVal ConstRef As String) As iBalancerConst
        Get
            ' Returns the first constraint with the ref, or Nothing.
            Dim C As iBalancerConst = Nothing
            For Each BalancerConstraint As iBalancerConst In BalancerConsts
                If BalancerConstraint.ConstRef = ConstRef Then
                    C = BalancerConstraint
                    Exit For
                End If
            Next

            Return C
        End Get
    End Property
    ''' <summary>
    ''' No type is declared, so the Decimal comes back as Object. The sum covers all feeds,
    ''' including non-viable ones, and VerifySolution compares it with stored result costs.
    ''' </summary>
    Friend ReadOnly Property TotalCostAsFed()
        Get
            Dim Cost As Decimal = 0

            For Each BalancerFeed As iBalancerFeed In BalancerFeeds
                Cost += BalancerFeed.AsFedAmt * BalancerFeed.FeedCost
            Next

            Return Cost
        End Get
    End Property
    ''' <summary>
    ''' Same sum on a dry-matter basis, using DMAmt and DMCost.
    ''' </summary>
    Friend ReadOnly Property TotalCostDM()
        Get
            Dim Cost As Decimal = 0

            For Each BalancerFeed As iBalancerFeed In BalancerFeeds
                Cost += BalancerFeed.DMAmt * BalancerFeed.DMCost
            Next

            Return Cost
        End Get
    End Property
    ''' <summary>
    ''' Adds the absolute distance of each constraint's value from its ConstReq. Example:
    ''' requirement 10 with value 12, plus requirement 5 with value 4, gives 3. It reads the
    ''' constraints through Balancer.BalancerData, not through this instance's own list.
    ''' </summary>
    Friend ReadOnly Property RequirementDeviation()
        Get
            Dim Deviation As Decimal = 0

            For Each BalancerConst As iBalancerConst In Balancer.BalancerData.AllConstraints
                Deviation += Math.Abs(BalancerConst.ConstReq - BalancerConst.ConstValue)
            Next

            Return Deviation
        End Get
    End Property
    ''' <summary>
    ''' Counts only the amount outside each constraint's ConstMin to ConstMax range. Example: with a
    ''' range of 10 to 12, a value of 9 or 13 each adds 1 and a value of 11 adds 0.
    ''' </summary>
    Friend ReadOnly Property AbsoluteDeviation()
        Get
            Dim Deviation As Decimal = 0

            For Each BalancerConst As iBalancerConst In Balancer.BalancerData.AllConstraints
                If BalancerConst.ConstValue < BalancerConst.ConstMin Then
                    Deviation = Deviation + BalancerConst.ConstMin - BalancerConst.ConstValue
                End If
                If BalancerConst.ConstValue > BalancerConst.ConstMax Then
                    Deviation = Deviation + BalancerConst.ConstValue - BalancerConst.ConstMax
                End If
            Next

            Return Deviation
        End Get
    End Property
    Friend ReadOnly Property AllResults() As List(Of iBalancerResult)
        Get
            Return BalancerResults
        End Get
    End Property
    Friend ReadOnly Property BalancedResults() As List(Of iBalancerResult)
        Get
            ' A new list on each call, holding the stored results whose Balanced flag is set.
            Dim R As New List(Of iBalancerResult)
            For Each BalancerResult As iBalancerResult In BalancerResults
                If BalancerResult.Balanced Then R.Add(BalancerResult)
            Next

            Return R
        End Get
    End Property
    ''' <summary>
    ''' Judges the current feed amounts and records them as a result unless an equal balanced result
    ''' already exists. It returns True only for a balanced new result, and returns False on any
    ''' runtime error. The declared return type is Object.
    ''' </summary>
    Friend Function VerifySolution()
        On Error GoTo L0

        Dim Balanced As Boolean = True
        Dim Redundant As Boolean = False

        'Check that constraints are balanced
        If Balanced Then
            ' Both sides are rounded to the constraint's Precision before comparing, with
            ' Math.Round's default round-half-to-even. Example: at Precision 1, a value of 9.96
            ' rounds to 10.0 and passes a minimum of 10.
            For Each BalancerConst As iBalancerConst In BalancerConsts
                If Math.Round(BalancerConst.ConstValue, BalancerConst.Precision) < Math.Round(BalancerConst.ConstMin, BalancerConst.Precision) Or Math.Round(BalancerConst.ConstValue, BalancerConst.Precision) > Math.Round(BalancerConst.ConstMax, BalancerConst.Precision) Then
                    Balanced = False
                End If
            Next
        End If

        'Check that all feeds are within their limits
        If Balanced Then
            ' Unrounded comparison over every feed, including non-viable ones.
            For Each BalancerFeed As iBalancerFeed In BalancerFeeds
                If BalancerFeed.DMAmt > BalancerFeed.FeedMax Or BalancerFeed.DMAmt < BalancerFeed.FeedMin Then
                    Balanced = False
                End If
            Next
        End If

        'Check for a duplicate solution
        If Balanced Then
            ' The duplicate check runs only for a balanced state, so an unbalanced state is always
            ' stored. It compares against every stored result: cost and deviation must match
            ' exactly, and each feed amount must match to 4 decimals. If a stored feed ref is not
            ' found, Feed returns Nothing and the error path returns False.
            For Each BalancerResult As iBalancerResult In BalancerResults
                If BalancerResult.TotalCost = TotalCostAsFed Then
                    If BalancerResult.TotalDev = RequirementDeviation Then
                        Redundant = True
                        For Each F As iFeedResult In BalancerResult.FeedResults
                            If Math.Round(F.DMAmt, 4) <> Math.Round(Feed(F.FeedRef).DMAmt, 4) Then Redundant = False
                        Next
                    End If
                End If
            Next
        End If

        'Store the result if unique
        If Redundant = False Then
            ' Snapshots the current feeds and constraints. The result's own Balanced flag must
            ' also hold for the state to count.
            Dim NewResult As New iBalancerResult(BalancerFeeds, BalancerConsts)
            If Balanced Then Balanced = NewResult.Balanced
            BalancerResults.Add(NewResult)
            If Balanced Then SolutionCount += 1
        End If

        Return Balanced

L0:
        Return False
    End Function
    ''' <summary>
    ''' Selection sort by FeedCost. Each outer pass picks the cheapest (or dearest) feed not yet
    ''' taken whose cost does not go back past the last pick. Only byAsFedCost sets Accept, so any
    ''' other method returns an empty list. If an error occurs, for example two feeds sharing a
    ''' FeedRef key, the input list comes back unsorted.
    ''' </summary>
    Friend Function SortFeeds(ByVal SortMethod As eSortMethod, ByVal SortOrder As eSortOrder, Optional ByVal FeedList As List(Of iBalancerFeed) = Nothing) As List(Of iBalancerFeed)
        On Error GoTo L0

        If FeedList Is Nothing Then FeedList = AllFeeds

        Dim S As New List(Of iBalancerFeed)
        ' Keyed by FeedRef, so Contains can skip feeds already placed.
        Dim SortedFeeds As New Collection
        Dim LastPick As New iBalancerSelection
        ' -1 means no pick has been made yet.
        LastPick.Factor = -1

        For I As Integer = 0 To FeedList.Count - 1
            Dim BestPick As New iBalancerSelection
            BestPick.Factor = -1

            For Each BalancerFeed As iBalancerFeed In FeedList
                If SortedFeeds.Contains(BalancerFeed.FeedRef) = False Then
                    Dim Accept As Boolean = False
                    If SortOrder = eSortOrder.LowestToHighest And SortMethod = eSortMethod.byAsFedCost Then
                        If BalancerFeed.FeedCost >= LastPick.Factor Or LastPick.Factor = -1 Then
                            ' The <= test lets a later feed with an equal cost replace the current
                            ' best. Example: costs A 3, B 1, C 2 sorted lowest first give B, C, A.
                            If BalancerFeed.FeedCost <= BestPick.Factor Or BestPick.Factor = -1 Then
                                Accept = True
                            End If
                        End If
                    End If
                    If SortOrder = eSortOrder.HighestToLowest And SortMethod = eSortMethod.byAsFedCost Then
                        If BalancerFeed.FeedCost <= LastPick.Factor Or LastPick.Factor = -1 Then
                            If BalancerFeed.FeedCost >= BestPick.Factor Or BestPick.Factor = -1 Then
                                Accept = True
                            End If
                        End If
                    End If
                    If Accept Then
                        BestPick.Factor = BalancerFeed.FeedCost
                        BestPick.FeedRef = BalancerFeed.FeedRef
                        BestPick.Feed = BalancerFeed
                    End If
                End If
            Next

            If BestPick.Feed IsNot Nothing Then
                SortedFeeds.Add(BestPick.Feed, BestPick.FeedRef)
                LastPick.Factor = BestPick.Factor
                LastPick.FeedRef = BestPick.FeedRef
                LastPick = BestPick
            End If
        Next

        ' A Collection enumerates in insertion order, which is the sorted order.
        For Each F As iBalancerFeed In SortedFeeds
            S.Add(F)
        Next

        Return S
L0:
        Return FeedList
    End Function
    ''' <summary>
    ''' Selection sort of results by TotalCost or TotalDev. It defaults to the balanced results.
    ''' Factor holds the sort key, while Cost and Deviation hold both values for the skip checks. If
    ''' an error occurs, the input list comes back.
    ''' </summary>
    Friend Function SortResults(ByVal SortMethod As eSortMethod, ByVal SortOrder As eSortOrder, Optional ByVal ResultList As List(Of iBalancerResult) = Nothing) As List(Of iBalancerResult)
        On Error GoTo L0

        If ResultList Is Nothing Then ResultList = BalancedResults

        Dim S As New List(Of iBalancerResult)
        Dim LastPick As New iBalancerSelection
        LastPick.Factor = -1

        ' A single-entry list is returned as the same list object. An empty list yields a new
        ' empty list.
        If ResultList.Count = 1 Then Return ResultList

        For I As Integer = 0 To ResultList.Count - 1
            Dim BestPick As New iBalancerSelection
            BestPick.Factor = -1

            For Each BalancerResult As iBalancerResult In ResultList
                Dim Accept As Boolean = False
                If SortOrder = eSortOrder.LowestToHighest And SortMethod = eSortMethod.byAsFedCost Then
                    If BalancerResult.TotalCost >= LastPick.Factor Or LastPick.Factor = -1 Then
                        ' Nothing tracks which results were already taken. A result whose cost
                        ' and deviation both equal the previous pick's is skipped, and so is one
                        ' that ties the best pick so far on both. This stops a result from being
                        ' picked twice; results that share only one of the two values are kept.
                        If BalancerResult.TotalCost <> LastPick.Factor Or BalancerResult.TotalDev <> LastPick.Deviation Then
                            If BalancerResult.TotalCost <= BestPick.Factor Or BestPick.Factor = -1 Then
                                If BalancerResult.TotalCost <> BestPick.Factor Or BalancerResult.TotalDev <> BestPick.Deviation Then
                                    Accept = True
                                End If
                            End If
                        End If
                    End If
                End If
                If SortOrder = eSortOrder.HighestToLowest And SortMethod = eSortMethod.byAsFedCost Then
                    If BalancerResult.TotalCost <= LastPick.Factor Or LastPick.Factor = -1 Then
                        If BalancerResult.TotalCost <> LastPick.Factor Or BalancerResult.TotalDev <> LastPick.Deviation Then
                            If BalancerResult.TotalCost >= BestPick.Factor Or BestPick.Factor = -1 Then
                                If BalancerResult.TotalCost <> BestPick.Factor Or BalancerResult.TotalDev <> BestPick.Deviation Then
                                    Accept = True
                                End If
                            End If
                        End If
                    End If
                End If
                ' Mirrors the cost branches with the roles swapped: TotalDev is the sort key and
                ' TotalCost is the second value in the skip checks.
                If SortOrder = eSortOrder.LowestToHighest And SortMethod = eSortMethod.byDeviation Then
                    If BalancerResult.TotalDev >= LastPick.Factor Or LastPick.Factor = -1 Then
                        If BalancerResult.TotalDev <> LastPick.Factor Or BalancerResult.TotalCost <> LastPick.Cost Then
                            If BalancerResult.TotalDev <= BestPick.Factor Or BestPick.Factor = -1 Then
                                If BalancerResult.TotalDev <> BestPick.Factor Or BalancerResult.TotalCost <> BestPick.Cost Then
                                    Accept = True
                                End If
                            End If
                        End If
                    End If
                End If
                If SortOrder = eSortOrder.HighestToLowest And SortMethod = eSortMethod.byDeviation Then
                    If BalancerResult.TotalDev <= LastPick.Factor Or LastPick.Factor = -1 Then
                        If BalancerResult.TotalDev <> LastPick.Factor Or BalancerResult.TotalCost <> LastPick.Cost Then
                            If BalancerResult.TotalDev >= BestPick.Factor Or BestPick.Factor = -1 Then
                                If BalancerResult.TotalDev <> BestPick.Factor Or BalancerResult.TotalCost <> BestPick.Cost Then
                                    Accept = True
                                End If
                            End If
                        End If
                    End If
                End If

                ' Factor takes whichever value is being sorted on, and both values are kept for
                ' the next pass's checks.
                If Accept Then
                    If SortMethod = eSortMethod.byDeviation Then
                        BestPick.Factor = BalancerResult.TotalDev
                    Else
                        BestPick.Factor = BalancerResult.TotalCost
                    End If
                    BestPick.Deviation = BalancerResult.TotalDev
                    BestPick.Cost = BalancerResult.TotalCost
                    BestPick.Result = BalancerResult
                End If
            Next

            ' A pass in which no result qualifies adds nothing, so the output can be shorter than
            ' the input.
            If BestPick.Result IsNot Nothing Then
                S.Add(BestPick.Result)
                LastPick.Factor = BestPick.Factor
                LastPick.Cost = BestPick.Cost
                LastPick.Deviation = BestPick.Deviation
                LastPick = BestPick
            End If
        Next

        Return S

L0:
        Return ResultList
    End Function

    '
    'Methods
    '
    Friend Sub New(ByVal bFeeds As List(Of iFeedInput), ByVal bConsts As List(Of iConstInput))
        'Add the constraints to the balancer data set
        For Each BalancerConst As iConstInput In bConsts
            ' Constraints are loaded first because the yield pairs built below need every
            ' constraint.
            BalancerConsts.Add(New iBalancerConst(BalancerConst))
        Next

        'Add the feeds to the balancer data set
        For Each BalancerFeed As iFeedInput In bFeeds
            BalancerFeeds.Add(New iBalancerFeed(BalancerFeed))
        Next

        'Add the feed/constraint combinations to the balancer data set
        For Each BalancerFeed As iBalancerFeed In BalancerFeeds
            ' DMAmtTot is left out of the sum, so only yields toward the other constraints decide
            ' viability.
            Dim TotalYield As Decimal = 0
            For Each BalancerConst As iBalancerConst In BalancerConsts
                Dim NewYield As New iBalancerYield(BalancerFeed, BalancerConst)
                If BalancerConst.ConstRef <> "DMAmtTot" Then TotalYield += NewYield.YieldPerKg
                BalancerYields.Add(NewYield)
            Next

            ' A feed whose summed yield is exactly zero is hidden from AllFeeds, the type lists
            ' and the default SortFeeds input. It stays in BalancerFeeds, so Feed, ResetFeeds, the
            ' cost totals and VerifySolution still see it.
            If TotalYield = 0 Then BalancerFeed.IsViable = False
        Next
    End Sub
End Class

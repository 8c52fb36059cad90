''' <summary>
''' Raises every constraint that sits below its minimum by adding source feeds to the balancer data,
''' and the constructor runs the whole process. Balance collects the short constraints under keys
''' taken from their field names, then makes passes that try a combined Ca-and-P source feed first
''' and then single Ca and P source feeds, each looked up in SetBalnFeeds. AddFeed inserts a feed
''' only when it is absent and sizes its dry matter amount from the constraints passed. Passes end
''' when nothing is short or a pass adds no feed, and then the solution is verified.
''' </summary>
Friend Class BalancerListSolver

    'Added/Modified 10.4.0 6/10/2013
    '---------------------------------------------------------------------------
    Friend Sub New()
        ' Creating the object performs the balancing immediately, against the shared
        ' Balancer.BalancerData.
        Call Balance()
    End Sub
    '---------------------------------------------------------------------------
    Public Sub Dispose()

    End Sub

    'Added/Modified 10.4.0 6/10/2013
    '---------------------------------------------------------------------------
    Private Sub Balance()

        On Error GoTo ErrorHandler

        Dim ShortConstraints As Collection
        Dim Constraint As iBalancerConst
        Dim Constraints As List(Of iBalancerConst)
        Dim Ref As String
        Dim DidAdd As Boolean
        Dim Done As Boolean
        Dim SolverSuccess As Boolean

        '
        ' Go through each constraint: if it's below the minimum, put it in the ShortConstraints 
        '
        ShortConstraints = New Collection
        For Each Constraint In Balancer.BalancerData.AllConstraints
            If (Constraint.ConstValue < Constraint.ConstMin) Then
                ' The key strips "AmtTot" and then "Tot", so a field named "CaAmtTot" becomes "Ca"
                ' and "PTot" becomes "P". Collection.Add raises an error on a duplicate key, which
                ' jumps to ErrorHandler and ends the run.
                Call ShortConstraints.Add(Constraint, Constraint.ConstField.FieldName.Replace("AmtTot", "").Replace("Tot", ""), Nothing, Nothing)
            End If
        Next
        '
        ' Add feeds to resolve issues.
        ' First, if we have both Ca and P, look for a CaPSrc feed source
        ' if you find one, use it. 
        ' Second, if Ca is there add a CaSrc feed
        ' Third, if P is there add a PSrc feed
        '
        Done = False
        ' The loop terminates because AddFeed returns False for a feed that already exists. A pass
        ' that cannot add a new feed leaves DidAdd False and stops the loop.
        Do While (Not Done)
            DidAdd = False
            Ref = ""
            Constraints = New List(Of iBalancerConst)
            If (ShortConstraints.Contains("Ca")) _
            And (ShortConstraints.Contains("P")) Then
                '
                ' Add the CaPSrc
                '
                Constraints.Clear()
                Constraints.Add(ShortConstraints.Item("Ca"))
                Constraints.Add(ShortConstraints.Item("P"))
                Ref = CStr(Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='CaPSrc' AND FeedRef IS NOT NULL AND FeedRef<>''", ""))
                ' AndAlso keeps AddFeed from being called when the lookup returned an empty
                ' reference.
                If ((Ref.Length > 0) And (Constraints.Count > 0)) _
                AndAlso (AddFeed(Ref, Constraints)) Then
                    DidAdd = True
                End If
                ' A constraint that has reached its minimum is removed. If Ca stays listed here,
                ' the CaSrc step below still runs in this same pass.
                If (CType(ShortConstraints.Item("Ca"), iBalancerConst).ConstValue >= CType(ShortConstraints.Item("Ca"), iBalancerConst).ConstMin) Then
                    Call ShortConstraints.Remove("Ca")
                End If
                If (CType(ShortConstraints.Item("P"), iBalancerConst).ConstValue >= CType(ShortConstraints.Item("P"), iBalancerConst).ConstMin) Then
                    Call ShortConstraints.Remove("P")
                End If
            End If
            If (ShortConstraints.Contains("Ca")) Then
                '
                ' Add a CaSrc
                '
                Constraints.Clear()
                Constraints.Add(ShortConstraints.Item("Ca"))
                Ref = CStr(Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='CaSrc' AND FeedRef IS NOT NULL AND FeedRef<>''", ""))
                If ((Ref.Length > 0) And (Constraints.Count > 0)) _
                AndAlso (AddFeed(Ref, Constraints)) Then
                    DidAdd = True
                End If
                ' This check uses a strict comparison, so a value exactly at its minimum stays
                ' listed here.
                If (CType(ShortConstraints.Item("Ca"), iBalancerConst).ConstValue > CType(ShortConstraints.Item("Ca"), iBalancerConst).ConstMin) Then
                    Call ShortConstraints.Remove("Ca")
                End If
            End If
            If (ShortConstraints.Contains("P")) Then
                '
                ' Add a PSrc
                '
                Constraints.Clear()
                Constraints.Add(ShortConstraints.Item("P"))
                Ref = CStr(Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='PSrc' AND FeedRef IS NOT NULL AND FeedRef<>''", ""))
                If ((Ref.Length > 0) And (Constraints.Count > 0)) _
                AndAlso (AddFeed(Ref, Constraints)) Then
                    DidAdd = True
                End If
                If (CType(ShortConstraints.Item("P"), iBalancerConst).ConstValue > CType(ShortConstraints.Item("P"), iBalancerConst).ConstMin) Then
                    Call ShortConstraints.Remove("P")
                End If
            End If
            ' The loop stops when every short constraint has been removed or when the pass added
            ' nothing, even if some constraints are still below their minimum.
            If (ShortConstraints.Count = 0) _
            Or (Not DidAdd) Then
                Done = True
            End If
        Loop
        SolverSuccess = CBool(Balancer.BalancerData.VerifySolution())
        Exit Sub

ErrorHandler:
        ' After an error, VerifySolution is not reached.
        Call LogError("BalancerInterface.BalancerListSolver.Balance Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    '---------------------------------------------------------------------------
    Private Function AddFeed(ByVal FeedRef As String, ByVal Constraints As List(Of iBalancerConst)) As Boolean

        On Error GoTo ErrorHandler

        Dim Feed As iBalancerFeed
        Dim Amt As Decimal
        Dim Constraint As iBalancerConst
        Dim Val As Decimal

        ' A feed that is already present is left untouched, and the function returns False.
        If (Balancer.BalancerData(FeedRef) Is Nothing) Then
            '
            ' Add the feed
            '
            Call Balancer.BalancerData.AddFeed(FeedRef)
            Feed = CType(Balancer.BalancerData(FeedRef), iBalancerFeed)
            ' Both early exits return False, so the caller does not count the pass as progress.
            If (Feed Is Nothing) Then
                Exit Function
            ElseIf (Constraints.Count = 0) Then
                Exit Function
            Else
                ' The value -1 marks that no positive candidate has been found yet.
                Amt = -1
                For Each Constraint In Constraints
                    Val = 0
                    ' The required amount for each constraint is its indexed value divided by the
                    ' feed's yield for it. For example, with a value of 5 and a yield of 0.2, Val
                    ' is 25, and a FeedMax of 20 lowers it to 20.
                    If Balancer.BalancerData.FeedYield(Feed, Constraint) > 0 Then Val = Constraint(100) / Balancer.BalancerData.FeedYield(Feed, Constraint)
                    If (Val > Feed.FeedMax) Then Val = Feed.FeedMax
                    ' Amt becomes the smallest positive candidate, so the feed is sized by the
                    ' constraint that needs the least of it.
                    If (Val > 0) _
                    And ((Val < Amt) Or (Amt = -1)) Then
                        Amt = Val
                    End If
                Next
                ' If no candidate was positive, Amt stays -1 and nothing is added. The function
                ' still returns True, so the caller sees the pass as progress.
                If (Math.Round(Amt, 4) > 0) Then
                    Feed.DMAmt += Amt
                End If
                Return (True)
            End If
        End If
        Exit Function

ErrorHandler:
        Call LogError("BalancerInterface.BalancerListSolver.AddFeed Line " & Err.Erl, Err.Number, Err.Description, True)

    End Function
    '---------------------------------------------------------------------------

End Class

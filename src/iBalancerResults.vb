Friend Class iBalancerYield
    Friend FeedRef As String = ""            'feed being adjusted
    Friend ConstRef As String = ""           'constraint being measured
    Friend YieldPerKg As Decimal = 0       'amount in constraint that a 1 KgDM of feed provides

    Friend Sub New(ByRef BalancerFeed As iBalancerFeed, ByRef BalancerConstraint As iBalancerConst)
        FeedRef = BalancerFeed.FeedRef
        ConstRef = BalancerConstraint.ConstRef
        Dim FormerConst As Decimal
        Dim FormerVal As Decimal = BalancerFeed.DMAmt
        FormerConst = BalancerConstraint.ConstValue
        ' Adds one KgDM so the change in ConstValue is the yield of that feed; e.g. 12.5 before
        ' and 12.8 after gives 0.3.
        BalancerFeed.DMAmt = BalancerFeed.DMAmt + 1
        YieldPerKg = BalancerConstraint.ConstValue - FormerConst
        ' On exit the feed's DMAmt is restored to what it held before.
        BalancerFeed.DMAmt = FormerVal
    End Sub
End Class

Friend Class iFeedResult                        'stores balancer results for each feed stock
    Friend FeedRecord As FeedRec
    Friend FeedRef As String = ""           'reference number
    Friend FeedType As String = ""          'feed type/category
    Friend FeedName As String = ""          'feed name
    Friend DMAmt As Decimal = 0            'dry matter quantity - (units: KgDM/animal/day)
    Friend DMCost As Decimal = 0           'dry matter cost
    Friend AsFedAmt As Decimal = 0          'as fed quantity - (units: Kg/FeedDryMatterPercent/animal/day)
    Friend AsFedCost As Decimal = 0        'as fed cost

    Friend Sub New(ByRef BalancerFeed As iBalancerFeed)
        FeedRecord = BalancerFeed.FeedRecord
        FeedRef = BalancerFeed.FeedRef
        FeedType = BalancerFeed.FeedType
        FeedName = BalancerFeed.FeedName
        DMAmt = BalancerFeed.DMAmt
        ' DMCost from the feed is a per-KgDM price; here it becomes the cost of the whole amount.
        DMCost = BalancerFeed.DMAmt * BalancerFeed.DMCost
        AsFedAmt = BalancerFeed.AsFedAmt
        AsFedCost = BalancerFeed.AsFedAmt * BalancerFeed.FeedCost
    End Sub
End Class

Friend Class iConstResult
    Friend ConstField As iFieldNum
    Friend ConstRef As String = ""          'name of the constraint it applies to
    Friend ConstReq As Decimal = 0         'required range centre value
    Friend ConstMin As Decimal = 0         'value must be higher than this
    Friend ConstMax As Decimal = 0         'value must be lower than this
    Friend ConstValue As Decimal = 0       'actual calculated value
    Friend Precision As Integer = 4         'decimal places for output (optional Property of ConstraintRec)
    Friend Deviation As Decimal = 0        'difference from required value
    Friend Balanced As Boolean  'is the required value in range?

    Friend Sub New(ByRef BalancerConstraint As iBalancerConst)
        ConstField = BalancerConstraint.ConstField
        ConstRef = BalancerConstraint.ConstRef
        ConstReq = BalancerConstraint.ConstReq
        ConstMin = BalancerConstraint.ConstMin
        ConstMax = BalancerConstraint.ConstMax
        ConstValue = BalancerConstraint.ConstValue
        Precision = BalancerConstraint.Precision
        ' Signed: negative when the value is below the required centre.
        Deviation = BalancerConstraint.ConstValue - BalancerConstraint.ConstReq
        ' Bounds are inclusive, so a value equal to ConstMin or ConstMax counts as balanced.
        Balanced = (BalancerConstraint.ConstValue >= BalancerConstraint.ConstMin And BalancerConstraint.ConstValue <= BalancerConstraint.ConstMax)
    End Sub
End Class

Friend Class iBalancerResult

    Friend FeedResults As New List(Of iFeedResult)
    Friend ConstResults As New List(Of iConstResult)
    Friend TotalDev As Decimal = 0                 'total deviation from central values of each constraint
    Friend TotalCost As Decimal = 0                'total cost of the complete feed mix
    Friend Balanced As Boolean = True     'is the mix balanced?

    Friend Sub New(ByRef BalancerFeeds As List(Of iBalancerFeed), ByRef BalancerConsts As List(Of iBalancerConst))
        For Each BF As iBalancerFeed In BalancerFeeds
            Dim FR As New iFeedResult(BF)
            FeedResults.Add(FR)
            ' The total uses as-fed cost only; DMCost is not added.
            TotalCost += FR.AsFedCost
        Next
        For Each BC As iBalancerConst In BalancerConsts
            Dim CR As New iConstResult(BC)
            ConstResults.Add(CR)
            ' Absolute values keep shortfalls and surpluses from cancelling: deviations of -2 and
            ' +3 add to 5.
            TotalDev += Math.Abs(CR.Deviation)
            ' A single unbalanced constraint marks the whole mix unbalanced; with no constraints
            ' it stays True.
            If CR.Balanced = False Then Balanced = False
        Next
    End Sub
End Class

''' <summary>
''' Hold the working objects of the balancer: plain input records for feeds and constraints, and the
''' feed and constraint wrappers that the solvers adjust. A feed wrapper writes amounts into its
''' FeedRec's BalnValue fields and recalculates the module's BalancerRation through CalcInt after
''' every change. Constraint wrappers therefore read current totals from their fields' BalnValue.
''' Constraint amounts are converted to kg or kiu when the field unit is mg, g or iu, which keeps
''' requirements and current values on one scale.
''' </summary>
Friend Class iFeedInput
    Friend Feed As FeedRec
    Friend MinAmt As Decimal = 0
    Friend MaxAmt As Decimal = 0

    Friend Sub New(ByRef FeedRec As FeedRec, _
                   ByVal iMinAmt As Decimal, _
                   ByVal iMaxAmt As Decimal)
        Feed = FeedRec
        MinAmt = iMinAmt
        MaxAmt = iMaxAmt
    End Sub
End Class

''' <summary>
''' Bundles a constraint field with its required, minimum and maximum amounts in the field's own
''' unit; iBalancerConst converts them.
''' </summary>
Friend Class iConstInput
    Friend Constr As iFieldNum
    Friend ReqAmt As Decimal = 0
    Friend MinAmt As Decimal = 0
    Friend MaxAmt As Decimal = 0

    Friend Sub New(ByRef ConstField As iFieldNum, _
                   ByVal iReqAmt As Decimal, _
                   ByVal iMinAmt As Decimal, _
                   ByVal iMaxAmt As Decimal)
        Constr = ConstField
        ReqAmt = iReqAmt
        MinAmt = iMinAmt
        MaxAmt = iMaxAmt
    End Sub
End Class


Friend Class iBalancerRange
    Friend MinAmt As Decimal = 0
    Friend TarAmt As Decimal = 0
    Friend MaxAmt As Decimal = 0
End Class

Friend Class iBalancerSelection
    Friend Feed As iBalancerFeed = Nothing
    Friend FeedRef As String = ""
    Friend Constraint As iBalancerConst = Nothing
    Friend Amount As Decimal = 0
    Friend Factor As Decimal = -1
    Friend SolveFor As Decimal = 0
    Friend Cost As Decimal = 0
    Friend Deviation As Decimal = 0
    Friend Result As iBalancerResult = Nothing
End Class

Friend Class iBalancerFeed
    Friend FeedRecord As FeedRec
    Friend FeedRef As String = ""
    Friend FeedType As String = ""
    Friend FeedName As String = ""
    Friend FeedMin As Decimal = 0
    Friend FeedMax As Decimal = 0
    Friend FeedCost As Decimal = 0
    Friend DMCost As Decimal = 0
    Friend IsViable As Boolean = True

    ''' <summary>
    ''' Bounds come from the input rather than the feed's limit. Cost per kg is CostAmt divided by
    ''' the kg equivalent of one CostUOM, so a cost of 200 for a unit worth 1000 kg gives 0.2.
    ''' </summary>
    Friend Sub New(ByVal BalancerFeed As iFeedInput)
        FeedRecord = BalancerFeed.Feed
        FeedRef = CStr(BalancerFeed.Feed("FeedRef").DataValue)
        FeedType = CStr(BalancerFeed.Feed("FeedType").DataValue)
        FeedName = CStr(BalancerFeed.Feed("FeedName").DispValue)
        FeedMin = BalancerFeed.MinAmt
        FeedMax = BalancerFeed.MaxAmt
        FeedCost = BalancerFeed.Feed("CostAmt").DataValue / Conversion.ConvertUOMValue(1, CStr(BalancerFeed.Feed("CostUOM").DataValue), "kg")
        DMCost = BalancerFeed.Feed("CostDM").BalnValue

        ' Both constructors start the feed at zero dry matter and recalculate the ration, so
        ' balancing begins with none of this feed.
        FeedRecord("DMAmt").BalnValue = 0
        Recalculate("DMAmt")
    End Sub

    Friend Sub New(ByRef nFeedRecord As FeedRec)
        FeedRecord = nFeedRecord
        FeedRef = CStr(nFeedRecord("FeedRef").DataValue)
        FeedType = CStr(nFeedRecord("FeedType").DataValue)
        FeedName = CStr(nFeedRecord("FeedName").DispValue)
        FeedMin = 0
        ' The upper bound is the LimitAmt percentage of the ration's dry matter requirement; DMReq
        ' 20 with LimitAmt 15 gives 3.
        FeedMax = (Balancer.BalancerRation._TotRec.ReqDataValues.DMReq * (nFeedRecord("LimitAmt").DataValue / 100))

        ' Costs are read only when an amount and a unit are both present; otherwise they stay 0
        ' and are replaced below.
        If (nFeedRecord("CostAmt").DataValue > 0) And (nFeedRecord("CostUOM").DataValue.ToString.Length > 0) Then
            FeedCost = nFeedRecord("CostAmt").DataValue / Conversion.ConvertUOMValue(1, CStr(nFeedRecord("CostUOM").DataValue), "kg")
            DMCost = nFeedRecord("CostDM").BalnValue
        End If

        'make sure "not specified or unknown prices" do not get selected for balancing.
        If FeedCost = 0 Then FeedCost = 1000
        ' The placeholder also applies to DMCost whenever CostDM's balance value is zero, even if
        ' an as-fed cost was found.
        If DMCost = 0 Then DMCost = 1000

        nFeedRecord("DMAmt").BalnValue = 0
        Recalculate("DMAmt")
    End Sub

    Friend Property AsFedAmt() As Decimal
        Get
            AsFedAmt = CDec(FeedRecord("AsFedAmt").BalnValue)
        End Get
        Set(ByVal Value As Decimal)
            ' Negative amounts are clamped to zero before the ration is recalculated from this
            ' field.
            If Value < 0 Then Value = 0
            FeedRecord("AsFedAmt").BalnValue = Value
            Recalculate("AsFedAmt")
        End Set
    End Property

    Friend Property DMAmt() As Decimal
        Get
            DMAmt = CDec(FeedRecord("DMAmt").BalnValue)
        End Get
        Set(ByVal Value As Decimal)
            If Value < 0 Then Value = 0
            FeedRecord("DMAmt").BalnValue = Value
            Recalculate("DMAmt")
        End Set
    End Property

    ''' <summary>
    ''' Builds a CalcInt only for its side effect of recalculating on BalnValue from the given
    ''' trigger field; the object is discarded.
    ''' </summary>
    Friend Sub Recalculate(Optional ByRef TriggerField As String = "DMAmt")
        Dim tmp = New CalcInt(Balancer.BalancerRation, FeedRecord, FeedRecord(TriggerField), ePropertyName.BalnValue, ePropertyName.DMConcentration)
    End Sub
End Class

Friend Class iBalancerConst
    Friend ConstField As iFieldNum
    Friend ConstRef As String = ""
    Friend ConstReq As Decimal = 0
    Friend ConstMin As Decimal = 0
    Friend ConstMax As Decimal = 0
    Friend Precision As Integer = 4

    Friend Sub New(ByVal BalancerConstraint As iConstInput)
        ConstField = BalancerConstraint.Constr
        ConstRef = BalancerConstraint.Constr.FieldName
        ' Requirement and bounds are converted once here, while ConstValue converts on each read,
        ' so both sides share units.
        ConstReq = Convert(BalancerConstraint.ReqAmt)
        ConstMin = Convert(BalancerConstraint.MinAmt)
        ConstMax = Convert(BalancerConstraint.MaxAmt)
        Precision = BalancerConstraint.Constr.Precision
    End Sub

    Friend ReadOnly Property ConstValue() As Decimal
        Get
            ConstValue = Convert(ConstField.BalnValue)
        End Get
    End Property

    ''' <summary>
    ''' The shortfall to the requirement, scaled by a percentage; Integer / in VB yields a Double,
    ''' so 50 becomes 0.5. With ConstReq 10, a current value of 6 and 50 percent the result is 2; it
    ''' turns negative once the value exceeds the requirement.
    ''' </summary>
    Default Friend ReadOnly Property ConstRequired(ByVal PercentofConstraint As Integer) As Decimal
        Get
            ConstRequired = CDec((ConstReq - ConstValue) * (PercentofConstraint / 100))
        End Get
    End Property

    ''' <summary>
    ''' Same scaling against the minimum; MaxAllowed below likewise gives the room left under the
    ''' maximum, negative when it is already exceeded.
    ''' </summary>
    Friend ReadOnly Property MinRequired(Optional ByVal PercentofConstraint As Integer = 100) As Decimal
        Get
            MinRequired = CDec((ConstMin - ConstValue) * (PercentofConstraint / 100))
        End Get
    End Property

    Friend ReadOnly Property MaxAllowed(Optional ByVal PercentofConstraint As Integer = 100) As Decimal
        Get
            MaxAllowed = CDec((ConstMax - ConstValue) * (PercentofConstraint / 100))
        End Get
    End Property

    ''' <summary>
    ''' Other units pass through unchanged; mg and g go to kg and iu to kiu, with 15 passed to the
    ''' conversion.
    ''' </summary>
    Private Function Convert(ByVal Amount As Decimal)
        Convert = Amount
        Select Case ConstField.UOMName
            Case "mg", "g"
                Convert = Conversion.ConvertUOMValue(Amount, ConstField.UOMName, "kg", 15)
            Case "iu"
                Convert = Conversion.ConvertUOMValue(Amount, ConstField.UOMName, "kiu", 15)
        End Select

    End Function

End Class

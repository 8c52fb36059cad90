' Recalculates a ration or mix entirely inside its constructor. It draws the unit interface,
' breed, ration, mix, totals and feed list from a RatInt or MixInt source, taking either the
' balance or the data value sets according to iProperty. It then recalculates either the single
' triggering feed or every feed, followed by requirements, totals, differences, concentrations and
' the energy adjustment. Per-feed work runs Calculate, then CalcFeed, then CalcFeedAmts, and
' refreshes any mix header involved. Errors are logged instead of raised, so a failure leaves the
' results partly updated.
Partial Friend Class CalcInt

#Region " Constructors  "

    Private UOM As UOMInt = Nothing
    Private Breed As iBreedRec = Nothing
    Private Rat As RatRec = Nothing
    Private Mix As MixRec = Nothing
    Private Con As iConRec = Nothing
    Private Req As iReqRec = Nothing
    Private Tot As iTotRec = Nothing
    Private Dif As iDifRec = Nothing
    Private Cust As TotRec = Nothing
    ''' <summary>
    ''' Starts as an empty list, so the Count test in the constructor works when the source has no
    ''' feed interface.
    ''' </summary>
    Private Feeds As New List(Of iFeedRec)

    Friend Sub New(ByRef iSourceObj As Object, _
                    Optional ByRef iTriggerRecord As Object = Nothing, _
                    Optional ByRef iTriggerField As Object = Nothing, _
                    Optional ByVal iProperty As ePropertyName = ePropertyName.DataValue, _
                    Optional ByVal iConcentration As ePropertyName = ePropertyName.DMConcentration)

        On Error GoTo ErrorHandler

        Dim im As MixInt = Nothing
        Dim ir As RatInt = Nothing
        Dim ifi As iFeedRec = Nothing
        Dim ifn As String = ""

        ' iTriggerField is late-bound, so any object exposing DoCalculation and FieldName can act
        ' as the trigger; a False flag skips all recalculation.
        If Not iTriggerField Is Nothing AndAlso iTriggerField.DoCalculation = False Then Return

        ' Any other source type leaves both ir and im as Nothing, so no record is picked up and
        ' none of the calculations run.
        If TypeOf iSourceObj Is RatInt Then
            ir = CType(iSourceObj, RatInt)
        ElseIf TypeOf iSourceObj Is MixInt Then
            im = CType(iSourceObj, MixInt)
        End If

        If Not ir Is Nothing Then
            If Not ir._UOMInt Is Nothing Then UOM = ir._UOMInt
        ElseIf Not im Is Nothing Then
            If Not im._UOMInt Is Nothing Then UOM = im._UOMInt
        End If

        If Not ir Is Nothing Then
            If Not ir._BreedRec Is Nothing Then
                ' Only BalnValue selects the balance set; every other property, DispValue
                ' included, falls back to DataValue.
                If iProperty = ePropertyName.BalnValue Then
                    Breed = New iBreedRec(ir._BreedRec, ePropertyName.BalnValue)
                Else
                    Breed = New iBreedRec(ir._BreedRec, ePropertyName.DataValue)
                End If
            End If
        End If

        If Not ir Is Nothing Then
            If Not ir._RatRec Is Nothing Then Rat = ir._RatRec
            If Not ir._MixRec Is Nothing Then Mix = ir._MixRec
        ElseIf Not im Is Nothing Then
            If Not im._MixRec Is Nothing Then Mix = im._MixRec
        End If

        If Not ir Is Nothing Then
            If Not ir._TotRec Is Nothing Then
                If iProperty = ePropertyName.BalnValue Then
                    Con = ir._TotRec.ConBalnValues
                    Req = ir._TotRec.ReqBalnValues
                    Tot = ir._TotRec.TotBalnValues
                    Dif = ir._TotRec.DifBalnValues
                Else
                    Con = ir._TotRec.ConDataValues
                    Req = ir._TotRec.ReqDataValues
                    Tot = ir._TotRec.TotDataValues
                    Dif = ir._TotRec.DifDataValues
                End If
                Cust = ir._TotRec
            End If
        ElseIf Not im Is Nothing Then
            ' A mix source supplies only the concentration and total sets, so CalcReq and CalcDif
            ' never run for mixes.
            If Not im._TotRec Is Nothing Then
                If iProperty = ePropertyName.BalnValue Then
                    Con = im._TotRec.ConBalnValues
                    Tot = im._TotRec.TotBalnValues
                Else  'DataValue
                    Con = im._TotRec.ConDataValues
                    Tot = im._TotRec.TotDataValues
                End If
                Cust = im._TotRec
            End If
        End If

        If Not ir Is Nothing Then
            If Not ir._FeedInt Is Nothing Then
                If iProperty = ePropertyName.BalnValue Then
                    Feeds = ir._FeedInt.FeedBalnValues
                Else
                    Feeds = ir._FeedInt.FeedDataValues
                End If
            End If
        ElseIf Not im Is Nothing Then
            If Not im._FeedInt Is Nothing Then
                If iProperty = ePropertyName.BalnValue Then
                    Feeds = im._FeedInt.FeedBalnValues
                Else
                    Feeds = im._FeedInt.FeedDataValues
                End If
            End If
        End If

        If TypeOf iTriggerRecord Is FeedRec Then
            Dim rec As FeedRec = CType(iTriggerRecord, FeedRec)
            iTriggerRecord = rec
            ' A raw FeedRec trigger is wrapped using the caller's property, so it edits the same
            ' value set as Feeds.
            ifi = New iFeedRec(rec, iProperty)
        ElseIf TypeOf iTriggerRecord Is iFeedRec Then
            ' Display-value wrappers are rewrapped as data values, so the edit is calculated
            ' against stored data.
            If CType(iTriggerRecord, iFeedRec)._PropertyName = ePropertyName.DispValue Then
                ifi = New iFeedRec(CType(iTriggerRecord, iFeedRec)._FeedRec, ePropertyName.DataValue)
            Else
                ifi = CType(iTriggerRecord, iFeedRec)
            End If
        End If

        If Not iTriggerField Is Nothing Then ifn = iTriggerField.FieldName

        If TypeOf ifi Is iFeedRec Then
            Calculate(ifi, ifn)
        ElseIf ifi Is Nothing And Me.Feeds.Count > 0 Then
            For Each xFeed As iFeedRec In Me.Feeds
                Calculate(xFeed, ifn)
            Next
        End If

        ' Totals-level steps run only after all feed changes are in, and in a fixed order; AdjEnr
        ' needs both a ration and totals.
        If Not Req Is Nothing Then CalcReq()
        If Not Tot Is Nothing Then CalcTot()
        If Not Dif Is Nothing Then CalcDif()
        If Not Con Is Nothing Then CalcCon(iConcentration)
        If Not Rat Is Nothing And Not Tot Is Nothing Then AdjEnr()

        Exit Sub

ErrorHandler:
        Logging.LogError("CalcInt.New Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

#End Region

    ''' <summary>
    ''' Recalculates one feed, then the mix it heads, as Created when the field is "FeedMixed" and
    ''' Updated otherwise. If the feed belongs to a mix, that mix's header is refreshed with no
    ''' header action.
    ''' </summary>
    Private Sub Calculate(ByRef Feed As iFeedRec, ByVal FieldName As String)

        On Error GoTo ErrorHandler


        CalcFeed(Feed, FieldName)

        If GetIsAMix(Feed) Then
            If FieldName = "FeedMixed" Then
                CalcMix(Feed, FieldName, HeaderAction.Created)
            Else
                CalcMix(Feed, FieldName, HeaderAction.Updated)
            End If
        End If

        If GetIsInMix(Feed) Then CalcMix(GetMixHdr(Feed), FieldName, HeaderAction.None)

        Exit Sub

ErrorHandler:
        Logging.LogError("CalcInt.CalcFeed Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub CalcFeed(ByRef Feed As iFeedRec, ByVal FieldName As String)

        On Error GoTo ErrorHandler

        ' A zero RUP digestibility defaults to the feed's protein digestibility.
        If Feed.RUPDigPct = 0D Then Feed.RUPDigPct = Feed.ProteinDigPct

        CalcFeedAmts(Feed, FieldName)

        ' Mix headers get only amounts and cost at this point; nutrients and energy are computed
        ' for single feeds only.
        If Not GetIsAMix(Feed) Then
            CalcFeedNuts(Feed)
            CalcFeedEnrg(Feed, FieldName)
        End If

        CalcFeedCost(Feed)

        Exit Sub

ErrorHandler:
        Logging.LogError("CalcInt.CalcFeed Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub CalcFeedAmts(ByRef Feed As iFeedRec, ByVal FieldName As String)

        On Error GoTo ErrorHandler
        With Feed

            ' Only this outer test ignores case; the inner comparisons are exact, so a differently
            ' cased field name recomputes all three values.
            If FieldName.ToUpper = "AsFedAmt".ToUpper Or FieldName.ToUpper = "DMAmt".ToUpper Or FieldName.ToUpper = "DMPct".ToUpper Then
                ' This fills a missing dry-matter percentage from the two amounts, for example 10
                ' DM from 20 as fed gives 50.
                If FieldName <> "DMPct" AndAlso (.AsFedAmt > 0D And .DMAmt > 0D And .DMPct = 0D) Then .DMPct = (.DMAmt / .AsFedAmt) * 100
                If FieldName <> "AsFedAmt" Then
                    If .DMPct > 0D Then
                        ' Dry-matter amount is held fixed, so with DM 10 and DMPct 40, AsFedAmt
                        ' becomes 25. Editing AsFedAmt instead keeps it and recomputes DMAmt, so
                        ' 30 at 50 percent gives 15.
                        .AsFedAmt = .DMAmt / (.DMPct * 0.01)
                    Else
                        ' A zero percentage yields zero as fed rather than dividing by zero.
                        .AsFedAmt = 0D
                    End If
                End If
                If FieldName <> "DMAmt" Then .DMAmt = .AsFedAmt * (.DMPct * 0.01)
            End If

            ' Rumen-degradable and undegradable fractions are kept complementary, so together they
            ' always total 100.
            If FieldName = "RDPPct" Then .RUPPct = 100D - .RDPPct
            If FieldName = "RUPPct" Then .RDPPct = 100D - .RUPPct

        End With
        Exit Sub

ErrorHandler:
        Logging.LogError("CalcInt.CalcFeedAmts Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

End Class

' Blends the feeds in a mix list into one target feed record by computing its nutrient values and
' its cost. CalcMixNuts sums dry matter and the masses of protein, NDF, starch, fat and fatty
' acids. It then fills each numeric field of the target feed with a weighted average, reading and
' writing fields by name through CallByName. CalcMixCost averages cost per as-fed amount, stores
' it as CostAmt and then calls CalcFeedCost. Both subs log errors through LogError instead of
' raising them.
Partial Friend Class CalcInt

    Private Sub CalcMixNuts(ByRef MixLst As List(Of iFeedRec), ByRef Feed As iFeedRec)
        On Error GoTo ErrorHandler
        Dim TtlAF As Decimal = 0
        Dim TtlDM As Decimal = 0
        Dim TtlCP As Decimal = 0
        Dim TtlNDF As Decimal = 0
        Dim TtlStar As Decimal = 0
        Dim TtlFat As Decimal = 0
        Dim TtlFattyAcid As Decimal = 0

        For Each f As iFeedRec In MixLst
            TtlDM += f.DMAmt
            TtlAF += f.AsFedAmt
            ' Component masses are the dry matter times a percent, e.g. 10 DM at 18% CP adds 1.8.
            TtlCP += (f.DMAmt * f.CPPct * 0.01)
            TtlNDF += (f.DMAmt * f.NDFPct * 0.01)
            TtlStar += (f.DMAmt * f.StarchPct * 0.01)
            TtlFat += (f.DMAmt * f.FatPct * 0.01)
            ' Fatty acid is a percent of fat, so its mass is two percents deep.
            TtlFattyAcid += (f.DMAmt * f.FatPct * 0.01 * f.FattyAcidPct * 0.01)
        Next
        Dim Val As Decimal
        For Each f As Object In Feed._FeedRec.Fields
            If f.FieldType = eFieldType.eDecimal Or f.FieldType = eFieldType.eInteger Then
                ' Amount, cost, limit and order fields are left untouched by the nutrient blend.
                If (f.FieldName <> "AsFedAmt" And
                      f.FieldName <> "DMAmt" And
                      f.FieldName <> "DMPct" And
                      f.FieldName <> "CostAmt" And
                      f.FieldName <> "CostPurchase" And
                      f.FieldName <> "CostAsFed" And
                      f.FieldName <> "CostDM" And
                      f.FieldName <> "CostNel" And
                      f.FieldName <> "CostCP" And
                      f.FieldName <> "CostNDF" And
                      f.FieldName <> "CostLys" And
                      f.FieldName <> "CostMet" And
                      f.FieldName <> "CostStarch" And
                      f.FieldName <> "CostSugar" And
                      f.FieldName <> "LimitAmt" And
                      f.FieldName <> "FeedOrder") Then
                    ' Reset for each field, so a field whose weighting total is zero is written as
                    ' 0.
                    Val = 0
                    Select Case f.FieldName
                        ' Protein fractions are weighted by each feed's protein mass. For example,
                        ' 1.8 CP at 40% plus 0.2 CP at 20% gives 0.76; 0.76 / 2.0 * 100 = 38%.
                        Case "RDPPct", "RUPPct", "SIPPct"
                            If TtlCP > 0 Then
                                For Each nf As iFeedRec In MixLst
                                    Val += (nf.DMAmt * nf.CPPct * 0.01) * CallByName(nf, CType(f, iFieldNum).FieldName, CallType.Get) * 0.01
                                Next
                                Val = (Val / TtlCP) * 100
                            End If
                        ' NDF fractions are weighted by NDF mass.
                        Case "NDF00to01Pct", "NDF01to08Pct", "NDF08to19Pct", "NDF19to99Pct"
                            If TtlNDF > 0 Then
                                For Each nf As iFeedRec In MixLst
                                    Val += (nf.DMAmt * nf.NDFPct * 0.01) * CallByName(nf, CType(f, iFieldNum).FieldName, CallType.Get) * 0.01
                                Next
                                Val = (Val / TtlNDF) * 100
                            End If
                        ' Starch fractions are weighted by starch mass.
                        Case "StarchDegPct", "StarchDigPct"
                            If TtlStar > 0 Then
                                For Each nf As iFeedRec In MixLst
                                    Val += (nf.DMAmt * nf.StarchPct * 0.01) * CallByName(nf, CType(f, iFieldNum).FieldName, CallType.Get) * 0.01
                                Next
                                Val = (Val / TtlStar) * 100
                            End If
                        ' Individual fatty acid fields are weighted by fatty acid mass.
                        Case "C120Pct", "C140Pct", "C160Pct", "C161Pct", "C180Pct", "C181Pct", "", "C182Pct", "C183Pct", "FatOPct", "FatSPct", "FatUPct", "OmegaPct"
                            If TtlFattyAcid > 0 Then
                                For Each nf As iFeedRec In MixLst
                                    Val += (nf.DMAmt * nf.FatPct * 0.01 * nf.FattyAcidPct * 0.01) * CallByName(nf, CType(f, iFieldNum).FieldName, CallType.Get) * 0.01
                                Next
                                Val = (Val / TtlFattyAcid) * 100
                            End If
                        ' FattyAcidPct is itself a share of fat, so it is weighted by fat mass.
                        Case "FattyAcidPct"
                            If TtlFat > 0 Then
                                For Each nf As iFeedRec In MixLst
                                    Val += (nf.DMAmt * nf.FatPct * 0.01) * CallByName(nf, CType(f, iFieldNum).FieldName, CallType.Get) * 0.01
                                Next
                                Val = (Val / TtlFat) * 100
                            End If
                        ' All other fields are averaged by dry matter share. For example, 6 and 4
                        ' DM with values 10 and 20 give 6 + 8 = 14. If TtlDM is 0, Pct stays 0 and
                        ' the result is 0.
                        Case Else
                            For Each nf As iFeedRec In MixLst
                                Dim Pct As Decimal = 0
                                If TtlDM > 0 Then Pct = (nf.DMAmt / TtlDM) * 100
                                Val += ((CallByName(nf, CType(f, iFieldNum).FieldName, CallType.Get) * Pct) * 0.01)
                            Next
                    End Select
                    ' Writes the blended value back to the target feed under the same field name.
                    CallByName(Feed, CType(f, iFieldNum).FieldName, CallType.Set, Val)
                End If
            End If
        Next
        Exit Sub
ErrorHandler:
        ' The error is logged and the sub returns, so fields set before the error keep their new
        ' values.
        LogError("CalcInt.CalcMixNuts Line " & Err.Erl.ToString, Err.Number, Err.Description, True)
    End Sub
    Private Sub CalcMixCost(ByRef MixLst As List(Of iFeedRec), ByRef Feed As iFeedRec, ByVal FieldName As String)
        On Error GoTo ErrorHandler
        Dim Cost As Decimal = 0
        Dim TtlDM As Decimal = 0
        Dim TtlAmt As Decimal = 0
        Dim TtlCost As Decimal = 0
        Dim PurchaseCost As Decimal = 0
        For Each f As iFeedRec In MixLst
            TtlAmt += f.AsFedAmt
            TtlDM += f.DMAmt
            ' Cost is weighted by as-fed amount, e.g. 60 at 0.2 and 40 at 0.3 total 24.
            TtlCost += (f.AsFedAmt * f.CostAsFed)
            ' Only purchased feeds count toward CostPurchase.
            If f.Purchase = True Then
                PurchaseCost += (f.AsFedAmt * f.CostAsFed)
            End If
        Next
        ' Continuing the example, 24 / 100 = 0.24. With no as-fed amount, the cost stays 0.
        If TtlAmt > 0 Then Cost = TtlCost / TtlAmt
        ' CostUOM defaults to BulkUOM before it is passed to ConvertUOMValue with "kg" and 4.
        If Feed.CostUOM = "" Then Feed.CostUOM = BulkUOM
        Cost = ConvertUOMValue(Cost, Feed.CostUOM, "kg", 4)
        Feed.CostAmt = Cost
        ' Runs after CostAmt is stored, so CalcFeedCost sees the new value.
        CalcFeedCost(Feed)
        ' CostPurchase is kept unchanged only when the target is a mix and the triggering field is
        ' CostAmt, compared case-insensitively.
        If Not GetIsAMix(Feed) Or FieldName.ToUpper <> "CostAmt".ToUpper Then
            Feed.CostPurchase = PurchaseCost
        End If
        Exit Sub
ErrorHandler:
        LogError("CalcInt.CalcMixCost Line " & Err.Erl.ToString, Err.Number, Err.Description, True)
    End Sub
End Class

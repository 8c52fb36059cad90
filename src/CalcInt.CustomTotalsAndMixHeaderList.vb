' Computes custom nutrient amounts and concentrations, and links mixed feeds with their
' ingredients. CalcCustTot turns one feed's custom value into an amount, using the unit text
' stored for that custom slot. CalcCustCon divides a summed custom total by the matching base
' total to give a concentration. GetMixHdr goes from an ingredient up to its mixed header feed,
' and GetMixLst goes from a header down to its ingredients. Both match on reference fields when
' Rat is set, or use a MixMixes lookup when only Mix is set. Each method logs errors and returns a
' fallback value instead of throwing.
Imports NittanyCow.iCalcRecs


Partial Class CalcInt


    Private Function CalcCustTot(ByVal CustNo As Integer, ByRef FeedRec As iFeedRec) As Decimal
        On Error GoTo ErrHandler
        ' The slot number is zero-padded to two digits, so CustNo 3 reads keys such as Custom03
        ' and Custom03_UOM.
        Dim cn As String = Format(CustNo, "00")
        CalcCustTot = 0

        Dim NutUOM As String

        ' Percentage units scale the value by dry matter, by as-fed amount, or by a nutrient share
        ' of dry matter; "pct" and "pctdm" compute the same thing.
        Select Case Rat("Custom" & cn & "_UOM").DataValue
            Case "pct"
                CalcCustTot = FeedRec._FeedRec("Custom" & cn).DispValue * 0.01 * FeedRec._FeedRec("DMAmt").DispValue
            Case "pctasfed"
                CalcCustTot = FeedRec._FeedRec("Custom" & cn).DispValue * 0.01 * FeedRec._FeedRec("AsFedAmt").DispValue
            Case "pctcp"
                ' Example: Custom 10, CPPct 20 and DMAmt 5 give 10*0.01*20*0.01*5 = 0.1.
                CalcCustTot = FeedRec._FeedRec("Custom" & cn).DispValue * 0.01 * FeedRec._FeedRec("CPPct").DispValue * 0.01 * FeedRec._FeedRec("DMAmt").DispValue
            Case "pctdm"
                CalcCustTot = FeedRec._FeedRec("Custom" & cn).DispValue * 0.01 * FeedRec._FeedRec("DMAmt").DispValue
            Case "pctfat"
                CalcCustTot = FeedRec._FeedRec("Custom" & cn).DispValue * 0.01 * FeedRec._FeedRec("FatPct").DispValue * 0.01 * FeedRec._FeedRec("DMAmt").DispValue
            Case "pctfattyacid"
                CalcCustTot = FeedRec._FeedRec("Custom" & cn).DispValue * 0.01 * FeedRec._FeedRec("FattyAcidPct").DispValue * 0.01 * FeedRec._FeedRec("DMAmt").DispValue
            Case "pctndf"
                CalcCustTot = FeedRec._FeedRec("Custom" & cn).DispValue * 0.01 * FeedRec._FeedRec("NDFPct").DispValue * 0.01 * FeedRec._FeedRec("DMAmt").DispValue
            Case "pctnfc"
                CalcCustTot = FeedRec._FeedRec("Custom" & cn).DispValue * 0.01 * FeedRec._FeedRec("NFCPct").DispValue * 0.01 * FeedRec._FeedRec("DMAmt").DispValue
            Case Else
                NutUOM = Rat("Custom" & cn & "_UOM").DataValue.ToString

                ' Per-mass units are multiplied by the dry matter amount, with special handling
                ' when the unit's mass differs from the amount unit.
                If NutUOM.ToLower.EndsWith("/kg") Or NutUOM.ToLower.EndsWith("/lb") Then

                    If NutUOM.ToLower.EndsWith("/kg") And UOM.AmountUOM.ToString.ToLower = "lb" Then

                        ' With a per-kg unit and lb amounts, the stored DataValue of DMAmt is used
                        ' instead of the displayed lb value.
                        CalcCustTot = FeedRec._FeedRec("Custom" & cn).DispValue * FeedRec._FeedRec("DMAmt").DataValue

                    ElseIf NutUOM.ToLower.EndsWith("/lb") And UOM.AmountUOM.ToString.ToLower = "kg" Then

                        CalcCustTot = FeedRec._FeedRec("Custom" & cn).DispValue * ConvertUOMValue(FeedRec._FeedRec("DMAmt").DataValue, "kg", "lb", 15)

                    Else

                        CalcCustTot = FeedRec._FeedRec("Custom" & cn).DispValue * FeedRec._FeedRec("DMAmt").DispValue

                    End If

                ElseIf NutUOM.ToLower.EndsWith("/tonne") Then

                    ' A tonne is 1000 kg, so the displayed amount is scaled by 0.001.
                    CalcCustTot = FeedRec._FeedRec("Custom" & cn).DispValue * FeedRec._FeedRec("DMAmt").DispValue * 0.001

                ElseIf NutUOM.ToLower.EndsWith("/ton") Then

                    ' A short ton is 2000 lb, so 0.0005 applies; 40 per ton with DMAmt 10 gives
                    ' 0.2.
                    CalcCustTot = FeedRec._FeedRec("Custom" & cn).DispValue * FeedRec._FeedRec("DMAmt").DispValue * 0.0005

                Else
                    ' Any other unit is treated as a fixed amount and is not scaled by feed
                    ' quantity.
                    CalcCustTot = FeedRec._FeedRec("Custom" & cn).DispValue

                End If

        End Select
        Exit Function

ErrHandler:
        ' Returning 0 lets the caller's totals continue after a logged failure.
        Logging.LogError("CalcInt.CalcCustTot Line " & Err().Erl, Err().Number, Err().Description, True)
        Return 0
    End Function

    Private Function CalcCustCon(ByVal CustNo As Integer) As Decimal
        On Error GoTo ErrHandler
        Dim cn As String = Format(CustNo, "00")
        CalcCustCon = 0

        Select Case Rat("Custom" & cn & "_UOM").DataValue
            Case "pctasfed"
                ' Each branch runs only when its base total is above zero, so a zero or negative
                ' base leaves the result at 0. Example: CPTot 1 and Custom total 0.1 give 10.
                If Cust("AsFedTot").DispValue > 0 Then CalcCustCon = Cust("Custom" & cn & "Tot").DispValue / Cust("AsFedTot").DispValue * 100
            Case "pctcp"
                If Cust("CPTot").DispValue > 0 Then CalcCustCon = Cust("Custom" & cn & "Tot").DispValue / Cust("CPTot").DispValue * 100
            ' These share the dry matter base, matching CalcCustTot's handling of both units.
            Case "pctdm", "pct"
                If Cust("DMAmtTot").DispValue > 0 Then CalcCustCon = Cust("Custom" & cn & "Tot").DispValue / Cust("DMAmtTot").DispValue * 100
            Case "pctfat"
                If Cust("FatTot").DispValue > 0 Then CalcCustCon = Cust("Custom" & cn & "Tot").DispValue / Cust("FatTot").DispValue * 100
            Case "pctfattyacid"
                If Cust("FattyAcidTot").DispValue > 0 Then CalcCustCon = Cust("Custom" & cn & "Tot").DispValue / Cust("FattyAcidTot").DispValue * 100
            Case "pctndf"
                If Cust("NDFTot").DispValue > 0 Then CalcCustCon = Cust("Custom" & cn & "Tot").DispValue / Cust("NDFTot").DispValue * 100
            Case "pctnfc"
                If Cust("NFCTot").DispValue > 0 Then CalcCustCon = Cust("Custom" & cn & "Tot").DispValue / Cust("NFCTot").DispValue * 100
            Case Else
                ' There is no *100 here, so non-percentage units give an amount per unit of dry
                ' matter.
                If Cust("DMAmtTot").DispValue > 0 Then CalcCustCon = Cust("Custom" & cn & "Tot").DispValue / Cust("DMAmtTot").DispValue
        End Select
        Exit Function

ErrHandler:
        Logging.LogError("CalcInt.CalcCustCon Line " & Err().Erl, Err().Number, Err().Description, True)
        Return 0
    End Function

    Private Function GetMixHdr(ByVal Feed As iFeedRec) As iFeedRec
        On Error GoTo ErrHandler
        GetMixHdr = Nothing

        If Feeds.Count > 0 Then

            ' When both Rat and Mix are set, Rat takes precedence.
            If Not Rat Is Nothing Then

                For Each F As iFeedRec In Feeds
                    ' The header must be flagged FeedMixed and have a FeedRef equal to the
                    ' ingredient's MixRef. The first match wins.
                    If F.FeedMixed And F.FeedRef = Feed.MixRef Then
                        Return F
                    End If
                Next

            ElseIf Not Mix Is Nothing Then
                ' The header's FeedRef is resolved from the ingredient's MixID.
                Dim fr As String = Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM MixMixes WHERE MixID=" & Feed.MixID, 0)

                For Each F As iFeedRec In Feeds
                    If F.FeedMixed And F.FeedRef = fr Then
                        Return F
                    End If
                Next

            End If
        End If
        Exit Function

ErrHandler:
        ' After an error the result stays Nothing.
        Logging.LogError("CalcInt.GetMixHdr Line " & Err().Erl, Err().Number, Err().Description, True)
    End Function

    Private Function GetMixLst(ByVal Feed As iFeedRec) As List(Of iFeedRec)
        On Error GoTo ErrHandler
        GetMixLst = New List(Of iFeedRec)

        If Feeds.Count > 0 Then
            If Not Rat Is Nothing Then
                For Each F As iFeedRec In Feeds
                    ' FeedMixed is not checked, so any feed whose MixRef names this header is
                    ' included.
                    If F.MixRef = Feed.FeedRef Then
                        GetMixLst.Add(F)
                    End If
                Next

            ElseIf Not Mix Is Nothing Then
                ' Single quotes are doubled so the FeedRef fits inside the SQL string literal.
                Dim MixID As Integer = Repository.ActiveRep.Database.DataValue("SELECT MixID FROM MixMixes WHERE FeedRef='" & Feed.FeedRef.Replace("'", "''") & "'", 0)

                For Each F As iFeedRec In Feeds
                    If F.MixID = MixID Then
                        GetMixLst.Add(F)
                    End If
                Next

            End If
        End If
        Exit Function

ErrHandler:
        ' After an error the caller receives whatever ingredients were collected up to that point.
        Logging.LogError("CalcInt.GetMixLst Line " & Err().Erl, Err().Number, Err().Description, True)
    End Function

End Class

''' <summary>
''' Derives a feed-ration analysis for one animal: nitrogen, phosphorus and potassium balance,
''' manure and urine output, rumen indicators, mineral ratios, mycotoxin risk and predicted milk
''' yield and components. The constructor takes its inputs from the owning RatInt and runs Load,
''' Label, Recommend and Calculate in that order. Load builds the keyed Fields collection and the
''' _AnalysisRec wrapper, and the other three write labels, a recommended range and computed values
''' into it. DataTable and the two value properties then read those fields back. Load must come
''' first, because every later step reads Fields or _AnalysisRec.
''' </summary>
Friend Class AnalysisRec
    Private _RatInt As RatInt = Nothing
    Private _BreedRec As BreedRec = Nothing
    Private _RatRec As RatRec = Nothing
    Private _FeedInt As FeedInt = Nothing
    Private _FeedRecs As List(Of iFeedRec) = Nothing
    ''' <summary>
    ''' Holds RatInt's _TotRec object itself, while _TotRec below holds only the TotDataValues view
    ''' taken from it in Load.
    ''' </summary>
    Private _SummRec As TotRec = Nothing
    Private _ConRec As iConRec = Nothing
    Private _ReqRec As iReqRec = Nothing
    Private _TotRec As iTotRec = Nothing
    Private _DifRec As iDifRec = Nothing
    ''' <summary>
    ''' Owned by this object: created in Load from Fields, written throughout Calculate and the only
    ''' reference that Dispose actually disposes.
    ''' </summary>
    Private _AnalysisRec As iAnalysisRec = Nothing
    ''' <summary>
    ''' Analysis fields keyed by AnalysisName, so Me("Name") and Fields("Name") look them up
    ''' directly.
    ''' </summary>
    Private Fields As New Collection
    ''' <summary>
    ''' Initialization routine for AnalysisRec object.
    ''' </summary>
    ''' <param name="iRatInt">RatInt object that controls this object.</param>
    Friend Sub New(ByRef iRatInt As RatInt)
        _RatInt = iRatInt

        Call Load()
        Call Label()
        Call Recommend()
        Call Calculate()
    End Sub
    ''' <summary>
    ''' Clears every reference and empties Fields. Only _AnalysisRec is disposed, since the other
    ''' objects come from RatInt. After this, Fields is Nothing, so the Field and DataTable
    ''' properties cannot be used.
    ''' </summary>
    Friend Sub Dispose()
        _RatInt = Nothing
        _BreedRec = Nothing
        _RatRec = Nothing
        _FeedInt = Nothing
        _FeedRecs = Nothing
        _SummRec = Nothing
        _ConRec = Nothing
        _ReqRec = Nothing
        _TotRec = Nothing
        _DifRec = Nothing
        If _AnalysisRec IsNot Nothing Then _AnalysisRec.Dispose()
        _AnalysisRec = Nothing

        Fields.Clear()
        Fields = Nothing

    End Sub
    ''' <summary>
    ''' Default property, so Me("ADFForTot") resolves here. An unknown name returns Nothing rather
    ''' than raising. Callers use the result late-bound because it is typed Object.
    ''' </summary>
    Friend Default ReadOnly Property Field(ByVal FieldName As String) As Object
        Get
            Dim iAnalysisField As iAnalysisField = Nothing
            If Fields.Contains(FieldName) Then iAnalysisField = Fields(FieldName)
            Return iAnalysisField
        End Get
    End Property

    ''' <summary>
    ''' Builds one row per field. An empty TabName includes every tab. PropertyName picks formatted
    ''' display text or the raw data value for the AnalysisVal column.
    ''' </summary>
    Friend ReadOnly Property DataTable(Optional ByVal TabName As String = "", Optional ByVal PropertyName As ePropertyName = ePropertyName.DispValue) As DataTable
        Get

            Dim dt As New DataTable()

            dt.Columns.Add("TabName", GetType(System.String))
            dt.Columns.Add("AnalysisName", GetType(System.String))
            dt.Columns.Add("AnalysisLabel", GetType(System.String))
            dt.Columns.Add("AnalysisVal", GetType(System.String))
            dt.Columns.Add("AnalysisRec", GetType(System.String))

            For Each Item In Fields

                ' Or (not OrElse) is harmless here because both sides are plain string comparisons
                ' on a late-bound Item.
                If TabName = "" Or TabName = Item.TabName Then
                    Dim dr As DataRow = dt.Rows.Add()
                    dr("TabName") = Item.TabName
                    dr("AnalysisName") = Item.AnalysisName
                    dr("AnalysisLabel") = Item.AnalysisTrans
                    If PropertyName = ePropertyName.DispValue Then
                        dr("AnalysisVal") = Item.DispValue
                    Else
                        dr("AnalysisVal") = Item.DataValue
                    End If

                    dr("AnalysisRec") = Item.Recommended
                End If

            Next

            Return dt
        End Get
    End Property

    ''' <summary>
    ''' Each call wraps this object in a new iAnalysisRec, separate from the _AnalysisRec instance
    ''' used by Calculate.
    ''' </summary>
    Friend ReadOnly Property AnalysisDataValues() As iAnalysisRec
        Get
            Return New iAnalysisRec(Me, ePropertyName.DataValue)
        End Get
    End Property
    Friend ReadOnly Property AnalysisDispValues() As iAnalysisRec
        Get
            Return New iAnalysisRec(Me, ePropertyName.DispValue)
        End Get
    End Property

    ''' <summary>
    ''' Caches references from RatInt and the data-value views from the feed and total records, then
    ''' recreates Fields and _AnalysisRec. The defaults in Calculate only apply when _RatRec or
    ''' _BreedRec is Nothing. _TotRec, _ConRec and _ReqRec are used there without checks.
    ''' </summary>
    Friend Sub Load()

        ' Any runtime error jumps to the handler, which logs and returns, so the steps after the
        ' failing one are not done.
        On Error GoTo ErrorHandler
        If _RatInt IsNot Nothing Then
            _RatRec = _RatInt._RatRec
            _FeedInt = _RatInt._FeedInt
            _SummRec = _RatInt._TotRec
            _BreedRec = _RatInt._BreedRec
        End If

        ' The four views below are each taken only when the summary record exists, and otherwise
        ' stay Nothing.
        If _FeedInt IsNot Nothing Then
            _FeedRecs = _FeedInt.FeedDataValues
        End If
        If _SummRec IsNot Nothing Then
            _ConRec = _SummRec.ConDataValues
        End If
        If _SummRec IsNot Nothing Then
            _ReqRec = _SummRec.ReqDataValues
        End If
        If _SummRec IsNot Nothing Then
            _TotRec = _SummRec.TotDataValues
        End If
        If _SummRec IsNot Nothing Then
            _DifRec = _SummRec.DifDataValues
        End If


        ' Clearing first lets Load be called again without raising a duplicate-key error from
        ' Collection.Add.
        Fields.Clear()
        For Each Item As iAnalysisField In Analysis.AnalysisFields.List("")

            Select Case Item.AnalysisType
                ' Decimal and integer fields become numeric fields and string fields become text
                ' fields, each keyed by AnalysisName. Any other AnalysisType gets no entry, so a
                ' lookup of it returns Nothing.
                Case eFieldType.eDecimal, eFieldType.eInteger
                    Fields.Add(New iAnalysisNum(Item, _RatInt._UOMInt, 0D), Item.AnalysisName)
                Case eFieldType.eString
                    Fields.Add(New iAnalysisStr(Item, _RatInt._UOMInt, 0D), Item.AnalysisName)
            End Select
        Next
        ' Created only after Fields is filled, because the wrapper is built over this object's
        ' fields.
        _AnalysisRec = New iAnalysisRec(Me, ePropertyName.DataValue)
        Exit Sub

ErrorHandler:
        Call LogError("AnalysisRec.Load Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub


    ''' <summary>
    ''' Appends the unit to five field labels. Four use the display text of the ration's AmountUOM
    ''' field. UrineVol converts its own unit against the user's amount, energy and bulk units.
    ''' </summary>
    Friend Sub Label()
        On Error GoTo ErrorHandler
        Me("ADFForTot").AnalysisTrans = Translation.Translate("Title.ADFFor", "Amount of ADF from forage", False) & " (" & _RatInt._RatRec("AmountUOM").DispValue & ")"
        Me("ManureDM").AnalysisTrans = Translation.Translate("Title.ManureDM", "Amount of manure produced per day on a dry matter basis", False) & " (" & _RatInt._RatRec("AmountUOM").DispValue & ")"
        Me("ManureWet").AnalysisTrans = Translation.Translate("Title.ManureWet", "Amount of manure produced per day on a wet basis", False) & " (" & _RatInt._RatRec("AmountUOM").DispValue & ")"
        ' The converted unit name serves as the translation key suffix and also as the fallback
        ' text when no translation exists.
        Me("UrineVol").AnalysisTrans = Translation.Translate("Title.UrineVol", "Amount of urine produced per day", False) & " (" & Translation.Translate("UOM." & Conversion.UOMs.ConvertUOM(CType(Me("UrineVol"), iAnalysisNum).UOMName, _RatInt._UOMInt.AmountUOM, _RatInt._UOMInt.EnergyUOM, _RatInt._UOMInt.BulkUOM), Conversion.UOMs.ConvertUOM(CType(Me("UrineVol"), iAnalysisNum).UOMName, _RatInt._UOMInt.AmountUOM, _RatInt._UOMInt.EnergyUOM, _RatInt._UOMInt.BulkUOM), False) & ")"
        Me("pMilk").AnalysisTrans = Translation.Translate("Title.pMilk", "Predicted milk production based on energy", False) & " (" & _RatInt._RatRec("AmountUOM").DispValue & ")"

        Exit Sub
ErrorHandler:
        Call LogError("AnalysisRec.Label Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub


    ''' <summary>
    ''' Sets the recommended forage ADF as a range of ±10% around 16% of the dry-matter requirement.
    ''' It uses display values, so the range is in the user's units. For example, a DMReq of 25
    ''' gives 0.16 × 25 = 4, shown as "3.6 - 4.4".
    ''' </summary>
    Friend Sub Recommend()
        On Error GoTo ErrorHandler


        Me("ADFForTot").Recommended = Math.Round(0.16 * _RatInt._TotRec.ReqDispValues.DMReq * 0.9, 2) & " - " & Math.Round(0.16 * _RatInt._TotRec.ReqDispValues.DMReq * 1.1, 2)

        Exit Sub
ErrorHandler:
        Call LogError("AnalysisRec.Recommend Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    ''' <summary>
    ''' Reads animal and breed inputs, then fills _AnalysisRec step by step. Many later formulas use
    ''' results set earlier in this method, such as NDFForPctNDF, NManure, NUrine, pCLA and
    ''' NENitCow, so reordering steps changes the output. An error skips every step after it.
    ''' </summary>
    Friend Sub Calculate()
        On Error GoTo ErrorHandler

        ' Each animal input falls back to a default only when there is no ration record. A missing
        ' field inside the record is not covered.
        Dim DCC As Decimal = 0
        If _RatRec IsNot Nothing Then
            DCC = _RatRec("BodyCondScore").DataValue
        End If


        Dim CowWeight As Decimal = 0
        If _RatRec IsNot Nothing Then
            CowWeight = _RatRec("BodyWeight").DataValue
        End If

        Dim pBreedType As String = "Lactating"
        If _RatRec IsNot Nothing Then
            pBreedType = _RatRec("BreedType").DataValue
        End If


        Dim [DIM] As Decimal = 0
        If _RatRec IsNot Nothing Then
            [DIM] = _RatRec("DaysInMilk").DataValue
        End If


        Dim AFC As Decimal = 0
        If _RatRec IsNot Nothing Then
            AFC = _RatRec("AgeAtFresh").DataValue
        End If


        Dim AgeInMos As Decimal = 0
        If _RatRec IsNot Nothing Then
            AgeInMos = _RatRec("AgeInMonths").DataValue
        End If
        Dim DaysToCalf As Decimal = 0
        If _RatRec IsNot Nothing Then
            DaysToCalf = _RatRec("DaysToCalf").DataValue
        End If
        '******************************************************************
        Dim MilkFatPct As Decimal = 0
        If _RatRec IsNot Nothing Then
            MilkFatPct = _RatRec("MilkFatPct").DataValue
        End If
        Dim MilkProd As Decimal = 0
        If _RatRec IsNot Nothing Then
            MilkProd = _RatRec("MilkProduction").DataValue
        End If
        Dim MilkProteinPct As Decimal = 0
        If _RatRec IsNot Nothing Then
            MilkProteinPct = _RatRec("MilkProteinPct").DataValue
        End If


        ' Breed defaults of 650 body weight, 38 calf weight and 0 gain apply only when no breed
        ' record exists.
        Dim dbCowWt As Decimal = 650
        If _BreedRec IsNot Nothing Then
            dbCowWt = _BreedRec("mBodyWeight").DataValue
        End If

        Dim CalfWeight As Decimal = 38
        If _BreedRec IsNot Nothing Then
            CalfWeight = _BreedRec("mCalfWeight").DataValue
        End If


        Dim Gain As Decimal = 0
        If _BreedRec IsNot Nothing Then
            Gain = _BreedRec("mGain").DataValue
        End If

        '******************************************************************

        Dim CowADG As Decimal = If(dbCowWt - CowWeight < 0 Or [DIM] >= 365, 0, (dbCowWt - CowWeight) / (365 - [DIM]))
        ' Daily gain needed to regain condition up to a score of 3.5 by day 315. For example, Gain
        ' 1, score 3.0 and 65 DIM give 0.5 / 250 = 0.002. It is 0 at a score of 3.5 or above,
        ' and from day 315 on.
        Dim CADG As Decimal = If(3.5 - DCC < 0 Or [DIM] >= 315, 0, Gain * (3.5 - DCC) / (315 - [DIM]))
        ' Total daily gain adds CowADG to CADG. CowADG spreads the gap to mature weight over the
        ' days left until day 365. For example, mature weight 650, actual weight 600 and 115 DIM
        ' give 50 / 250 = 0.2. It is 0 when the cow is at or above mature weight, or from day 365
        ' on.
        Dim TADG As Decimal = CowADG + CADG
        ' Scaled from total dry matter. It enters the manure N and manure DM terms below only as
        ' pFECow / 1000 × 0.2.
        Dim pFECow As Decimal = CType(_TotRec.DMAmtTot * 11.87, Decimal)
        ' Months are counted as 30 days. For example, AgeAtFresh 24 and 20 months of age give 283
        ' - (720 - 600) = 163. A negative result is clamped to 0.
        Dim pAgeAtCalf As Decimal = 283 - (AFC * 30 - AgeInMos * 30)
        If pAgeAtCalf < 0 Then pAgeAtCalf = 0
        Dim AcetateFC As Decimal = 0
        Dim PropionateFC As Decimal = 0
        Dim ButyrateFC As Decimal = 0
        Dim ISOFC As Decimal = 0

        ' Sums the four VFA amounts over feeds that are not mixes. The totals are then weighted by
        ' the fixed factors below, giving the relative shares used for acetate and propionate.
        For Each fr As iFeedRec In _FeedRecs
            With fr
                If Not fr.FeedMixed Then

                    AcetateFC += .AcetateAmt
                    ButyrateFC += .ButyrateAmt
                    PropionateFC += .PropionateAmt
                    ISOFC += .ISOAmt
                End If
            End With
        Next
        AcetateFC = CType(AcetateFC * 60 * 1.116, Decimal)
        PropionateFC = CType(PropionateFC * 74 * 0.9, Decimal)
        ButyrateFC = CType(ButyrateFC * 88 * 0.79, Decimal)
        ISOFC = CType(ISOFC * 102 * 0.71, Decimal)
        Dim AcetateFC1 As Decimal = 0
        Dim PropionateFC1 As Decimal = 0

        Dim fcAcetatePropionate As Decimal = AcetateFC + PropionateFC + ButyrateFC + ISOFC

        ' Total VFA estimate is 60% of digested NDF, degraded starch, sugar, soluble fibre and RDP
        ' net of urea RDP. The urea RDP is divided by 1000 before it is subtracted.
        Dim fcVFATot As Decimal = CType(((_TotRec.NDFDigTot + _TotRec.StarchDegTot + _TotRec.SugarTot + _TotRec.SolNDTot) + (_TotRec.RDPTot - _TotRec.RDPUreaTot / 1000)) * 0.6, Decimal)

        ' The fcVFATot scaling cancels in the acetate:propionate ratio below. It matters only
        ' because a zero or negative fcVFATot makes PropionateFC1 non-positive, which turns that
        ' ratio into 0.
        If fcAcetatePropionate > 0 Then
            AcetateFC1 = fcVFATot * (AcetateFC / fcAcetatePropionate)
        Else
            AcetateFC1 = 0
        End If

        If fcAcetatePropionate > 0 Then
            PropionateFC1 = fcVFATot * (PropionateFC / fcAcetatePropionate)
        Else
            PropionateFC1 = 0
        End If
        Dim ForAmt As Decimal = 0
        Dim ForAdj As Decimal = 0
        ' Reset before the loop because the loop adds into this property.
        _AnalysisRec.ADFForTot = 0
        For Each fr As iFeedRec In _FeedRecs
            With fr
                If Not fr.FeedMixed Then

                    If .FeedType = "Forage" Then
                        ForAmt += .DMAmt
                    End If

                    If .FeedType = "Forage" Then
                        ' Forage above 4% starch counts only partly toward adjusted forage. For
                        ' example, 10 DM at 24% starch adds 10 × (100 - 20) × 0.01 = 8.
                        If .StarchPct > 4 Then
                            ForAdj += .DMAmt * (100 - (.StarchPct - 4)) * 0.01
                        Else
                            ForAdj += .DMAmt
                        End If
                    End If

                    If .FeedType = "Forage" Then
                        _AnalysisRec.ADFForTot += .DMAmt * .ADFPct * 0.01
                    End If
                End If
            End With

        Next
        ' Each percentage and ratio from here on is guarded so that a zero divisor yields 0
        ' instead of an error.
        If _TotRec.DMAmtTot > 0 Then
            _AnalysisRec.NDFForPctDM = (_TotRec.NDFForTot / _TotRec.DMAmtTot) * 100
        Else
            _AnalysisRec.NDFForPctDM = 0
        End If

        If _TotRec.NDFTot > 0 Then
            _AnalysisRec.NDFForPctNDF = (_TotRec.NDFForTot / _TotRec.NDFTot) * 100
        Else
            _AnalysisRec.NDFForPctNDF = 0
        End If

        If CowWeight > 0 Then
            _AnalysisRec.NDFPctBwt = (_TotRec.NDFTot / CowWeight) * 100
        Else
            _AnalysisRec.NDFPctBwt = 0
        End If

        If CowWeight > 0 Then
            _AnalysisRec.NDFForPctBwt = (_TotRec.NDFForTot / CowWeight) * 100
        Else
            _AnalysisRec.NDFForPctBwt = 0
        End If

        If PropionateFC1 > 0 Then
            _AnalysisRec.AcetatePropionate = AcetateFC1 / PropionateFC1
        Else
            _AnalysisRec.AcetatePropionate = 0
        End If

        ' Uses NDFForPctNDF from just above, so it must follow that assignment. None of its terms
        ' is guarded.
        _AnalysisRec.pRumenpH = 6.506 + -0.0534 * _TotRec.DMAmtTot + 0.0056 * (_TotRec.NDFTot ^ 2) + (-0.04202 * _TotRec.StarchTot) + (0.00819 * _AnalysisRec.NDFForPctNDF) + (0.049 * _ConRec.FatCon)


        Dim ForCon As Decimal = 0
        If (_TotRec.DMAmtTot > 0) Then
            ForCon = (ForAmt / _TotRec.DMAmtTot) * 100
        End If
        ' Stored as "forage:concentrate" text, each side formatted with no decimals. For example,
        ' 60.25 gives "60:40".
        _AnalysisRec.ForCon = FormatNumber(ForCon, 0, TriState.True).ToString & ":" & FormatNumber(100 - ForCon, 0, TriState.True).ToString

        Dim ForConAdj As Decimal = 0
        If (_TotRec.DMAmtTot > 0) Then
            ForConAdj = (ForAdj / _TotRec.DMAmtTot) * 100
        End If

        _AnalysisRec.ForConAdj = FormatNumber(ForConAdj, 0, TriState.True).ToString & ":" & FormatNumber(100 - ForConAdj, 0, TriState.True).ToString

        ' Crude protein intake divided by 6.25 converts protein to nitrogen, then × 1000 scales
        ' it. The milk term below uses 6.38 instead of 6.25.
        _AnalysisRec.NConsumed = CType(_TotRec.DMAmtTot * _ConRec.CPCon * 0.01 / 6.25 * 1000.0, Decimal)

        Dim BWT75 As Decimal = CowWeight ^ 0.75

        _AnalysisRec.NAccretion = CType(TADG * 0.18 * 1000.0 / 6.25, Decimal)

        _AnalysisRec.NMilk = CType((MilkProd * MilkProteinPct * 0.01) * 1000 / 6.38, Decimal)

        ' Each amino acid in deficit is converted to the protein that would have to be mobilized,
        ' using its own divisor, and the largest one is kept. For example, a Met shortfall of 5
        ' gives 5 / 0.025 = 200 and a Lys shortfall of 8 gives 100, so 200 is kept.
        Dim NMob As Decimal = 0
        _AnalysisRec.NMobilized = 0

        If _TotRec.MetTot - _ReqRec.MetReq < 0 Then

            _AnalysisRec.NMobilized = CType((-1 * (_TotRec.MetTot - _ReqRec.MetReq)) / 0.025, Decimal)

        End If
        If _TotRec.LysTot - _ReqRec.LysReq < 0 Then
            NMob = CType((-1 * (_TotRec.LysTot - _ReqRec.LysReq)) / 0.08, Decimal)
            If NMob > _AnalysisRec.NMobilized Then _AnalysisRec.NMobilized = NMob
        End If

        If _TotRec.LeuTot - _ReqRec.LeuReq < 0 Then
            NMob = CType((-1 * (_TotRec.LeuTot - _ReqRec.LeuReq)) / 0.096, Decimal)
            If NMob > _AnalysisRec.NMobilized Then _AnalysisRec.NMobilized = NMob
        End If

        If _TotRec.IleTot - _ReqRec.IleReq < 0 Then
            NMob = CType((-1 * (_TotRec.IleTot - _ReqRec.IleReq)) / 0.057, Decimal)
            If NMob > _AnalysisRec.NMobilized Then _AnalysisRec.NMobilized = NMob
        End If

        If _TotRec.ValTot - _ReqRec.ValReq < 0 Then
            NMob = CType((-1 * (_TotRec.ValTot - _ReqRec.ValReq)) / 0.065, Decimal)
            If NMob > _AnalysisRec.NMobilized Then _AnalysisRec.NMobilized = NMob
        End If

        If _TotRec.ThrTot - _ReqRec.ThrReq < 0 Then
            NMob = CType((-1 * (_TotRec.ThrTot - _ReqRec.ThrReq)) / 0.044, Decimal)
            If NMob > _AnalysisRec.NMobilized Then _AnalysisRec.NMobilized = NMob
        End If

        If _TotRec.ArgTot - _ReqRec.ArgReq < 0 Then
            NMob = CType((-1 * (_TotRec.ArgTot - _ReqRec.ArgReq)) / 0.081, Decimal)
            If NMob > _AnalysisRec.NMobilized Then _AnalysisRec.NMobilized = NMob
        End If

        If _TotRec.HisTot - _ReqRec.HisReq < 0 Then
            NMob = CType((-1 * (_TotRec.HisTot - _ReqRec.HisReq)) / 0.026, Decimal)
            If NMob > _AnalysisRec.NMobilized Then _AnalysisRec.NMobilized = NMob
        End If

        If _TotRec.TrpTot - _ReqRec.TrpReq < 0 Then
            NMob = CType((-1 * (_TotRec.TrpTot - _ReqRec.TrpReq)) / 0.008, Decimal)
            If NMob > _AnalysisRec.NMobilized Then _AnalysisRec.NMobilized = NMob
        End If

        If _TotRec.PheTot - _ReqRec.PheReq < 0 Then
            NMob = CType((-1 * (_TotRec.PheTot - _ReqRec.PheReq)) / 0.044, Decimal)
            If NMob > _AnalysisRec.NMobilized Then _AnalysisRec.NMobilized = NMob
        End If
        ' Protein to nitrogen. The example's 200 becomes 32.
        _AnalysisRec.NMobilized = CType((_AnalysisRec.NMobilized / 6.25), Decimal)
        ' Any mobilization above 1 means no tissue accretion is credited.
        If _AnalysisRec.NMobilized > 1 Then _AnalysisRec.NAccretion = 0


        ' Dry cows always get conceptus N from calf weight. Heifers get it only past 205 days,
        ' counted with pAgeAtCalf. Lactating cows leave NConceptus untouched.
        If pBreedType = "Dry Cow" Then
            _AnalysisRec.NConceptus = CType(((CalfWeight ^ 0.7) / 60) * 1000 / 6.25, Decimal)
        ElseIf pBreedType = "Heifer" Then
            If pAgeAtCalf > 205 Then
                _AnalysisRec.NConceptus = CType(((CalfWeight ^ 0.7) / 60) * 1000 / 6.25, Decimal)
            Else
                _AnalysisRec.NConceptus = 0
            End If
        End If
        ' Applied after the mobilization check, so a heifer's accretion is already 0 or is reduced
        ' to 40%.
        If pBreedType = "Heifer" Then
            _AnalysisRec.NAccretion = CType(_AnalysisRec.NAccretion / 2.5, Decimal)
        End If

        Dim NUTRUP As Decimal = CType(((_TotRec.CPTot * _ConRec.RUPCon) * 0.01) * 0.2, Decimal)


        Dim NMCP As Decimal = CType((_TotRec.McrbCPTot / 1000) * 0.2, Decimal)

        ' Fecal N combines 20% of RUP, 20% of microbial CP, the pFECow term and ADICP, converted
        ' from protein with 6.25.
        _AnalysisRec.NManure = CType((((NUTRUP + NMCP) + (pFECow / 1000) * 0.2 + _TotRec.ADICPTot) / 6.25) * 1000, Decimal)
        ' Urine N is the balance left after BWT75, accretion, milk and fecal N. BWT75 is body
        ' weight to the 0.75 power, about 121.2 at 600. NConceptus is not subtracted.
        _AnalysisRec.NUrine = CType(_AnalysisRec.NConsumed + _AnalysisRec.NMobilized - (BWT75 + _AnalysisRec.NAccretion + _AnalysisRec.NMilk + _AnalysisRec.NManure), Decimal)

        ' Depends on NUrine, the RDP shortfall and potassium intake. It is forced to 0 for heifers
        ' and dry cows just after.
        _AnalysisRec.NMUN = CType((0.0294 * _AnalysisRec.NUrine + (3.5023 * (_ReqRec.RDPReq - _TotRec.RDPTot)) - 29.5093 * ((_ConRec.KCon * 0.01) * _TotRec.DMAmtTot) + 16.5366), Decimal)

        If pBreedType = "Heifer" Then _AnalysisRec.NMUN = 0
        If pBreedType = "Dry Cow" Then _AnalysisRec.NMUN = 0

        _AnalysisRec.MilkNEfficiency = 0

        If _AnalysisRec.NConsumed > 0 Then _AnalysisRec.MilkNEfficiency = (_AnalysisRec.NMilk / _AnalysisRec.NConsumed) * 100

        _AnalysisRec.NEfficiency = 0
        If _AnalysisRec.NConsumed > 0 Then _AnalysisRec.NEfficiency = ((_AnalysisRec.NAccretion + _AnalysisRec.NMilk + _AnalysisRec.NConceptus) / _AnalysisRec.NConsumed) * 100

        Dim p3XMaint As Decimal = 0

        If CowWeight > 0 Then p3XMaint = ((_TotRec.DMAmtTot / CowWeight) * 100) / 3


        ' Undigested NDF plus non-fibre carbohydrate not covered by soluble fibre, sugar and
        ' digested starch. Both terms feed the manure dry-matter sum.
        Dim ManureRUP As Decimal = _TotRec.NDFTot - _TotRec.NDFDigTot

        Dim ManureDiet As Decimal = _TotRec.NFCTot - (_TotRec.SolNDTot + _TotRec.SugarTot + _TotRec.StarchDigTot)

        '***************************************************************************************************************
        _AnalysisRec.ManureDM = CType(ManureRUP + ManureDiet + NUTRUP + NMCP + 0.2 * pFECow / 1000 + 0.5 * _TotRec.AshTot + (_TotRec.FatTot - 0.9 * _TotRec.FattyAcidTot), Decimal)
        _AnalysisRec.UrineVol = CType(0.115 * _TotRec.NaTot + 0.0577 * _TotRec.KTot, Decimal)
        ' ManureWet is set only when this percentage is positive. For example, ManureDM 8 at 12.5%
        ' gives 8 / 0.125 = 64.
        Dim pManurePctDM As Decimal = 7.025 - 0.042 * _AnalysisRec.NManure + 0.984 * _AnalysisRec.ManureDM + 2.255 * _TotRec.FatTot + 0.176 * _AnalysisRec.UrineVol

        _AnalysisRec.ManureWet = 0

        If pManurePctDM > 0 Then _AnalysisRec.ManureWet = _AnalysisRec.ManureDM / (pManurePctDM / 100)

        _AnalysisRec.NExcreted = _AnalysisRec.NManure + _AnalysisRec.NUrine
        ' Assumes losses of 12% of fecal N and 85% of urine N.
        _AnalysisRec.AmmoniaLoss = CType(_AnalysisRec.NManure * 0.12 + _AnalysisRec.NUrine * 0.85, Decimal)


        ' The exact text "Lactating" selects the milk-based P equation. Every other breed type
        ' gets 65% of P intake.
        If pBreedType = "Lactating" Then
            _AnalysisRec.PExcreted = CType(7.5 + 0.78 * _TotRec.PTot - 0.702 * MilkProd, Decimal)
        Else
            _AnalysisRec.PExcreted = CType(0.65 * _TotRec.PTot, Decimal)
        End If

        ' Linear in DM intake and dietary K concentration. It has no floor, so a low intake can
        ' give a negative value.
        _AnalysisRec.KExcreted = CType(_TotRec.DMAmtTot * 7.21 + (_ConRec.KCon * 0.01) * 15944 - 164.5, Decimal)

        _AnalysisRec.CaPRatio = 0

        If _TotRec.PTot > 0 Then _AnalysisRec.CaPRatio = _TotRec.CaTot / _TotRec.PTot

        _AnalysisRec.CaMgRatio = 0

        If _TotRec.MgTot > 0 Then _AnalysisRec.CaMgRatio = _TotRec.CaTot / _TotRec.MgTot
        _AnalysisRec.KCaRatio = 0

        If _TotRec.CaTot > 0 Then _AnalysisRec.KCaRatio = _TotRec.KTot / _TotRec.CaTot

        _AnalysisRec.NSRatio = 0

        ' Nitrogen from crude protein (/6.25), × 1000, per unit of sulfur.
        If _TotRec.STot > 0 Then _AnalysisRec.NSRatio = (_TotRec.CPTot / 6.25) * 1000 / _TotRec.STot

        ' Cation-anion difference: each mineral concentration is divided by its milliequivalent
        ' weight, giving Na + K minus Cl + S.
        _AnalysisRec.AnionCation = CType((_ConRec.NaCon / 0.023 + _ConRec.KCon / 0.039) - (_ConRec.ClCon / 0.0355 + _ConRec.SCon / 0.016), Decimal)

        ' Starts at 0 and is then raised to the floor of 1, so a zero body weight still yields 1
        ' before the breed-type override. Subtracting the negative -0.0302 adds the NDFCon term.
        _AnalysisRec.pCLA = 0

        If CowWeight > 0 Then _AnalysisRec.pCLA = CType((2.087 + -0.0163 * _ConRec.C182Con / 1000 + 1.9511 * _TotRec.C182Tot / 1000 - -0.0302 * _ConRec.NDFCon / 1000 + 0.0084 * _ConRec.C183Con + -0.13147 * _TotRec.DMAmtTot + 66.2119 * (_TotRec.DMAmtTot / CowWeight)), Decimal)
        If _AnalysisRec.pCLA < 1 Then _AnalysisRec.pCLA = 1

        If pBreedType = "Dry Cow" Then _AnalysisRec.pCLA = 0
        If pBreedType = "Heifer" Then _AnalysisRec.pCLA = 0

        _AnalysisRec.PUFA = _TotRec.C182Tot + _TotRec.C183Tot + _TotRec.OmegaTot
        _AnalysisRec.SFA = _TotRec.FatSTot
        _AnalysisRec.USFA = _TotRec.FatUTot
        _AnalysisRec.LinoleicAcid = _TotRec.C182Tot

        _AnalysisRec.MetMP = _ConRec.MetCon
        _AnalysisRec.LysMP = _ConRec.LysCon
        _AnalysisRec.HisMP = _ConRec.HisCon

        _AnalysisRec.LysMet = 0

        ' Rounded to the precision configured on the LysMet field. That field must exist in
        ' Fields.
        If _TotRec.MetTot > 0 Then _AnalysisRec.LysMet = Math.Round(_TotRec.LysTot / _TotRec.MetTot, Fields("LysMet").Precision)

        ' Energy from VFA, from starch digested beyond the rumen, and from fatty acids. These are
        ' summed with the protein term, and 0.703 converts the total to NENitCow.
        Dim pMEFC1 As Decimal = CType(fcVFATot * 3.8, Decimal)


        Dim pMEFC3 As Decimal = CType((_TotRec.StarchDigTot - _TotRec.StarchDegTot) * 4.2, Decimal)


        Dim pMEFC4 As Decimal = CType((_TotRec.FattyAcidTot) * 9.6, Decimal)

        ' MP above requirement counts at 5.6 per thousand units, and 90% of the requirement counts
        ' at 4.2.
        Dim pMEFC2 As Decimal = CType((_TotRec.MPTot - _ReqRec.MPReq) / 1000 * 5.6 + _ReqRec.MPReq * 0.9 / 1000 * 4.2, Decimal)

        _AnalysisRec.NENitCow = (pMEFC1 + pMEFC3 + pMEFC4 + pMEFC2) * 0.703

        ' Each mycotoxin concentration is scaled by its own divisor and the results are summed.
        _AnalysisRec.MycoIndex = _ConRec.AftCon / 20 + _ConRec.DonCon / 500 + _ConRec.ZarCon / 250 + _ConRec.T2Con / 100 + _ConRec.FumCon / 50000

        ' Risk percentage is index × 30, capped at 100. For example, an index of 2 gives 60 and an
        ' index of 4 is capped at 100.
        _AnalysisRec.MycoProb = CType(_AnalysisRec.MycoIndex * 0.3 * 100, Decimal)

        If _AnalysisRec.MycoProb > 100 Then _AnalysisRec.MycoProb = 100

        ' Uses only the deoxynivalenol, zearalenone and T-2 terms, at × 50 with the same cap.
        _AnalysisRec.FusIndex = _ConRec.DonCon / 500 + _ConRec.ZarCon / 250 + _ConRec.T2Con / 100
        _AnalysisRec.FusProb = CType(_AnalysisRec.FusIndex * 0.5 * 100, Decimal)
        If _AnalysisRec.FusProb > 100 Then _AnalysisRec.FusProb = 100

        ' Breed name is matched exactly. Holstein uses bases 2.8 protein and 3.7 fat, Jersey 4 and
        ' 5.2, and any other breed 3.5 and 4.1.
        If _RatRec.Fields("BreedName").DataValue = "Holstein" Then

            ' Before 61 DIM the predictions use energy density (NENitCow per DM). If DM is 0 they
            ' are left unchanged. Later the predictions use MetTot and pCLA.
            If [DIM] < 61 Then

                If _TotRec.DMAmtTot > 0 Then _AnalysisRec.pMilkCP = CType(2.8 + (0.6598 * _ConRec.ThrCon - 1.082 * _AnalysisRec.NENitCow / _TotRec.DMAmtTot - 0.0122 * [DIM] - 0.6923), Decimal)

                If _TotRec.DMAmtTot > 0 Then _AnalysisRec.pMilkFat = CType(3.7 + (11.2766 - 0.0524 * _ConRec.NDFCon - 6.0729 * (_AnalysisRec.NENitCow / _TotRec.DMAmtTot)), Decimal)
            Else
                _AnalysisRec.pMilkCP = CType(2.8 + (0.8252 + 0.0038 * _TotRec.MetTot - 0.3184 * _AnalysisRec.pCLA), Decimal)
                _AnalysisRec.pMilkFat = CType(3.7 + (0.0027 * [DIM] - 0.1922 * _AnalysisRec.pCLA - 0.2176), Decimal)
            End If


        ElseIf _RatRec.Fields("BreedName").DataValue = "Jersey" Then

            If [DIM] < 61 Then

                If _TotRec.DMAmtTot > 0 Then _AnalysisRec.pMilkCP = CType(4 + (0.6598 * _ConRec.ThrCon - 1.082 * _AnalysisRec.NENitCow / _TotRec.DMAmtTot - 0.0122 * [DIM] - 0.6923), Decimal)

                If _TotRec.DMAmtTot > 0 Then _AnalysisRec.pMilkFat = CType(5.2 + (11.2766 - 0.0524 * _ConRec.NDFCon - 6.0729 * (_AnalysisRec.NENitCow / _TotRec.DMAmtTot)), Decimal)

            Else
                _AnalysisRec.pMilkCP = CType(4 + (0.8252 + 0.0038 * _TotRec.MetTot - 0.3184 * _AnalysisRec.pCLA), Decimal)
                _AnalysisRec.pMilkFat = CType(5.2 + (0.0027 * [DIM] - 0.1922 * _AnalysisRec.pCLA - 0.2176), Decimal)
            End If
        Else
            If [DIM] < 61 Then

                If _TotRec.DMAmtTot > 0 Then _AnalysisRec.pMilkCP = CType(3.5 + (0.6598 * _ConRec.ThrCon - 1.082 * _AnalysisRec.NENitCow / _TotRec.DMAmtTot - 0.0122 * [DIM] - 0.6923), Decimal)
                If _TotRec.DMAmtTot > 0 Then _AnalysisRec.pMilkFat = CType(4.1 + (11.2766 - 0.0524 * _ConRec.NDFCon - 6.0729 * (_AnalysisRec.NENitCow / _TotRec.DMAmtTot)), Decimal)
            Else
                _AnalysisRec.pMilkCP = CType(3.5 + (0.8252 + 0.0038 * _TotRec.MetTot - 0.3184 * _AnalysisRec.pCLA), Decimal)
                _AnalysisRec.pMilkFat = CType(4.1 + (0.0027 * [DIM] - 0.1922 * _AnalysisRec.pCLA - 0.2176), Decimal)
            End If
        End If

        ' Energy left for milk after gain and maintenance based on body weight to the 0.75 power.
        Dim NEL As Decimal = _AnalysisRec.NENitCow - 5.1 * TADG - 0.08 * CowWeight ^ 0.75

        ' For example, NEL 30 at 4% fat gives 30 / (0.35 + 0.384), about 40.87. pMilk is not set
        ' when the fat percentage is 0.
        If MilkFatPct > 0 Then _AnalysisRec.pMilk = CType((NEL / (0.35 + 0.096 * MilkFatPct)), Decimal)

        ' True protein is taken as 94% of predicted crude protein.
        _AnalysisRec.pMilkTP = CType(0.94 * _AnalysisRec.pMilkCP, Decimal)

        If pBreedType = "Dry Cow" Then
            _AnalysisRec.pMilkFat = 0
            _AnalysisRec.pMilkCP = 0
            _AnalysisRec.pMilkTP = 0
            _AnalysisRec.pMilk = 0
        End If

        ' NENitCow is zeroed only after its last use above, so this affects the output alone.
        If pBreedType = "Heifer" Then
            _AnalysisRec.NENitCow = 0
            _AnalysisRec.pMilkFat = 0
            _AnalysisRec.pMilkCP = 0
            _AnalysisRec.pMilkTP = 0
            _AnalysisRec.pMilk = 0
        End If


        ' PMUN copies NMUN after the breed-type zeroing, so it is also 0 for heifers and dry cows.
        _AnalysisRec.PMUN = _AnalysisRec.NMUN
        Exit Sub
ErrorHandler:
        Call LogError("AnalysisRec.Calculate Line " & Err.Erl, Err.Number, Err.Description, True)


    End Sub

End Class

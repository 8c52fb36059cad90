' Recognises a semicolon-delimited ration export, given as an array of text lines, and parses it
' into iRationData objects whose header and feed values sit in keyed Collections of iKeyValue
' pairs. IsValid and GetVersion read only the first two lines; Version40 does the parsing, walking
' all lines and filling its RationData list. The nested parsers share one line index passed ByRef,
' and each moves it forward. Version40, Ration, HeaderData and FeedData therefore consume
' consecutive line ranges: a header block, then feed blocks each ending at End Feed, then End
' Feeds or End Ration, with End File stopping the whole file. File names are mapped to internal
' keys, and amounts and energies not in kg and mcal/kg are converted to those units; most routines
' log their own runtime errors through Logging.LogError and return what they had built.
Option Strict On
Option Explicit On

Friend Module AminoCowRation
    ''' <summary>
    ''' Returns True only when the first line, trimmed and compared case-insensitively, reads
    ''' AMINOCOW RATION FILE; no other line is read. An empty array gives False, and a Nothing array
    ''' raises on Length, which the handler below logs before returning False.
    ''' </summary>
    Friend Function IsValid(ByVal FileTxt() As String) As Boolean
        On Error GoTo PROC_ERR

        IsValid = False

        If FileTxt.Length > 0 AndAlso FileTxt(0).Trim.ToUpper = "AMINOCOW RATION FILE" Then
            IsValid = True
        End If

PROC_EXIT:
        Exit Function
' Any runtime error in the body lands here; it is logged with the routine name and the result is
' forced back to False before leaving through PROC_EXIT.
PROC_ERR:
        Logging.LogError("RationImport.AminoCowRation.IsValid Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
        IsValid = False
        GoTo PROC_EXIT
    End Function

    ''' <summary>
    ''' Classifies the file by its first two lines: the same title test as IsValid, then a second
    ''' line that, trimmed and upper-cased, starts with VERSION 4.0 - including the trailing space.
    ''' Anything else, or any error, yields Unknown.
    ''' </summary>
    Friend Function GetVersion(ByVal FileTxt() As String) As eRationImport
        On Error GoTo PROC_ERR

        GetVersion = eRationImport.Unknown

        If FileTxt.Length > 0 AndAlso FileTxt(0).Trim.ToUpper = "AMINOCOW RATION FILE" Then
            ' The length test asks for at least three lines although only the second is read, so a
            ' two-line file with a correct version line still returns Unknown. Example: "AminoCow
            ' Ration File", " version 4.0 - build", "Ration;A" gives AminoCowVs40.
            If FileTxt.Length > 2 AndAlso FileTxt(1).Trim.ToUpper.StartsWith("VERSION 4.0 - ") Then
                GetVersion = eRationImport.AminoCowVs40
            End If
        End If

PROC_EXIT:
        Exit Function
PROC_ERR:
        Logging.LogError("RationImport.AminoCowRation.GetVersion Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
        GetVersion = eRationImport.Unknown
        GoTo PROC_EXIT
    End Function

    ''' <summary>
    ''' Parses every ration in the file during construction and leaves the results in RationData,
    ''' one entry per ration that passes Ration.IsValid, in file order.
    ''' </summary>
    Friend Class Version40
        ''' <summary>
        ''' Filled only by the constructor; invalid rations are skipped without notice, so an
        ''' unparsable file leaves this list empty rather than raising.
        ''' </summary>
        Friend RationData As New List(Of iRationData)

        Friend Sub New(ByVal FileTxt() As String)
            On Error GoTo PROC_ERR

            ' Shared cursor into FileTxt. Ration and its nested parsers receive it ByRef and
            ' advance it, so on return it sits on the line that closed the ration, End Feeds or
            ' End Ration, or past the array end.
            Dim curRecord As Int32 = 0

            Do
                ' Starting at record 0 puts the title and version lines inside the first header
                ' block; HeaderData skips them because it only processes lines containing a
                ' semicolon.
                Dim newRation As New Ration(FileTxt, curRecord)

                If newRation.IsValid Then
                    RationData.Add(newRation.RationData)
                End If

                ' Steps past the closing End Feeds or End Ration line so the next ration starts on
                ' the line after it.
                curRecord += 1

                ' End File is matched case-insensitively but without trimming, so it must start in
                ' the first column. Running off the array also stops. An empty array makes the
                ' first HeaderData read fail; that error is logged, no ration is added and the
                ' loop ends here.
                If curRecord >= FileTxt.Length OrElse FileTxt(curRecord).ToUpper.StartsWith("End File".ToUpper) Then
                    Exit Do
                End If
            Loop While curRecord < FileTxt.Length
PROC_EXIT:
            Exit Sub
' A failure part-way through stops parsing but keeps the rations already added to RationData.
PROC_ERR:
            Logging.LogError("RationImport.AminoCowRation.Version40 Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
            Exit Sub
        End Sub

        ''' <summary>
        ''' One ration block: a header followed by feed rows. Rows named Concentrations, Totals,
        ''' Requirements or Difference, in English, Spanish or the translated title, are kept apart
        ''' from the ordinary feeds.
        ''' </summary>
        Private Class Ration
            ''' <summary>
            ''' Header values for the ration; its AmountUOM and EnergyUOM fields tell each FeedData
            ''' which file units to convert from.
            ''' </summary>
            Private RatHdr As HeaderData
            ''' <summary>
            ''' Ordinary feeds only; the size of this list decides validity, so a ration holding
            ''' nothing but summary rows is rejected.
            ''' </summary>
            Private RatFds As New List(Of FeedData)
            ''' <summary>
            ''' Summary rows are held as the FeedData object itself, typed Object; a later row with
            ''' the same summary name replaces an earlier one.
            ''' </summary>
            Private RatTot As Object
            Private RatCon As Object
            Private RatReq As Object
            Private RatDif As Object

            ''' <summary>
            ''' Reads the header, then one FeedData per pass until the line after a feed starts with
            ''' End Feeds or End Ration, or the array ends. curRecord is left on that closing line
            ''' for Version40 to step past.
            ''' </summary>
            Friend Sub New(ByVal FileTxt() As String, ByRef curRecord As Int32)
                On Error GoTo PROC_ERR

                RatHdr = New HeaderData(FileTxt, curRecord)
                ' A header without a RationName ends the ration here with no feeds; curRecord has
                ' still moved past the header lines, so the caller resumes after them.
                If Not RatHdr.IsValid Then Exit Sub

                RatFds.Clear()

                Dim processingDone As Boolean = False

                Do
                    ' The header's UOM fields still hold the file units after the header converts
                    ' its own values, so each feed converts from the same units the file used.
                    Dim newFeed As New FeedData(FileTxt, curRecord, RatHdr.AmountUOM, RatHdr.EnergyUOM)

                    If newFeed.IsValid Then
                        ' Select Case True runs the first case whose test is True, so the fixed
                        ' English and Spanish names are tried before the translated titles, and
                        ' any other name falls to Case Else as an ordinary feed. All tests ignore
                        ' case: a row Feed;TOTALES goes to RatTot.
                        Select Case True
                            Case CType(newFeed.Data("FeedName"), iKeyValue).Value.ToUpper = "Concentrations".ToUpper 'conc
                                RatCon = newFeed
                            Case CType(newFeed.Data("FeedName"), iKeyValue).Value.ToUpper = "Totals".ToUpper 'totals
                                RatTot = newFeed
                            Case CType(newFeed.Data("FeedName"), iKeyValue).Value.ToUpper = "Requirements".ToUpper 'requirements
                                RatReq = newFeed
                            Case CType(newFeed.Data("FeedName"), iKeyValue).Value.ToUpper = "Difference".ToUpper 'difference
                                RatDif = newFeed
                            Case CType(newFeed.Data("FeedName"), iKeyValue).Value.ToUpper = "Concentraciones".ToUpper 'conc
                                RatCon = newFeed
                            Case CType(newFeed.Data("FeedName"), iKeyValue).Value.ToUpper = "Totales".ToUpper 'totals
                                RatTot = newFeed
                            Case CType(newFeed.Data("FeedName"), iKeyValue).Value.ToUpper = "Requerimientos".ToUpper 'requirements
                                RatReq = newFeed
                            Case CType(newFeed.Data("FeedName"), iKeyValue).Value.ToUpper = "Diferencia".ToUpper 'difference
                                RatDif = newFeed
                            Case CType(newFeed.Data("FeedName"), iKeyValue).Value.ToUpper = Translation.Translate("Title.Concentrations", "Concentrations", True).ToUpper 'conc
                                RatCon = newFeed
                            Case CType(newFeed.Data("FeedName"), iKeyValue).Value.ToUpper = Translation.Translate("Title.Totals", "Totals", True).ToUpper 'totals
                                RatTot = newFeed
                            Case CType(newFeed.Data("FeedName"), iKeyValue).Value.ToUpper = Translation.Translate("Title.Requirements", "Requirements", True).ToUpper 'requirements
                                RatReq = newFeed
                            Case CType(newFeed.Data("FeedName"), iKeyValue).Value.ToUpper = Translation.Translate("Title.Difference", "Difference", True).ToUpper 'difference
                                RatDif = newFeed
                            Case Else
                                RatFds.Add(newFeed)
                        End Select
                    End If

                    ' FeedData stopped on its End Feed line; this step moves to the line after it,
                    ' which either closes the feed list or starts the next feed.
                    curRecord += 1

                    If curRecord >= FileTxt.Length Then
                        processingDone = True
                    End If

                    If Not processingDone Then
                        ' Both tests use StartsWith on the raw upper-cased line, so leading spaces
                        ' stop a match. Because they run before the next FeedData starts, a
                        ' closing End Feeds line is not taken as a feed's first line.
                        If FileTxt(curRecord).ToUpper.StartsWith("End Feeds".ToUpper) Then
                            processingDone = True
                        End If
                        If FileTxt(curRecord).ToUpper.StartsWith("End Ration".ToUpper) Then
                            processingDone = True
                        End If
                    End If
                Loop Until processingDone

PROC_EXIT:
                Exit Sub
PROC_ERR:
                Logging.LogError("RationImport.AminoCowRation.Version40.Ration Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
                Exit Sub
            End Sub

            ''' <summary>
            ''' Valid only when the header holds a RationName, at least one ordinary feed exists,
            ''' and every ordinary feed passes FeedData.IsValid; summary rows play no part.
            ''' </summary>
            Friend Function IsValid() As Boolean
                IsValid = True

                If Not RatHdr.IsValid Then
                    IsValid = False
                End If

                ' Summary rows never enter RatFds, so a ration whose only rows are Totals or
                ' Requirements fails here.
                If RatFds.Count = 0 Then
                    IsValid = False
                End If

                If RatFds.Count > 0 Then
                    For Each iFeed As FeedData In RatFds
                        If Not iFeed.IsValid Then
                            IsValid = False
                        End If
                    Next
                End If
            End Function

            ''' <summary>
            ''' Builds the result from the header collection plus the Data collection of each valid
            ''' ordinary feed, in file order; the four trailing iRationData arguments are passed as
            ''' Nothing.
            ''' </summary>
            Friend Function RationData() As iRationData
                On Error GoTo PROC_ERR

                Dim newFeeds As New List(Of Collection)

                For Each iFeed As FeedData In RatFds
                    If iFeed.IsValid Then
                        newFeeds.Add(iFeed.Data)
                    End If
                Next

                Return New iRationData(RatHdr.Data, newFeeds, Nothing, Nothing, Nothing, Nothing)

PROC_EXIT:
                Exit Function
PROC_ERR:
                Logging.LogError("RationImport.AminoCowRation.Version40 Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
                GoTo PROC_EXIT
            End Function

            ''' <summary>
            ''' Collects the ration's header lines as name/value pairs. The field initialisers give
            ''' the defaults Lactating, kg and mcal/kg, which ProcData overwrites when it meets Cow
            ''' Type, Weight/Energy Units and Units Code lines; those fields then steer later
            ''' mappings and the feed conversions.
            ''' </summary>
            Private Class HeaderData
                Friend Data As New Collection
                ''' <summary>
                ''' Decides how Milk Fat, Milk Protein and Days In Milk lines are named, so Cow Type
                ''' has to appear before them in the file to affect them.
                ''' </summary>
                Friend BreedType As String = "Lactating"
                Friend AmountUOM As String = "kg"
                Friend EnergyUOM As String = "mcal/kg"

                ''' <summary>
                ''' Consumes lines from curRecord up to, but not including, the first later line
                ''' starting with Item; or FeedID; (any case), or to the array end. The starting
                ''' line is always processed; lines without a semicolon, such as the title, version
                ''' and blank lines, are skipped.
                ''' </summary>
                Friend Sub New(ByVal FileTxt() As String, ByRef curRecord As Int32)
                    On Error GoTo PROC_ERR

                    ' Seeding defaults first also means a file line whose mapped name equals a
                    ' seeded key is ignored, because ProcData adds a key only when it is absent.
                    InitData()

                    Dim processingDone As Boolean = False

                    Do
                        If FileTxt(curRecord).Contains(";") Then
                            ProcData(FileTxt(curRecord))
                        End If

                        curRecord += 1

                        If curRecord >= FileTxt.Length Then
                            processingDone = True
                        End If

                        If Not processingDone Then
                            If FileTxt(curRecord).ToUpper.StartsWith("Item;".ToUpper) Then
                                processingDone = True
                            End If
                            If FileTxt(curRecord).ToUpper.StartsWith("FeedID;".ToUpper) Then
                                processingDone = True
                            End If
                        End If

                    Loop Until processingDone

                    ' Without a RationName the collection is emptied, dropping the seeded defaults
                    ' as well, so Data.Count reads 0 afterwards.
                    If Not IsValid() Then
                        Data.Clear()
                    End If

                    ' Runs when either unit differs from the base, though ConvData here only acts
                    ' on lb amounts; an energy-only difference leaves header values unchanged.
                    If IsValid() And (AmountUOM <> "kg" Or EnergyUOM <> "mcal/kg") Then
                        ConvData()
                    End If
PROC_EXIT:
                    Exit Sub
PROC_ERR:
                    Logging.LogError("RationImport.AminoCowRation.Version40.HeaderData Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
                    Exit Sub
                End Sub

                ''' <summary>
                ''' True when the collection is non-empty and holds a RationName entry; Ration
                ''' relies on this both to stop early and to reject the ration.
                ''' </summary>
                Friend Function IsValid() As Boolean
                    IsValid = True
                    If Data.Count = 0 Then
                        IsValid = False
                    End If

                    If Not Data.Contains("RationName") Then
                        IsValid = False
                    End If
                End Function

                ''' <summary>
                ''' Resets the collection and seeds LogUser from the current login, RationType 0,
                ''' Requirement Default, MilkPrice 0, and empty Name and UOM pairs for Custom01 to
                ''' Custom10. After the Clear each guard finds its key absent, so every default is
                ''' added unless a call raises.
                ''' </summary>
                Private Sub InitData()
                    On Error GoTo PROC_ERR

                    Data.Clear()

                    If Not Data.Contains("LogUser") Then
                        Data.Add(New iKeyValue("LogUser", Authorization.User.LoginUser), "LogUser")
                    End If
                    If Not Data.Contains("RationType") Then
                        Data.Add(New iKeyValue("RationType", CStr(0)), "RationType")
                    End If
                    If Not Data.Contains("Requirement") Then
                        Data.Add(New iKeyValue("Requirement", "Default"), "Requirement")
                    End If
                    If Not Data.Contains("MilkPrice") Then
                        Data.Add(New iKeyValue("MilkPrice", "0"), "MilkPrice")
                    End If
                    If Not Data.Contains("Custom01_Name") Then
                        Data.Add(New iKeyValue("Custom01_Name", CStr("")), "Custom01_Name")
                    End If
                    If Not Data.Contains("Custom01_UOM") Then
                        Data.Add(New iKeyValue("Custom01_UOM", CStr("")), "Custom01_UOM")
                    End If
                    If Not Data.Contains("Custom02_Name") Then
                        Data.Add(New iKeyValue("Custom02_Name", CStr("")), "Custom02_Name")
                    End If
                    If Not Data.Contains("Custom02_UOM") Then
                        Data.Add(New iKeyValue("Custom02_UOM", CStr("")), "Custom02_UOM")
                    End If
                    If Not Data.Contains("Custom03_Name") Then
                        Data.Add(New iKeyValue("Custom03_Name", CStr("")), "Custom03_Name")
                    End If
                    If Not Data.Contains("Custom03_UOM") Then
                        Data.Add(New iKeyValue("Custom03_UOM", CStr("")), "Custom03_UOM")
                    End If
                    If Not Data.Contains("Custom04_Name") Then
                        Data.Add(New iKeyValue("Custom04_Name", CStr("")), "Custom04_Name")
                    End If
                    If Not Data.Contains("Custom04_UOM") Then
                        Data.Add(New iKeyValue("Custom04_UOM", CStr("")), "Custom04_UOM")
                    End If
                    If Not Data.Contains("Custom05_Name") Then
                        Data.Add(New iKeyValue("Custom05_Name", CStr("")), "Custom05_Name")
                    End If
                    If Not Data.Contains("Custom05_UOM") Then
                        Data.Add(New iKeyValue("Custom05_UOM", CStr("")), "Custom05_UOM")
                    End If
                    If Not Data.Contains("Custom06_Name") Then
                        Data.Add(New iKeyValue("Custom06_Name", CStr("")), "Custom06_Name")
                    End If
                    If Not Data.Contains("Custom06_UOM") Then
                        Data.Add(New iKeyValue("Custom06_UOM", CStr("")), "Custom06_UOM")
                    End If
                    If Not Data.Contains("Custom07_Name") Then
                        Data.Add(New iKeyValue("Custom07_Name", CStr("")), "Custom07_Name")
                    End If
                    If Not Data.Contains("Custom07_UOM") Then
                        Data.Add(New iKeyValue("Custom07_UOM", CStr("")), "Custom07_UOM")
                    End If
                    If Not Data.Contains("Custom08_Name") Then
                        Data.Add(New iKeyValue("Custom08_Name", CStr("")), "Custom08_Name")
                    End If
                    If Not Data.Contains("Custom08_UOM") Then
                        Data.Add(New iKeyValue("Custom08_UOM", CStr("")), "Custom08_UOM")
                    End If
                    If Not Data.Contains("Custom09_Name") Then
                        Data.Add(New iKeyValue("Custom09_Name", CStr("")), "Custom09_Name")
                    End If
                    If Not Data.Contains("Custom09_UOM") Then
                        Data.Add(New iKeyValue("Custom09_UOM", CStr("")), "Custom09_UOM")
                    End If
                    If Not Data.Contains("Custom10_Name") Then
                        Data.Add(New iKeyValue("Custom10_Name", CStr("")), "Custom10_Name")
                    End If
                    If Not Data.Contains("Custom10_UOM") Then
                        Data.Add(New iKeyValue("Custom10_UOM", CStr("")), "Custom10_UOM")
                    End If

PROC_EXIT:
                    Exit Sub
PROC_ERR:
                    Logging.LogError("RationImport.AminoCowRation.Version40.HeaderData Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
                    Exit Sub
                End Sub

                ''' <summary>
                ''' Maps one header line to a key and value. The name is the first semicolon field,
                ''' trimmed, upper-cased and stripped of every colon; the value is the last field,
                ''' trimmed, so middle fields are ignored. Example: "Ration:;High Group" gives
                ''' RationName = High Group, and "Body Weight;kg;650" gives BodyWeight = 650.
                ''' </summary>
                Private Sub ProcData(ByVal FileRecord As String)
                    On Error GoTo PROC_ERR

                    Dim strName As String = FileRecord.Split(CChar(";"))(0).Trim.ToUpper.Replace(":", "")
                    Dim strValue As String = FileRecord.Split(CChar(";"))(FileRecord.Split(CChar(";")).Length - 1).Trim

                    ' Each If tests the current strName, including one already renamed above; no
                    ' rename target equals a later test, so a line is renamed at most once.
                    If strName.ToUpper = "Date".ToUpper Then
                        strName = "RationDate"
                        ' A Date value that IsDate rejects is replaced by the current date and
                        ' time as text.
                        If Not IsDate(strValue) Then strValue = Now.ToString
                    End If
                    If strName.ToUpper = "Ration".ToUpper Then
                        strName = "RationName"
                    End If
                    If strName.ToUpper = "Description".ToUpper Then
                        strName = "RationComment"
                    End If
                    If strName.ToUpper = "Client".ToUpper Then
                        strName = "ClientRef"
                        ' ALL in any case becomes All; every other value keeps its case.
                        If strValue.ToUpper = "ALL" Then strValue = "All"
                    End If
                    If strName.ToUpper = "Mill".ToUpper Then
                        strName = "MillRef"
                        If strValue.ToUpper = "ALL" Then strValue = "All"
                    End If
                    If strName.ToUpper = "Prepared By".ToUpper Then
                        strName = "PreparedBy"
                    End If
                    If strName.ToUpper = "Prepared For".ToUpper Then
                        strName = "PreparedFor"
                    End If
                    If strName.ToUpper = "Currency Symbol".ToUpper Then
                        strName = "CurrencySymbol"
                    End If
                    If strName.ToUpper = "Weight/Energy Units".ToUpper Then
                        strName = "AmountUOM"
                        ' Any value starting with LB, in any case, means lb; everything else,
                        ' empty included, falls back to kg, so AmountUOM only ever holds lb or kg.
                        If strValue.ToUpper.StartsWith("LB") Then strValue = "lb" Else strValue = "kg"
                        AmountUOM = strValue
                    End If
                    If strName.ToUpper = "Units Code".ToUpper Then
                        strName = "EnergyUOM"
                        ' Codes 0, 1 and 2 pick the energy unit directly; any other code follows
                        ' the amount unit seen so far. Example: code 9 after Weight/Energy
                        ' Units;lbs gives mcal/lb, but before that line it gives mcal/kg.
                        If strValue = "0" Then
                            strValue = "mcal/kg"
                        ElseIf strValue = "1" Then
                            strValue = "mcal/lb"
                        ElseIf strValue = "2" Then
                            strValue = "mj/kg"
                        ElseIf AmountUOM = "kg" Then
                            strValue = "mcal/kg"
                        Else
                            strValue = "mcal/lb"
                        End If
                        EnergyUOM = strValue
                    End If
                    If strName.ToUpper = "Nel".ToUpper Then
                        strName = "CalculateNel"
                        ' Yes becomes 1 in any case; anything else, blank included, becomes 0. The
                        ' two flags below follow the same rule.
                        If strValue.ToUpper = "Yes".ToUpper Then strValue = "1" Else strValue = "0"
                    End If
                    If strName.ToUpper = "TPFlag".ToUpper Then
                        strName = "AdjustMP"
                        If strValue.ToUpper = "Yes".ToUpper Then strValue = "1" Else strValue = "0"
                    End If
                    If strName.ToUpper = "RDP".ToUpper Then
                        strName = "AdjustRDP"
                        If strValue.ToUpper = "Yes".ToUpper Then strValue = "1" Else strValue = "0"
                    End If
                    If strName.ToUpper = "Cow Type".ToUpper Then
                        strName = "BreedType"
                        ' Spanish and translated cow types fold to Lactating, Dry Cow or Heifer,
                        ' e.g. Novilla gives Heifer; an unrecognised value is stored and kept in
                        ' BreedType as written.
                        If strValue.ToUpper = "DryCow".ToUpper Then
                            strValue = "Dry Cow"
                        ElseIf strValue.ToUpper = "Lactante".ToUpper Then
                            strValue = "Lactating"
                        ElseIf strValue.ToUpper = "VacaSeca".ToUpper Then
                            strValue = "Dry Cow"
                        ElseIf strValue.ToUpper = "Novilla".ToUpper Then
                            strValue = "Heifer"
                        ElseIf strValue.ToUpper = Translation.Translate("Title.Lactating", "Lactating", True).ToUpper Then
                            strValue = "Lactating"
                        ElseIf strValue.ToUpper = Translation.Translate("Title.DryCow", "Dry Cow", True).ToUpper Then
                            strValue = "Dry Cow"
                        ElseIf strValue.ToUpper = Translation.Translate("Title.Heifer", "Heifer", True).ToUpper Then
                            strValue = "Heifer"
                        End If
                        BreedType = strValue
                    End If
                    If strName.ToUpper = "Breed".ToUpper Then
                        strName = "BreedName"
                    End If
                    If strName.ToUpper = "Body Weight".ToUpper Then
                        strName = "BodyWeight"
                    End If
                    If strName.ToUpper = "Body Condition Score".ToUpper Then
                        strName = "BodyCondScore"
                    End If
                    If strName.ToUpper = "Lactation #".ToUpper Then
                        strName = "LactationNo"
                    End If
                    If strName.ToUpper = "Milk".ToUpper Then
                        strName = "MilkProduction"
                    End If
                    ' For a Heifer the Milk Fat, Milk Protein and Days In Milk lines are stored as
                    ' DailyGain, AgeAtFresh and AgeInMonths; for a Dry Cow, Days In Milk becomes
                    ' DaysToCalf. Example: after Cow Type;VacaSeca, the line Days In Milk;40
                    ' stores DaysToCalf = 40.
                    If strName.ToUpper = "Milk Fat".ToUpper Then
                        If BreedType = "Heifer" Then
                            strName = "DailyGain"
                        Else
                            strName = "MilkFatPct"
                        End If
                    End If
                    If strName.ToUpper = "Milk Protein".ToUpper Then
                        If BreedType = "Heifer" Then
                            strName = "AgeAtFresh"
                        Else
                            strName = "MilkProteinPct"
                        End If
                    End If
                    If strName.ToUpper = "Days In Milk".ToUpper Then
                        If BreedType = "Heifer" Then
                            strName = "AgeInMonths"
                        Else
                            If BreedType = "Dry Cow" Then
                                strName = "DaysToCalf"
                            Else
                                strName = "DaysInMilk"
                            End If
                        End If
                    End If

                    ' First occurrence wins: a repeated name, or one matching a seeded default, is
                    ' dropped. Unmapped names are stored in their upper-cased, colon-free form,
                    ' e.g. "Herd Size:;120" as HERD SIZE = 120.
                    If Not Data.Contains(strName) Then Data.Add(New iKeyValue(strName, strValue), strName)

PROC_EXIT:
                    Exit Sub
PROC_ERR:
                    Logging.LogError("RationImport.AminoCowRation.Version40.HeaderData Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
                    Exit Sub
                End Sub

                ''' <summary>
                ''' Converts only BodyWeight and MilkProduction, and only when amounts are in lb, to
                ''' kg through Conversion.ConvertUOMValue, writing the result back as a string. A
                ''' value CDec cannot parse raises; the error is logged and any later conversion is
                ''' skipped. The AmountUOM and EnergyUOM entries in Data keep the file's units.
                ''' </summary>
                Private Sub ConvData()
                    On Error GoTo PROC_ERR

                    If AmountUOM = "lb" Then
                        If Data.Contains("BodyWeight") Then
                            CType(Data("BodyWeight"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("BodyWeight"), iKeyValue).Value), AmountUOM, "kg", 15), String)
                        End If
                        If Data.Contains("MilkProduction") Then
                            CType(Data("MilkProduction"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("MilkProduction"), iKeyValue).Value), AmountUOM, "kg", 15), String)
                        End If
                    End If

PROC_EXIT:
                    Exit Sub
PROC_ERR:
                    Logging.LogError("RationImport.AminoCowRation.Version40.HeaderData Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
                    Exit Sub
                End Sub
            End Class

            ''' <summary>
            ''' One feed block keyed like the header. Summary rows such as Totals are parsed the
            ''' same way and are sorted out by Ration from their FeedName.
            ''' </summary>
            Private Class FeedData
                Friend Data As New Collection

                ''' <summary>
                ''' AmountUOM and EnergyUOM are the header's file units; after parsing, values are
                ''' converted to kg and mcal/kg when either differs. The starting line is always
                ''' processed, so curRecord must be on the feed's first line, such as Item;1.
                ''' </summary>
                Friend Sub New(ByVal FileTxt() As String, ByRef curRecord As Int32, ByVal AmountUOM As String, ByVal EnergyUOM As String)
                    On Error GoTo PROC_ERR

                    InitData()

                    Dim processingDone As Boolean = False

                    Do
                        If FileTxt(curRecord).Contains(";") Then
                            ProcData(FileTxt(curRecord))
                        End If

                        curRecord += 1

                        If curRecord >= FileTxt.Length Then
                            processingDone = True
                        End If

                        If Not processingDone Then
                            ' StartsWith makes End Feeds stop a feed as well as End Feed, and
                            ' leading spaces prevent a match; the stop line itself is left for
                            ' Ration.
                            If FileTxt(curRecord).ToUpper.StartsWith("End Feed".ToUpper) Then
                                processingDone = True
                            End If
                        End If
                    Loop Until processingDone

                    ' A block without a FeedName is emptied, so Ration does not keep it as a feed
                    ' or a summary row.
                    If Not IsValid() Then
                        Data.Clear()
                    End If

                    If IsValid() And (AmountUOM <> "kg" Or EnergyUOM <> "mcal/kg") Then
                        ConvData(AmountUOM, EnergyUOM)
                    End If
PROC_EXIT:
                    Exit Sub
PROC_ERR:
                    Logging.LogError("RationImport.AminoCowRation.Version40.Data Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
                    Exit Sub
                End Sub

                Friend Function IsValid() As Boolean
                    IsValid = True
                    If Data.Count = 0 Then
                        IsValid = False
                    End If

                    If Not Data.Contains("FeedName") Then
                        IsValid = False
                    End If
                End Function

                ''' <summary>
                ''' Seeds LogUser, LogDate as the current time in text, FeedMixed 0, an empty
                ''' MixRef, and Custom01 to Custom10 as 0; a file line whose name matches one of
                ''' these keys is then ignored by ProcData.
                ''' </summary>
                Private Sub InitData()
                    On Error GoTo PROC_ERR

                    Data.Clear()

                    If Not Data.Contains("LogUser") Then Data.Add(New iKeyValue("LogUser", Authorization.User.LoginUser), "LogUser")
                    If Not Data.Contains("LogDate") Then Data.Add(New iKeyValue("LogDate", CStr(Now.ToString)), "LogDate")
                    If Not Data.Contains("FeedMixed") Then Data.Add(New iKeyValue("FeedMixed", "0"), "FeedMixed")
                    If Not Data.Contains("MixRef") Then Data.Add(New iKeyValue("MixRef", ""), "MixRef")
                    If Not Data.Contains("Custom01") Then Data.Add(New iKeyValue("Custom01", "0"), "Custom01")
                    If Not Data.Contains("Custom02") Then Data.Add(New iKeyValue("Custom02", "0"), "Custom02")
                    If Not Data.Contains("Custom03") Then Data.Add(New iKeyValue("Custom03", "0"), "Custom03")
                    If Not Data.Contains("Custom04") Then Data.Add(New iKeyValue("Custom04", "0"), "Custom04")
                    If Not Data.Contains("Custom05") Then Data.Add(New iKeyValue("Custom05", "0"), "Custom05")
                    If Not Data.Contains("Custom06") Then Data.Add(New iKeyValue("Custom06", "0"), "Custom06")
                    If Not Data.Contains("Custom07") Then Data.Add(New iKeyValue("Custom07", "0"), "Custom07")
                    If Not Data.Contains("Custom08") Then Data.Add(New iKeyValue("Custom08", "0"), "Custom08")
                    If Not Data.Contains("Custom09") Then Data.Add(New iKeyValue("Custom09", "0"), "Custom09")
                    If Not Data.Contains("Custom10") Then Data.Add(New iKeyValue("Custom10", "0"), "Custom10")

PROC_EXIT:
                    Exit Sub
PROC_ERR:
                    Logging.LogError("RationImport.AminoCowRation.Version40.Data Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
                    Exit Sub
                End Sub

                ''' <summary>
                ''' Same name and value extraction as the header. Short codes map to internal keys:
                ''' DIP;12.5 gives RDPPct = 12.5, and UNITS;ton gives CostUOM = ton. Names already
                ''' in their target form, such as FeedClass or T2Rat, map to themselves.
                ''' </summary>
                Private Sub ProcData(ByVal FileRecord As String)
                    On Error GoTo PROC_ERR

                    Dim strName As String = FileRecord.Split(CChar(";"))(0).Trim.ToUpper.Replace(":", "")
                    Dim strValue As String = FileRecord.Split(CChar(";"))(FileRecord.Split(CChar(";")).Length - 1).Trim

                    ' Each test sees any rename made above it; no target name equals a later test,
                    ' so a line is renamed at most once.
                    If strName.ToUpper = "Item".ToUpper Then
                        strName = "FeedOrder"
                    End If
                    If strName.ToUpper = "Feed".ToUpper Then
                        strName = "FeedName"
                    End If
                    If strName.ToUpper = "FeedType".ToUpper Then
                        strName = "FeedType"
                        ' The type code is classified by its ending, first match wins: 2F gives
                        ' Forage, 5BP ByProduct, 7VM Vitamin/Mineral. A code with none of these
                        ' endings is kept unchanged.
                        Select Case True
                            Case strValue.ToUpper.EndsWith("BP") 'bp
                                strValue = "ByProduct"
                            Case strValue.ToUpper.EndsWith("F") 'f
                                strValue = "Forage"
                            Case strValue.ToUpper.EndsWith("G") 'g
                                strValue = "Grain"
                            Case strValue.ToUpper.EndsWith("VM") 'vm
                                strValue = "Vitamin/Mineral"
                            Case strValue.ToUpper.EndsWith("W") 'w
                                strValue = "Water"
                        End Select
                    End If
                    If strName.ToUpper = "FeedClass".ToUpper Then
                        strName = "FeedClass"
                    End If
                    If strName.ToUpper = "Client".ToUpper Then
                        strName = "ClientRef"
                        If strValue.ToUpper = "ALL" Then strValue = "All"
                    End If
                    If strName.ToUpper = "Mill".ToUpper Then
                        strName = "MillRef"
                        If strValue.ToUpper = "ALL" Then strValue = "All"
                    End If
                    If strName.ToUpper = "Stocked".ToUpper Then
                        strName = "Stocked"
                    End If
                    If strName.ToUpper = "ADF".ToUpper Then
                        strName = "ADFPct"
                    End If
                    If strName.ToUpper = "ADICP".ToUpper Then
                        strName = "ADICPPct"
                    End If
                    If strName.ToUpper = "ARG".ToUpper Then
                        strName = "ArgPct"
                    End If
                    If strName.ToUpper = "ASFED".ToUpper Then
                        strName = "AsFedAmt"
                    End If
                    If strName.ToUpper = "Ash".ToUpper Then
                        strName = "AshPct"
                    End If
                    If strName.ToUpper = "CA".ToUpper Then
                        strName = "CaPct"
                    End If
                    If strName.ToUpper = "CHOL".ToUpper Then
                        strName = "CholineRat"
                    End If
                    If strName.ToUpper = "CL".ToUpper Then
                        strName = "ClPct"
                    End If
                    If strName.ToUpper = "CO".ToUpper Then
                        strName = "CoRat"
                    End If
                    If strName.ToUpper = "UNITS".ToUpper Then
                        strName = "CostUOM"
                    End If
                    If strName.ToUpper = "PRICE".ToUpper Then
                        strName = "CostAmt"
                    End If
                    If strName.ToUpper = "DDM".ToUpper Then
                        strName = "CostDM"
                    End If
                    If strName.ToUpper = "CP".ToUpper Then
                        strName = "CPPct"
                    End If
                    If strName.ToUpper = "CU".ToUpper Then
                        strName = "CuRat"
                    End If
                    If strName.ToUpper = "DM".ToUpper Then
                        strName = "DMAmt"
                    End If
                    If strName.ToUpper = "DMPC".ToUpper Then
                        strName = "DMPct"
                    End If
                    If strName.ToUpper = "EE".ToUpper Then
                        strName = "FatPct"
                    End If
                    If strName.ToUpper = "FE".ToUpper Then
                        strName = "FeRat"
                    End If
                    If strName.ToUpper = "HIS".ToUpper Then
                        strName = "HisPct"
                    End If
                    If strName.ToUpper = "I".ToUpper Then
                        strName = "IRat"
                    End If
                    If strName.ToUpper = "ILE".ToUpper Then
                        strName = "IlePct"
                    End If
                    If strName.ToUpper = "K".ToUpper Then
                        strName = "KPct"
                    End If
                    If strName.ToUpper = "LEU".ToUpper Then
                        strName = "LeuPct"
                    End If
                    If strName.ToUpper = "LIGNIN".ToUpper Then
                        strName = "LigninPct"
                    End If
                    If strName.ToUpper = "LYS".ToUpper Then
                        strName = "LysPct"
                    End If
                    If strName.ToUpper = "MET".ToUpper Then
                        strName = "MetPct"
                    End If
                    If strName.ToUpper = "MG".ToUpper Then
                        strName = "MgPct"
                    End If
                    If strName.ToUpper = "MN".ToUpper Then
                        strName = "MnRat"
                    End If
                    If strName.ToUpper = "NA".ToUpper Then
                        strName = "NaPct"
                    End If
                    If strName.ToUpper = "NDF".ToUpper Then
                        strName = "NDFPct"
                    End If
                    If strName.ToUpper = "NDICP".ToUpper Then
                        strName = "NDICPPct"
                    End If
                    If strName.ToUpper = "Neg".ToUpper Then
                        strName = "NegEnr"
                    End If
                    If strName.ToUpper = "Nel".ToUpper Then
                        strName = "NelEnr"
                    End If
                    If strName.ToUpper = "Nem".ToUpper Then
                        strName = "NemEnr"
                    End If
                    If strName.ToUpper = "NFC".ToUpper Then
                        strName = "NFCPct"
                    End If
                    If strName.ToUpper = "Niacin".ToUpper Then
                        strName = "NiacinRat"
                    End If
                    If strName.ToUpper = "PRCSSFACT".ToUpper Then
                        strName = "PrFact"
                    End If
                    If strName.ToUpper = "PHE".ToUpper Then
                        strName = "PhePct"
                    End If
                    If strName.ToUpper = "P".ToUpper Then
                        strName = "PPct"
                    End If
                    If strName.ToUpper = "DIGEST".ToUpper Then
                        strName = "RUPDigPct"
                    End If
                    If strName.ToUpper = "DIP".ToUpper Then
                        strName = "RDPPct"
                    End If
                    If strName.ToUpper = "UIP".ToUpper Then
                        strName = "RUPPct"
                    End If
                    If strName.ToUpper = "S".ToUpper Then
                        strName = "SPct"
                    End If
                    If strName.ToUpper = "SE".ToUpper Then
                        strName = "SeRat"
                    End If
                    If strName.ToUpper = "SOLPROTEIN".ToUpper Then
                        strName = "SIPPct"
                    End If
                    If strName.ToUpper = "SolND".ToUpper Then
                        strName = "SolNDPct"
                    End If
                    If strName.ToUpper = "Starch".ToUpper Then
                        strName = "StarchPct"
                    End If
                    If strName.ToUpper = "Sugar".ToUpper Then
                        strName = "SugarPct"
                    End If
                    If strName.ToUpper = "T2Rat".ToUpper Then
                        strName = "T2Rat"
                    End If
                    If strName.ToUpper = "TDN".ToUpper Then
                        strName = "TDNPct"
                    End If
                    If strName.ToUpper = "Thr".ToUpper Then
                        strName = "ThrPct"
                    End If
                    If strName.ToUpper = "Trp".ToUpper Then
                        strName = "TrpPct"
                    End If
                    If strName.ToUpper = "Val".ToUpper Then
                        strName = "ValPct"
                    End If
                    If strName.ToUpper = "VFA".ToUpper Then
                        strName = "VFAPct"
                    End If
                    If strName.ToUpper = "VitA".ToUpper Then
                        strName = "VitARat"
                    End If
                    If strName.ToUpper = "VitD".ToUpper Then
                        strName = "VitDRat"
                    End If
                    If strName.ToUpper = "VitE".ToUpper Then
                        strName = "VitERat"
                    End If
                    If strName.ToUpper = "Zn".ToUpper Then
                        strName = "ZnRat"
                    End If

                    ' First occurrence wins; unmapped names are kept upper-cased and without
                    ' colons.
                    If Not Data.Contains(strName) Then Data.Add(New iKeyValue(strName, strValue), strName)

PROC_EXIT:
                    Exit Sub
PROC_ERR:
                    Logging.LogError("RationImport.AminoCowRation.Version40.Data Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
                    Exit Sub
                End Sub

                ''' <summary>
                ''' Amounts such as AsFedAmt, DMAmt and CostDM go from AmountUOM to kg, and energies
                ''' from EnergyUOM to mcal/kg. Per-weight rates are converted by putting the amount
                ''' unit in the denominator, so with lb the source is mg/lb; with kg the rate calls
                ''' convert mg/kg to mg/kg. A non-numeric value raises in CDec; the error is logged
                ''' and the remaining conversions are skipped.
                ''' </summary>
                Private Sub ConvData(ByVal AmountUOM As String, ByVal EnergyUOM As String)
                    On Error GoTo PROC_ERR

                    If Data.Contains("AsFedAmt") Then
                        CType(Data("AsFedAmt"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("AsFedAmt"), iKeyValue).Value), AmountUOM, "kg", 15), String)
                    End If
                    If Data.Contains("BiotinRat") Then
                        CType(Data("BiotinRat"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("BiotinRat"), iKeyValue).Value), "mg/kg".Replace("kg", AmountUOM), "mg/kg", 15), String)
                    End If
                    If Data.Contains("CholineRat") Then
                        CType(Data("CholineRat"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("CholineRat"), iKeyValue).Value), "mg/kg".Replace("kg", AmountUOM), "mg/kg", 15), String)
                    End If
                    If Data.Contains("CostDM") Then
                        CType(Data("CostDM"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("CostDM"), iKeyValue).Value), AmountUOM, "kg", 15), String)
                    End If
                    If Data.Contains("DMAmt") Then
                        CType(Data("DMAmt"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("DMAmt"), iKeyValue).Value), AmountUOM, "kg", 15), String)
                    End If
                    If Data.Contains("LimitAmt") Then
                        CType(Data("LimitAmt"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("LimitAmt"), iKeyValue).Value), AmountUOM, "kg", 15), String)
                    End If
                    If Data.Contains("NDFAmt") Then
                        CType(Data("NDFAmt"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("NDFAmt"), iKeyValue).Value), AmountUOM, "kg", 15), String)
                    End If
                    If Data.Contains("NelEnr") Then
                        CType(Data("NelEnr"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("NelEnr"), iKeyValue).Value), EnergyUOM, "mcal/kg", 15), String)
                    End If
                    If Data.Contains("NemEnr") Then
                        CType(Data("NemEnr"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("NemEnr"), iKeyValue).Value), EnergyUOM, "mcal/kg", 15), String)
                    End If
                    If Data.Contains("NegEnr") Then
                        CType(Data("NegEnr"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("NegEnr"), iKeyValue).Value), EnergyUOM, "mcal/kg", 15), String)
                    End If
                    If Data.Contains("NFCAmt") Then
                        CType(Data("NFCAmt"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("NFCAmt"), iKeyValue).Value), AmountUOM, "kg", 15), String)
                    End If
                    If Data.Contains("NiacinRat") Then
                        CType(Data("NiacinRat"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("NiacinRat"), iKeyValue).Value), "mg/kg".Replace("kg", AmountUOM), "mg/kg", 15), String)
                    End If
                    If Data.Contains("RDPAmt") Then
                        CType(Data("RDPAmt"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("RDPAmt"), iKeyValue).Value), AmountUOM, "kg", 15), String)
                    End If
                    If Data.Contains("VitARat") Then
                        CType(Data("VitARat"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("VitARat"), iKeyValue).Value), "kiu/kg".Replace("kg", AmountUOM), "kiu/kg", 15), String)
                    End If
                    If Data.Contains("VitDRat") Then
                        CType(Data("VitDRat"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("VitDRat"), iKeyValue).Value), "kiu/kg".Replace("kg", AmountUOM), "kiu/kg", 15), String)
                    End If
                    If Data.Contains("VitERat") Then
                        ' Vitamin E is converted with iu as its unit, where vitamins A and D above
                        ' use kiu.
                        CType(Data("VitERat"), iKeyValue).Value = CType(Conversion.ConvertUOMValue(CDec(CType(Data("VitERat"), iKeyValue).Value), "iu/kg".Replace("kg", AmountUOM), "iu/kg", 15), String)
                    End If

PROC_EXIT:
                    Exit Sub
PROC_ERR:
                    Logging.LogError("RationImport.AminoCowRation.Version40.FeedData Line " & CStr(Erl), CStr(Err.Number), Err.Description, True)
                    Exit Sub
                End Sub
            End Class
        End Class
    End Class
End Module

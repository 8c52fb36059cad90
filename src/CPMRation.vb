' Parses a CPM dairy text file in the 3.x format into one ration record. The Version30 constructor
' walks the lines once. At a [Unit], [Bovine] or [Ration] heading it passes the array and its
' index by reference to a section reader, which moves the index to the end of that section. Header
' values collect in one keyed Collection, and each feed's values go into their own Collection
' built by the nested iFeedData class. Header defaults are set before any section is read, and the
' unit fields are passed to every feed for conversion. The finished record is the single entry in
' RationData.
Partial Module CPMRation
    Friend Class Version30
        ''' <summary>
        ''' Holds the one record built by the constructor; it stays empty when an error stops the
        ''' constructor before the final add.
        ''' </summary>
        Friend RationData As New List(Of iRationData)
        ''' <summary>
        ''' Set by TrueProteinSwitch in the [Bovine] section and read by the protein lines that
        ''' follow it in that section.
        ''' </summary>
        Private AdjustMP As Boolean = False
        ''' <summary>
        ''' Passed to every iFeedData; a value other than kg or mcal/kg makes the feed convert its
        ''' amounts and vitamin rates.
        ''' </summary>
        Private AmountUOM As String = "kg"
        Private EnergyUOM As String = "mcal/kg"
        ''' <summary>
        ''' Header values keyed by field name, so Contains can stop a key being added twice.
        ''' </summary>
        Private HeaderData As New Collection
        ''' <summary>
        ''' One Collection for each feed that passes iFeedData.IsValid.
        ''' </summary>
        Private FeedData As New List(Of Collection)
        Friend Sub New(ByVal RationName As String, ByVal FileTxt() As String)
            On Error GoTo L0

            InitHeader(RationName, HeaderData) 'Sets the Header Default values

            ' x is passed by reference to the section readers. They leave it on the blank line
            ' that ends their section, or past the end, and the increment below then steps over
            ' that line.
            Dim x As Integer = 0
            ' An empty array makes the first index fail. Control goes to the handler, which logs
            ' the error, and RationData stays empty.
            Do
                ' Headings match regardless of case and surrounding spaces; lines outside a
                ' recognised section are skipped one at a time.
                If FileTxt(x).Trim.ToUpper = "[Unit]".ToUpper Then
                    ProcUnitData(FileTxt, x, HeaderData) 'Process the Unit Data
                ElseIf FileTxt(x).Trim.ToUpper = "[Bovine]".ToUpper Then
                    ProcBovineData(FileTxt, x, HeaderData) 'Process the Bovine Data
                ElseIf FileTxt(x).Trim.ToUpper = "[Ration]".ToUpper Then
                    ProcFeedData(FileTxt, x, FeedData) 'Process the Feed Data
                End If
                x += 1
                If x >= FileTxt.Length Then Exit Do
            Loop Until x >= FileTxt.Length

            ' The record is added even when no [Ration] section was found, in which case FeedData
            ' is empty.
            RationData.Add(New iRationData(HeaderData, FeedData, Nothing, Nothing, Nothing, Nothing))

            Exit Sub
L0:
            LogError("RationImport.CPMRation.Version30 Line " & Err.Erl, Err.Number, Err.Description, True)
        End Sub

        ''' <summary>
        ''' Later readers add a key only when it is absent, so a default set here takes precedence
        ''' over a value with the same name read from the file.
        ''' </summary>
        Private Sub InitHeader(ByVal RationName As String, ByRef Data As Collection)
            On Error GoTo L0

            Data.Clear()

            If Not Data.Contains("LogUser") Then Data.Add(New iKeyValue("LogUser", User.LoginUser), "LogUser")

            If Not Data.Contains("RationName") Then Data.Add(New iKeyValue("RationName", RationName), "RationName")

            If Not Data.Contains("RationType") Then Data.Add(New iKeyValue("RationType", 0), "RationType")

            If Not Data.Contains("ClientRef") Then Data.Add(New iKeyValue("ClientRef", "All"), "ClientRef")

            If Not Data.Contains("MillRef") Then Data.Add(New iKeyValue("MillRef", "All"), "MillRef")

            If Not Data.Contains("Requirement") Then Data.Add(New iKeyValue("Requirement", "Default"), "Requirement")

            If Not Data.Contains("BodyCondScore") Then Data.Add(New iKeyValue("BodyCondScore", "2.75"), "BodyCondScore")

            If Not Data.Contains("MilkPrice") Then Data.Add(New iKeyValue("MilkPrice", "0"), "MilkPrice")

            If Not Data.Contains("Custom01_Name") Then Data.Add(New iKeyValue("Custom01_Name", ""), "Custom01_Name")
            If Not Data.Contains("Custom01_UOM") Then Data.Add(New iKeyValue("Custom01_UOM", ""), "Custom01_UOM")

            If Not Data.Contains("Custom02_Name") Then Data.Add(New iKeyValue("Custom02_Name", ""), "Custom02_Name")
            If Not Data.Contains("Custom02_UOM") Then Data.Add(New iKeyValue("Custom02_UOM", ""), "Custom02_UOM")

            If Not Data.Contains("Custom03_Name") Then Data.Add(New iKeyValue("Custom03_Name", ""), "Custom03_Name")
            If Not Data.Contains("Custom03_UOM") Then Data.Add(New iKeyValue("Custom03_UOM", ""), "Custom03_UOM")

            If Not Data.Contains("Custom04_Name") Then Data.Add(New iKeyValue("Custom04_Name", ""), "Custom04_Name")
            If Not Data.Contains("Custom04_UOM") Then Data.Add(New iKeyValue("Custom04_UOM", ""), "Custom04_UOM")

            If Not Data.Contains("Custom05_Name") Then Data.Add(New iKeyValue("Custom05_Name", ""), "Custom05_Name")
            If Not Data.Contains("Custom05_UOM") Then Data.Add(New iKeyValue("Custom05_UOM", ""), "Custom05_UOM")

            If Not Data.Contains("Custom06_Name") Then Data.Add(New iKeyValue("Custom06_Name", ""), "Custom06_Name")
            If Not Data.Contains("Custom06_UOM") Then Data.Add(New iKeyValue("Custom06_UOM", ""), "Custom06_UOM")

            If Not Data.Contains("Custom07_Name") Then Data.Add(New iKeyValue("Custom07_Name", ""), "Custom07_Name")
            If Not Data.Contains("Custom07_UOM") Then Data.Add(New iKeyValue("Custom07_UOM", ""), "Custom07_UOM")

            If Not Data.Contains("Custom08_Name") Then Data.Add(New iKeyValue("Custom08_Name", ""), "Custom08_Name")
            If Not Data.Contains("Custom08_UOM") Then Data.Add(New iKeyValue("Custom08_UOM", ""), "Custom08_UOM")

            If Not Data.Contains("Custom09_Name") Then Data.Add(New iKeyValue("Custom09_Name", ""), "Custom09_Name")
            If Not Data.Contains("Custom09_UOM") Then Data.Add(New iKeyValue("Custom09_UOM", ""), "Custom09_UOM")

            If Not Data.Contains("Custom10_Name") Then Data.Add(New iKeyValue("Custom10_Name", ""), "Custom10_Name")
            If Not Data.Contains("Custom10_UOM") Then Data.Add(New iKeyValue("Custom10_UOM", ""), "Custom10_UOM")

            Exit Sub
L0:
            LogError("RationImport.CPMRation.Version30.InitHeader Line " & Err.Erl, Err.Number, Err.Description, True)
        End Sub
        ''' <summary>
        ''' Entered with curRecord on the [Unit] heading. Adds AmountUOM and EnergyUOM from the
        ''' class fields, then moves curRecord on to a blank line or the end, so the rest of the
        ''' section is consumed without being read.
        ''' </summary>
        Private Sub ProcUnitData(ByVal FileTxt() As String, ByRef curRecord As Integer, ByRef Data As Collection)
            On Error GoTo L0
            Dim AllDone As Boolean = False
            Dim curData As iKeyValue
            Do
                ' Only the heading line triggers the adds; the Contains checks stop a second
                ' [Unit] section from adding duplicates.
                If FileTxt(curRecord).Trim.ToUpper = "[Unit]".ToUpper And FileTxt.Length > curRecord Then
                    If Not Data.Contains("AmountUOM") Then Data.Add(New iKeyValue("AmountUOM", AmountUOM), "AmountUOM")
                    If Not Data.Contains("EnergyUOM") Then Data.Add(New iKeyValue("EnergyUOM", EnergyUOM), "EnergyUOM")
                End If
                curRecord += 1
                ' A blank line or the end of the array ends the section; curRecord is left there
                ' for the caller to step over.
                If curRecord >= FileTxt.Length OrElse FileTxt(curRecord).Trim.Length = 0 Then AllDone = True

            Loop Until AllDone = True

            Exit Sub
L0:
            LogError("RationImport.CPMRation.Version30.ProcUnitData Line " & Err.Erl, Err.Number, Err.Description, True)
        End Sub
        ''' <summary>
        ''' Reads "key = value" lines from the [Bovine] heading up to the next blank line. File keys
        ''' are renamed to header names and coded values are translated. A key without a rename is
        ''' stored under its own name, and the first value for a key is kept.
        ''' </summary>
        Private Sub ProcBovineData(ByVal FileTxt() As String, ByRef curRecord As Integer, ByRef Data As Collection)
            On Error GoTo L0
            Dim AllDone As Boolean = False
            Dim curData As iKeyValue
            Do
                If FileTxt(curRecord).Contains("=") Then
                    Dim workTxt As String = FileTxt(curRecord)
                    Dim key As String = workTxt.Split("=")(0).Trim
                    ' The value is the text after the last "=", so "Age = 24" gives key Age and
                    ' value 24, and a line with several "=" keeps only the final part.
                    Dim value As String = workTxt.Split("=")(workTxt.Split("=").Length - 1).Trim

                    ' Codes 1 to 3 become text; any other code is stored as given.
                    If key.ToUpper = "Animal Type".ToUpper Then
                        key = "BreedType"
                        If value.ToUpper = "1" Then value = "Heifer"
                        If value.ToUpper = "2" Then value = "Lactating"
                        If value.ToUpper = "3" Then value = "Dry Cow"
                    End If
                    If key.ToUpper = "Age".ToUpper Then key = "AgeInMonths"
                    If key.ToUpper = "CurrentWeight".ToUpper Then key = "BodyWeight"
                    If key.ToUpper = "AverageDailyGain".ToUpper Then key = "DailyGain"
                    If key.ToUpper = "MilkPrice".ToUpper Then key = "MilkPrice"
                    If key.ToUpper = "MilkProduction".ToUpper Then key = "MilkProduction"
                    If key.ToUpper = "ButterFat".ToUpper Then key = "MilkFatPct"
                    ' The switch must come before the protein lines to choose between them; until
                    ' it is read AdjustMP stays False and CrudeProtein is used. "Yes" in any case
                    ' gives 1 and anything else gives 0.
                    If key.ToUpper = "TrueProteinSwitch".ToUpper Then
                        key = "AdjustMP"
                        If value.ToUpper = "Yes".ToUpper Then
                            value = "1"
                            AdjustMP = True
                        Else
                            value = "0"
                            AdjustMP = False
                        End If
                    End If
                    ' Only one of the two protein lines is kept as MilkProteinPct. The other gets
                    ' an empty key and is not stored.
                    If key.ToUpper = "CrudeProtein".ToUpper Then
                        If Not AdjustMP Then
                            key = "MilkProteinPct"
                        Else
                            key = ""
                        End If
                    End If
                    If key.ToUpper = "TrueProtein".ToUpper Then
                        If AdjustMP Then
                            key = "MilkProteinPct"
                        Else
                            key = ""
                        End If
                    End If
                    If key.ToUpper = "LactationNumber".ToUpper Then key = "LactationNo"
                    If key.ToUpper = "DaysInMilk".ToUpper Then key = "DaysInMilk"

                    ' An empty key marks a line to drop; the Contains check keeps the first value
                    ' for a key, including defaults from InitHeader.
                    If key.Length > 0 AndAlso Not Data.Contains(key) Then Data.Add(New iKeyValue(key, value), key)
                End If
                curRecord += 1
                If curRecord >= FileTxt.Length OrElse FileTxt(curRecord).Trim.Length = 0 Then AllDone = True

            Loop Until AllDone = True

            Exit Sub
L0:
            LogError("RationImport.CPMRation.Version30.ProcBovineData Line " & Err.Erl, Err.Number, Err.Description, True)
        End Sub
        ''' <summary>
        ''' Expects the line after [Ration] to hold the feed count, followed by two lines per feed:
        ''' quantity and name, then tab-separated analysis. With the heading at index r and a count
        ''' of 2, the first feed reads r+2 and r+3 and the second reads r+4 and r+5, because each
        ''' iFeedData moves curRecord on by one itself.
        ''' </summary>
        Private Sub ProcFeedData(ByVal FileTxt() As String, ByRef curRecord As Integer, ByRef Data As List(Of Collection))
            On Error GoTo L0
            Dim FeedCount As Integer = 0
            curRecord += 1

            ' A missing or non-numeric count leaves FeedCount at 0, so no feeds are read.
            If FileTxt.Length > curRecord AndAlso IsNumeric(FileTxt(curRecord).Trim) Then FeedCount = FileTxt(curRecord).Trim

            Dim curFeed As iFeedData
            For x As Integer = 1 To FeedCount
                curRecord += 1

                ' Running out of lines or reaching a blank line ends the section early, and the
                ' feeds already added are kept.
                If curRecord >= FileTxt.Length Then Exit Sub
                If FileTxt(curRecord).Trim.Length = 0 Then Exit Sub

                curFeed = New iFeedData(FileTxt, curRecord, AmountUOM, EnergyUOM)
                ' Feeds without a name, or whose parsing failed and cleared Data, are dropped.
                If curFeed.IsValid Then Data.Add(curFeed.Data)

            Next
            Exit Sub
L0:
            LogError("RationImport.CPMRation.Version30.ProcFeedData Line " & Err.Erl, Err.Number, Err.Description, True)
        End Sub

        ''' <summary>
        ''' Builds the keyed values for one feed from its two lines. InitData sets defaults,
        ''' ProcData parses the lines, and ConvData rescales amounts and vitamin rates when the
        ''' units are not kg and mcal/kg.
        ''' </summary>
        Private Class iFeedData
            Friend Data As New Collection
            ''' <summary>
            ''' Composition percentages used by the derived values. Each starts at 100 and is
            ''' replaced when its column is read, so on a short analysis line the 100 stays in the
            ''' calculation.
            ''' </summary>
            Private DMPct As Decimal = 100
            Private CPPct As Decimal = 100
            Private NDFPct As Decimal = 100
            Private NFCPct As Decimal = 100
            Private AshPct As Decimal = 100
            Private FatPct As Decimal = 100
            Private SugarPct As Decimal = 100
            Private StarchPct As Decimal = 100
            Friend Sub New(ByVal FileTxt() As String, ByRef curRecord As Integer, ByVal AmountUOM As String, ByVal EnergyUOM As String)
                On Error GoTo L0
                InitData()
                ProcData(FileTxt, curRecord)
                ' Conversion runs after parsing, so it works on the values already stored in Data.
                If AmountUOM <> "kg" Or EnergyUOM <> "mcal/kg" Then ConvData(AmountUOM, EnergyUOM)

                Exit Sub
L0:
                LogError("RationImport.CPMRation.Version30.FeedData Line " & Err.Erl, Err.Number, Err.Description, True)
            End Sub
            ''' <summary>
            ''' Data is empty after a parsing error. It lacks FeedName when the first line did not
            ''' start with a number or had no text after it.
            ''' </summary>
            Friend Function IsValid() As Boolean
                Dim retVal As Boolean = True
                If Data.Count = 0 Then retVal = False
                If Not Data.Contains("FeedName") Then retVal = False
                Return retVal
            End Function
            Private Sub InitData()
                On Error GoTo L0
                Data.Clear()

                If Not Data.Contains("LogUser") Then Data.Add(New iKeyValue("LogUser", User.LoginUser), "LogUser")

                ' Now.ToString uses the current culture's date format.
                If Not Data.Contains("LogDate") Then Data.Add(New iKeyValue("LogDate", Now.ToString), "LogDate")

                If Not Data.Contains("FeedMixed") Then Data.Add(New iKeyValue("FeedMixed", "0"), "FeedMixed")

                If Not Data.Contains("MixRef") Then Data.Add(New iKeyValue("MixRef", ""), "MixRef")

                If Not Data.Contains("ClientRef") Then Data.Add(New iKeyValue("ClientRef", "All"), "ClientRef")

                If Not Data.Contains("MillRef") Then Data.Add(New iKeyValue("MillRef", "All"), "MillRef")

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

                Exit Sub
L0:
                LogError("RationImport.CPMRation.Version30.FeedData Line " & Err.Erl, Err.Number, Err.Description, True)
            End Sub
            Private Sub ProcData(ByVal FileTxt() As String, ByRef curRecord As Integer)
                On Error GoTo L0
                ' The first line is "quantity name". For "12.5 Corn Silage", the first
                ' space-separated token gives FeedQty 12.5 and the trimmed rest gives FeedName
                ' "Corn Silage".
                Dim workLine As String = FileTxt(curRecord).Trim
                ' -1 marks a non-numeric first token. No name is taken in that case, so the feed
                ' fails IsValid, although AsFedAmt is still stored as -1.
                Dim FeedQty As Decimal = -1
                If IsNumeric(workLine.Split(" ")(0).Trim) Then FeedQty = workLine.Split(" ")(0).Trim
                Dim FeedName As String = ""
                If FeedQty >= 0 Then FeedName = workLine.Substring(workLine.Split(" ")(0).Length).Trim

                If Not Data.Contains("AsFedAmt") Then Data.Add(New iKeyValue("AsFedAmt", FeedQty), "AsFedAmt")
                If FeedName.Length > 0 AndAlso Not Data.Contains("FeedName") Then Data.Add(New iKeyValue("FeedName", FeedName), "FeedName")

                ' curRecord is left on the analysis line, or on the line that stopped parsing, for
                ' ProcFeedData to continue from.
                curRecord += 1
                If curRecord >= FileTxt.Length Then Exit Sub
                If FileTxt(curRecord).Trim.Length = 0 Then Exit Sub
                ' A line without a tab is not read as analysis, and the feed keeps only its
                ' quantity and name.
                If Not FileTxt(curRecord).Contains(vbTab) Then Exit Sub

                ' Fields are zero-based column positions; only the columns given a key below are
                ' stored.
                Dim tempVal() As String = FileTxt(curRecord).Trim.Split(vbTab)
                Dim curF As Integer
                Dim curK As String
                Dim curV As String
                For curF = 0 To tempVal.Length - 1
                    curK = ""

                    curV = tempVal(curF)

                    ' A non-numeric column fails when converted into these Decimal fields, which
                    ' sends control to the handler and clears the feed.
                    If curF = 3 Then curK = "DMPct" : DMPct = curV
                    If curF = 4 Then curK = "ADFPct"
                    If curF = 5 Then curK = "NDFPct" : NDFPct = curV
                    If curF = 7 Then curK = "CPPct" : CPPct = curV
                    If curF = 8 Then curK = "SIPPct"
                    ' Columns are read in ascending order, so CPPct from column 7 is already set
                    ' here: a value of 10 with CPPct 18 is stored as 1.8.
                    If curF = 10 Then curK = "ADICPPct" : curV = CDbl(curV) * CPPct / 100
                    If curF = 11 Then curK = "NDICPPct" : curV = CDbl(curV) * CPPct / 100
                    ' Sugar and starch get an empty key here; they are stored only after the
                    ' scaling at the end.
                    If curF = 14 Then curK = "" : SugarPct = curV
                    If curF = 15 Then curK = "" : StarchPct = curV
                    ' Uses NDFPct from column 5: 8 with NDFPct 40 gives 3.2.
                    If curF = 17 Then curK = "LigninPct" : curV = CDbl(curV) * NDFPct / 100
                    If curF = 18 Then curK = "AshPct" : AshPct = curV
                    If curF = 30 Then curK = "FatPct" : FatPct = curV
                    ' Column 30 comes first, so FatPct is known here: 3 with FatPct 4 gives 75.
                    ' With FatPct 0 the raw value is kept.
                    If curF = 31 Then curK = "FattyAcidPct" : If FatPct > 0 Then curV = CDbl(curV) / FatPct * 100
                    If curF = 35 Then curK = "C120Pct"
                    If curF = 36 Then curK = "C140Pct"
                    If curF = 37 Then curK = "C160Pct"
                    If curF = 38 Then curK = "C161Pct"
                    If curF = 39 Then curK = "C180Pct"
                    ' Stores the sum of columns 40 and 41, so 20 and 3 give 23; column 40 has no
                    ' key of its own.
                    If curF = 41 Then curK = "C181Pct" : curV = CDec(curV) + CDec(tempVal(40))
                    If curF = 42 Then curK = "C182Pct"
                    If curF = 43 Then curK = "C183Pct"

                    'Minerals
                    If curF = 65 Then curK = "CaPct"
                    If curF = 66 Then curK = "PPct"
                    If curF = 67 Then curK = "MgPct"
                    If curF = 68 Then curK = "KPct"
                    If curF = 69 Then curK = "SPct"
                    If curF = 70 Then curK = "NaPct"
                    If curF = 71 Then curK = "ClPct"
                    If curF = 72 Then curK = "FeRat"
                    If curF = 73 Then curK = "ZnRat"
                    If curF = 74 Then curK = "CuRat"
                    If curF = 75 Then curK = "MnRat"
                    If curF = 76 Then curK = "SeRat"
                    If curF = 77 Then curK = "CoRat"
                    If curF = 78 Then curK = "IRat"

                    'Vitamins
                    If curF = 93 Then curK = "VitARat"
                    If curF = 94 Then curK = "VitDRat"
                    If curF = 95 Then curK = "VitERat"

                    ' Columns without a key are skipped, and so are keys already present.
                    If curK.Length > 0 AndAlso Not Data.Contains(curK) Then Data.Add(New iKeyValue(curK, curV), curK)

                Next
                ' With NDF 30, CP 18, Ash 7 and Fat 4, NFCPct is 41. Sugar and starch columns of
                ' 10 and 50 then become 4.1 and 20.5, and SolNDPct is 41 - 24.6 = 16.4.
                NFCPct = 100 - NDFPct - CPPct - AshPct - FatPct
                SugarPct = SugarPct * NFCPct / 100
                StarchPct = StarchPct * NFCPct / 100
                ' Dry amount is the quantity times the dry-matter share, so 20 as fed at 45
                ' percent DM gives 9. These four keys are added only when the analysis line was
                ' reached.
                Data.Add(New iKeyValue("DMAmt", FeedQty * (DMPct / 100)), "DMAmt")
                Data.Add(New iKeyValue("SugarPct", SugarPct), "SugarPct")
                Data.Add(New iKeyValue("StarchPct", StarchPct), "StarchPct")
                Data.Add(New iKeyValue("SolNDPct", NFCPct - (SugarPct + StarchPct)), "SolNDPct")
                Exit Sub
L0:
                LogError("RationImport.CPMRation.Version30.FeedData Line " & Err.Erl, Err.Number, Err.Description, True)
                ' Clearing empties the feed so that IsValid rejects it instead of keeping partial
                ' values.
                Data.Clear()
            End Sub
            ''' <summary>
            ''' Converts AsFedAmt and DMAmt from AmountUOM to kg, and the vitamin rates from
            ''' per-AmountUOM to per-kg, through ConvertUOMValue. Keys that are absent are left
            ''' alone.
            ''' </summary>
            Private Sub ConvData(ByVal AmountUOM As String, ByVal EnergyUOM As String)
                On Error GoTo L0
                If Data.Contains("AsFedAmt") Then CType(Data("AsFedAmt"), iKeyValue).Value = ConvertUOMValue(CType(Data("AsFedAmt"), iKeyValue).Value, AmountUOM, "kg", 15)
                If Data.Contains("DMAmt") Then CType(Data("DMAmt"), iKeyValue).Value = ConvertUOMValue(CType(Data("DMAmt"), iKeyValue).Value, AmountUOM, "kg", 15)

                ' The source unit is built by replacing kg with AmountUOM, so with lb the rate
                ' goes from kiu/lb to kiu/kg.
                If Data.Contains("VitARat") Then CType(Data("VitARat"), iKeyValue).Value = ConvertUOMValue(CType(Data("VitARat"), iKeyValue).Value, "kiu/kg".Replace("kg", AmountUOM), "kiu/kg", 15)
                If Data.Contains("VitDRat") Then CType(Data("VitDRat"), iKeyValue).Value = ConvertUOMValue(CType(Data("VitDRat"), iKeyValue).Value, "kiu/kg".Replace("kg", AmountUOM), "kiu/kg", 15)
                If Data.Contains("VitERat") Then CType(Data("VitERat"), iKeyValue).Value = ConvertUOMValue(CType(Data("VitERat"), iKeyValue).Value, "iu/kg".Replace("kg", AmountUOM), "iu/kg", 15)

                Exit Sub
L0:
                LogError("RationImport.CPMRation.Version30.FeedData Line " & Err.Erl, Err.Number, Err.Description, True)
            End Sub
        End Class

    End Class

End Module

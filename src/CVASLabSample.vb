' Reads tab-delimited lab sample text and turns each usable record into a keyed Collection of feed
' analysis values. IsValid checks only the first line for at least 40 tab-separated fields.
' Version40 then walks every line, builds a LabFeed for each line that is wide enough, and keeps
' its Data only when it holds a FeedName. Each LabFeed adds default entries, maps columns by
' zero-based position to keys, rescales a few columns against crude protein or starch, and
' converts energy values to mcal/kg when the Repository units differ. Each procedure logs errors
' and returns instead of raising them.
Option Explicit On

Module CVASLabSample

#Region "Support Functions"
    ''' <summary>
    ''' Judges the whole file by its first line only. It returns True when there is at least one
    ''' line and that line splits on tab into 40 or more fields, so a first line with fewer columns
    ''' rejects the file. An empty array or an error gives False, because the result starts False
    ''' and the error handler only logs.
    ''' </summary>
    Friend Function IsValid(ByVal FileTxt() As String) As Boolean

        On Error GoTo PROC_ERR

        IsValid = False

        If FileTxt.Length > 0 Then
            If FileTxt(0).ToString.Split(Chr(9)).Length >= 40 Then
                IsValid = True
            End If
        End If

PROC_EXIT:
        Exit Function
PROC_ERR:
        Logging.LogError("LabSampleImport.CVASLabSample.IsValid Line " & Err.Erl, Err.Number, Err.Description, True)
        Resume PROC_EXIT

    End Function
#End Region

#Region "Format 40 Data"
    ''' <summary>
    ''' Holds one Collection per accepted record, in file order. Lines that are blank, have fewer
    ''' than 40 tab fields, or lack a FeedName are dropped without any message.
    ''' </summary>
    Friend Class Version40

        ''' <summary>
        ''' Filled by the constructor. Each entry is the Data Collection of a LabFeed, holding
        ''' iKeyValue items keyed by field name.
        ''' </summary>
        Friend LabSampleData As New List(Of Collection)

        Friend Sub New(ByVal FileTxt() As String)
            MyBase.New()

            On Error GoTo PROC_ERR

            Dim i As Integer
            Dim LabData As LabFeed

            ' Process the records
            For i = 0 To FileTxt.Length - 1

                ' Blank lines are skipped before splitting. The 40-field test repeats the
                ' file-level check for each line, so short or broken lines are ignored rather than
                ' parsed.
                If FileTxt(i).Length > 0 Then
                    ' VALIDATE THE RECORD FORMAT

                    If FileTxt(i).Split(Chr(9)).Length >= 40 Then
                        LabData = New LabFeed(FileTxt(i))
                        If LabData.IsValid Then LabSampleData.Add(LabData.Data)
                    End If

                End If
            Next

PROC_EXIT:
            Exit Sub
' An error ends the loop. Records added before it stay in LabSampleData, and the remaining lines
' are not read.
PROC_ERR:
            Logging.LogError("LabSampleImport.CVASLabSample.Version40 Line " & Err.Erl, Err.Number, Err.Description, True)
            Resume PROC_EXIT
        End Sub

        ''' <summary>
        ''' Parses one record into Data. The constructor's order matters: defaults first, then
        ''' parsed fields, then validation, which may empty Data, then unit conversion, which runs
        ''' only on valid data.
        ''' </summary>
        Friend Class LabFeed

            Friend Data As New Collection

            Friend Sub New(ByVal FileTxt As String)
                MyBase.New()

                On Error GoTo PROC_ERR

                ' Initialize the Data Collection
                InitData()

                ' A line with no tab keeps only the defaults. Those fail IsValid because FeedName
                ' is missing, so Data is then cleared.
                If FileTxt.Contains(Chr(9)) Then
                    ProcData(FileTxt)
                End If

                If Not IsValid() Then Data.Clear()

                ' Conversion runs when either Repository unit differs from kg or mcal/kg. ConvData
                ' rewrites only the three energy fields, converting them from EnergyUOM to
                ' mcal/kg.
                If IsValid() And (Repository.AmountUOM <> "kg" Or Repository.EnergyUOM <> "mcal/kg") Then
                    Me.ConvData(Repository.AmountUOM, Repository.EnergyUOM)
                End If

PROC_EXIT:
                Exit Sub
PROC_ERR:
                Logging.LogError("LabSampleImport.CVASLabSample.Version40.LabSample Line " & Err.Erl, Err.Number, Err.Description, True)
                Resume PROC_EXIT
            End Sub

            ''' <summary>
            ''' A record is valid only when Data has entries and a FeedName key. After InitData,
            ''' Data normally already holds five defaults, so the FeedName test decides. FeedName
            ''' comes only from a column 5 value that is non-empty and not -1.
            ''' </summary>
            Friend Function IsValid() As Boolean

                IsValid = True
                ' If there is no data
                If Data.Count = 0 Then
                    IsValid = False
                ElseIf Not Data.Contains("FeedName") Then
                    IsValid = False
                End If

            End Function

            ''' <summary>
            ''' Clears Data and adds the entries every record starts with: the logged-in user,
            ''' source Lab, FeedMixed 0, an empty MixRef and MillRef All. These are added directly,
            ''' so the empty MixRef is kept even though ProcData rejects empty values.
            ''' </summary>
            Private Sub InitData()

                On Error GoTo PROC_ERR

                Data.Clear()

                If Not Data.Contains("LogUser") Then
                    Data.Add(New iKeyValue("LogUser", Authorization.User.LoginUser), "LogUser")
                End If

                If Not Data.Contains("FeedSource") Then
                    Data.Add(New iKeyValue("FeedSource", "Lab"), "FeedSource")
                End If

                If Not Data.Contains("FeedMixed") Then
                    Data.Add(New iKeyValue("FeedMixed", "0"), "FeedMixed")
                End If

                If Not Data.Contains("MixRef") Then
                    Data.Add(New iKeyValue("MixRef", ""), "MixRef")
                End If

                If Not Data.Contains("MillRef") Then
                    Data.Add(New iKeyValue("MillRef", "All"), "MillRef")
                End If

PROC_EXIT:
                Exit Sub
PROC_ERR:
                Logging.LogError("LabSampleImport.CVASLabSample.Version40.InitData Line " & Err.Erl, Err.Number, Err.Description, True)
                Resume PROC_EXIT
            End Sub

            ''' <summary>
            ''' Splits the record on tab and maps each zero-based column index to a key. A column
            ''' with no Case, such as 4, leaves the key empty and is skipped. Values are trimmed and
            ''' stripped of double quotes. Columns are visited in ascending order, and the ratio
            ''' fields depend on it: CP (7) is read before SIPPct (8) and RDPPct (32), and StarchPct
            ''' (33) before %Ferm (40).
            ''' </summary>
            Private Sub ProcData(ByVal FileRecord As String)

                On Error GoTo PROC_ERR

                Dim DataValue As String = ""
                Dim DataKey As String = ""

                ' This local array shadows the Data field, so the field is reached through Me.Data
                ' below.
                Dim Data() As String
                Dim CP As Double = 0
                Dim Starch As Double = 0

                Data = FileRecord.Split(Chr(9))
                For FieldNR As Integer = 0 To Data.Length - 1

                    DataValue = ""
                    DataKey = ""

                    Select Case FieldNR
                        Case 2 '   - LabName

                            DataKey = "LabName"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 1 '   - LogDate

                            DataKey = "LogDate"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 0 '   - FeedRef

                            DataKey = "FeedRef"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 5 '   - FeedName

                            DataKey = "FeedName"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 3 '   - ClientRef

                            DataKey = "ClientRef"
                            ' ClientRef also loses single quotes, unlike the other fields.
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "").Replace("'", "")

                        Case 9 '   - ADFPct

                            DataKey = "ADFPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 21 '   - ADICPPct

                            DataKey = "ADICPPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 11 '   - AshPct

                            DataKey = "AshPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 14 '   - CaPct

                            DataKey = "CaPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 19 '   - ClPct

                            DataKey = "ClPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 7  '   - CPPct

                            DataKey = "CPPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")
                            ' The crude protein value is held in CP and is used to express SIP and
                            ' RDP as a percent of CP. If CP is missing, non-numeric or -1, CP
                            ' stays 0 and those two fields are stored unscaled.
                            If IsNumeric(DataValue) And DataValue <> "-1" Then
                                CP = CDbl(DataValue)
                            End If

                        Case 31 '   - CuRat

                            DataKey = "CuRat"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 6 '  - DMPct

                            DataKey = "DMPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 12 '   - FatPct

                            DataKey = "FatPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 28 '   - FeRat

                            DataKey = "FeRat"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 17 '   - KPct

                            DataKey = "KPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 22 '   - LigninPct

                            DataKey = "LigninPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 16 '   - MgPct

                            DataKey = "MgPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 29 '   - MnRat

                            DataKey = "MnRat"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 18 '   - NaPct

                            DataKey = "NaPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 10 '   - NDFPct

                            DataKey = "NDFPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 38 '   - NDFEffPct

                            DataKey = "NDFEffPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 23 '   - NDICPPct

                            DataKey = "NDICPPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 27 '   - NegEnr

                            DataKey = "NegEnr"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 13 '   - NelEnr

                            DataKey = "NelEnr"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 26 '   - NemEnr

                            DataKey = "NemEnr"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 24 '   - NFCPct

                            DataKey = "NFCPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 15 '   - PPct

                            DataKey = "PPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 41 '   - PrFact

                            DataKey = "PrFact"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")
                            ' 1 = Yes, 2 = No per CVAS and our import ws
                            If DataValue = "1" Then
                                DataValue = "1"
                            ElseIf DataValue = "2" Then
                                DataValue = ".94"
                            Else
                                DataValue = "-1"
                            End If

                        Case 32 '   - RDPPct

                            DataKey = "RDPPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")
                            ' Expressed as a percent of CP: with CP 20 and RDP 13, this stores 65.
                            ' The Double result is stored back into the String as text. When CP is
                            ' 0, the raw value is kept.
                            If IsNumeric(DataValue) And DataValue <> "-1" And CP > 0 Then
                                DataValue = (DataValue / CP) * 100
                            End If

                        Case 20 '   - SPct

                            DataKey = "SPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 8 '   - SIPPct

                            DataKey = "SIPPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")
                            ' Same scaling as RDPPct: CP 18 and SIP 6 give about 33.33.
                            ' Non-numeric values pass through unchanged, and a -1 is discarded by
                            ' the add check.
                            If IsNumeric(DataValue) And DataValue <> "-1" And CP > 0 Then
                                DataValue = (DataValue / CP) * 100
                            End If

                        Case 35 '   - SolNDPct

                            DataKey = "SolNDPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 33 '   - StarchPct

                            DataKey = "StarchPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")
                            ' Starch is kept for the %Ferm ratio. StarchPct itself is stored
                            ' unscaled.
                            If IsNumeric(DataValue) And DataValue <> "-1" Then
                                Starch = CDbl(DataValue)
                            End If

                        Case 34 '   - SugarPct

                            DataKey = "SugarPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 25 '   - TDNPct

                            DataKey = "TDNPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 36 '   - VFAPct

                            DataKey = "VFAPct"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 30 '   - ZnRat

                            DataKey = "ZnRat"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 37 '   - LacticAcid

                            DataKey = "LacticAcid"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        Case 39 '   - CSPS

                            DataKey = "CSPS"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")

                        ' Columns 40 and 41 exist only on lines with more than 40 or 41 fields. A
                        ' 40-field line ends at column 39, so %Ferm and PrFact are then absent
                        ' from Data.
                        Case 40 '   - %Ferm

                            DataKey = "%Ferm"
                            DataValue = Data(FieldNR).Trim.Replace(Chr(34), "")
                            ' Gives fermentable starch as a percent of starch: Starch 30 and a
                            ' value of 12 give 40. When no usable starch was read, Starch is 0 and
                            ' the raw value is kept.
                            If IsNumeric(DataValue) And DataValue <> "-1" And Starch > 0 Then
                                DataValue = (DataValue / Starch) * 100
                            End If

                    End Select

                    ' Do not allow Empty Values or -1
                    ' Do not allow repeats
                    If DataKey.Length > 0 And DataValue.Length > 0 And DataValue <> "-1" AndAlso Not Me.Data.Contains(DataKey) Then
                        Me.Data.Add(New iKeyValue(DataKey, DataValue), DataKey)
                    End If

                Next

PROC_EXIT:
                Exit Sub
PROC_ERR:
                ' An error here leaves Data holding whatever was added before the failing column.
                ' The constructor then still validates it and may convert it.
                Logging.LogError("LabSampleImport.CVASLabSample.Version40.ProcData Line " & Err.Erl, Err.Number, Err.Description, True)
                Resume PROC_EXIT

            End Sub

            ''' <summary>
            ''' Each energy value present is parsed with CDec and replaced by ConvertUOMValue's
            ''' result from EnergyUOM to mcal/kg, passing 15 as the last argument. A stored value
            ''' that is not numeric raises an error. That error is logged and stops the remaining
            ''' conversions, leaving any earlier fields already converted.
            ''' </summary>
            Private Sub ConvData(ByVal AmountUOM As String, ByVal EnergyUOM As String)

                On Error GoTo PROC_ERR

                If Data.Contains("NelEnr") Then
                    CType(Data("NelEnr"), iKeyValue).Value = ConvertUOMValue(CDec(CType(Data("NelEnr"), iKeyValue).Value), EnergyUOM, "mcal/kg", 15)
                End If

                If Data.Contains("NemEnr") Then
                    CType(Data("NemEnr"), iKeyValue).Value = ConvertUOMValue(CDec(CType(Data("NemEnr"), iKeyValue).Value), EnergyUOM, "mcal/kg", 15)
                End If

                If Data.Contains("NegEnr") Then
                    CType(Data("NegEnr"), iKeyValue).Value = ConvertUOMValue(CDec(CType(Data("NegEnr"), iKeyValue).Value), EnergyUOM, "mcal/kg", 15)
                End If

PROC_EXIT:
                Exit Sub
PROC_ERR:
                Logging.LogError("LabSampleImport.CVASLabSample.Version40.FeedData Line " & Err.Erl, Err.Number, Err.Description, True)
                Resume PROC_EXIT
            End Sub

        End Class

    End Class

#End Region

End Module

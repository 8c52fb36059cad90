' Lets the user pick a lab sample file, recognises its format from the file's text, parses it into
' one keyed Collection per feed sample and inserts each sample as a new row in the SetSamples
' table. ImportLabSample gets the path, ImportOtherLabSample reads all lines and tries the format
' readers in a fixed order, and SaveFeedData then writes each parsed entry. For the
' AminoCowLabSample format, Version40 walks the lines with a cursor it shares with LabFeed, and
' LabFeed turns each block into database column keys, default values and energy values in mcal/kg.
' Errors are logged through LogError instead of reaching the caller.
Imports System.Xml
Imports System.Xml.XPath
Imports NittanyCow.iControls
Imports System.Data.OleDb
Imports System.Data.DataRow
Imports System.IO
Imports System.Text

Module LabSampleImport

    Private HaltImport As Boolean = False
    ''' <summary>
    ''' Holds the samples parsed by the most recent import; ImportOtherLabSample replaces the whole
    ''' list with each file before saving, so entries from an earlier file are not kept.
    ''' </summary>
    Private LabSampleData As New List(Of Collection)

#Region " Import Functions "

    ''' <summary>
    ''' Import Lab Sample
    ''' </summary>
    ''' <returns>Data was returned, not necessarily anything imported</returns>
    ''' <remarks>True = DataBind Performed</remarks>
    Friend Function ImportLabSample() As Boolean
        On Error GoTo ErrorHandler

        Dim LabImportFile As String = ""

        Dim FileDialog As New OpenFileDialog
        FileDialog.InitialDirectory = LocalRep.DataFolder
        FileDialog.Filter = "Lab Sample Files (*.ncls)|*.ncls|All Files (*.*)|*.*"
        ' The dialog result is not checked; a cancelled dialog leaves FileName empty, and the
        ' length test below treats that as nothing to import.
        FileDialog.ShowDialog(mdiMain)
        LabImportFile = FileDialog.FileName.ToString

        'Do you have data to import with?
        If LabImportFile.ToString.Length = 0 Then Return False
        If Not File.Exists(LabImportFile) Then Return False
        ImportOtherLabSample(LabImportFile)

        ' True only means a file existed and was handed to the importer; whether any sample was
        ' saved is reported to the user by ImportOtherLabSample, not returned here.
        Return True

ErrorHandler:
        Call LogError("LabSampleImport.ImportLabSample Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
        Return False
    End Function

    ''' <summary>
    ''' Imports the lab samples of a lab sample file
    ''' </summary>
    Friend Sub ImportOtherLabSample(ByVal ImportFile As String)
        On Error GoTo ErrorHandler

        'Load in the file so that we can work with this object
        Dim FileTxt() As String = File.ReadAllLines(ImportFile, Encoding.Default)

        'AminoCow vs 4.0
        If AminoCowLabSample.IsValid(FileTxt) Then
            ' GetVersion only returns AminoCowvs40 or Unknown, so a recognised header without a
            ' "Version 4.0" line falls through to the no-interface message.
            If AminoCowLabSample.GetVersion(FileTxt) = eLabSampleImport.AminoCowvs40 Then
                ' The reader is built only to take its parsed list; every sample it produces
                ' already has a FeedName.
                LabSampleData = (New AminoCowLabSample.Version40(FileTxt)).LabSampleData
            Else
                GoTo NoInterface
            End If

            'CVAS
        ElseIf CVASLabSample.IsValid(FileTxt) Then
            ' The format checks run in this order, so a file that passes the AminoCowLabSample
            ' test is never offered to the CVAS or XML readers.
            If FileTxt.Length > 0 Then
                LabSampleData = (New CVASLabSample.Version40(FileTxt)).LabSampleData
            Else
                GoTo NoInterface
            End If

            'XML
        ElseIf XMLLabSample.IsValid(FileTxt) Then
            If FileTxt.Length > 0 Then
                ' Unlike the other readers, the XML reader is given the file path rather than the
                ' lines already read.
                LabSampleData = (New XMLLabSample.Version10(ImportFile)).LabSampleData
            Else
                GoTo NoInterface
            End If

            'No Interface Written
        Else
            ' Reached when no reader accepts the text, including an empty file, because each
            ' IsValid check returns False for it.
            GoTo NoInterface
        End If

        'Execute
        Dim AllSaved As Boolean = True
        ' Each sample is saved separately, so one failure does not stop the rest; an empty list
        ' saves nothing and still shows the success message.
        For Each LabSample As Collection In LabSampleData
            ' SaveFeedData logs its own failures and returns an empty string; the success message
            ' below only follows when every sample was saved.
            If SaveFeedData(LabSample).Length = 0 Then AllSaved = False
        Next
        If AllSaved Then
            MsgBox(Translate("Message.LabImportSuccess", "Lab samples imported successfully", False))
        Else
            MsgBox(Translate("Error.LabImportFailed", "Some lab samples could not be imported", False))
        End If
        Exit Sub

NoInterface:
        'Tell user there is no interface for this format
        MsgBox(Translate("Error.NoInterface", "No interface exists for this format", False))
        ' No runtime error occurs on this path, so the Err values passed to the log are whatever
        ' the Err object holds at this point.
        Call LogError("LabSampleImport.NoInterface Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, False)
        Exit Sub

ErrorHandler:
        Call LogError("LabSampleImport.ImportOtherLabSample Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

    ''' <summary>
    ''' Returns the final FeedRef on success and an empty string on any failure, which the caller
    ''' uses to count failed saves. FeedData is passed ByRef and is changed: its FeedRef is replaced
    ''' and it is cleared after a save.
    ''' </summary>
    Private Function SaveFeedData(ByRef FeedData As Collection) As String
        On Error GoTo ErrorHandler

        ' These early returns give an empty string without logging; both FeedName and FeedRef are
        ' needed because the lookup query filters on them.
        If FeedData.Count = 0 Then Return ""
        If Not FeedData.Contains("FeedName") Then Return ""
        If Not FeedData.Contains("FeedRef") Then Return ""
        Dim ib As intDataBind = Nothing
        Dim dr As DataRow
        Dim FeedName As String = ""
        ' Values are iKeyValue objects stored under their key name; an empty name or reference
        ' jumps to the handler so the failure is logged.
        If FeedData.Contains("FeedName") Then FeedName = CType(FeedData("FeedName"), iKeyValue).Value
        If FeedName.ToString.Length = 0 Then GoTo ErrorHandler
        Dim FeedRef As String = ""
        If FeedData.Contains("FeedRef") Then FeedRef = CType(FeedData("FeedRef"), iKeyValue).Value
        If FeedRef.ToString.Length = 0 Then GoTo ErrorHandler
        ' The reference from the file is replaced with the one Feed.NextFeedRef returns, and that
        ' value is what gets saved and returned.
        FeedRef = Feed.NextFeedRef(FeedRef, eFieldSource.Sample, 0)
        ' The collection entry is updated too, so the FeedRef column copied from FeedData below
        ' gets the new reference and not the one from the file.
        CType(FeedData("FeedRef"), iKeyValue).Value = FeedRef

        'Save feed information
        ib = ActiveRep.Database.DataBind("SELECT * FROM SetSamples WHERE FeedRef='" + FeedRef.Replace("'", "''") + "' AND FeedName='" + FeedName.ToString.Replace("'", "''") + "'")
        ' The query only supplies the table schema and a binding to save through; a new row is
        ' always inserted rather than an existing sample updated.
        dr = ib.Insert
        ' Each column first gets a default for its data type (-1 for Decimal, 0 for Int32, Now for
        ' DateTime, False for Boolean, empty string for String), and then the sample value if one
        ' exists and converts; columns of other types are left untouched.
        For Each dc As DataColumn In dr.Table.Columns
            Select Case dc.DataType.Name.ToString.ToUpper
                Case "DECIMAL"
                    ' Keys added to a VB Collection are looked up without regard to case, so the
                    ' upper-cased column name still finds an entry stored as, say, "CPPct". For
                    ' example, CPPct "18.5" becomes 18.5D, and a non-numeric value leaves -1.
                    dr(dc.ColumnName) = -1
                    If FeedData.Contains(dc.ColumnName.ToUpper) Then
                        Dim ikva As iKeyValue = CType(FeedData(dc.ColumnName), iKeyValue)
                        If IsNumeric(ikva.Value) Then dr(ikva.Key) = CDec(ikva.Value)
                    End If
                Case "INT32"
                    dr(dc.ColumnName) = 0
                    If FeedData.Contains(dc.ColumnName.ToUpper) Then
                        Dim ikva As iKeyValue = CType(FeedData(dc.ColumnName), iKeyValue)
                        If IsNumeric(ikva.Value) Then dr(ikva.Key) = CInt(ikva.Value)
                    End If
                Case "DATETIME"
                    dr(dc.ColumnName) = Now
                    If FeedData.Contains(dc.ColumnName.ToUpper) Then
                        Dim ikva As iKeyValue = CType(FeedData(dc.ColumnName), iKeyValue)
                        If IsDate(ikva.Value) Then dr(ikva.Key) = CDate(ikva.Value)
                    End If
                Case "BOOLEAN"
                    dr(dc.ColumnName) = False
                    If FeedData.Contains(dc.ColumnName.ToUpper) Then
                        Dim ikva As iKeyValue = CType(FeedData(dc.ColumnName), iKeyValue)
                        ' Unlike the numeric and date cases there is no conversion test here, so a
                        ' value CBool rejects raises an error and the handler returns an empty
                        ' string.
                        dr(ikva.Key) = CBool(ikva.Value)
                    End If
                Case "STRING"
                    dr(dc.ColumnName) = ""
                    If FeedData.Contains(dc.ColumnName.ToUpper) Then
                        Dim ikva As iKeyValue = CType(FeedData(dc.ColumnName), iKeyValue)
                        dr(ikva.Key) = ikva.Value
                    End If
            End Select
        Next
        ' FeedID is set after the column loop so that no value from the file can replace it.
        dr("FeedID") = -1
        ib.Save()
        ib.Dispose()
        ib = Nothing
        ' Clearing the saved entry empties that Collection inside LabSampleData as well, since the
        ' list holds the same object.
        FeedData.Clear()
        Return FeedRef

ErrorHandler:
        ' ib is Nothing if the failure happened before DataBind, for example on an empty FeedName,
        ' so the null check is needed before disposing.
        If ib IsNot Nothing Then ib.Dispose()
        Call LogError("LabSampleImport.SaveFeedData Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
        Return ""
    End Function

#End Region

End Module

#Region " AminoCow Vs 4.0 "

''' <summary>
''' Reads the tab-separated lab analysis text format. The header line may be the first or second
''' line of the file, and the version line is the one after it.
''' </summary>
Module AminoCowLabSample

    ''' <summary>
    ''' Validate Arguments
    ''' </summary>
    Friend Function IsValid(ByVal FileTxt() As String) As Boolean
        On Error GoTo ErrorHandler

        'DeclareLocal
        Dim rtn As Boolean = False

        ' Comparison is on trimmed, upper-cased text, so "AminoCow Lab Analysis File " in any
        ' letter case matches on either of the first two lines.
        If FileTxt.Length > 0 Then
            If FileTxt(0).Trim.ToUpper = "AMINOCOW LAB ANALYSIS FILE" Then rtn = True
        End If
        If FileTxt.Length > 1 Then
            If FileTxt(1).Trim.ToUpper = "AMINOCOW LAB ANALYSIS FILE" Then rtn = True
        End If

        'Return
        Return rtn

ErrorHandler:
        Call LogError("LabSampleImport.AminoCowLabSample.IsValid Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
        Return False
    End Function

    ''' <summary>
    ''' Get File Version
    ''' </summary>
    Friend Function GetVersion(ByVal FileTxt() As String) As eLabSampleImport
        On Error GoTo ErrorHandler

        'DeclareLocal
        Dim rtn As eLabSampleImport = eLabSampleImport.Unknown

        ' This branch also needs at least three lines even though it only reads the second, so a
        ' two-line file with the header first yields Unknown.
        If FileTxt.Length > 0 Then
            If FileTxt(0).Trim.ToUpper = "AMINOCOW LAB ANALYSIS FILE" Then
                If FileTxt.Length > 2 Then
                    If FileTxt(1).Trim.ToUpper.StartsWith("VERSION 4.0") Then
                        rtn = eLabSampleImport.AminoCowvs40
                    End If
                End If
            End If
        End If
        ' When the header is on the second line the version is read from the third; if both
        ' layouts match, this later check decides the result.
        If FileTxt.Length > 1 Then
            If FileTxt(1).Trim.ToUpper = "AMINOCOW LAB ANALYSIS FILE" Then
                If FileTxt.Length > 2 Then
                    If FileTxt(2).Trim.ToUpper.StartsWith("VERSION 4.0") Then
                        rtn = eLabSampleImport.AminoCowvs40
                    End If
                End If
            End If
        End If

        'Return
        Return rtn

ErrorHandler:
        Call LogError("LabSampleImport.AminoCowLabSample.GetVersion Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
        Return eLabSampleImport.Unknown
    End Function

    ''' <summary>
    ''' Get UOM the file was exported in from AminoCow
    ''' </summary>
    Friend Function GetUOM(ByVal FileTxt() As String) As String
        ' Only the header-first layout is inspected, so a file with the header on the second line
        ' always reports the default "LBS".
        On Error GoTo ErrorHandler

        'DeclareLocal
        Dim rtn As String = "LBS"

        If FileTxt.Length > 0 Then
            If FileTxt(0).Trim.ToUpper = "AMINOCOW LAB ANALYSIS FILE" Then
                If FileTxt.Length > 2 Then
                    If FileTxt(1).Trim.ToUpper.StartsWith("VERSION 4.0") Then
                        If FileTxt(1).Contains("[") Then
                            ' Takes the text after the first "[" and removes "]": "Version 4.0
                            ' [KG]" gives "KG", which LabFeed matches after trimming.
                            rtn = FileTxt(1).Split("["c)(1).Replace("]", "")
                        End If
                    End If
                End If
            End If
        End If

        'Return
        Return rtn

ErrorHandler:
        Call LogError("LabSampleImport.AminoCowLabSample.AminoCowLabSample.GetUOM Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
        Return rtn
    End Function

    ''' <summary>
    ''' Splits a 4.0 file into feed blocks and keeps only the blocks whose data is valid.
    ''' </summary>
    Friend Class Version40

        Friend LabSampleData As New List(Of Collection)

        ''' <summary>
        ''' curRecord is passed ByRef into LabFeed, which advances it to the line that ended its
        ''' block. This loop then steps past that line and stops at the end of the lines or at a
        ''' line starting "END FILE" in any case.
        ''' </summary>
        Friend Sub New(ByVal FileTxt() As String)
            On Error GoTo ErrorHandler

            'DeclareLocal
            Dim curRecord As Integer = 0

            'Validate End LabSampleData
            Do 'Loop through all valid lab sample records.
                ' Header lines are also passed through LabFeed; they have no tab, so they add
                ' nothing, and a block without a FeedName is dropped by the IsValid test.
                Dim labsample As New LabFeed(FileTxt, curRecord)
                If labsample.IsValid Then LabSampleData.Add(labsample.Data)
                curRecord += 1
                If curRecord >= FileTxt.Length Then Exit Sub
                If FileTxt(curRecord).ToUpper.StartsWith("End File".ToUpper) Then Exit Sub
            Loop While curRecord < FileTxt.Length
            Exit Sub

ErrorHandler:
            Call LogError("LabSampleImport.AminoCowLabSample.Version40 Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
        End Sub

        ''' <summary>
        ''' Parses one feed block into Data, keyed by database column name, with each value held as
        ''' an iKeyValue string.
        ''' </summary>
        Friend Class LabFeed

            Friend Data As New Collection

            ''' <summary>
            ''' Starts at curRecord and reads lines until the end of the file or a line starting
            ''' "END FEED". On return, curRecord points at that line or just past the last line.
            ''' </summary>
            Friend Sub New(ByVal FileTxt() As String, ByRef curRecord As Integer)
                On Error GoTo ErrorHandler

                'DeclareLocal
                Dim AmountUOM As String
                Dim EnergyUOM As String

                'Initialize Data
                InitData()

                'Validate End LabSample
                Dim FileAtEnd As Boolean = False
                ' The first line is read before any end test, so the caller must pass a curRecord
                ' inside the array.
                Do 'Loop through all valid lab sample records.
                    ' Only lines with a tab hold a label and value; section titles and blank lines
                    ' are skipped.
                    If FileTxt(curRecord).Contains(Chr(9)) Then ProcData(FileTxt(curRecord)) 'Validate we are in the LabSample data
                    curRecord += 1 'Increment to the next record
                    If curRecord >= FileTxt.Length Then FileAtEnd = True 'Verify we are not at the end of the file
                    If Not FileAtEnd = True Then
                        If FileTxt(curRecord).ToUpper.StartsWith("End Feed".ToUpper) Then FileAtEnd = True
                    End If
                Loop While Not FileAtEnd

                'Verify that the Feed is Valid
                If Not Me.IsValid Then Data.Clear()

                'Determine UOM
                AmountUOM = Repository.AmountUOM
                ' The repository units are the fallback when the exported unit is neither pounds
                ' nor kilograms.
                EnergyUOM = Repository.EnergyUOM

                'Determine UOM that the data was exported with, in 4.0 they export with all lb_mcal_kg units
                Dim uomExported As String = TorroVik.AminoCowLabSample.GetUOM(FileTxt)
                ' GetUOM returns "LBS" when the file names no unit, so most files take this branch
                ' and their energy values are treated as mcal/lb.
                If uomExported.ToUpper = "LBS" Or uomExported.ToUpper = "LB" Then
                    AmountUOM = "lb"
                    EnergyUOM = "mcal/lb"
                ElseIf uomExported.Trim.ToUpper = "KG" Then
                    AmountUOM = "kg"
                    EnergyUOM = "mcal/kg"
                End If

                'Convert Data to Database UOM
                If Me.IsValid And (Not AmountUOM = "kg" Or Not EnergyUOM = "mcal/kg") Then
                    ' Runs unless the units are already kg and mcal/kg. An invalid block was
                    ' cleared above, so it is not converted.
                    Me.ConvData(AmountUOM, EnergyUOM)
                End If
                Exit Sub

ErrorHandler:
                Call LogError("LabSampleImport.AminoCowLabSample.Version40.LabSample Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
            End Sub

            ''' <summary>
            ''' A block is usable only if ProcData found a FeedName; InitData's defaults alone do
            ''' not make it valid.
            ''' </summary>
            Friend Function IsValid() As Boolean

                'DeclareLocal
                Dim rtn As Boolean = True

                'Validate Values
                If Data.Count = 0 Then rtn = False
                If Not Data.Contains("FeedName") Then rtn = False

                'Return
                Return rtn
            End Function

            ''' <summary>
            ''' Seeds every sample with its source, mix and mill fields and the current login user,
            ''' so these columns are filled even though the file does not supply them.
            ''' </summary>
            Private Sub InitData()
                On Error GoTo ErrorHandler

                'Clear Values
                Data.Clear()
                ' The defaults are added before the file lines, and ProcData keeps the first value
                ' for a key, so a file line using one of these names does not replace the default.
                If Not Data.Contains("LogUser") Then Data.Add(New iKeyValue("LogUser", User.LoginUser), "LogUser")
                If Not Data.Contains("FeedSource") Then Data.Add(New iKeyValue("FeedSource", "Lab"), "FeedSource")
                If Not Data.Contains("FeedMixed") Then Data.Add(New iKeyValue("FeedMixed", "0"), "FeedMixed")
                If Not Data.Contains("MixRef") Then Data.Add(New iKeyValue("MixRef", ""), "MixRef")
                If Not Data.Contains("MillRef") Then Data.Add(New iKeyValue("MillRef", "All"), "MillRef")
                Exit Sub

ErrorHandler:
                Call LogError("LabSampleImport.AminoCowLabSample.Version40.InitData Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
            End Sub

            ''' <summary>
            ''' Takes the first tab field as the label and the last as the value, then renames known
            ''' labels to column names. For example "CP&lt;tab&gt;&lt;tab&gt;18.5" stores CPPct =
            ''' "18.5". Unmapped labels are kept upper-cased.
            ''' </summary>
            Private Sub ProcData(ByVal FileRecord As String)
                On Error GoTo ErrorHandler

                'Declare Local
                Dim key As String
                Dim val As String

                'Process Key
                key = FileRecord.Split(Chr(9))(0).Trim.ToUpper
                ' A line with one tab gives the same split result for both parts only if there is
                ' no text after the tab, and an empty value is skipped below.
                val = FileRecord.Split(Chr(9))(FileRecord.Split(Chr(9)).Length - 1).Trim
                ' A value of "-1" is treated as no result and stored as nothing, so the column
                ' keeps its default when saved.
                If Not val = "-1" Then

                    'Modify Key
                    If key.ToUpper = "Lab".ToUpper Then key = "LabName"
                    If key.ToUpper = "Return Date".ToUpper Then key = "LogDate"

                    'Sample
                    If key.ToUpper = "Reference number".ToUpper Or key.ToUpper = "Reference".ToUpper Then key = "FeedRef" 'NittanyCow Database
                    If key.ToUpper = "Feed".ToUpper Then key = "FeedName" 'NittanyCow Database
                    ' Apostrophes are removed from the client reference.
                    If key.ToUpper = "Dairy/Client".ToUpper Then key = "ClientRef" : val = val.Replace("'", "") 'NittanyCow Database

                    'Proximate Analysis
                    If key.ToUpper = "ADF".ToUpper Then key = "ADFPct" 'NittanyCow Database
                    If key.ToUpper = "ADCP".ToUpper Or key.ToUpper = "ADICP".ToUpper Then key = "ADICPPct" 'NittanyCow Database
                    If key.ToUpper = "ASH".ToUpper Then key = "AshPct" 'NittanyCow Database
                    If key.ToUpper = "CA".ToUpper Then key = "CaPct" 'NittanyCow Database
                    If key.ToUpper = "CL".ToUpper Then key = "ClPct" 'NittanyCow Database
                    If key.ToUpper = "CP".ToUpper Then key = "CPPct" 'NittanyCow Database
                    If key.ToUpper = "CU".ToUpper Then key = "CuRat" 'NittanyCow Database
                    If key.ToUpper = "DM%".ToUpper Then key = "DMPct" 'NittanyCow Database
                    If key.ToUpper = "FAT".ToUpper Or key.ToUpper = "EE".ToUpper Then key = "FatPct" 'NittanyCow Database
                    If key.ToUpper = "FE".ToUpper Then key = "FeRat" 'NittanyCow Database
                    If key.ToUpper = "K".ToUpper Then key = "KPct" 'NittanyCow Database
                    If key.ToUpper = "LIGNIN".ToUpper Then key = "LigninPct" 'NittanyCow Database
                    If key.ToUpper = "MG".ToUpper Then key = "MgPct" 'NittanyCow Database
                    If key.ToUpper = "MN".ToUpper Then key = "MnRat" 'NittanyCow Database
                    If key.ToUpper = "NA".ToUpper Then key = "NaPct" 'NittanyCow Database
                    If key.ToUpper = "NDF".ToUpper Then key = "NDFPct" 'NittanyCow Database
                    If key.ToUpper = "EFFNDF".ToUpper Then key = "NDFEffPct" 'NittanyCow Database
                    If key.ToUpper = "NDCP".ToUpper Or key.ToUpper = "NDICP".ToUpper Then key = "NDICPPct" 'NittanyCow Database
                    If key.ToUpper = "NEG".ToUpper Then key = "NegEnr"
                    If key.ToUpper = "NEL".ToUpper Then key = "NelEnr"
                    If key.ToUpper = "NEM".ToUpper Then key = "NemEnr"
                    If key.ToUpper = "NFC".ToUpper Then key = "NFCPct" 'NittanyCow Database
                    If key.ToUpper = "P".ToUpper Then key = "PPct" 'NittanyCow Database
                    If key.ToUpper = "PFACT".ToUpper Then key = "PrFact" 'NittanyCow Database
                    If key.ToUpper = "RDP".ToUpper Then key = "RDPPct" 'NittanyCow Database
                    If key.ToUpper = "S".ToUpper Then key = "SPct" 'NittanyCow Database
                    If key.ToUpper = "SIP".ToUpper Or key.ToUpper = "SOLPROTEIN".ToUpper Then key = "SIPPct" 'NittanyCow Database
                    If key.ToUpper = "SolND".ToUpper Then key = "SolNDPct" 'NittanyCow Database
                    If key.ToUpper = "STARCH".ToUpper Then key = "StarchPct" 'NittanyCow Database
                    If key.ToUpper = "SUGAR".ToUpper Then key = "SugarPct" 'NittanyCow Database
                    If key.ToUpper = "TDN".ToUpper Then key = "TDNPct" 'NittanyCow Database
                    If key.ToUpper = "VFA".ToUpper Then key = "VFAPct" 'NittanyCow Database
                    If key.ToUpper = "ZN".ToUpper Then key = "ZnRat" 'NittanyCow Database

                    'Add the Key/Value Pair
                    If Not Data.Contains(key) And val.ToString.Length > 0 Then
                        ' When a key appears twice in a block, only its first non-empty value is
                        ' kept; adding the same key again would raise an error in a Collection.
                        Data.Add(New iKeyValue(key, val), key)
                    End If
                End If
                Exit Sub

ErrorHandler:
                Call LogError("LabSampleImport.AminoCowLabSample.Version40.ProcData Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
            End Sub

            ''' <summary>
            ''' Converts only the three net energy values, from the file's energy unit to mcal/kg;
            ''' amount-based values are stored as read.
            ''' </summary>
            Private Sub ConvData(ByVal AmountUOM As String, ByVal EnergyUOM As String)
                On Error GoTo ErrorHandler

                'Convert Data to Database UOM
                If Data.Contains("NelEnr") Then CType(Data("NelEnr"), iKeyValue).Value = CStr(ConvertUOMValue(CDec(CType(Data("NelEnr"), iKeyValue).Value), EnergyUOM, "mcal/kg", 15))
                ' Each value is parsed with CDec, converted and written back as a string for
                ' SaveFeedData to parse again; a non-numeric value raises an error and stops the
                ' remaining conversions.
                If Data.Contains("NemEnr") Then CType(Data("NemEnr"), iKeyValue).Value = CStr(ConvertUOMValue(CDec(CType(Data("NemEnr"), iKeyValue).Value), EnergyUOM, "mcal/kg", 15))
                If Data.Contains("NegEnr") Then CType(Data("NegEnr"), iKeyValue).Value = CStr(ConvertUOMValue(CDec(CType(Data("NegEnr"), iKeyValue).Value), EnergyUOM, "mcal/kg", 15))
                Exit Sub

ErrorHandler:
                Call LogError("LabSampleImport.AminoCowLabSample.Version40.FeedData Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
            End Sub

        End Class

    End Class

End Module

#End Region

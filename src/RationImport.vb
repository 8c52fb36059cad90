' Loads rations and their feeds from a text file into the RatRations and RatFeeds tables of the
' active repository database. ImportRation reads the file and sends it either to a line-by-line
' parser for the program's own tab-separated rations format, or to ImportOtherRation.
' ImportOtherRation hands the text to one of three external-format readers and stores their output
' through SaveRationData and SaveFeedData. Each stored ration's ID is read back by catalog and
' name and written into every feed row of that ration, so a ration is always saved before its
' feeds. Module-level state links the steps: a halt flag raised when the user cancels feed
' selection, the parsed ration list, and a cache of feed-name choices.
Imports System.Text
Imports System.Xml

Module RationImport
    ''' <summary>
    ''' Set by SaveFeedData when the user cancels the feed selection dialog. ImportOtherRation
    ''' clears it before each feed and stops the whole import once it is set, leaving rations and
    ''' feeds already saved in place.
    ''' </summary>
    Private HaltImport As Boolean = False
    ''' <summary>
    ''' Holds the rations produced by the last external-format reader; ImportOtherRation replaces it
    ''' on each import and then walks it.
    ''' </summary>
    Private RationData As New List(Of iRationData)
    ''' <summary>
    ''' Maps a feed name, trimmed, lower-cased and with spaces removed, to the FeedID the user
    ''' picked, so "Corn Silage " and "cornsilage" share one entry. Being module level, it keeps its
    ''' entries across imports, and only positive IDs are stored.
    ''' </summary>
    Private FeedCross As New Collection

    ''' <summary>
    ''' Imports a Ration from a file into the database
    ''' </summary>
    ''' <param name="CatalogID">Catalog ID to import into</param>
    ''' <param name="RationName">Ration Name</param>
    ''' <param name="ImportFile">Import File</param>
    ''' <returns>Boolean success or failure</returns>
    ''' <remarks></remarks>
    Friend Function ImportRation(ByVal CatalogID As Integer, ByVal RationName As String, ByVal ImportFile As String) As Boolean
        ' Failures while reading or testing the file are logged and give False. Both import
        ' routines log their own errors and return normally, so after either of them the
        ' completion message and True follow.
        On Error GoTo ErrorHandler
        Dim strRead() As String
        Dim bolNittanyCowFile As Boolean = False

        strRead = System.IO.File.ReadAllLines(ImportFile, Encoding.Default)
        If strRead.Length = 0 Then Return False

        ' The program's own format is recognised only when the file has at least three lines and
        ' its first line, trimmed and compared without case, is the product name followed by "
        ' RATIONS FILE". Anything else, including a two-line file with that header, goes to the
        ' external-format readers.
        If strRead.Length > 2 Then
            If strRead(0).Trim.ToString.ToUpper = System.Windows.Forms.Application.ProductName.ToUpper & " RATIONS FILE" Then
                bolNittanyCowFile = True
            End If
        End If

        If bolNittanyCowFile Then
            ImportNittanyCowRation(CatalogID, strRead)
        Else
            ImportOtherRation(CatalogID, RationName, strRead, ImportFile)
        End If
        MsgBox(Translation.Translate("Message.ImportComplete", "Import process complete", False))
        Return True
ErrorHandler:
        Logging.LogError(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "." & Reflection.MethodBase.GetCurrentMethod.Name & " Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function

    ''' <summary>
    ''' Imports a NittanyCow Format Ration File
    ''' </summary>
    ''' <param name="CatalogID">Catalog ID to import into</param>
    ''' <param name="FileTxt">Text from the file to import</param>
    ''' <remarks></remarks>
    Friend Sub ImportNittanyCowRation(ByVal CatalogID As Integer, ByVal FileTxt() As String)
        On Error GoTo ErrorHandler
        Dim coRationCols As New Collection
        Dim coFeedCols As New Collection
        ' Carries the ID of the last saved ration into every feed saved after it, until the next
        ' BEGIN RATION resets it to 0.
        Dim RatID As Int32 = 0
        ' Decides which collection a key/value line joins. BEGIN RATION switches to ration values
        ' and BEGIN FEED to feed values; lines before any marker count as ration values.
        Dim DataSection As String = "RatData"
        Dim RationDate As DateTime = Now
        Dim RationName As String = ""
        Dim RationType As Integer = 0
        Dim FeedRef As String = ""

        For Each line As String In FileTxt
            If line.Trim.ToString.Length > 0 Then
                ' BEGIN RATION drops ration values collected but not yet saved. A ration block
                ' must therefore reach END RATION, END FILE or its first BEGIN FEED before the
                ' next ration starts.
                If line.Trim.ToString.ToUpper = "BEGIN RATION" Then
                    'Start New Ration
                    RationName = ""
                    coRationCols.Clear()
                    DataSection = "RatData"
                End If
                ' BEGIN FEED clears unsaved feed values first, and it is not a save trigger for
                ' feeds. A feed block therefore needs END FEED, END FILE or BEGIN RATION before
                ' the next feed, or it is lost.
                If line.Trim.ToString.ToUpper = "BEGIN FEED" Then
                    'Start New Feed
                    FeedRef = ""
                    coFeedCols.Clear()
                    DataSection = "FeedData"
                End If

                ' A line holding a tab is a key/value pair. The key is the text before the first
                ' tab and the value the text up to the next tab, so "RationName<tab>Dairy A" gives
                ' key RationName and value Dairy A. Keys are compared in upper case below.
                If InStr(line, vbTab) > 0 Then
                    Dim CurrentItem As New iKeyValue(line.Split(vbTab)(0).ToString, line.Split(vbTab)(1).ToString)
                    'Fix Client and Mill Refs
                    If CurrentItem.Key.ToUpper = "CLIENTREF" Then CurrentItem.Value = Repository.ActiveRep.Database.DataValue("SELECT ClientRef FROM SetClients WHERE ClientRef='" & CurrentItem.Value.Replace("'", "''") & "' OR ClientName='" & CurrentItem.Value.Replace("'", "''") & "'", "All")
                    ' ClientRef and MillRef values are replaced by the reference found by matching
                    ' either code or name. When nothing matches they become All; the ClientRef
                    ' line above does the same against SetClients.
                    If CurrentItem.Key.ToUpper = "MILLREF" Then CurrentItem.Value = Repository.ActiveRep.Database.DataValue("SELECT MillRef FROM SetMills WHERE MillRef='" & CurrentItem.Value.Replace("'", "''") & "' OR MillName='" & CurrentItem.Value.Replace("'", "''") & "'", "All")

                    'Collect Data
                    If DataSection = "RatData" Then
                        ' Collection keys ignore case, so a key repeated in one section, even in
                        ' different case, makes Add raise. The handler then ends the whole import,
                        ' leaving earlier rations and feeds stored.
                        coRationCols.Add(CurrentItem, CurrentItem.Key)
                    Else
                        coFeedCols.Add(CurrentItem, CurrentItem.Key)
                    End If

                    'Set Additional Values
                    If CurrentItem.Key.ToUpper = "RATIONTYPE" Then RationType = IIf(IsNumeric(CurrentItem.Value), CurrentItem.Value, 0)
                    ' RationType falls back to 0 and RationDate to the current time when the file
                    ' value is not numeric or not a date. The save below writes these columns from
                    ' the variables rather than from the collection.
                    If CurrentItem.Key.ToUpper = "RATIONDATE" Then RationDate = IIf(IsDate(CurrentItem.Value), CurrentItem.Value, Now)
                    If CurrentItem.Key.ToUpper = "RATIONNAME" Then RationName = CurrentItem.Value
                    If CurrentItem.Key.ToUpper = "FEEDREF" Then FeedRef = CurrentItem.Value

                End If  'Name-Value Pair

                'Save Ration
                If line.Trim.ToString.ToUpper = "END RATION" Or line.Trim.ToString.ToUpper = "END FILE" Or line.Trim.ToString.ToUpper = "BEGIN FEED" Then
                    ' A ration is stored on END RATION, END FILE or its first BEGIN FEED, so its
                    ' RationID exists before any of its feeds are written. It needs a name and at
                    ' least one collected value. Because the values are cleared after saving, a
                    ' later END RATION for the same block stores nothing twice.
                    If RationName.ToString.Length > 0 And coRationCols.Count > 0 Then
                        ' The name returned here is the one written to the row and used to look up
                        ' the new RationID below.
                        RationName = Ration.NextRationName(RationName, CatalogID)

                        Dim rDt As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatRations WHERE CatalogID=" & CatalogID.ToString & " AND RationName='" & RationName.ToString.Replace("'", "''") & "'")
                        Dim rDR As System.Data.DataRow = rDt.Insert
                        ' LogUser, CatalogID, RationType, RationDate and RationName come from the
                        ' current user, the argument or the parsed variables. Any other column
                        ' takes the file value whose key matches its name without case, with each
                        ' $vbCrLf$ marker turned back into a line break. Columns the file omits
                        ' stay unset.
                        For Each col As System.Data.DataColumn In rDR.Table.Columns
                            If col.ColumnName.ToString.ToUpper = "LOGUSER" Then
                                rDR(col.ColumnName) = Authorization.User.LoginUser
                            Else
                                If col.ColumnName.ToString.ToUpper = "CATALOGID" Then
                                    rDR(col.ColumnName) = CatalogID
                                Else
                                    If col.ColumnName.ToString.ToUpper = "RATIONTYPE" Then
                                        rDR(col.ColumnName) = RationType
                                    Else
                                        If col.ColumnName.ToString.ToUpper = "RATIONDATE" Then
                                            rDR(col.ColumnName) = RationDate
                                        Else
                                            If col.ColumnName.ToString.ToUpper = "RATIONNAME" Then
                                                rDR(col.ColumnName) = RationName
                                            Else
                                                If coRationCols.Contains(col.ColumnName) Then
                                                    Dim r As iKeyValue = coRationCols(col.ColumnName.ToUpper)
                                                    rDR(r.Key) = r.Value.Replace("$vbCrLf$", vbCrLf)
                                                End If  'Value Collection Contains Column Name
                                            End If  'Column is RationName
                                        End If  'Column is RationDate
                                    End If  'Column RationType
                                End If  'Column CatalogID
                            End If  'Column LogUser
                        Next
                        ' Set before the save; the stored row's ID is then looked up by catalog
                        ' and name rather than taken from this row.
                        rDR("RationID") = -1
                        rDt.Save()

                        rDt.Dispose()
                        rDt = Nothing

                        coRationCols.Clear()

                        ' If several rows share this catalog and name, the descending order picks
                        ' the highest ID. The result is 0 when none is found.
                        RatID = Repository.ActiveRep.Database.DataValue("SELECT RationID FROM RatRations WHERE CatalogID=" & CatalogID.ToString.Replace("'", "''") & " AND RationName='" & RationName.ToString.Replace("'", "''") & "' ORDER BY RationID DESC", 0)
                    End If  'Has Data
                End If 'End Ration Tag

                'Save Feed
                If line.Trim.ToString.ToUpper = "END FEED" Or line.Trim.ToString.ToUpper = "END FILE" Or line.Trim.ToString.ToUpper = "BEGIN RATION" Then
                    ' A feed is stored on END FEED, END FILE or BEGIN RATION, and needs a FeedRef
                    ' and at least one value. On BEGIN RATION this block still sees the previous
                    ' ration's RatID, because RatID is reset only at the end of the loop body.
                    If FeedRef.ToString.Length > 0 And coFeedCols.Count > 0 Then
                        ' NextFeedRef receives the ration ID along with the ref, and its result is
                        ' the FeedRef stored in the row.
                        FeedRef = Feed.NextFeedRef(FeedRef, eFieldSource.Ration, RatID)

                        Dim rDt As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatFeeds WHERE RationID=" & RatID.ToString.Replace("'", "''") & " AND FeedRef='" & FeedRef.ToString.Replace("'", "''") & "'")
                        Dim rDR As System.Data.DataRow = rDt.Insert
                        ' Filled as for the ration. LogUser, CatalogID, RationID and FeedRef come
                        ' from the current context, and other columns take matching file values
                        ' with $vbCrLf$ restored.
                        For Each col As System.Data.DataColumn In rDR.Table.Columns
                            If col.ColumnName.ToString.ToUpper = "LOGUSER" Then
                                rDR(col.ColumnName) = Authorization.User.LoginUser
                            Else
                                If col.ColumnName.ToString.ToUpper = "CATALOGID" Then
                                    rDR(col.ColumnName) = CatalogID
                                Else
                                    If col.ColumnName.ToString.ToUpper = "RATIONID" Then
                                        rDR(col.ColumnName) = RatID
                                    Else
                                        If col.ColumnName.ToString.ToUpper = "FEEDREF" Then
                                            rDR(col.ColumnName) = FeedRef
                                        Else
                                            If coFeedCols.Contains(col.ColumnName) Then
                                                Dim r As iKeyValue = coFeedCols(col.ColumnName.ToUpper)
                                                rDR(r.Key) = r.Value.Replace("$vbCrLf$", vbCrLf)
                                            End If  'Value Collection Contains Column Name
                                        End If  'Column FeedRef
                                    End If  'Column RationID
                                End If  'Column CatalogID
                            End If  'Column LogUser
                        Next
                        ' Set before the save, as RationID is for rations.
                        rDR("FeedID") = -1
                        rDt.Save()

                        rDt.Dispose()
                        rDt = Nothing

                        coFeedCols.Clear()
                    End If  'Has Data
                End If 'End Feed Tag
                ' Reset after the feed block above so that a pending feed of the previous ration
                ' is saved under its ID first. Feeds of the new ration use 0 until that ration is
                ' saved.
                If line.Trim.ToString.ToUpper = "BEGIN RATION" Then RatID = 0
            End If  'Not Blank Line
        Next 'Each line in FileTxt

        Exit Sub
ErrorHandler:
        Logging.LogError(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "." & Reflection.MethodBase.GetCurrentMethod.Name & " Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Imports a Ration from a File of any format besides NittanyCow into the database
    ''' </summary>
    ''' <param name="CatalogID">Catalog ID to import into</param>
    ''' <param name="RationName">Ration Name</param>
    ''' <param name="FileTxt">Text from the file to import</param>
    ''' <param name="ImportFile">Import File Path and Name</param>
    ''' <remarks></remarks>
    Friend Sub ImportOtherRation(ByVal CatalogID As Integer, ByVal RationName As String, ByVal FileTxt() As String, ByVal ImportFile As String)
        On Error GoTo ErrorHandler

        ' Readers are tried in the order AminoCow, CPM, XML. The first whose IsValid accepts the
        ' text is used; if its version check fails, control goes to NoInterface without trying the
        ' others.
        If AminoCowRation.IsValid(FileTxt) Then
            If AminoCowRation.GetVersion(FileTxt) = eRationImport.AminoCowVs40 Then
                ' The AminoCow reader gets only the lines, while the CPM and XML readers also
                ' receive the chosen RationName.
                RationData = New AminoCowRation.Version40(FileTxt).RationData
            Else
                GoTo NoInterface
            End If
        Else
            If CPMRation.IsValid(FileTxt) Then
                If CPMRation.GetVersion(FileTxt) = eRationImport.CPMVs30 Then
                    RationData = New CPMRation.Version30(RationName, FileTxt).RationData
                Else
                    GoTo NoInterface
                End If
            Else
                If XMLRation.IsValid(FileTxt) Then
                    Dim XmlInput As New XmlDocument
                    ' With no resolver, loading does not fetch external DTDs or entities. The
                    ' document is loaded again from the file path rather than built from the lines
                    ' already read.
                    XmlInput.XmlResolver = Nothing
                    XmlInput.Load(ImportFile)
                    If XMLRation.GetVersion(FileTxt) = eRationImport.XMLVs10 Then
                        RationData = New XMLRation.Version10(RationName, XmlInput).RationData
                    Else
                        GoTo NoInterface
                    End If
                Else
                    GoTo NoInterface
                End If
            End If
        End If

        Dim RatID As Integer
        ' Each ration is saved first. Its feeds are saved only when SaveRationData returns a
        ' positive ID, so a ration that fails to save drops its feeds.
        For Each rationItem As iRationData In RationData
            'Ration
            RatID = SaveRationData(CatalogID, rationItem.RatRations)

            If RatID > 0 Then
                For Each feedItem As Collection In rationItem.RatFeeds
                    'Feed
                    HaltImport = False
                    SaveFeedData(RatID, feedItem)

                    If HaltImport Then Exit Sub
                Next
            End If
        Next

        Exit Sub
NoInterface:
        ' Reached when no reader recognises the file or the recognised version is not the
        ' supported one. A message is shown and the case is logged.
        MsgBox(Translation.Translate("Error.NoInterface", "", False))
        Logging.LogError(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & ".NoInterface" & " Line " & Err.Erl, Err.Number, Err.Description, False)
        Exit Sub
ErrorHandler:
        Logging.LogError(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "." & Reflection.MethodBase.GetCurrentMethod.Name & " Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Saves Ration Data from Import into the database
    ''' </summary>
    ''' <param name="CatalogID">Catalog ID</param>
    ''' <param name="RatData">Key Value Collection of Ration Data</param>
    ''' <returns>Ration ID</returns>
    ''' <remarks></remarks>
    Private Function SaveRationData(ByVal CatalogID As Integer, ByRef RatData As Collection) As Integer
        On Error GoTo ErrorHandler

        ' An empty collection returns 0 at once. RatData is passed by reference and changed here:
        ' keys are added or rewritten, and it is cleared after a save. A missing RationName key, a
        ' blank name, or an existing CatalogID key (which makes the Add below raise) all reach the
        ' handler, which logs and returns 0 without saving.
        If RatData.Count = 0 Then Return 0

        'RationName required
        If RatData.Contains("RationName") = False Then GoTo ErrorHandler

        'Add Catalog Id & Change Client/Mill Refs
        RatData.Add(New iKeyValue("CatalogID", CatalogID.ToString), "CatalogID")
        Dim RationName As String = ""
        If RatData.Contains("RationName") Then RationName = CType(RatData("RationName"), iKeyValue).Value
        'Check if RationName is blank
        If RationName.ToString.Length = 0 Then GoTo ErrorHandler
        ' The adjusted name is written back into the collection so the RationName column receives
        ' it.
        RationName = Ration.NextRationName(RationName, CatalogID)
        CType(RatData("RationName"), iKeyValue).Value = RationName
        Dim ClientRef As String = "All"
        If RatData.Contains("ClientRef") Then ClientRef = CType(RatData("ClientRef"), iKeyValue).Value
        ' ClientRef defaults to All, is looked up by code or name in SetClients with All as the
        ' fallback, and is then written back or added. MillRef below follows the same steps
        ' against SetMills, so an unknown value in either ends up as All.
        ClientRef = Repository.ActiveRep.Database.DataValue("SELECT ClientRef FROM SetClients WHERE ClientRef='" & ClientRef.Replace("'", "''") & "' OR ClientName='" & ClientRef.Replace("'", "''") & "'", "All")
        If RatData.Contains("ClientRef") Then
            CType(RatData("ClientRef"), iKeyValue).Value = ClientRef
        Else
            RatData.Add(New iKeyValue("ClientRef", ClientRef), "ClientRef")
        End If
        Dim MillRef As String = "All"
        If RatData.Contains("MillRef") Then MillRef = CType(RatData("MillRef"), iKeyValue).Value
        MillRef = Repository.ActiveRep.Database.DataValue("SELECT MillRef FROM SetMills WHERE MillRef='" & MillRef.Replace("'", "''") & "' OR MillName='" & MillRef.Replace("'", "''") & "'", "All")
        If RatData.Contains("MillRef") Then
            CType(RatData("MillRef"), iKeyValue).Value = MillRef
        Else
            RatData.Add(New iKeyValue("MillRef", MillRef), "MillRef")
        End If

        'Build Ration Table
        Dim rDt As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatRations WHERE CatalogID=" & CatalogID.ToString & " AND RationName='" & RationName.ToString.Replace("'", "''") & "'")
        Dim rDR As System.Data.DataRow = rDt.Insert
        ' Values match columns by name without case and are converted by column type. Int32 and
        ' Decimal default to 0 and take the value only when IsNumeric accepts it. DateTime
        ' defaults to now and takes it only when IsDate does. Boolean defaults to False and String
        ' to empty, and columns of any other type stay unset.
        For Each col As System.Data.DataColumn In rDR.Table.Columns
            Select Case col.DataType.Name.ToString.ToUpper
                Case "INT32", "DECIMAL"
                    'Numeric
                    rDR(col.ColumnName) = 0
                    If RatData.Contains(col.ColumnName.ToUpper) Then
                        Dim r As iKeyValue = RatData(col.ColumnName)
                        ' A Decimal column given "12.5" stores 12.5, while "n/a" leaves the 0.
                        If IsNumeric(r.Value) Then
                            If col.DataType.Name.ToString.ToUpper = "INT32" Then
                                rDR(r.Key) = CInt(r.Value)
                            Else
                                rDR(r.Key) = CDec(r.Value)
                            End If
                        End If
                    End If
                Case "DATETIME"
                    'Date/Time
                    rDR(col.ColumnName) = Now
                    If RatData.Contains(col.ColumnName.ToUpper) Then
                        Dim r As iKeyValue = RatData(col.ColumnName)
                        If IsDate(r.Value) Then
                            rDR(r.Key) = CDate(r.Value)
                        End If
                    End If
                Case "BOOLEAN"
                    'Yes/No
                    rDR(col.ColumnName) = False
                    If RatData.Contains(col.ColumnName.ToUpper) Then
                        Dim r As iKeyValue = RatData(col.ColumnName)
                        ' CBool runs without a check, so text it cannot convert raises, and the
                        ' handler returns 0 with no row saved.
                        rDR(r.Key) = CBool(r.Value)
                    End If
                Case "STRING"
                    'Text/Memo
                    rDR(col.ColumnName) = ""
                    If RatData.Contains(col.ColumnName.ToUpper) Then
                        Dim r As iKeyValue = RatData(col.ColumnName)
                        rDR(r.Key) = r.Value
                    End If
            End Select
        Next

        ' Set after the loop so it overrides any RationID value supplied by the import.
        rDR("RationID") = -1
        rDt.Save()

        rDt.Dispose()
        rDt = Nothing

        RatData.Clear()

        ' The caller saves feeds only for a positive result; 0 comes back when no row matches.
        Return Repository.ActiveRep.Database.DataValue("SELECT RationID FROM RatRations WHERE CatalogID=" & CatalogID.ToString.Replace("'", "''") & " AND RationName='" & RationName.ToString.Replace("'", "''") & "' ORDER BY RationID DESC", 0)
ErrorHandler:
        Logging.LogError(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "." & Reflection.MethodBase.GetCurrentMethod.Name & " Line " & Err.Erl, Err.Number, Err.Description, True)
        Return 0
    End Function

    ''' <summary>
    ''' Saves Feed Data from a Ration Import into the database
    ''' </summary>
    ''' <param name="RatID">Ration ID</param>
    ''' <param name="FeedData">Key Value collection of feed data</param>
    ''' <returns>FeedRef</returns>
    ''' <remarks></remarks>
    Private Function SaveFeedData(ByVal RatID As Integer, ByRef FeedData As Collection) As String
        On Error GoTo ErrorHandler

        ' An empty collection returns Nothing. Like SaveRationData, this method changes and
        ' finally clears the caller's collection.
        If FeedData.Count = 0 Then Return Nothing

        'FeedName required
        If FeedData.Contains("FeedName") = False Then GoTo ErrorHandler

        Dim FeedName As String = ""
        ' A missing or blank FeedName sends control to the handler, which logs and returns an
        ' empty string without prompting or saving.
        If FeedData.Contains("FeedName") Then FeedName = CType(FeedData("FeedName"), iKeyValue).Value
        'Check if FeedName is blank
        If FeedName.ToString.Length = 0 Then GoTo ErrorHandler

        'Find or Create FeedID
        Dim FeedType As String = ""
        If FeedData.Contains("FeedType") Then FeedType = CType(FeedData("FeedType"), iKeyValue).Value
        Dim FeedID As Integer
        ' Names already in FeedCross skip the dialog. Otherwise the user picks a feed in
        ' frmFeedSelect, shown modally over mdiMain with the file's type and name.
        If FeedCross.Contains(FeedName.Trim.ToLower.Replace(" ", "")) Then
            FeedID = FeedCross(FeedName.Trim.ToLower.Replace(" ", ""))
        Else
            Dim f As New frmFeedSelect(FeedType, FeedName)
            Dim r As DialogResult = f.ShowDialog(mdiMain)
            ' Cancelling raises HaltImport, which ImportOtherRation checks right after this call.
            If r = Windows.Forms.DialogResult.Cancel Then
                HaltImport = True
                f.Dispose()
                f = Nothing
                Return ""
            End If
            FeedID = f.SelFeedID
            f.Dispose()
            f = Nothing
            ' Only a positive SelFeedID is cached, so a name left without a feed is asked about
            ' again next time. A FeedID of 0 finds no SetFeeds row below.
            If FeedID > 0 Then
                FeedCross.Add(FeedID, FeedName.Trim.ToLower.Replace(" ", ""))
            End If
        End If

        'Get Feed Information from SetFeeds table to supply default values
        Dim DV As DataView = Repository.ActiveRep.Database.DataView("SELECT * FROM SetFeeds WHERE FeedID=" & FeedID)
        Dim FeedRef As String = ""
        If DV.Count > 0 Then FeedRef = DV(0).Item("FeedRef")

        ' When the file data already carries a RationID or FeedRef key, Add raises and the handler
        ' returns "". FeedRef is empty when no SetFeeds row was found.
        FeedData.Add(New iKeyValue("RationID", RatID.ToString), "RationID")
        FeedData.Add(New iKeyValue("FeedRef", FeedRef), "FeedRef")

        'Fix Client and Mill Refs
        Dim ClientRef As String = "All"
        If FeedData.Contains("ClientRef") Then ClientRef = CType(FeedData("ClientRef"), iKeyValue).Value
        ' Resolved as in SaveRationData, falling back to All.
        ClientRef = Repository.ActiveRep.Database.DataValue("SELECT ClientRef FROM SetClients WHERE ClientRef='" & ClientRef.Replace("'", "''") & "' OR ClientName='" & ClientRef.Replace("'", "''") & "'", "All")
        If FeedData.Contains("ClientRef") Then
            CType(FeedData("ClientRef"), iKeyValue).Value = ClientRef
        Else
            FeedData.Add(New iKeyValue("ClientRef", ClientRef), "ClientRef")
        End If
        Dim MillRef As String = "All"
        If FeedData.Contains("MillRef") Then MillRef = CType(FeedData("MillRef"), iKeyValue).Value
        MillRef = Repository.ActiveRep.Database.DataValue("SELECT MillRef FROM SetMills WHERE MillRef='" & MillRef.Replace("'", "''") & "' OR MillName='" & MillRef.Replace("'", "''") & "'", "All")
        If FeedData.Contains("MillRef") Then
            CType(FeedData("MillRef"), iKeyValue).Value = MillRef
        Else
            FeedData.Add(New iKeyValue("MillRef", MillRef), "MillRef")
        End If

        'Build Feed Table
        Dim rDt As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatFeeds WHERE RationID=" & RatID.ToString & " AND FeedName='" & FeedName.ToString.Replace("'", "''") & "'")
        Dim rDR As System.Data.DataRow = rDt.Insert
        ' Filled as in SaveRationData, with one difference: a column the file does not name takes
        ' the SetFeeds value of the same column when that row and column exist. A value that is
        ' present but fails IsNumeric or IsDate keeps the 0 or the current time and does not fall
        ' back. For example, a Decimal column the file omits, holding 18 in SetFeeds, gets 18.
        For Each col As System.Data.DataColumn In rDR.Table.Columns
            Select Case col.DataType.Name.ToString.ToUpper
                Case "INT32", "DECIMAL"
                    'Numeric
                    rDR(col.ColumnName) = 0
                    If FeedData.Contains(col.ColumnName.ToUpper) Then
                        Dim r As iKeyValue = FeedData(col.ColumnName)
                        If IsNumeric(r.Value) Then
                            If col.DataType.Name.ToString.ToUpper = "INT32" Then
                                rDR(r.Key) = CInt(r.Value)
                            Else
                                rDR(r.Key) = CDec(r.Value)
                            End If
                        End If
                    Else
                        'Collection doesn't contain this value so get the value from SetFeeds table
                        If DV.Count > 0 And DV.Table.Columns.Contains(col.ColumnName) Then rDR(col.ColumnName) = DV(0).Item(col.ColumnName)
                    End If
                Case "DATETIME"
                    'Date/Time
                    rDR(col.ColumnName) = Now
                    If FeedData.Contains(col.ColumnName.ToUpper) Then
                        Dim r As iKeyValue = FeedData(col.ColumnName)
                        If IsDate(r.Value) Then
                            rDR(r.Key) = CDate(r.Value)
                        End If
                    Else
                        'Collection doesn't contain this value so get the value from SetFeeds table
                        If DV.Count > 0 And DV.Table.Columns.Contains(col.ColumnName) Then rDR(col.ColumnName) = DV(0).Item(col.ColumnName)
                    End If
                Case "BOOLEAN"
                    'Yes/No
                    rDR(col.ColumnName) = False
                    If FeedData.Contains(col.ColumnName.ToUpper) Then
                        Dim r As iKeyValue = FeedData(col.ColumnName)
                        ' As for rations, unconvertible text raises and ends this feed in the
                        ' handler.
                        rDR(r.Key) = CBool(r.Value)
                    Else
                        'Collection doesn't contain this value so get the value from SetFeeds table
                        If DV.Count > 0 And DV.Table.Columns.Contains(col.ColumnName) Then rDR(col.ColumnName) = DV(0).Item(col.ColumnName)
                    End If
                Case "STRING"
                    'Text/Memo
                    rDR(col.ColumnName) = ""
                    If FeedData.Contains(col.ColumnName.ToUpper) Then
                        Dim r As iKeyValue = FeedData(col.ColumnName)
                        rDR(r.Key) = r.Value
                    Else
                        'Collection doesn't contain this value so get the value from SetFeeds table
                        If DV.Count > 0 And DV.Table.Columns.Contains(col.ColumnName) Then rDR(col.ColumnName) = DV(0).Item(col.ColumnName)
                    End If
            End Select
        Next

        DV.Dispose()
        DV = Nothing

        ' The FeedRef written during the loop is passed through NextFeedRef with the ration ID
        ' just before the save.
        rDR("FeedRef") = Feed.NextFeedRef(rDR("FeedRef"), eFieldSource.Ration, RatID)
        rDR("FeedID") = -1
        rDt.Save()

        rDt.Dispose()
        rDt = Nothing

        FeedData.Clear()

        ' Returns the SetFeeds ref read earlier. ImportOtherRation does not use the return value.
        Return FeedRef
ErrorHandler:
        Logging.LogError(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "." & Reflection.MethodBase.GetCurrentMethod.Name & " Line " & Err.Erl, Err.Number, Err.Description, True)
        Return ""
    End Function
End Module

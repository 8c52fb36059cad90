''' <summary>
''' Holds the feed records for the master feed list (SetFeeds), for one mix (MixFeeds) or for one
''' ration (RatFeeds), depending on the field source. Each bound row is wrapped in a FeedRec and
''' kept in Feeds, and Update turns Feeds into three iFeedRec lists (balance, data, display) for
''' callers. Mixes form a tree: a header record has FeedMixed set, and its members point to the
''' header's FeedRef through their MixRef. Load, Add, GetMixFeeds, ShowMix, UnMix and MaxFeedOrder
''' all follow that MixRef-to-FeedRef link. Load must run first, since it assigns the binding that
''' Save, Add, Mix and Dispose use; edits then call Update and usually raise Calculate.
''' </summary>
Friend Class FeedInt

    ''' <summary>
    ''' Chooses which Load branch runs and how Update filters the display list. Dispose sets it to
    ''' All, which no Load branch handles.
    ''' </summary>
    Private _tbSource As eFieldSource = eFieldSource.Feed
    Private _dbTable As String = "SetFeeds"
    Private _dbBind As intDataBind = Nothing
    Private _UOMInt As UOMInt
    ''' <summary>
    ''' The first constructor overwrites this with its argument. When that argument is Nothing, Load
    ''' adds no FeedSource condition and returns feeds of every source.
    ''' </summary>
    Private _FeedSource As iFeedSource = FeedSources("User")
    ''' <summary>
    ''' -1 means no ration. Save replaces it with a real id, and CopyRecord and CopyFeed write it
    ''' into copied rows.
    ''' </summary>
    Private _RationID As Integer = -1
    Private _MixID As Integer = -1
    ''' <summary>
    ''' "-1" marks the top level, outside any mix. In the data, top-level rows carry an empty
    ''' MixRef, so Update and MaxFeedOrder treat "-1" as matching "".
    ''' </summary>
    Private _MixRef As String = "-1"
    ''' <summary>
    ''' Stack of MixRef values that ShowMix pushes and CloseMix pops, so nested mixes can be left
    ''' one level at a time in reverse order.
    ''' </summary>
    Private _retMixRef As New List(Of String)

    ''' <summary>
    ''' When True, every Update finishes by calling ShowUnMixed, so the flat list of non-mixed feeds
    ''' replaces the context-filtered display list.
    ''' </summary>
    Friend _shwUnMixed As Boolean = False
    ''' <summary>
    ''' Every record loaded or added, including deleted ones unless Delete was forced. The
    ''' projections below skip records whose IsAvailable is False.
    ''' </summary>
    Friend Feeds As New List(Of FeedRec)
    ''' <summary>
    ''' The three lists are replaced with new List objects on each Update, so a caller holding an
    ''' older list reference will not see later changes.
    ''' </summary>
    Friend FeedDataValues As New List(Of iFeedRec)
    Friend FeedDispValues As New List(Of iFeedRec)
    Friend FeedBalnValues As New List(Of iFeedRec)

    ''' <summary>
    ''' Builds the master feed list from the global AmountUOM, EnergyUOM and BulkUOM, then loads
    ''' straight away.
    ''' </summary>
    Friend Sub New(Optional ByVal iFeedSource As iFeedSource = Nothing, Optional ByVal iSQLFilter As String = "")

        _tbSource = eFieldSource.Feed
        _dbTable = "SetFeeds"
        _UOMInt = New UOMInt(AmountUOM, EnergyUOM, BulkUOM)
        _FeedSource = iFeedSource

        Load(iSQLFilter)

    End Sub

    ''' <summary>
    ''' Any source other than Mix gets RatFeeds here. iUOMInt is a class reference, so this instance
    ''' shares the caller's UOMInt object.
    ''' </summary>
    Friend Sub New(ByVal iTableSource As eFieldSource, ByRef iUOMInt As UOMInt, Optional ByVal iRationID As Integer = -1, Optional ByVal iMixID As Integer = -1, Optional ByVal iMixRef As String = "-1", Optional ByVal iSQLFilter As String = "")

        _tbSource = iTableSource
        If _tbSource = eFieldSource.Mix Then
            _dbTable = "MixFeeds"
        Else
            _dbTable = "RatFeeds"
        End If
        _UOMInt = iUOMInt
        _RationID = iRationID
        _MixID = iMixID
        _MixRef = iMixRef

        ' The ids and MixRef are assigned above because Load builds its queries and FeedRecs from
        ' them.
        Load(iSQLFilter)

    End Sub

    ''' <summary>
    ''' Leaves the instance unusable: _retMixRef and _dbBind become Nothing. It also expects Load to
    ''' have assigned _dbBind, because Dispose is called on it directly.
    ''' </summary>
    Friend Sub Dispose()

        _tbSource = eFieldSource.All
        _UOMInt = Nothing
        _FeedSource = Nothing
        _retMixRef.Clear()
        _retMixRef = Nothing
        Feeds.Clear()
        FeedDataValues.Clear()
        FeedDispValues.Clear()
        FeedBalnValues.Clear()
        _dbBind.Dispose()
        _dbBind = Nothing

    End Sub

    ''' <summary>
    ''' Exposes the binding so callers can reach the same data view the FeedRecs were built from.
    ''' </summary>
    Friend Function Bind() As intDataBind
        Return _dbBind
    End Function

    ''' <summary>
    ''' Feeds is not cleared here, so each call appends the rows it reads to whatever Feeds already
    ''' holds.
    ''' </summary>
    Friend Function Load(Optional ByVal SQLFilter As String = "") As Boolean

        ' On any error the handler logs and returns False, and Feeds keeps whatever records were
        ' added before the failure.
        On Error GoTo ErrorHandler

        'Load Data Bind
        Select Case _tbSource
            ' The first condition gets WHERE and later ones get AND. For example, with a client
            ' list and source User the clause becomes " WHERE (ClientRef ...) AND
            ' FeedSource='User'". Rows whose ClientRef or MillRef is null, empty or 'All' always
            ' pass.
            Case eFieldSource.Feed

                Dim sql As String = ""
                If ClientObj.Clients.List(True).Length > 0 Then
                    sql += IIf(sql.Length > 0, " AND ", " WHERE ") & "(ClientRef IS NULL OR ClientRef='' OR ClientRef='All' OR ClientRef IN (" & ClientObj.Clients.List(True) & "))"
                End If
                If MillObj.Mills.List(True).Length > 0 Then
                    sql += IIf(sql.Length > 0, " AND ", " WHERE ") & "(MillRef IS NULL OR MillRef='' OR MillRef='All' OR MillRef IN (" & MillObj.Mills.List(True) & "))"
                End If
                If _FeedSource IsNot Nothing Then
                    sql += IIf(sql.Length > 0, " AND ", " WHERE ") & "FeedSource='" & _FeedSource.SourceName.Replace("'", "''") & "'"
                End If
                ' SQLFilter is appended as raw SQL text, after the client, mill and source
                ' conditions.
                If SQLFilter.Length > 0 Then
                    sql += IIf(sql.Length > 0, " AND ", " WHERE ") & SQLFilter
                End If

                _dbBind = ActiveRep.Database.DataBind("SELECT * FROM SetFeeds " & sql & " ORDER BY FeedName")

                ' Master feeds take the instance's ration, mix and MixRef context rather than
                ' values from the row.
                For Each dv As DataRowView In _dbBind.DataView
                    Feeds.Add(New FeedRec(dv, _UOMInt, _RationID, _MixID, _MixRef))
                Next

            Case eFieldSource.Mix

                ' If MixID is -1 and a filter is given, the filter replaces the MixID condition.
                ' With no filter the query asks for MixID = -1.
                Dim sql As String = " WHERE MixID = " & _MixID
                If _MixID = -1 And SQLFilter.Length > 0 Then
                    sql = " WHERE " & SQLFilter
                End If

                Dim dataviews As New List(Of DataRowView)
                ' The blank MixRef column gives rows of this mix an empty MixRef. Rows of nested
                ' mixes appended later carry their parent's FeedRef as MixRef instead.
                _dbBind = ActiveRep.Database.DataBind("SELECT *, '' AS MixRef FROM MixFeeds " & sql & " ORDER BY FeedOrder, FeedName")
                For Each dv As DataRowView In _dbBind.DataView
                    dataviews.Add(dv)
                Next

                ' Each pass wraps rows from index i onward until it meets a mixed row that has a
                ' FeedRef. It then appends that sub-mix's rows to the end of dataviews and starts
                ' another pass. For example, with rows A, M1 (mixed), B, where M1 holds C and D:
                ' pass one adds A and M1 and appends C and D; pass two adds B, C and D and ends.
                Dim continueLoop As Boolean = True
                Dim i As Integer = -1
                Dim it As String
                Do
                    continueLoop = True
                    it = ""
                    ' Moves past the mixed row that stopped the previous pass, so no row is
                    ' wrapped twice.
                    i += 1
                    If i <= dataviews.Count - 1 Then
                        For x As Integer = i To dataviews.Count - 1
                            ' MixID and MixRef come from the row itself, so nested members keep
                            ' their own mix id and their parent's FeedRef.
                            Feeds.Add(New FeedRec(dataviews(x), _UOMInt, _RationID, dataviews(x).Item("MixID"), dataviews(x).Item("MixRef")))
                            ' The DBNull checks come first because using a null FeedMixed as a
                            ' Boolean on the next line would raise a conversion error.
                            If Not IsDBNull(dataviews(x).Item("FeedMixed")) And Not IsDBNull(dataviews(x).Item("FeedRef")) Then
                                If dataviews(x).Item("FeedMixed") And dataviews(x).Item("FeedRef").ToString.Length > 0 Then
                                    i = x
                                    it = dataviews(x).Item("FeedRef")
                                    Exit For
                                End If
                            End If
                        Next
                    End If

                    If it.Length > 0 Then

                        ' A FeedRef can match several MixMixes rows, and the members of each are
                        ' appended. If none match, nothing is appended and the next pass simply
                        ' continues.
                        For Each dm As DataRowView In ActiveRep.Database.DataView("SELECT MixID FROM MixMixes WHERE FeedRef = '" & it.Replace("'", "''") & "'")
                            For Each dv As DataRowView In ActiveRep.Database.DataView("SELECT *,'" & it.Replace("'", "''") & "' AS MixRef FROM MixFeeds WHERE MixID = " & dm.Item("MixID") & " ORDER BY FeedOrder, FeedName")
                                dataviews.Add(dv)
                            Next
                        Next
                        ' Setting False repeats the loop. Only a pass that finds no mixed row
                        ' leaves continueLoop True and ends the walk.
                        continueLoop = False

                    End If

                Loop While continueLoop = False

            Case eFieldSource.Ration

                ' Limits to the ration and, when a mix is open, to that mix's members. If RationID
                ' is -1 and a filter is given, the filter replaces both conditions.
                Dim sql As String = " WHERE RationID = " & _RationID
                If _MixRef <> "-1" Then
                    sql &= " AND MixRef='" & _MixRef.Replace("'", "''") & "'"
                End If
                If _RationID = -1 And SQLFilter.Length > 0 Then
                    sql = " WHERE " & SQLFilter
                End If

                _dbBind = ActiveRep.Database.DataBind("SELECT * FROM RatFeeds " & sql & " ORDER BY FeedOrder, FeedName")

                For Each dv As DataRowView In _dbBind.DataView
                    ' Concatenating with "" turns a DBNull MixRef into an empty string, which
                    ' marks top-level ration rows.
                    Feeds.Add(New FeedRec(dv, _UOMInt, _RationID, _MixID, "" & dv("MixRef")))
                Next

        End Select

        ' Rebuilds the three projections so they reflect the records just loaded.
        Update()

        Return True

Exit Function
ErrorHandler:
        LogError("FeedInt.Load Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' A non-default id that differs from the current one replaces it, and -1 keeps the current id.
    ''' For example, a new ration saved as Save(42) sets RationID 42 on every record before the
    ''' binding is written.
    ''' </summary>
    Friend Function Save(Optional ByVal iRationID As Integer = -1, Optional ByVal iMixID As Integer = -1) As Boolean

        On Error GoTo ErrorHandler

        If iRationID <> -1 And (_RationID = -1 Or _RationID <> iRationID) Then
            _RationID = iRationID
        End If
        If iMixID <> -1 And (_MixID = -1 Or _MixID <> iMixID) Then
            _MixID = iMixID
        End If

        ' Pushes the current ids into each record so rows created before the ids were known are
        ' written with them.
        For Each f As FeedRec In Feeds
            f.Update(_RationID, _MixID)
        Next

        'Save Data Bind
        _dbBind.Save()

        Return True

Exit Function
ErrorHandler:
        LogError("FeedInt.Save Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' Linear search returning the first record whose FeedRef matches, whether or not it is
    ''' available. Returns Nothing when there is no match.
    ''' </summary>
    Friend Function Feed(ByVal FeedRef As String) As FeedRec

        On Error GoTo ErrorHandler

        Dim eFeed As FeedRec = Nothing

        For Each ueFeed As FeedRec In Feeds
            If ueFeed("FeedRef").DataValue = FeedRef Then
                eFeed = ueFeed
                Exit For
            End If
        Next

        Return eFeed

Exit Function
ErrorHandler:
        LogError("FeedInt.Feed Line " & Err.Erl, Err.Number, Err.Description, True)
        Return Nothing

    End Function

    Friend Function Add(Optional ByVal FieldSource As eFieldSource = eFieldSource.Feed, Optional ByVal FeedSource As String = "Standard") As Boolean

        On Error GoTo ErrorHandler

        Dim sql As String = ""
        Dim MixIDList As String = ""

        ' The dialog returns ids that carry a one-letter prefix: "M" marks a MixMixes id and any
        ' other letter marks a SetFeeds id. The prefix is dropped. For example, "F12" and "M3"
        ' give sql "12" and MixIDList "3".
        Dim sf As New frmFeedsSelect(FieldSource, FeedSource, True)
        sf.ShowDialog(My.Forms.mdiMain)
        For i As Integer = 0 To sf.FeedIDList.Count - 1
            If sf.FeedIDList(i).ToString.StartsWith("M") Then
                MixIDList += IIf(MixIDList.Length > 0, ",", "") & (sf.FeedIDList(i).ToString.Substring(1))
            Else
                sql += IIf(sql.Length > 0, ",", "") & (sf.FeedIDList(i).ToString.Substring(1))
            End If
        Next
        sf.Dispose()
        sf = Nothing

        ' Nothing chosen or the dialog cancelled: returns False without touching Feeds.
        If sql.ToString.Length = 0 And MixIDList.ToString.Length = 0 Then
            Return False
        End If

        My.Forms.mdiMain.Cursor = Cursors.WaitCursor

        If sql.Length > 0 Then
            For Each dv As DataRowView In ActiveRep.Database.DataView("SELECT * FROM SetFeeds" & IIf(sql.ToString.Length > 0, " WHERE FeedID IN (" & sql & ")", ""))

                ' AddNew opens a pending row in the bound view. EndEdit below commits it, so Save
                ' can later write it to the table.
                Dim drFeed As DataRowView = _dbBind.DataView.AddNew
                Dim nFeed As FeedRec = New FeedRec(drFeed, _UOMInt, _RationID, _MixID, _MixRef)

                ' The record joins Feeds only when CopyRecord reports success. FeedOrder, MixID
                ' and MixRef are still set afterward, because CopyRecord skips FeedOrder.
                If CopyRecord(dv, nFeed, False, True) Then
                    Feeds.Add(nFeed)
                End If
                ' Puts the new feed after the highest order in the current mix. For example,
                ' existing orders 1, 2 and 5 give 6.
                nFeed("FeedOrder").DataValue = MaxFeedOrder(_MixRef) + 1
                nFeed("MixID").DataValue = _MixID
                ' Inside an open mix the new feed is linked to it. At the top level the MixRef
                ' that CopyRecord set is kept.
                If _MixRef <> "-1" Then
                    nFeed("MixRef").DataValue = _MixRef
                End If

                drFeed.EndEdit()

            Next

            Update()
        End If

        If MixIDList.Length > 0 Then

            Dim dvMixes As DataView = ActiveRep.Database.DataView("SELECT * FROM MixMixes" & IIf(MixIDList.ToString.Length > 0, " WHERE MixID IN (" & MixIDList & ")", ""))

            For Each mixrec As DataRowView In dvMixes

                Dim mFeeds As New List(Of FeedRec)
                Dim mFeedRec As FeedRec

                mFeeds.Clear()
                ' Header row for the chosen mix. CopyRecord is told FeedMixed True, but the
                ' source's own FeedMixed column overrides that when present.
                Dim drMix As DataRowView = _dbBind.DataView.AddNew
                mFeedRec = New FeedRec(drMix, _UOMInt, _RationID, _MixID, _MixRef)
                ' Keeps the header, because mFeedRec is reused below for each member and the
                ' header is needed for the final Calculate.
                Dim mHeadRec As FeedRec = mFeedRec
                If CopyRecord(mixrec, mFeedRec, True, True) Then

                    mFeedRec("FeedOrder").DataValue = MaxFeedOrder(_MixRef) + 1
                    mFeedRec("MixID").DataValue = _MixID
                    If _MixRef <> "-1" Then
                        mFeedRec("MixRef").DataValue = _MixRef
                    End If

                    drMix.EndEdit()

                    Feeds.Add(mFeedRec)

                    ' Members get the header's FeedRef as MixRef. That FeedRef may carry a suffix
                    ' from NewFeedRef, so the members link to this copy rather than to an earlier
                    ' one.
                    Dim dvMix As DataView = ActiveRep.Database.DataView("SELECT *, '" & mFeedRec("FeedRef").DataValue.Replace("'", "''") & "' AS MixRef FROM MixFeeds WHERE MixID = " & mixrec("MixID") & " ORDER BY FeedOrder, FeedName")
                    Dim dataviews As New List(Of DataRowView)
                    dataviews.Clear()
                    For Each dv As DataRowView In dvMix
                        dataviews.Add(dv)
                    Next
                    dvMix.Dispose()
                    dvMix = Nothing

                    ' Same walk as in Load, with two differences: members are also collected in
                    ' mFeeds for recalculation, and in a ration each member is copied into a new
                    ' bound RatFeeds row.
                    Dim continueLoop As Boolean = True
                    Dim i As Integer = -1
                    Dim isMixed As Boolean
                    Dim it As String
                    Do
                        continueLoop = True
                        isMixed = False
                        it = ""
                        i += 1
                        If i <= dataviews.Count - 1 Then
                            For x As Integer = i To dataviews.Count - 1
                                ' Holds the FeedRef of the last row examined. It is used only when
                                ' that row is a mixed row that stopped the pass.
                                it = dataviews(x).Item("FeedRef")
                                ' In a ration, each member becomes a new RatFeeds row that keeps
                                ' its source FeedOrder. Otherwise the FeedRec wraps the fetched
                                ' MixFeeds row directly and nothing is added to _dbBind.
                                If _tbSource = eFieldSource.Ration Then
                                    Dim drRatix As DataRowView = _dbBind.DataView.AddNew
                                    mFeedRec = New FeedRec(drRatix, _UOMInt, _RationID, dataviews(x).Item("MixID"), dataviews(x).Item("MixRef"))
                                    CopyRecord(dataviews(x), mFeedRec, True, True)
                                    mFeedRec("FeedOrder").DataValue = dataviews(x).Item("FeedOrder")
                                    drRatix.EndEdit()
                                Else
                                    mFeedRec = New FeedRec(dataviews(x), _UOMInt, _RationID, dataviews(x).Item("MixID"), dataviews(x).Item("MixRef"))
                                End If
                                Feeds.Add(mFeedRec)
                                mFeeds.Add(mFeedRec)
                                If Not IsDBNull(dataviews(x).Item("FeedMixed")) And Not IsDBNull(dataviews(x).Item("FeedRef")) Then
                                    If dataviews(x).Item("FeedMixed") And dataviews(x).Item("FeedRef").ToString.Length > 0 Then
                                        i = x
                                        isMixed = True
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                        If isMixed And it.Length > 0 Then
                            For Each dm As DataRowView In ActiveRep.Database.DataView("SELECT MixID FROM MixMixes WHERE FeedRef = '" & it.Replace("'", "''") & "'")
                                ' Sub-mix members take their MixRef from the source row's FeedRef.
                                For Each dv As DataRowView In ActiveRep.Database.DataView("SELECT *, '" & dataviews(i).Item("FeedRef").ToString.Replace("'", "''") & "' AS MixRef FROM MixFeeds WHERE MixID = " & dm.Item("MixID") & " ORDER BY FeedOrder, FeedName")
                                    dataviews.Add(dv)
                                Next
                            Next
                            continueLoop = False
                        End If
                    Loop While continueLoop = False

                End If

                ' Runs once per mix even when the header copy failed, so the display lists are
                ' refreshed each time.
                Update()

                'Recalculate Feed Costing / Limits
                For Each fRec As FeedRec In mFeeds
                    ' Each member triggers a recalculation with its DMAmt field, and then the
                    ' header triggers one with no field.
                    RaiseEvent Calculate(fRec, fRec("DMAmt"))
                Next
                RaiseEvent Calculate(mHeadRec, Nothing)

            Next

        End If

        ' The error handler resets the cursor as well, so both exits leave it at default.
        My.Forms.mdiMain.Cursor = Cursors.Default

        Return True

Exit Function
ErrorHandler:
        My.Forms.mdiMain.Cursor = Cursors.Default
        LogError("FeedInt.Add Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' Overwrites the given record in place from a chosen SetFeeds row, so it keeps its bound row
    ''' and its FeedOrder. Each early Exit Function returns the default False.
    ''' </summary>
    Friend Function Swap(ByRef Feed As FeedRec) As Boolean

        On Error GoTo ErrorHandler

        If Feed IsNot Nothing Then

            ' The dialog is seeded with the current feed's type and name.
            Dim SelFrm As New frmFeedSelect(Feed("FeedType").DataValue, Feed("FeedName").DispValue)
            Dim dr As DialogResult = SelFrm.ShowDialog(My.Forms.mdiMain)
            If dr = DialogResult.Cancel Then
                SelFrm.Dispose()
                SelFrm = Nothing
                Exit Function
            End If
            Dim selRatFeedID As Integer = SelFrm.SelFeedID
            SelFrm.Dispose()
            SelFrm = Nothing
            ' A non-positive id means nothing usable was picked, so the swap ends with False.
            If selRatFeedID <= 0 Then
                Exit Function
            End If

            Dim selRatFeed As DataView = ActiveRep.Database.DataView("SELECT * FROM SetFeeds WHERE FeedID=" & selRatFeedID)
            If selRatFeed.Count = 0 Then
                Exit Function
            End If

            ' DefaultValues False means fields with no SetFeeds column keep their current values.
            ' Fields whose source value is null still get type defaults, and FeedRef is renewed
            ' through NewFeedRef.
            CopyRecord(selRatFeed(0), Feed, False, False)
            Update()

            selRatFeed.Dispose()
            selRatFeed = Nothing

        End If

        Return True

Exit Function
ErrorHandler:
        LogError("FeedInt.Swap Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' For a mix header, all members are handled too, including members of nested mixes. For a
    ''' plain feed GetMixFeeds returns an empty list. With Force the records leave Feeds; otherwise
    ''' they stay and are only passed to their Delete method.
    ''' </summary>
    Friend Function Delete(ByRef Feed As FeedRec, Optional ByVal Force As Boolean = False, Optional ByVal CallRecalc As Boolean = True) As Boolean

        On Error GoTo ErrorHandler

        If Feed IsNot Nothing Then
            Dim mFeeds As List(Of FeedRec) = GetMixFeeds(Feed, True, False)
            If mFeeds IsNot Nothing Then
                For Each mFeed As FeedRec In mFeeds
                    If Force Then
                        Feeds.Remove(mFeed)
                    End If
                    ' Member rows get Delete only in a ration. In a mix their records are at most
                    ' removed from Feeds.
                    If _tbSource = eFieldSource.Ration Then
                        mFeed.Delete(Force)
                    End If
                Next
            End If

            If Force Then
                Feeds.Remove(Feed)
            End If
            Feed.Delete(Force)
            Update()

            If CallRecalc Then
                ' A Calculate with no record and no field follows the delete. UnMix passes
                ' CallRecalc False to skip it.
                RaiseEvent Calculate(Nothing, Nothing)
            End If
        End If

        Return True

Exit Function
ErrorHandler:
        LogError("FeedInt.Delete Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' Returns True, or False after logging. The balance and data lists take every available
    ''' record, while the display list follows the current view.
    ''' </summary>
    Friend Function Update()

        On Error GoTo ErrorHandler

        'Feed Balancing Values
        FeedBalnValues = New List(Of iFeedRec)
        ' The balance and data lists are built in the same pass over Feeds and differ only in the
        ' property each iFeedRec exposes.
        For Each Feed As FeedRec In Feeds
            If Feed.IsAvailable Then
                FeedBalnValues.Add(New iFeedRec(Feed, ePropertyName.BalnValue))
            End If
        Next

        'Feed Data Values
        FeedDataValues = New List(Of iFeedRec)
        For Each Feed As FeedRec In Feeds
            If Feed.IsAvailable Then
                FeedDataValues.Add(New iFeedRec(Feed, ePropertyName.DataValue))
            End If
        Next

        'Display Values
        FeedDispValues = New List(Of iFeedRec)
        For Each Feed As FeedRec In Feeds

            If Feed.IsAvailable Then
                Dim FeedOK As Boolean = True
                Dim MixRefOK As String = ""
                ' "-1" is mapped to "" so the top level of a ration shows records with an empty
                ' MixRef. For example, a record with MixRef "Mix A" stays hidden until
                ' ShowMix("Mix A").
                If _MixRef <> "-1" Then
                    MixRefOK = _MixRef
                End If
                If _tbSource = eFieldSource.Ration Then
                    FeedOK = (Feed("MixRef").DataValue = MixRefOK)
                End If
                ' A mix shows only rows whose MixID is this mix's id. Members of nested mixes
                ' carry their sub-mix id and are hidden.
                If _tbSource = eFieldSource.Mix Then
                    FeedOK = (Feed("MixID").DataValue = _MixID)
                End If
                If FeedOK Then
                    FeedDispValues.Add(New iFeedRec(Feed, ePropertyName.DispValue))
                End If
            End If

        Next

        ' This step runs last, so the unmixed view replaces the filtered list just built.
        If _shwUnMixed Then
            ShowUnMixed()
        End If

        Return True

Exit Function
ErrorHandler:
        LogError("FeedInt.Update Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' Reorders only the display list, by the DispValue of one field. Each early Exit Function
    ''' returns False.
    ''' </summary>
    Friend Function Sort(Optional ByVal SortField As String = "FeedOrder", Optional ByVal SortOrder As System.ComponentModel.ListSortDirection = System.ComponentModel.ListSortDirection.Ascending) As Boolean

        On Error GoTo ErrorHandler

        ' With no records there is nothing to sort, and it returns False.
        If FeedDispValues.Count = 0 Then
            Exit Function
        End If

        ' Only the first record's field set is checked. A record lacking the field raises an error
        ' and the handler returns False.
        If Not FeedDispValues(0)._FeedRec.Fields.Contains(SortField) Then
            Exit Function
        End If

        Dim la As List(Of iFeedRec)
        Dim al As ArrayList

        ' la is the same List object as FeedDispValues, so the removals below empty it before it
        ' is replaced by lo.
        la = FeedDispValues
        al = New ArrayList()

        For Each ifr As iFeedRec In la
            al.Add(ifr._FeedRec(SortField).DispValue)
        Next

        ' ArrayList.Sort compares the values themselves, so values of mixed types raise an error
        ' and the handler returns False.
        al.Sort()

        Dim lo As New List(Of iFeedRec)
        If SortOrder = System.ComponentModel.ListSortDirection.Descending Then
            For i As Integer = al.Count - 1 To 0 Step -1
                Dim eifr As iFeedRec = Nothing
                For Each ifr As iFeedRec In la
                    If ifr._FeedRec(SortField).DispValue = al.Item(i) Then
                        eifr = ifr
                        Exit For
                    End If
                Next
                lo.Add(eifr)
                la.Remove(eifr)
            Next
        Else

            ' For each sorted value, the first remaining record with that value is moved to the
            ' result, so ties keep their original order. For example, values B, A, B give A, then
            ' the first B, then the second B.
            For i As Integer = 0 To al.Count - 1
                Dim eifr As iFeedRec = Nothing
                For Each ifr As iFeedRec In la
                    If ifr._FeedRec(SortField).DispValue = al.Item(i) Then
                        eifr = ifr
                        Exit For
                    End If
                Next
                lo.Add(eifr)
                la.Remove(eifr)
            Next
        End If


        FeedDispValues = lo

        Return True

Exit Function
ErrorHandler:
        LogError("FeedInt.Sort Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' Opens a nested mix: the display list shows only that mix's available members, and the
    ''' current MixRef is pushed onto _retMixRef. Update is not called here, so the unmixed flag
    ''' does not apply to this list.
    ''' </summary>
    Friend Function ShowMix(ByVal MixRef As String) As Boolean

        On Error GoTo ErrorHandler

        'Show Only Mix
        FeedDispValues = New List(Of iFeedRec)
        For Each Feed As FeedRec In Feeds
            If Feed.IsAvailable And Feed("MixRef").DataValue = MixRef Then
                FeedDispValues.Add(New iFeedRec(Feed, ePropertyName.DispValue))
            End If
        Next

        'Add current MixRef to retMixRef list
        _retMixRef.Add(_MixRef)
        ' From here, Update, MaxFeedOrder, Add and Mix work inside this mix until CloseMix
        ' restores the previous value.
        _MixRef = MixRef

        Return True

Exit Function
ErrorHandler:
        LogError("FeedInt.ShowMix Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' Pops the last pushed MixRef and rebuilds the display lists for it. With an empty stack the
    ''' index is -1, so the handler logs and returns False.
    ''' </summary>
    Friend Function CloseMix() As Boolean

        On Error GoTo ErrorHandler

        _MixRef = _retMixRef(_retMixRef.Count - 1)
        _retMixRef.RemoveAt(_retMixRef.Count - 1)
        Update()
        Return True

Exit Function
ErrorHandler:
        LogError("FeedInt.CloseMix Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' Groups the given records under a new header record. Each member's concentration is its share
    ''' of the group total times 100. For example, DMAmt 3 and 1 give a total of 4, so DMCon is 75
    ''' and 25.
    ''' </summary>
    Friend Function Mix(ByRef FeedRecs As List(Of FeedRec), ByVal MixRef As String, ByVal MixName As String, ByVal FeedType As String, ByVal FeedClass As String) As Boolean

        On Error GoTo ErrorHandler

        'Make New Feed Rec
        Dim ttDMAmt As Decimal = 0
        Dim ttAsFedAmt As Decimal = 0
        ' Makes the new mix's reference unique among available records. For example, "Mix" becomes
        ' "Mix 1" when "Mix" is already in use.
        MixRef = NewFeedRef(MixRef)
        For Each miRec As FeedRec In FeedRecs
            ttDMAmt += miRec("DMAmt").DataValue
            ttAsFedAmt += miRec("AsFedAmt").DataValue
        Next
        For Each miRec As FeedRec In FeedRecs
            miRec("MixRef").DataValue = MixRef
            If ttDMAmt > 0 Then
                miRec("DMCon").DataValue = (miRec("DMAmt").DataValue / ttDMAmt) * 100
            Else
                ' When the total is zero the shares are split evenly. For example, two members
                ' each get 50.
                miRec("DMCon").DataValue = 100 / FeedRecs.Count
            End If
            If ttAsFedAmt > 0 Then
                miRec("AsFedCon").DataValue = (miRec("AsFedAmt").DataValue / ttAsFedAmt) * 100
            Else
                miRec("AsFedCon").DataValue = 100 / FeedRecs.Count
            End If
        Next

        Dim drNewMix As DataRowView = _dbBind.DataView.AddNew
        ' The header's MixRef is set only when a mix is open. DMPct is DM over as-fed times 100;
        ' for example, 4 over 10 gives 40, and 0 remains when as-fed is zero.
        Dim FeedRec As New FeedRec(drNewMix, _UOMInt, _RationID, _MixID, "-1")
        FeedRec("RationID").DataValue = _RationID
        FeedRec("FeedSource").DataValue = "User"
        FeedRec("FeedOrder").DataValue = MaxFeedOrder(_MixRef) + 1
        FeedRec("FeedRef").DataValue = MixRef
        FeedRec("FeedMixed").DataValue = True
        ' Opening a mix and then mixing inside it nests the new header under the open mix.
        If _MixRef <> "" And _MixRef <> "-1" Then
            FeedRec("MixRef").DataValue = _MixRef
        End If
        FeedRec("FeedName").DataValue = MixName
        FeedRec("DMAmt").DataValue = ttDMAmt
        FeedRec("AsFedAmt").DataValue = ttAsFedAmt
        FeedRec("DMPct").DataValue = 0
        If ttAsFedAmt > 0 Then
            FeedRec("DMPct").DataValue = (ttDMAmt / ttAsFedAmt) * 100
        End If
        FeedRec("FeedType").DataValue = FeedType
        FeedRec("FeedClass").DataValue = FeedClass
        FeedRec("LimitAmt").DataValue = 0
        drNewMix.EndEdit()

        Feeds.Add(FeedRec)

        Update()

        ' The recalculation is triggered with the new header and its FeedMixed field.
        RaiseEvent Calculate(FeedRec, FeedRec("FeedMixed"))

        Return True

Exit Function
ErrorHandler:
        LogError("FeedInt.UnMix Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' Moves the header's direct members up one level to the header's own MixRef, which is empty at
    ''' the top level, and then deletes the header. Members of nested mixes stay under their
    ''' sub-mix.
    ''' </summary>
    Friend Function UnMix(ByRef MixHeaderRec As FeedRec) As Boolean

        On Error GoTo ErrorHandler

        Dim MixRef As String = ""
        If MixHeaderRec("MixRef") IsNot Nothing AndAlso MixHeaderRec("MixRef").DataValue.ToString.Length > 0 Then
            MixRef = MixHeaderRec("MixRef").DataValue.ToString
        End If
        For Each UnMixRec As FeedRec In Feeds
            If UnMixRec.IsAvailable And UnMixRec("MixRef").DataValue = MixHeaderRec("FeedRef").DataValue Then
                UnMixRec("MixRef").DataValue = MixRef
            End If
        Next
        ' The members have already been re-parented, so GetMixFeeds inside Delete finds none and
        ' only the header is deleted. The delete is not forced and skips the recalculation.
        Delete(MixHeaderRec, False, False)
        Update()
        Return True

Exit Function
ErrorHandler:
        LogError("FeedInt.UnMix Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' Only non-mixed records are copied. Mixed ones are skipped and the result is still True.
    ''' </summary>
    Friend Function CopyToSetFeeds(ByRef Feed As FeedRec, Optional ByVal FeedSource As String = "User") As Boolean

        On Error GoTo ErrorHandler

        'Copy Feed Rec to SetFeeds
        If Feed IsNot Nothing Then

            'Set Feed
            If Feed("FeedMixed").DataValue = False Then
                ' FeedID=-1 is meant to return no rows, which gives an empty binding with the
                ' table's columns for Insert.
                Dim dvFeeds As intDataBind = ActiveRep.Database.DataBind("SELECT * FROM SetFeeds WHERE FeedID=-1")
                Dim drSetFeeds As DataRow = dvFeeds.Insert
                CopyFeed(Feed, drSetFeeds)
                drSetFeeds("FeedSource") = FeedSource
                ' The copied FeedRef is passed through NextFeedRef before saving.
                drSetFeeds("FeedRef") = NextFeedRef(drSetFeeds("FeedRef"), eFieldSource.Feed, 0)
                dvFeeds.Save()
                dvFeeds.Dispose()
                dvFeeds = Nothing
            End If

        End If

        Return True

Exit Function
ErrorHandler:
        LogError("FeedInt.CopyToSetFeeds Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' Saves a mix header to MixMixes and then every non-mixed member, nested ones included, to
    ''' MixFeeds under the new MixID. Sub-mix headers are not copied, so the saved mix is flat.
    ''' </summary>
    Friend Function CopyToMixMixes(ByRef Feed As FeedRec, Optional ByVal FeedSource As String = "User") As Boolean

        On Error GoTo ErrorHandler

        'Copy Mix Rec to MixMixes and MixFeeds
        If Feed IsNot Nothing Then

            'Set Mix
            If Feed("FeedMixed").DataValue = True Then
                Dim dvMix As intDataBind = ActiveRep.Database.DataBind("SELECT * FROM MixMixes WHERE MixID=-1")
                Dim drNewMix As DataRow = dvMix.Insert
                CopyFeed(Feed, drNewMix)
                ' Overwrites the _MixID that CopyFeed wrote.
                drNewMix("MixID") = -1
                drNewMix("FeedSource") = FeedSource
                drNewMix("FeedRef") = NextMixRef(drNewMix("FeedRef"))
                drNewMix("FeedName") = NextMixName(drNewMix("FeedName"))
                drNewMix("MixDate") = Now
                drNewMix("PreparedFor") = ""
                drNewMix("PreparedBy") = ""
                drNewMix("AmountUOM") = AmountUOM
                drNewMix("EnergyUOM") = EnergyUOM

                dvMix.Save()

                ' The row must be saved before this query. The newest MixMixes row with the new
                ' FeedRef gives the id, or -1 if none is found.
                Dim nMixID As Integer = ActiveRep.Database.DataValue("SELECT MixID FROM MixMixes WHERE FeedRef='" & CStr(drNewMix("FeedRef")).Replace("'", "''") & "' ORDER BY MixID DESC", -1)
                dvMix.Dispose()
                dvMix = Nothing

                ' Includes members of nested mixes, each stored under the same new MixID.
                Dim MixFeeds As List(Of FeedRec) = GetMixFeeds(Feed, True, False)
                If MixFeeds IsNot Nothing Then
                    dvMix = ActiveRep.Database.DataBind("SELECT * FROM MixFeeds WHERE FeedID=-1")
                    For Each mf As FeedRec In MixFeeds
                        If mf("FeedMixed").DataValue = False Then
                            drNewMix = dvMix.Insert
                            CopyFeed(mf, drNewMix)
                            drNewMix("MixID") = nMixID
                        End If
                    Next
                    dvMix.Save()

                    dvMix.Dispose()
                    dvMix = Nothing
                End If

            End If

        End If

        Return True

Exit Function
ErrorHandler:
        LogError("FeedInt.CopyToMixMixes Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' Turns off the unmixed view and shows the top level: in a ration, records with an empty
    ''' MixRef; in a mix, records whose MixID is -1; in the master list, every available record.
    ''' </summary>
    Friend Function ShowMixed()

        On Error GoTo ErrorHandler

        _shwUnMixed = False

        'Show Mixed Feeds
        FeedDispValues = New List(Of iFeedRec)
        For Each Feed As FeedRec In Feeds
            If Feed.IsAvailable Then
                Dim FeedOK As Boolean = True
                If _tbSource = eFieldSource.Ration Then
                    FeedOK = (Feed("MixRef").DataValue = "")
                End If
                If _tbSource = eFieldSource.Mix Then
                    FeedOK = (Feed("MixID").DataValue = -1)
                End If
                If FeedOK Then
                    FeedDispValues.Add(New iFeedRec(Feed, ePropertyName.DispValue))
                End If
            End If
        Next

        Return True

Exit Function
ErrorHandler:
        LogError("FeedInt.ShowMixed Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' Sets the flag so later Updates keep this view. It lists every available non-mixed record
    ''' from every level of nesting, with headers left out.
    ''' </summary>
    Friend Function ShowUnMixed()

        On Error GoTo ErrorHandler

        _shwUnMixed = True

        'Show UnMixed Feeds
        FeedDispValues = New List(Of iFeedRec)
        For Each Feed As FeedRec In Feeds
            If Feed.IsAvailable Then
                If Feed("FeedMixed").DataValue = False Then
                    FeedDispValues.Add(New iFeedRec(Feed, ePropertyName.DispValue))
                End If
            End If
        Next

        Return True

Exit Function
ErrorHandler:
        LogError("FeedInt.ShowUnMixed Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' Copies a data row into a FeedRec, driven by the FeedRec's fields. Field is typed as Object,
    ''' so FieldName and FieldType are resolved when the code runs. An error ends the copy with
    ''' False, and fields already written keep their new values.
    ''' </summary>
    Friend Function CopyRecord(ByRef drSource As DataRowView, ByRef drTarget As FeedRec, Optional ByVal FeedMixed As Boolean = False, Optional ByVal DefaultValues As Boolean = True) As Boolean

        On Error GoTo ErrorHandler

        For Each Field As Object In drTarget.Fields
            Select Case Field.FieldName.ToLower
                ' Identity and row-version fields are never copied, and FeedOrder is skipped too
                ' so callers can set it.
                Case "logts", "feedid"
                    Continue For
                Case "logdate"
                    drTarget(Field.FieldName).DataValue = Now
                Case "loguser"
                    drTarget(Field.FieldName).DataValue = User.LoginUser
                Case "rationid"
                    drTarget(Field.FieldName).DataValue = _RationID
                Case "mixid"
                    drTarget(Field.FieldName).DataValue = _MixID
                ' The source's FeedMixed column takes precedence over the parameter when the
                ' column exists.
                Case "feedmixed"
                    If drSource.DataView.Table.Columns.Contains(Field.FieldName) Then
                        FeedMixed = drSource.Item(Field.FieldName)
                    End If
                    drTarget(Field.FieldName).DataValue = FeedMixed
                Case "feedorder"
                    Continue For
                Case "feedref"
                    ' The FeedRef is made unique among the records already in Feeds.
                    drTarget(Field.FieldName).DataValue = NewFeedRef(drSource.Item(Field.FieldName))
                Case "feedname"
                    ' Standard feeds get their name through Translate with key "Feed." plus
                    ' FeedRef and the stored name as the second argument. This line reads
                    ' FeedSource without checking the column exists.
                    If drSource("FeedSource").ToString.ToLower = "Standard".ToLower Then
                        drTarget(Field.FieldName).DataValue = Translate("Feed." & drSource("FeedRef"), drSource("FeedName"), True)
                    Else
                        drTarget(Field.FieldName).DataValue = drSource("FeedName")
                    End If

                Case "costuom"

                    ' Set CostUOM to BulkUOM unless there is a CostAmt
                    Dim tBulkUOM As String = BulkUOM
                    ' The source CostUOM is kept only when CostAmt is positive. For example,
                    ' CostAmt 0 with CostUOM "kg" still gives BulkUOM.
                    If drSource.DataView.Table.Columns.Contains(Field.FieldName) Then
                        If Not IsDBNull(drSource.Item(Field.FieldName)) Then
                            If drSource.DataView.Table.Columns.Contains("CostAmt") Then
                                If Not IsDBNull(drSource.Item("CostAmt")) Then
                                    If drSource.Item("CostAmt") > 0 Then
                                        tBulkUOM = drSource.Item(Field.FieldName)
                                    End If
                                End If
                            End If
                        End If
                    End If

                    drTarget(Field.FieldName).DataValue = tBulkUOM
                Case "purchase"

                    ' Purchase is True unless the source has a non-null Purchase value.
                    Dim tPurchase As Boolean = True
                    If drSource.DataView.Table.Columns.Contains(Field.FieldName) Then
                        If Not IsDBNull(drSource.Item(Field.FieldName)) Then
                            tPurchase = drSource.Item(Field.FieldName)
                        End If
                    End If
                    drTarget(Field.FieldName).DataValue = tPurchase

                Case Else

                    ' A null source value always gets a type default. A missing column gets one
                    ' only when DefaultValues is True; otherwise the target keeps its value.
                    Dim tDefaultValues As Boolean = DefaultValues
                    If drSource.DataView.Table.Columns.Contains(Field.FieldName) Then
                        If Not IsDBNull(drSource.Item(Field.FieldName)) Then
                            drTarget(Field.FieldName).DataValue = drSource.Item(Field.FieldName)
                            tDefaultValues = False
                        Else
                            tDefaultValues = True
                        End If
                    End If
                    If tDefaultValues Then
                        Select Case Field.FieldType
                            Case eFieldType.eInteger, eFieldType.eDecimal
                                drTarget(Field.FieldName).DataValue = 0
                            Case eFieldType.eDateTime
                                drTarget(Field.FieldName).DataValue = Now
                            Case eFieldType.eBoolean
                                drTarget(Field.FieldName).DataValue = False
                            Case Else
                                drTarget(Field.FieldName).DataValue = ""
                        End Select
                    End If

                    ' Every numeric field handled by this branch has its _UserValue reset to -1.
                    If TypeOf Field Is iFieldNum Then
                        CType(drTarget(Field.FieldName), iFieldNum)._UserValue = -1
                    End If

            End Select
        Next

        Return True

Exit Function
ErrorHandler:
        LogError("FeedInt.CopyRecord Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' The reverse copy, from FeedRec to DataRow, driven by the target's columns. Columns the
    ''' FeedRec lacks get a default chosen by the exact .NET type name.
    ''' </summary>
    Friend Function CopyFeed(ByRef drSource As FeedRec, ByRef drTarget As DataRow) As Boolean

        On Error GoTo ErrorHandler

        For Each dc As DataColumn In drTarget.Table.Columns

            Select Case dc.ColumnName.ToLower
                Case "logts", "feedid"
                    Continue For
                Case "logdate"
                    drTarget(dc.ColumnName) = Now
                Case "loguser"
                    drTarget(dc.ColumnName) = User.LoginUser
                Case "rationid"
                    drTarget(dc.ColumnName) = _RationID
                Case "mixid"
                    drTarget(dc.ColumnName) = _MixID
                Case Else

                    If drSource.Fields.Contains(dc.ColumnName) Then
                        drTarget(dc.ColumnName) = drSource(dc.ColumnName).DataValue
                    Else
                        ' Type names are matched exactly after upper-casing: Int32 and Decimal get
                        ' 0, DateTime gets the current time, Boolean gets False, and any other
                        ' type gets "".
                        Select Case dc.DataType.Name.ToString.ToUpper
                            Case "INT32", "DECIMAL"
                                drTarget(dc.ColumnName) = 0
                            Case "DATETIME"
                                drTarget(dc.ColumnName) = Now
                            Case "BOOLEAN"
                                drTarget(dc.ColumnName) = False
                            Case Else
                                drTarget(dc.ColumnName) = ""
                        End Select
                    End If
            End Select

        Next

        Return True

Exit Function
ErrorHandler:
        LogError("FeedInt.CopyFeed Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False

    End Function

    ''' <summary>
    ''' Returns the display name of the open mix's header. It returns "" at the top level, when the
    ''' stack is empty, and also when no header matches.
    ''' </summary>
    Friend Function GetMixName() As String

        On Error GoTo ErrorHandler

        'Get Mix Name
        Dim MixName As String = ""
        If _retMixRef.Count > 0 Then
            For Each Feed As FeedRec In Feeds
                If Feed("FeedMixed").DataValue = True And Feed("FeedRef").DataValue = _MixRef Then
                    MixName = Feed("FeedName").DispValue
                    Exit For
                End If
            Next
        End If

        Return MixName

Exit Function
ErrorHandler:
        LogError("FeedInt.GetMixName Line " & Err.Erl, Err.Number, Err.Description, True)
        Return ""

    End Function

    ''' <summary>
    ''' For a header, or a member with GetMixHeader True, returns its available non-mixed members,
    ''' then members of nested mixes. For example, M1 holding A, B and M2, with M2 holding C, gives
    ''' A, B, C. Without IncludeSubFeeds it gives only A and B.
    ''' </summary>
    Friend Function GetMixFeeds(ByRef Feed As FeedRec, Optional ByVal IncludeSubFeeds As Boolean = True, Optional ByVal GetMixHeader As Boolean = False) As List(Of FeedRec)

        On Error GoTo ErrorHandler

        Dim MixHead As FeedRec = Nothing
        Dim retFeeds As New List(Of FeedRec)

        If Feed("FeedMixed").DataValue = True Then
            MixHead = Feed
        Else
            ' A plain feed with GetMixHeader False finds no header, so the list comes back empty.
            If GetMixHeader Then
                For Each mRec As FeedRec In Feeds
                    If mRec("FeedMixed").DataValue = True And mRec("FeedRef").DataValue = Feed("MixRef").DataValue Then
                        MixHead = mRec
                        Exit For
                    End If
                Next
            End If
        End If

        If MixHead IsNot Nothing Then
            For Each MixFeed As FeedRec In Feeds
                If MixFeed.IsAvailable And MixFeed("FeedMixed").DataValue = False And MixFeed("MixRef").DataValue = MixHead("FeedRef").DataValue Then
                    retFeeds.Add(MixFeed)
                End If
            Next
            If IncludeSubFeeds Then
                Dim subMixes As New List(Of FeedRec)
                For Each MixFeed As FeedRec In Feeds
                    If MixFeed.IsAvailable And MixFeed("FeedMixed").DataValue = True And MixFeed("MixRef").DataValue = MixHead("FeedRef").DataValue Then
                        subMixes.Add(MixFeed)
                    End If
                Next
                ' The recursion passes each sub-mix header, so it always starts from that header.
                ' The sub-mix headers themselves are not returned.
                For Each mRec As FeedRec In subMixes
                    For Each mFeed As FeedRec In GetMixFeeds(mRec, IncludeSubFeeds, GetMixHeader)
                        retFeeds.Add(mFeed)
                    Next
                Next
            End If
        End If

        Return retFeeds

Exit Function
ErrorHandler:
        LogError("FeedInt.GetMixFeeds Line " & Err.Erl, Err.Number, Err.Description, True)
        Return retFeeds

    End Function

    ''' <summary>
    ''' Adds " n" until no available record uses the reference. For example, with "Hay" and "Hay 1"
    ''' taken, the result is "Hay 2". The outer loop repeats until a full pass finds no clash.
    ''' </summary>
    Friend Function NewFeedRef(ByVal MixRef As String) As String

        On Error GoTo ErrorHandler

        Dim iAdd As Integer = 0
        Dim sRef As String = MixRef
        Dim bInUse As Boolean = False
        Do
            bInUse = False
            For Each Feed As FeedRec In Feeds
                If Feed.IsAvailable And Feed("FeedRef").DataValue = sRef Then
                    bInUse = True

                    iAdd += 1
                    sRef = MixRef & " " & iAdd.ToString

                End If
            Next
        Loop While bInUse

        Return sRef

Exit Function
ErrorHandler:
        LogError("FeedInt.NewFeedRef Line " & Err.Erl, Err.Number, Err.Description, True)
        ' On error it falls back to the reference with "0" appended, without checking that result
        ' is unused.
        Return MixRef & "0"

    End Function

    ''' <summary>
    ''' Returns the highest FeedOrder among available records in one mix, or 0 if there are none.
    ''' "-1" selects top-level records whose MixRef is empty. For example, top-level orders 2 and 7
    ''' give 7.
    ''' </summary>
    Friend Function MaxFeedOrder(ByVal MixRef As String) As Integer

        On Error GoTo ErrorHandler

        Dim mOrder As Integer = 0
        For Each Feed As FeedRec In Feeds
            If Feed.IsAvailable And ((MixRef = "-1" And Feed("MixRef").DataValue = "") Or Feed("MixRef").DataValue = MixRef) AndAlso Feed("FeedOrder").DataValue > mOrder Then
                mOrder = Feed("FeedOrder").DataValue
            End If
        Next
        Return mOrder

Exit Function
ErrorHandler:
        LogError("FeedInt.MaxFeedOrder Line " & Err.Erl, Err.Number, Err.Description, True)
        Return 0

    End Function

    ''' <summary>
    ''' Listeners recalculate from the trigger record and field. Delete sends Nothing for both, Add
    ''' sends each member with its DMAmt field and then the header alone, and Mix sends the header
    ''' with its FeedMixed field.
    ''' </summary>
    Friend Event Calculate(ByRef iTriggerRecord As Object, ByRef iTriggerField As Object)

End Class

''' <summary>
''' Manages feed mixes stored in the MixMixes table and their feed rows in MixFeeds. The Mix module
''' picks unused mix references and names by adding a numeric suffix. It also imports a line-based
''' text file, inserting each mix and then its feeds under the MixID that the mix row gets. MixInt
''' builds a mix record, a totals record and a feed list that share one UOMInt and the same mix and
''' ration ids. It saves, copies, exports and prints them, and it recalculates when the feed list
''' raises Calculate. Export writes exactly the block format that ImportMix reads back, escaping
''' line breaks as the $vbCrLf$ token.
''' </summary>
Module Mix
    ''' <summary>
    ''' Returns MixRef unchanged if no MixMixes row uses it as FeedRef; otherwise it tries "MixRef
    ''' 1", "MixRef 2" and so on, querying each time, until one is unused.
    ''' </summary>
    Friend Function NextMixRef(ByVal MixRef As String) As String
        On Error GoTo ErrorHandler

        Dim FeedExist As DataView
        Dim nCount As Integer

        nCount = 0
        NextMixRef = MixRef

        FeedExist = Repository.ActiveRep.Database.DataView("SELECT * FROM MixMixes WHERE FeedRef='" + NextMixRef.ToString.Replace("'", "''") + "'")

        ' Example: if "Barley" and "Barley 1" both exist, the loop runs twice and returns "Barley
        ' 2". The suffix is always added to the original MixRef, never to the previous candidate.
        Do While FeedExist.Count > 0
            nCount += 1
            NextMixRef = MixRef + " " + nCount.ToString
            FeedExist = Repository.ActiveRep.Database.DataView("SELECT * FROM MixMixes WHERE FeedRef='" + NextMixRef.ToString.Replace("'", "''") + "'")
        Loop

        Exit Function
ErrorHandler:
        LogError("Mix.NextMixRef Line " + Err.Erl.ToString, Err.Number, Err.Description, True)
        ' On any database error the caller still gets a value, the original reference with "0"
        ' appended ("Barley" becomes "Barley0"), and this value is not checked for uniqueness.
        Return MixRef + "0"
    End Function

    ''' <summary>
    ''' Same search as NextMixRef, but run against the FeedName column, so a copied or imported mix
    ''' can get a name that does not collide with an existing one.
    ''' </summary>
    Friend Function NextMixName(ByVal MixName As String) As String
        On Error GoTo ErrorHandler

        Dim FeedExist As DataView
        Dim nCount As Integer

        nCount = 0
        NextMixName = MixName

        FeedExist = Repository.ActiveRep.Database.DataView("SELECT * FROM MixMixes WHERE FeedName='" + NextMixName.ToString.Replace("'", "''") + "'")

        Do While FeedExist.Count > 0
            nCount += 1
            NextMixName = MixName + " " + nCount.ToString
            FeedExist = Repository.ActiveRep.Database.DataView("SELECT * FROM MixMixes WHERE FeedName='" + NextMixName.ToString.Replace("'", "''") + "'")
        Loop

        Exit Function
ErrorHandler:
        LogError("Mix.NextMixName Line " + Err.Erl.ToString, Err.Number, Err.Description, True)
        ' The error fallback mirrors NextMixRef: it returns the name with "0" appended, unchecked.
        Return MixName + "0"
    End Function

    ''' <summary>
    ''' With an empty MixFileName the user is asked for the file to import.
    ''' </summary>
    Friend Function ImportMix(Optional ByVal MixFileName As String = "") As Boolean
        On Error GoTo ErrorHandler

        'Prompt the user to choose the file to import
        If MixFileName.Length = 0 Then
            Dim MixFileOpen As New OpenFileDialog
            MixFileOpen.InitialDirectory = Repository.LocalRep.DataFolder
            MixFileOpen.Filter = "Mix Files (*.ncm)|*.ncm|All Files (*.*)|*.*"
            MixFileOpen.ShowDialog(mdiMain)
            MixFileName = MixFileOpen.FileName.ToString
        End If

        ' A cancelled dialog leaves FileName empty, so the function ends here and returns its
        ' default, False. The missing-file and empty-file exits below also return False.
        If MixFileName.ToString.Length = 0 Then Exit Function

        Dim MixingData As New Collection
        Dim FeedData As New Collection
        Dim MixID As Integer = 0
        Dim FeedRef As String = ""
        Dim MixName As String = ""
        Dim MixRef As String = ""
        Dim ObjectType As String = "MixData"
        Dim iKeyValue As iKeyValue

        If Not System.IO.File.Exists(MixFileName) Then Exit Function
        Dim MixFileItems() As String = System.IO.File.ReadAllLines(MixFileName, System.Text.Encoding.Default)
        If MixFileItems.Length = 0 Then Exit Function

        ' The first line must read "Mixes File", compared after trimming and ignoring case, which
        ' is the header Export writes; anything else shows the invalid-file message and aborts
        ' before any row is written.
        If MixFileItems(0).Trim.ToString.ToUpper <> "MIXES FILE" Then
            MsgBox(Translate("Error.File.Invalid", "", False), MsgBoxStyle.YesNoCancel, Translate("Title.Invalid", "", False))
            Exit Function
        End If

        ' Whitespace-only lines, such as the " " spacers Export writes, are skipped. Markers and
        ' key/value lines are handled in a single pass, with the current block tracked by
        ' ObjectType.
        For Each MixFileItem As String In MixFileItems
            If MixFileItem.Trim.ToString.Length > 0 Then

                If MixFileItem.Trim.ToString.ToUpper = "BEGIN MIX" Then
                    MixID = 0
                    MixRef = ""
                    MixingData.Clear()
                    ObjectType = "MixData"
                End If

                If MixFileItem.Trim.ToString.ToUpper = "BEGIN FEED" Then
                    FeedRef = ""
                    FeedData.Clear()
                    ObjectType = "FeedData"
                End If

                ' Only lines containing a tab are fields: the text before the first tab is the key
                ' and the text after it, up to any second tab, is the value. A key repeated within
                ' one block makes Collection.Add throw, which ends the import with False and
                ' leaves earlier saved rows in place.
                If InStr(MixFileItem, vbTab) > 0 Then
                    iKeyValue = New iKeyValue(MixFileItem.Split(vbTab)(0).ToString, MixFileItem.Split(vbTab)(1).ToString)

                    If ObjectType = "MixData" Then
                        MixingData.Add(iKeyValue, iKeyValue.Key)
                    Else
                        FeedData.Add(iKeyValue, iKeyValue.Key)
                    End If

                    ' FeedRef and FeedName are captured from the mix block because the stored
                    ' values get replaced with unique ones before insert. Once a feed block
                    ' starts, ObjectType stays "FeedData" until the next "Begin Mix".
                    If ObjectType = "MixData" And iKeyValue.Key.ToUpper = "FEEDREF" Then MixRef = iKeyValue.Value
                    If ObjectType = "MixData" And iKeyValue.Key.ToUpper = "FEEDNAME" Then MixName = iKeyValue.Value
                    If ObjectType = "FeedData" And iKeyValue.Key.ToUpper = "FEEDREF" Then FeedRef = iKeyValue.Value
                End If

                ' A pending mix is written when its block closes, or at the first "Begin Feed".
                ' Its MixID must therefore exist before any of its feeds is saved. A block without
                ' a FeedRef key is not written.
                If MixFileItem.Trim.ToString.ToUpper = "END MIX" Or MixFileItem.Trim.ToString.ToUpper = "END FILE" Or MixFileItem.Trim.ToString.ToUpper = "BEGIN FEED" Then

                    If MixRef.ToString.Length > 0 And MixingData.Count > 0 Then
                        MixRef = NextMixRef(MixRef)
                        MixName = NextMixName(MixName)

                        ' NextMixRef has just made this reference unused, so the binding starts
                        ' empty and Insert adds the single new row.
                        Dim MixTable As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM MixMixes WHERE FeedRef='" + MixRef.ToString.Replace("'", "''") + "'")
                        Dim MixRow As DataRow = MixTable.Insert
                        Dim MixColumn As DataColumn
                        Dim MixObject As iKeyValue

                        For Each MixColumn In MixRow.Table.Columns
                            ' Every column of the new row is visited. LogUser always takes the
                            ' current login. Other columns are filled only when the file supplied
                            ' that key, so absent keys keep the row's insert defaults.
                            If MixColumn.ColumnName.ToString.ToUpper = "LOGUSER" Then
                                MixRow(MixColumn.ColumnName) = Authorization.User.LoginUser
                            Else
                                If MixingData.Contains(MixColumn.ColumnName) Then
                                    MixObject = MixingData.Item(MixColumn.ColumnName.ToUpper)
                                    ' FeedSource, FeedRef and FeedName from the file are
                                    ' overridden with "User" and the unique reference and name.
                                    ' All other values have the $vbCrLf$ token, written by Export,
                                    ' turned back into line breaks.
                                    If MixColumn.ColumnName.ToString.ToUpper = "FEEDSOURCE" Then
                                        MixRow(MixObject.Key) = "User"
                                    Else
                                        If MixColumn.ColumnName.ToString.ToUpper = "FEEDREF" Then
                                            MixRow(MixObject.Key) = MixRef
                                        Else
                                            If MixColumn.ColumnName.ToString.ToUpper = "FEEDNAME" Then
                                                MixRow(MixObject.Key) = MixName
                                            Else
                                                MixRow(MixObject.Key) = MixObject.Value.Replace("$vbCrLf$", vbCrLf)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next

                        ' The file's MixID is discarded. The row is saved with -1, and the id
                        ' actually stored is read back below by the unique FeedRef.
                        MixRow.Item("MixID") = -1
                        MixTable.Save()
                        MixTable.Dispose()
                        MixTable = Nothing

                        MixingData.Clear()
                        ' MixID now holds the stored id of this mix, so each following feed block
                        ' is attached to it; it falls back to 0 if the query finds nothing.
                        MixID = Repository.ActiveRep.Database.DataValue("SELECT MixID FROM MixMixes WHERE FeedRef='" + MixRef.ToString.Replace("'", "''") + "'", 0)

                    End If
                End If

                ' A pending feed is written at "End Feed" or "End File", or when a new mix begins.
                ' The feed needs a FeedRef key and at least one field.
                If MixFileItem.Trim.ToString.ToUpper = "END FEED" Or MixFileItem.Trim.ToString.ToUpper = "END FILE" Or MixFileItem.Trim.ToString.ToUpper = "BEGIN MIX" Then

                    If FeedRef.ToString.Length > 0 And FeedData.Count > 0 Then

                        Dim FeedTable As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM MixFeeds WHERE MixID=" + MixID.ToString.Replace("'", "''") + " AND FeedRef='" + FeedRef.ToString.Replace("'", "''") + "'")
                        Dim FeedRow As DataRow = FeedTable.Insert
                        Dim FeedColumn As DataColumn
                        Dim FeedObject As iKeyValue

                        For Each FeedColumn In FeedRow.Table.Columns
                            If FeedColumn.ColumnName.ToString.ToUpper = "LOGUSER" Then
                                FeedRow(FeedColumn.ColumnName) = Authorization.User.LoginUser
                            Else
                                If FeedData.Contains(FeedColumn.ColumnName) Then
                                    FeedObject = FeedData.Item(FeedColumn.ColumnName.ToUpper)
                                    ' The MixID from the file is replaced with the id of the mix
                                    ' just saved, and FeedID is forced to -1 below, so imported
                                    ' feeds never reuse ids from the source database.
                                    If FeedColumn.ColumnName.ToString.ToUpper = "MIXID" Then
                                        FeedRow(FeedObject.Key) = MixID
                                    Else
                                        FeedRow(FeedObject.Key) = FeedObject.Value.Replace("$vbCrLf$", vbCrLf)
                                    End If
                                End If
                            End If
                        Next

                        FeedRow.Item("FeedID") = -1
                        FeedTable.Save()
                        FeedTable.Dispose()
                        FeedTable = Nothing

                        FeedData.Clear()

                    End If

                End If

            End If
        Next

        Return True

ErrorHandler:
        LogError("Mix.ImportMix Line " + Err.Erl.ToString, Err.Number, Err.Description, True)
        Return False

    End Function
End Module

''' <summary>
''' Wraps one mix for the user interface. It owns the mix record, the totals record and the feed
''' list, and it forwards saving, copying, export and recalculation to them.
''' </summary>
Friend Class MixInt
    ''' <summary>
    ''' Tells the child records whether this is a standalone mix (Mix) or a mix inside a ration
    ''' (Ration). Dispose sets it to All.
    ''' </summary>
    Private _tbSource As eFieldSource = eFieldSource.Mix
    Private _RationID As Integer = -1
    Private _MixID As Integer = -1
    Private _MixFilter As String = ""

    ''' <summary>
    ''' Declared WithEvents so that FeedInt's Calculate event reaches the Calculate handler at the
    ''' end of this class.
    ''' </summary>
    Friend WithEvents _FeedInt As FeedInt
    Friend _UOMInt As UOMInt
    Friend _MixRec As MixRec
    Friend _TotRec As TotRec
    Private _MixRef As String = "-1"

    ''' <summary>
    ''' Standalone mix: iMixID selects the stored mix (-1 when none), and units come from the
    ''' repository defaults rather than from a caller.
    ''' </summary>
    Friend Sub New(Optional ByVal iMixID As Integer = -1)
        _tbSource = eFieldSource.Mix
        _MixID = iMixID
        _UOMInt = New UOMInt(Repository.AmountUOM, Repository.EnergyUOM, Repository.BulkUOM)
        Load()
    End Sub

    ''' <summary>
    ''' Ration-bound mix: the caller's UOMInt is shared, so the ration and this mix work in the same
    ''' units, and the mix is identified by ration id and mix reference.
    ''' </summary>
    Friend Sub New(ByVal iRationID As Integer, ByRef iUOMInt As UOMInt, Optional ByVal iMixRef As String = "-1")
        _tbSource = eFieldSource.Ration
        _RationID = iRationID
        _UOMInt = iUOMInt
        _MixRef = iMixRef
        Load()
    End Sub

    Friend Sub Dispose()
        _tbSource = eFieldSource.All
        _UOMInt = Nothing

        If Not _FeedInt Is Nothing Then
            _FeedInt.Dispose()
            _FeedInt = Nothing
        End If

        If Not _TotRec Is Nothing Then
            _TotRec.Dispose()
            _TotRec = Nothing
        End If

        If Not _MixRec Is Nothing Then
            _MixRec.Dispose()
            _MixRec = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Creates all three children from the current fields, replacing any earlier instances without
    ''' disposing them. Totals are always loaded as a Mix source, even for a ration-bound mix.
    ''' </summary>
    Friend Function Load() As Boolean
        _MixRec = New MixRec(_tbSource, _UOMInt, _MixID, _MixRef, _RationID)
        _TotRec = New TotRec(eFieldSource.Mix, _UOMInt, _MixID)
        _FeedInt = New FeedInt(_tbSource, _UOMInt, _RationID, _MixID, _MixRef, "")
        Return True
    End Function

    Friend Function Save(Optional ByVal iRationID As Integer = -1) As Boolean
        On Error GoTo ErrorHandler

        ' A new ration id is adopted only when one is passed and it differs from the current one.
        ' For example, with _RationID = -1, Save(12) sets it to 12, and a later Save() keeps 12.
        If Not iRationID = -1 And (_RationID = -1 Or Not _RationID = iRationID) Then _RationID = iRationID

        ' The mix record is saved first, then the totals, which are written only for standalone
        ' mixes, then the feeds, with the same ration and mix ids passed to each.
        _MixRec.Save(_RationID, _MixID, _MixRef)

        If _tbSource = eFieldSource.Mix Then _TotRec.Save(_MixID)
        _FeedInt.Save(_RationID, _MixID)

        Return True

ErrorHandler:
        LogError("MixInt.Save Line " + Err.Erl.ToString, Err.Number, Err.Description, True)
        Return False
    End Function

    ''' <summary>
    ''' Duplicates the loaded mix as a new MixMixes row with a unique reference and name, then
    ''' inserts a copy of each feed row under the new MixID. It returns True on success and False,
    ''' without logging, on error.
    ''' </summary>
    Friend Function Copy() As Boolean
        On Error GoTo ErrorHandler

        Dim iMixID As Integer
        ' The source values come from the in-memory record, so unsaved edits are copied too.
        Dim MixRef As String = _MixRec("FeedRef").DataValue
        Dim FeedName As String = _MixRec("FeedName").DataValue

        MixRef = NextMixRef(MixRef)
        FeedName = NextMixName(FeedName)

        Dim MixTable As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM MixMixes WHERE FeedRef='" + MixRef.ToString.Replace("'", "''") + "'")
        Dim MixRow As DataRow = MixTable.Insert
        Dim MixColumn As DataColumn

        For Each MixColumn In MixTable.DataView.Table.Columns
            If MixColumn.ColumnName.ToString.ToUpper = "LOGUSER" Then
                MixRow(MixColumn.ColumnName) = Authorization.User.LoginUser
            Else
                ' Only columns that also exist as fields of the mix record are copied. As in
                ' ImportMix, FeedSource becomes "User" and FeedRef and FeedName take the unique
                ' values.
                If _MixRec.Fields.Contains(MixColumn.ColumnName) Then
                    If MixColumn.ColumnName.ToString.ToUpper = "FEEDSOURCE" Then
                        MixRow(MixColumn.ColumnName) = "User"
                    Else
                        If MixColumn.ColumnName.ToString.ToUpper = "FEEDREF" Then
                            MixRow(MixColumn.ColumnName) = MixRef
                        Else
                            If MixColumn.ColumnName.ToString.ToUpper = "FEEDNAME" Then
                                MixRow(MixColumn.ColumnName) = FeedName
                            Else
                                MixRow(MixColumn.ColumnName) = _MixRec(MixColumn.ColumnName).DataValue
                            End If
                        End If
                    End If
                End If
            End If
        Next

        MixRow.Item("MixID") = -1
        MixTable.Save()
        MixTable.Dispose()
        MixTable = Nothing

        ' The new id is found through the unique reference, which is why NextMixRef is needed
        ' before the insert.
        iMixID = Repository.ActiveRep.Database.DataValue("SELECT MixID FROM MixMixes WHERE FeedRef='" + MixRef.ToString.Replace("'", "''") + "'", Nothing)
        If iMixID.ToString.Length = 0 Then Exit Function

        Dim FeedTable As intDataBind
        Dim FeedRow As DataRow
        Dim FeedColumn As DataColumn

        ' FeedDataValues is used here and in Export, not the display list returned by the FeedRec
        ' property.
        For Each Feed As iFeedRec In _FeedInt.FeedDataValues
            ' The binding holds the new mix's feeds saved so far, so each Save keeps them.
            FeedTable = Repository.ActiveRep.Database.DataBind("SELECT * FROM MixFeeds WHERE MixID=" & iMixID)
            FeedRow = FeedTable.Insert

            For Each FeedColumn In FeedTable.DataView.Table.Columns
                If FeedColumn.ColumnName.ToString.ToUpper = "LOGUSER" Then
                    FeedRow(FeedColumn.ColumnName) = Authorization.User.LoginUser
                Else
                    If Feed._FeedRec.Fields.Contains(FeedColumn.ColumnName) Then
                        ' Each copied feed points at the new mix; every other matching field is
                        ' taken from the source feed, and FeedID is forced to -1.
                        If FeedColumn.ColumnName.ToString.ToUpper = "MIXID" Then
                            FeedRow(FeedColumn.ColumnName) = iMixID
                        Else
                            If Feed._FeedRec.Fields.Contains(FeedColumn.ColumnName) Then
                                FeedRow(FeedColumn.ColumnName) = Feed._FeedRec.Fields.Item(FeedColumn.ColumnName).DataValue
                            End If
                        End If
                    End If
                End If
            Next

            FeedRow.Item("FeedID") = -1
            FeedTable.Save()
            FeedTable.Dispose()
            FeedTable = Nothing

        Next

        Return True

ErrorHandler:
        ' Whichever binding is still open is disposed before returning False.
        If MixTable IsNot Nothing Then MixTable.Dispose()
        If FeedTable IsNot Nothing Then FeedTable.Dispose()
        Return False
    End Function

    ''' <summary>
    ''' With an empty ExportFileName the user is asked for the file to write.
    ''' </summary>
    Friend Function Export(Optional ByVal ExportFileName As String = "") As Boolean
        On Error GoTo ErrorHandler

        'Prompt the user choose the file to export
        If ExportFileName.Length = 0 Then
            Dim ExportFileSave As New SaveFileDialog
            ExportFileSave.InitialDirectory = Repository.LocalRep.DataFolder
            ExportFileSave.Filter = "Mix Files (*.ncm)|*.ncm"
            ExportFileSave.ShowDialog(mdiMain)
            ExportFileName = ExportFileSave.FileName.ToString
        End If

        If ExportFileName.Length = 0 Then Exit Function

        'Okay, now to do the export.
        Dim ExportFile As New System.IO.StreamWriter(ExportFileName, False, System.Text.Encoding.Default)
        ' Produces "Mixes File", then "Begin Mix" with one key, tab, value line per mix field,
        ' then a "Begin Feed" to "End Feed" block per feed, then "End Mix" and "End File". The " "
        ' lines are spacers that ImportMix skips.
        ExportFile.WriteLine("Mixes File") : ExportFile.WriteLine(" ")

        ExportFile.WriteLine("Begin Mix") : ExportFile.WriteLine(" ")
        For Each Field In _MixRec.Fields
            ' Line breaks inside a value are written as $vbCrLf$, so every field stays on one
            ' line; ImportMix reverses this.
            ExportFile.WriteLine(Field.FieldName & vbTab & Field.DataValue.ToString.Replace(vbCrLf, "$vbCrLf$"))
        Next

        ' Feed blocks are nested before "End Mix". On import, the first "Begin Feed" saves the
        ' mix, so its fields must all come before the feeds.
        For Each Feed As iFeedRec In _FeedInt.FeedDataValues
            ExportFile.WriteLine(" ") : ExportFile.WriteLine("Begin Feed") : ExportFile.WriteLine(" ")
            For Each Field In Feed._FeedRec.Fields
                ExportFile.WriteLine(Field.FieldName & vbTab & Field.DataValue.ToString.Replace(vbCrLf, "$vbCrLf$"))
            Next
            ExportFile.WriteLine(" ") : ExportFile.WriteLine("End Feed")
        Next

        ExportFile.WriteLine(" ") : ExportFile.WriteLine("End Mix")

        ExportFile.WriteLine(" ") : ExportFile.WriteLine("End File")

        ExportFile.Close()
        ExportFile.Dispose()
        ExportFile = Nothing

        Return True

ErrorHandler:
        LogError("MixInt.Export Line " + Err.Erl.ToString, Err.Number, Err.Description, True)
        ' Closing the writer here releases the file if an error occurs partway through the export.
        If ExportFile IsNot Nothing Then ExportFile.Close()
        Return False
    End Function

    Friend Function Scan() As Boolean
        On Error GoTo ErrorHandler

        ' Shows only a "not available" message, and still reports success.
        MsgBox(Translate("Message.FunctionNotAvailable", "This functionality is not yet available", False), MsgBoxStyle.OkOnly, Translate("Error.NotAvailable", "Not Available", False))

        Return True

ErrorHandler:
        LogError("MixInt.Scan Line " + Err.Erl.ToString, Err.Number, Err.Description, True)
        Return False
    End Function

    Friend Function Print() As Boolean
        On Error GoTo ErrorHandler

        Dim iTitle As String = "Mix List"
        ' The report form receives this instance and is shown as a non-modal child of the main MDI
        ' window.
        Dim ReportFrm As frmMixReport = New frmMixReport(iTitle, Me)
        ReportFrm.MdiParent = mdiMain
        ReportFrm.Show()

        Return True

ErrorHandler:
        LogError("MixInt.Print Line " + Err.Erl.ToString, Err.Number, Err.Description, True)
        Return False
    End Function

    ''' <summary>
    ''' Forwards to the feed list; by default it adds a Standard feed taken from the Feed table.
    ''' </summary>
    Friend Function AddFeed(Optional ByVal TableSource As eFieldSource = eFieldSource.Feed, Optional ByVal FeedSource As String = "Standard") As Boolean
        On Error GoTo ErrorHandler

        _FeedInt.Add(TableSource, FeedSource)

        Return True
ErrorHandler:
        LogError("MixInt.AddFeed Line " + Err.Erl.ToString, Err.Number, Err.Description, True)
        Return False
    End Function

    Friend Function DeleteFeed(ByRef Feed As FeedRec) As Boolean
        On Error GoTo ErrorHandler

        ' Forwards the delete to the feed list with fixed flags False and True; failures are
        ' logged and return False.
        _FeedInt.Delete(Feed, False, True)

        Return True
ErrorHandler:
        LogError("MixInt.DeleteFeed Line " + Err.Erl.ToString, Err.Number, Err.Description, True)
        Return False
    End Function

    Friend ReadOnly Property FeedRec() As List(Of iFeedRec)
        Get
            Return _FeedInt.FeedDispValues
        End Get
    End Property

    ''' <summary>
    ''' Each of these four properties wraps the single display record held by the totals object in a
    ''' new one-element list, built on every read.
    ''' </summary>
    Friend ReadOnly Property ConRec() As List(Of iConRec)
        Get
            Dim ConRecs As New List(Of iConRec)
            ConRecs.Add(_TotRec.ConDispValues)
            Return ConRecs
        End Get
    End Property

    Friend ReadOnly Property TotRec() As List(Of iTotRec)
        Get
            Dim TotRecs As New List(Of iTotRec)
            TotRecs.Add(_TotRec.TotDispValues)
            Return TotRecs
        End Get
    End Property

    Friend ReadOnly Property ReqRec() As List(Of iReqRec)
        Get
            Dim ReqRecs As New List(Of iReqRec)
            ReqRecs.Add(_TotRec.ReqDispValues)
            Return ReqRecs
        End Get
    End Property

    Friend ReadOnly Property DifRec() As List(Of iDifRec)
        Get
            Dim DifRecs As New List(Of iDifRec)
            DifRecs.Add(_TotRec.DifDispValues)
            Return DifRecs
        End Get
    End Property

    ''' <summary>
    ''' Runs when the feed list raises Calculate. Constructing CalcInt with this mix, the triggering
    ''' record and field, and the DataValue and DMConcentration property names is the only work
    ''' done; the instance is not kept.
    ''' </summary>
    Friend Sub Calculate(ByRef iTriggerRecord As Object, ByRef iTriggerField As Object) Handles _FeedInt.Calculate
        Dim ThisCalc As New CalcInt(Me, iTriggerRecord, iTriggerField, ePropertyName.DataValue, ePropertyName.DMConcentration)
    End Sub

End Class

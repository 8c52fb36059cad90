' Wraps one ration for editing. The constructor builds a shared unit-of-measure object, then loads
' the ration record, the totals record, an optional mix record and the feed list, all keyed by the
' ration ID, and derives a breed record from the ration's breed fields. Feed changes raise the
' feed interface's Calculate event, which this class handles by starting a CalcInt over itself.
' Save, Copy and Export read these records back to write the database or a text file, and the
' read-only properties hand the same data to grids and report forms. After Dispose the record
' fields are Nothing, so no other member should be used.
Option Explicit On
Imports System.Text
Imports System.IO
Friend Class RatInt
    ''' <summary>
    ''' Field source handed to the totals, mix and feed objects when Load builds them; Dispose
    ''' switches it to All.
    ''' </summary>
    Private _tbSource As eFieldSource = eFieldSource.Ration
    ''' <summary>
    ''' Key of the loaded ration, passed to every record constructor and every Save call; -1 when
    ''' the constructor gets no ID.
    ''' </summary>
    Friend _RationID As Integer = -1
    Friend _UOMInt As UOMInt
    Friend _BreedRec As BreedRec
    ''' <summary>
    ''' Declared WithEvents so the feed list's Calculate event reaches the Calculate handler below.
    ''' </summary>
    Friend WithEvents _FeedInt As FeedInt
    Friend _RatRec As RatRec
    Friend _MixRec As MixRec
    Friend _TotRec As TotRec
#Region "Events"
#End Region
#Region "Initialization"
    ''' <summary>
    ''' The unit object must exist before Load runs, because every record built there takes it. A
    ''' mix reference of "-1", the default, means no mix record is created.
    ''' </summary>
    Friend Sub New(Optional ByVal iRationID As Integer = -1, Optional ByVal iMixRef As String = "-1", Optional ByVal iRationType As eRationType = eRationType.Ration)
        MyBase.New()
        _RationID = iRationID
        _UOMInt = New UOMInt(Repository.AmountUOM, Repository.EnergyUOM, Repository.BulkUOM)
        Load(iRationType, iMixRef)
    End Sub
    ''' <summary>
    ''' Disposes each child record that exists and clears its reference, so a second call finds only
    ''' Nothing and does nothing more.
    ''' </summary>
    Friend Sub Dispose()
        _tbSource = eFieldSource.All
        If Not _BreedRec Is Nothing Then
            _BreedRec.Dispose()
            _BreedRec = Nothing
        End If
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
        If Not _RatRec Is Nothing Then
            _RatRec.Dispose()
            _RatRec = Nothing
        End If
        _UOMInt = Nothing
    End Sub
    ''' <summary>
    ''' The ration record is built first because UpdateBreed reads BreedType, BreedName and
    ''' LactationNo from it. The mix record is created only when iMixRef is not "-1", while the feed
    ''' list always receives iMixRef. Always returns True; an exception from a constructor reaches
    ''' the caller of New.
    ''' </summary>
    Private Function Load(ByVal iRationType As Integer, ByVal iMixRef As String) As Boolean
        _RatRec = New RatRec(_UOMInt, _RationID, iRationType)
        _TotRec = New TotRec(_tbSource, _UOMInt, _RationID)
        If iMixRef <> "-1" Then
            _MixRec = New MixRec(_tbSource, _UOMInt, -1, iMixRef, _RationID)
        End If
        _FeedInt = New FeedInt(_tbSource, _UOMInt, _RationID, -1, iMixRef, "")
        UpdateBreed()
        Return True
    End Function
#End Region
#Region "Actions"
    ''' <summary>
    ''' Writes the ration record, the totals and the feed list, in that order, under the current
    ''' ration ID. Any error is logged and the result is False, so a failure partway can leave
    ''' earlier records saved.
    ''' </summary>
    Friend Function Save() As Boolean
        On Error GoTo ErrorHandler
        _RatRec.Save(_RationID)
        _TotRec.Save(_RationID)
        _FeedInt.Save(_RationID, -1)
        Return True
ErrorHandler:
        Logging.LogError("RatInt.Save Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function
    ''' <summary>
    ''' Duplicates this ration into catalog CatID under RatName by inserting a new ration row, then
    ''' its feed rows, then a totals row, returning the new key through RatID. It returns True only
    ''' when all three inserts finish; any earlier exit returns False.
    ''' </summary>
    Friend Function Copy(ByRef RatID As Integer, ByVal RatName As String, ByVal CatID As Integer) As Boolean
        On Error GoTo ErrorHandler
        Dim ratType As Integer = _RatRec("RationType").DataValue
        Dim mBind As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatRations WHERE CatalogID=" & CatID & " AND RationName='" & RatName.ToString.Replace("'", "''") & "'")
        ' Each column is filled by name. LOGUSER gets the current login and RATIONTYPE gets the
        ' source ration's type. CATALOGID and RATIONNAME get the new values, and any other column
        ' the ration record holds gets its current value. Columns the record lacks keep their
        ' defaults.
        Dim mRow As System.Data.DataRow = mBind.Insert
        For Each miCol As System.Data.DataColumn In mRow.Table.Columns
            If miCol.ColumnName.ToString.ToUpper = "LOGUSER" Then
                mRow.Item(miCol.ColumnName) = Authorization.User.LoginUser
            ElseIf miCol.ColumnName.ToString.ToUpper = "RATIONTYPE" Then
                mRow.Item(miCol.ColumnName) = ratType
            ElseIf _RatRec.Fields.Contains(miCol.ColumnName) Then
                If miCol.ColumnName.ToString.ToUpper = "CATALOGID" Then
                    mRow.Item(miCol.ColumnName) = CatID
                ElseIf miCol.ColumnName.ToString.ToUpper = "RATIONNAME" Then
                    mRow.Item(miCol.ColumnName) = RatName
                Else
                    mRow.Item(miCol.ColumnName) = _RatRec(miCol.ColumnName).DataValue
                End If
            End If
        Next
        ' The new row is written with RationID -1; its stored key is looked up afterwards by
        ' catalog and name.
        mRow.Item("RationID") = -1
        mBind.Save()
        mBind.Dispose()
        mBind = Nothing
        ' If the same name already exists in that catalog, ORDER BY RationID DESC makes the row
        ' with the highest ID supply RatID.
        RatID = Repository.ActiveRep.Database.DataValue("SELECT RationID FROM RatRations WHERE CatalogID=" & CatID & _
                                                        " AND RationName='" & RatName.ToString.Replace("'", "''") & _
                                                        "' ORDER BY RationID DESC", Nothing)
        If RatID.ToString.Length = 0 Then Exit Function
        ' Each feed in the source ration becomes one new row with RationID set to the new key and
        ' FeedID to -1. Only columns present in that feed's record are written, with LOGUSER and
        ' CATALOGID overridden.
        Dim mFeedBind As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatFeeds WHERE RationID=" & RatID & " AND FeedID IS NULL")
        Dim miRec As iFeedRec
        For Each miRec In _FeedInt.FeedDataValues
            Dim mFeedRow As System.Data.DataRow = mFeedBind.Insert
            For Each miCol As System.Data.DataColumn In mFeedRow.Table.Columns
                If miRec._FeedRec.Fields.Contains(miCol.ColumnName) Then
                    If miCol.ColumnName.ToString.ToUpper = "LOGUSER" Then
                        mFeedRow.Item(miCol.ColumnName) = Authorization.User.LoginUser
                    ElseIf miCol.ColumnName.ToString.ToUpper = "CATALOGID" Then
                        mFeedRow.Item(miCol.ColumnName) = CatID
                    ElseIf miCol.ColumnName.ToString.ToUpper = "RATIONID" Then
                        mFeedRow.Item(miCol.ColumnName) = RatID
                    ElseIf miRec._FeedRec.Fields.Contains(miCol.ColumnName) Then
                        mFeedRow.Item(miCol.ColumnName) = miRec._FeedRec.Fields(miCol.ColumnName).DataValue
                    End If
                End If
            Next
            mFeedRow.Item("FeedID") = -1
        Next
        mFeedBind.Save()
        mFeedBind.Dispose()
        mFeedBind = Nothing
        ' One totals row is added for the new ration. LOGUSER and RATIONID are overridden, and
        ' other columns come from this ration's totals record where it has them.
        Dim mTotBind As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatTotals WHERE RationID IS NULL")
        Dim mTotRow As System.Data.DataRow = mTotBind.Insert
        For Each miCol As System.Data.DataColumn In mTotRow.Table.Columns
            If miCol.ColumnName.ToString.ToUpper = "LOGUSER" Then
                mTotRow.Item(miCol.ColumnName) = Authorization.User.LoginUser
            ElseIf miCol.ColumnName.ToString.ToUpper = "RATIONID" Then
                mTotRow.Item(miCol.ColumnName) = RatID
            ElseIf _TotRec.Fields.Contains(miCol.ColumnName) Then
                mTotRow.Item(miCol.ColumnName) = _TotRec(miCol.ColumnName).DataValue
            End If
        Next
        mTotBind.Save()
        mTotBind.Dispose()
        mTotBind = Nothing
        Return True
ErrorHandler:
        ' Disposes whichever binds were opened before the error. The function then returns False,
        ' Boolean's default, even though RatID may already hold the new key while feeds or totals
        ' are missing.
        If Not mBind Is Nothing Then mBind.Dispose()
        If Not mFeedBind Is Nothing Then mFeedBind.Dispose()
        If Not mTotBind Is Nothing Then mTotBind.Dispose()
    End Function
    ''' <summary>
    ''' Writes the ration as plain text blocks. With no file name, a save dialog picks a new file
    ''' and a two-line header is written; with a name, the blocks are appended. This lets a caller
    ''' put several rations in one file by passing CloseFile False for every ration but the last.
    ''' </summary>
    Friend Function Export(Optional ByRef RatFile As String = "", Optional ByVal CloseFile As Boolean = True) As Boolean
        On Error GoTo ErrorHandler
        Dim mWriter As StreamWriter
        If RatFile.Length = 0 Then
            Dim mDialog As New System.Windows.Forms.SaveFileDialog
            mDialog.InitialDirectory = Repository.LocalRep.DataFolder
            mDialog.Filter = "Ration Files (*.ncr)|*.ncr"
            mDialog.ShowDialog(mdiMain)
            RatFile = mDialog.FileName.ToString
            ' Cancelling the dialog leaves an empty name, so the function exits returning False
            ' without creating a file.
            If RatFile.Length = 0 Then Exit Function
            mWriter = New StreamWriter(RatFile, False, Encoding.Default)
            mWriter.WriteLine(Application.ProductName & " Rations File")
            mWriter.WriteLine("Version " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString)
        Else
            ' Appending assumes the header already exists from an earlier call that started the
            ' file.
            mWriter = New StreamWriter(RatFile, True, Encoding.Default)
        End If
        mWriter.WriteLine(" ")
        mWriter.WriteLine("Begin Ration")
        mWriter.WriteLine(" ")
        ' One line per field as name, tab, value, with CRLF inside values replaced so each field
        ' stays on one line. For example, a Notes value "a" CRLF "b" is written as Notes, tab,
        ' then a$vbCrLf$b.
        For Each lsProp As Object In _RatRec.Fields
            mWriter.WriteLine(lsProp.FieldName & vbTab & lsProp.DataValue.ToString.Replace(vbCrLf, "$vbCrLf$"))
        Next
        For Each laFeed As iFeedRec In _FeedInt.FeedDataValues
            mWriter.WriteLine(" ")
            mWriter.WriteLine("Begin Feed")
            mWriter.WriteLine(" ")
            For Each lsProp As Object In laFeed._FeedRec.Fields
                mWriter.WriteLine(lsProp.FieldName & vbTab & lsProp.DataValue.ToString.Replace(vbCrLf, "$vbCrLf$"))
            Next
            mWriter.WriteLine(" ")
            mWriter.WriteLine("End Feed")
        Next
        mWriter.WriteLine(" ")
        mWriter.WriteLine("End Ration")
        ' The End File marker and the success message come only with CloseFile, so a partial
        ' multi-ration file has neither.
        If CloseFile Then
            mWriter.WriteLine(" ")
            mWriter.WriteLine("End File")
        End If
        mWriter.Close()
        mWriter.Dispose()
        mWriter = Nothing
        If CloseFile Then MsgBox(Translate("Message.FileExportSuccess", "The file has been exported successfully", False))
        Return True
ErrorHandler:
        Logging.LogError("RatInt.Export Line " & Err.Erl, Err.Number, Err.Description, True)
        ' The writer is closed on error and the function returns False.
        If Not mWriter Is Nothing Then mWriter.Close()
    End Function
    ''' <summary>
    ''' Opens the ration Excel form as an MDI child bound to this ration; True means only that the
    ''' form was shown.
    ''' </summary>
    Friend Function Excel() As Boolean
        On Error GoTo ErrorHandler
        Dim mfrmExcel As New frmRationExcel("Ration", Nothing, 0, Me)
        mfrmExcel.MdiParent = mdiMain
        mfrmExcel.Show()
        Return True
ErrorHandler:
        Logging.LogError("RatInt.Excel Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function
    ''' <summary>
    ''' Shows a not-available message and returns True.
    ''' </summary>
    Friend Function Scan() As Boolean
        On Error GoTo ErrorHandler
        MsgBox(Translate("Message.FunctionNotAvailable", "This functionality is not yet available", False), MsgBoxStyle.OkOnly, Translate("Error.NotAvailable", "Not Available", False))
        Return True
ErrorHandler:
        Logging.LogError("RatInt.Scan Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function
    ''' <summary>
    ''' Opens the ration report for the ration's catalog, or for catalog 0 when no ration record is
    ''' loaded.
    ''' </summary>
    Friend Function Print() As Boolean
        On Error GoTo ErrorHandler
        Dim mCatID As Integer = 0
        If Not _RatRec Is Nothing Then
            mCatID = _RatRec("CatalogID").DataValue
        End If
        Dim mfrmPrint As New frmRationReport("Ration List", mCatID, Me)
        mfrmPrint.MdiParent = mdiMain
        mfrmPrint.Show()
        Return True
ErrorHandler:
        Logging.LogError("RatInt.Print Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function
#End Region
#Region "Allow Feed List Changes"
    ''' <summary>
    ''' Delegates to the feed list, which by default adds a standard feed-table entry.
    ''' </summary>
    Friend Function AddFeed(Optional ByVal TableSource As eFieldSource = eFieldSource.Feed, Optional ByVal FeedSource As String = "Standard") As Boolean
        On Error GoTo ErrorHandler
        _FeedInt.Add(TableSource, FeedSource)
        Return True
ErrorHandler:
        Logging.LogError("RatInt.AddFeed Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function
    ''' <summary>
    ''' Removes the feed through the feed list, passing False and True as its two flags.
    ''' </summary>
    Friend Function DeleteFeed(ByRef Feed As FeedRec) As Boolean
        On Error GoTo ErrorHandler
        _FeedInt.Delete(Feed, False, True)
        Return True
ErrorHandler:
        Logging.LogError("RatInt.DeleteFeed Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function
    ''' <summary>
    ''' Builds a new breed record from the ration's current breed type, name and lactation number,
    ''' replacing the previous one. Call it after any of those fields change so the breed data
    ''' matches the ration.
    ''' </summary>
    Friend Function UpdateBreed() As Boolean
        On Error GoTo ErrorHandler
        _BreedRec = New BreedRec(_UOMInt, _RatRec("BreedType").DataValue, _RatRec("BreedName").DataValue, _RatRec("LactationNo").DataValue)
        Return True
ErrorHandler:
        Logging.LogError("RatInt.UpdateBreed Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function
#End Region
#Region "Read Only Values for Grid Creation"
    ''' <summary>
    ''' Returns the feed list's display values directly, one entry per feed.
    ''' </summary>
    Friend ReadOnly Property FeedRec() As List(Of iFeedRec)
        Get
            FeedRec = _FeedInt.FeedDispValues
        End Get
    End Property
    ''' <summary>
    ''' This and the next three properties each wrap a single display object from the totals record
    ''' in a new one-element list, the shape the grids bind to.
    ''' </summary>
    Friend ReadOnly Property ConRec() As List(Of iConRec)
        Get
            ConRec = New List(Of iConRec)
            ConRec.Add(_TotRec.ConDispValues)
        End Get
    End Property
    Friend ReadOnly Property TotRec() As List(Of iTotRec)
        Get
            TotRec = New List(Of iTotRec)
            TotRec.Add(_TotRec.TotDispValues)
        End Get
    End Property
    Friend ReadOnly Property ReqRec() As List(Of iReqRec)
        Get
            ReqRec = New List(Of iReqRec)
            ReqRec.Add(_TotRec.ReqDispValues)
        End Get
    End Property
    Friend ReadOnly Property DifRec() As List(Of iDifRec)
        Get
            DifRec = New List(Of iDifRec)
            DifRec.Add(_TotRec.DifDispValues)
        End Get
    End Property
#End Region
#Region "Custom Properites"
    ''' <summary>
    ''' For every layout on the "Custom" tab whose feed field name starts with "Custom", builds a
    ''' header from the ration's own name and unit fields. When the name is empty, the header falls
    ''' back to the local setup values. The collection key follows RefBy: the Con field name for
    ''' Con, the Tot field name for Tot, and the feed field name otherwise. Collection.Add raises an
    ''' error on a repeated key, so those names must be unique across layouts.
    ''' </summary>
    Friend ReadOnly Property CustomHeaders(Optional ByVal RefBy As eFieldSource = eFieldSource.Feed) As Collection
        Get
            Dim miCol As New Collection
            For Each iLayout As iTabLayout In Layout.TabLayouts.List("Custom")
                If iLayout.FeedField.FieldName.StartsWith("Custom") Then
                    ' Example: with layout feed field Custom1 and the ration's Custom1_Name set to
                    ' Starch, a header built from Starch and Custom1_UOM is added under the key
                    ' Custom1 when RefBy is Feed.
                    If _RatRec(iLayout.FeedField.FieldName & "_Name").DataValue.ToString.Length > 0 Then
                        Dim mHead As New iCustomHeader(_RatRec(iLayout.FeedField.FieldName & "_Name").DataValue, _RatRec(iLayout.FeedField.FieldName & "_UOM").DataValue, _UOMInt.AmountUOM)
                        If RefBy = eFieldSource.Con Then
                            miCol.Add(mHead, iLayout.ConField.FieldName)
                        ElseIf RefBy = eFieldSource.Tot Then
                            miCol.Add(mHead, iLayout.TotField.FieldName)
                        Else
                            miCol.Add(mHead, iLayout.FeedField.FieldName)
                        End If
                    Else
                        ' The ration has no name for this custom field, so the name and unit are
                        ' read from AppSetup. A header is added only if both are non-empty.
                        Dim mName As String = Repository.LocalRep.Database.DataValue("SELECT " & iLayout.FeedField.FieldName & "_Name FROM AppSetup", "")
                        Dim mUOM As String = Repository.LocalRep.Database.DataValue("SELECT " & iLayout.FeedField.FieldName & "_UOM FROM AppSetup", "")
                        If ("" & mName).Length > 0 And ("" & mUOM).Length > 0 Then
                            Dim mHead As New iCustomHeader(mName, mUOM, _UOMInt.AmountUOM)
                            If RefBy = eFieldSource.Con Then
                                miCol.Add(mHead, iLayout.ConField.FieldName)
                            ElseIf RefBy = eFieldSource.Tot Then
                                miCol.Add(mHead, iLayout.TotField.FieldName)
                            Else
                                miCol.Add(mHead, iLayout.FeedField.FieldName)
                            End If
                            ' Reading the property changes the ration record: the setup values are
                            ' copied into it, so later calls and a later Save use them without
                            ' returning to AppSetup.
                            _RatRec(iLayout.FeedField.FieldName & "_Name").DataValue = mName
                            _RatRec(iLayout.FeedField.FieldName & "_UOM").DataValue = mUOM
                        End If
                    End If
                End If
            Next
            Return miCol
        End Get
    End Property
    ''' <summary>
    ''' CustomHeaders(RefBy), as the report forms index it.
    ''' </summary>
    Default Friend ReadOnly Property Fields(ByVal RefBy As eFieldSource) As Collection
        Get
            Return CustomHeaders(RefBy)
        End Get
    End Property
#End Region
#Region "Handlers"
    ''' <summary>
    ''' Runs on each Calculate event from the feed list. The CalcInt object is not kept, so the
    ''' handler relies on what its constructor does with this ration and the trigger.
    ''' </summary>
    Friend Sub Calculate(ByRef iTriggerRecord As Object, ByRef iTriggerField As Object) Handles _FeedInt.Calculate
        Dim mCalcInt As New CalcInt(Me, iTriggerRecord, iTriggerField, ePropertyName.DataValue, ePropertyName.DMConcentration)
    End Sub
    ''' <summary>
    ''' For the ration, mix and totals records and each feed, every numeric field flagged as
    ''' calculated switches to its calculated value. Any error jumps to the empty handler, silently
    ''' ending the reset and leaving the remaining fields unchanged.
    ''' </summary>
    Friend Sub ResetCalc()
        On Error GoTo ErrorHandler
        If Not _RatRec Is Nothing Then
            For Each lsProp As Object In _RatRec.Fields
                If TypeOf (lsProp) Is iFieldNum Then
                    If CType(lsProp, iFieldNum).IsCalculated Then CType(lsProp, iFieldNum).UseCalcValue()
                End If
            Next
        End If
        If Not _MixRec Is Nothing Then
            For Each lsProp As Object In _MixRec.Fields
                If TypeOf (lsProp) Is iFieldNum Then
                    If CType(lsProp, iFieldNum).IsCalculated Then CType(lsProp, iFieldNum).UseCalcValue()
                End If
            Next
        End If
        If Not _TotRec Is Nothing Then
            For Each lsProp As Object In _TotRec.Fields
                If TypeOf (lsProp) Is iFieldNum Then
                    If CType(lsProp, iFieldNum).IsCalculated Then CType(lsProp, iFieldNum).UseCalcValue()
                End If
            Next
        End If
        If Not _FeedInt Is Nothing Then
            For Each lsFeed As FeedRec In _FeedInt.Feeds
                For Each lsProp As Object In lsFeed.Fields
                    ' Feed CostAmt and CostPurchase are skipped, compared case-insensitively, so
                    ' their values stay as they are even when flagged as calculated.
                    If lsProp.FieldName.ToString.ToLower <> "CostAmt".ToLower And lsProp.FieldName.ToString.ToLower <> "CostPurchase".ToLower Then
                        If TypeOf (lsProp) Is iFieldNum Then
                            If CType(lsProp, iFieldNum).IsCalculated Then CType(lsProp, iFieldNum).UseCalcValue()
                        End If
                    End If
                Next
            Next
        End If
        Exit Sub
ErrorHandler:
    End Sub
#End Region
End Class

' Lets the user pick one lab sample and copy its values into the feed record given to the
' constructor. Form_Load fills the lab-name and client-ref combos from SetSamples. Any change in
' either combo runs LoadSamples, which rebuilds two grids: gvFeed holds one row for the original
' record, and gvSamples holds one row for each matching sample. The grids share the same column
' order, and the scroll and width handlers mirror changes between them, using two flags to stop
' the mirrored change from echoing back. butOk_Click copies the first checked sample's values into
' the original record and then closes the form.
Option Explicit On

Friend Class frmLabSample

    ''' <summary>
    ''' -1 means no feed is chosen; butClose_Click sets it back to this value.
    ''' </summary>
    Friend SelFeedID As Integer = -1

    ''' <summary>
    ''' The caller's feed record. LoadSamples reads its fields to decide which value columns to show
    ''' and which samples differ, and butOk_Click writes the chosen sample's values into it.
    ''' </summary>
    Private _OrigFeedRec As FeedRec = Nothing
    Private _UOMInt As UOMInt = Nothing
    ''' <summary>
    ''' Re-entry guard for GridView_Scroll. Setting one grid's offset raises the other grid's Scroll
    ''' event, which runs the same handler again.
    ''' </summary>
    Private _GridScrolling As Boolean = False
    ''' <summary>
    ''' Re-entry guard for GridView_ColumnWidthChanged, for the same mirroring reason as
    ''' _GridScrolling.
    ''' </summary>
    Private _GridResizing As Boolean = False

    ''' <summary>
    ''' Data source for gvFeed. LoadSamples puts exactly one wrapper of _OrigFeedRec in it.
    ''' </summary>
    Private FeedData As New System.Collections.Generic.List(Of iFeedRec)
    ''' <summary>
    ''' Data source for gvSamples, with one wrapper for each sample row that LoadSamples returns,
    ''' kept in the query's FeedName order.
    ''' </summary>
    Private SampleData As New System.Collections.Generic.List(Of iFeedRec)

    ''' <summary>
    ''' Only stores the two references. The grids are built later, by LoadSamples, once a combo
    ''' selection changes.
    ''' </summary>
    Friend Sub New(ByRef OrigFeed As FeedRec, ByRef iUOMInt As UOMInt)

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        _OrigFeedRec = OrigFeed
        _UOMInt = iUOMInt

    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        ' Translation runs before the lists load, so the translated form is in place before any
        ' data appears.
        Translation.TranslateForm(Me)

        ' Neither combo gets a selection here, so the grids stay empty until the user picks a lab
        ' or a client.
        LoadLabNames()
        LoadClients()

        Exit Sub

ErrHandler:
        ' Errors are logged instead of raised, so a failure leaves the form open in whatever state
        ' it reached.
        Logging.LogError("frmLabSample.Load Line " & Err.Erl(), Err.Number, Err.Description, True)

    End Sub

    Private Sub frmLabSample_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo ErrHandler

        ' Releases the record, the converter and both lists. After this, LoadSamples on the same
        ' instance would fail at FeedData.Clear and end in its error handler.
        _OrigFeedRec = Nothing
        _UOMInt = Nothing
        Me.FeedData.Clear()
        Me.FeedData = Nothing

        Me.SampleData.Clear()
        Me.SampleData = Nothing

        Exit Sub

ErrHandler:
        Logging.LogError("frmLabSample.Closing Line " & Err.Erl(), Err.Number, Err.Description, True)

    End Sub

    'Handles change events
    Private Sub ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLabName.SelectedIndexChanged, cbClientRef.SelectedIndexChanged
        On Error GoTo ErrHandler

        ' Both combos share this handler, so changing either one re-queries with the current
        ' values of both filters.
        LoadSamples()

        Exit Sub

ErrHandler:
        Logging.LogError("frmLabSample.ComboBox.SelectedIndexChanged Line " & Err.Erl(), Err.Number, Err.Description, True)

    End Sub

    Private Sub gvSamples_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles gvSamples.CellMouseUp
        On Error GoTo ErrHandler

        ' RowIndex is -1 for a header click, so header clicks do not toggle anything.
        If e.RowIndex < 0 OrElse gvSamples.CurrentRow Is Nothing Then Exit Sub

        ' Toggles the Checked cell of the current row, whichever cell of that row was clicked. An
        ' unset cell (Nothing) compares equal to False, so the first click checks it.
        If gvSamples.Rows(gvSamples.CurrentRow.Index).Cells(gvSamples.Name & "_Checked").Value = False Then
            gvSamples.Rows(gvSamples.CurrentRow.Index).Cells(gvSamples.Name & "_Checked").Value = True
        Else
            gvSamples.Rows(gvSamples.CurrentRow.Index).Cells(gvSamples.Name & "_Checked").Value = False
        End If

        ' Commits the current cell so the toggled value is not left as an open edit.
        Me.gvSamples.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)

        Exit Sub

ErrHandler:
        Logging.LogError("frmLabSample.gvSamples.CellMouseUp Line " & Err.Erl(), Err.Number, Err.Description, True)

    End Sub

    Private Sub gvSamples_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvSamples.CellValueChanged
        On Error GoTo ErrHandler

        ' Makes the Checked column single-choice. When a row becomes True, every other row is set
        ' to False. Each of those assignments raises this event again, but with a False value, so
        ' the inner loop does not run again.
        If Me.gvSamples.Columns(e.ColumnIndex).DataPropertyName = "Checked" Then
            'Clear out any row that had been previously selected.
            If CBool(Me.gvSamples.Rows(e.RowIndex).Cells(gvSamples.Name & "_Checked").Value) = True Then
                For Each Row As DataGridViewRow In Me.gvSamples.Rows
                    If Row.Index <> e.RowIndex Then
                        Me.gvSamples.Rows(Row.Index).Cells(gvSamples.Name & "_Checked").Value = False
                    End If
                Next
            End If
        End If

        Exit Sub

ErrHandler:
        Logging.LogError("frmLabSample.gvSelect.CellValueChanged Line " & Err.Erl(), Err.Number, Err.Description, True)

    End Sub

    'Handles sizing options
    Private Sub GridView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvFeed.Resize, gvSamples.Resize
        On Error GoTo ErrHandler

        ' Looks for gvSamples' vertical scrollbar and stops at the first one found. If it is
        ' visible, gvFeed is made narrower by its width plus 3 so that gvFeed's columns line up
        ' above gvSamples' columns. For example, if gvSamples is 800 wide with a 17-wide bar,
        ' gvFeed becomes 780 wide. If the bar is hidden, both grids get the same width.
        Dim ScrollWidth As Decimal = 0D
        For i As Integer = 0 To Me.gvSamples.Controls.Count - 1
            If TypeOf Me.gvSamples.Controls(i) Is System.Windows.Forms.VScrollBar Then
                If DirectCast(Me.gvSamples.Controls(i), System.Windows.Forms.VScrollBar).Visible Then
                    ScrollWidth = Me.gvSamples.Controls(i).Width + 3
                End If
                Exit For
            End If
        Next
        Me.gvFeed.Width = CInt(Me.gvSamples.Width - ScrollWidth)

        Exit Sub

ErrHandler:
        Logging.LogError("frmLabSample.GridView.Resize Line " & Err.Erl(), Err.Number, Err.Description, True)

    End Sub

    Private Sub GridView_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles gvFeed.Scroll, gvSamples.Scroll
        On Error GoTo ErrHandler
        ' Skips the echo event raised by the offset assignment below.
        If _GridScrolling = True Then Exit Sub

        ' Both grids need columns before their offsets are copied. The flag is set only after this
        ' check.
        If Me.gvFeed.Columns.Count = 0 Or Me.gvSamples.Columns.Count = 0 Then Exit Sub
        If e.ScrollOrientation = System.Windows.Forms.ScrollOrientation.HorizontalScroll Then
            _GridScrolling = True
            ' Copies the scrolled grid's horizontal offset to the other grid. Vertical scrolling
            ' is not mirrored.
            If sender.Name = Me.gvFeed.Name Then
                Me.gvSamples.HorizontalScrollingOffset = Me.gvFeed.HorizontalScrollingOffset
            Else
                Me.gvFeed.HorizontalScrollingOffset = Me.gvSamples.HorizontalScrollingOffset
            End If
            _GridScrolling = False
        End If
        Exit Sub

ErrHandler:
        Logging.LogError("frmLabSample.GridView.Scroll Line " & Err.Erl(), Err.Number, Err.Description, True)

    End Sub

    Private Sub GridView_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles gvFeed.ColumnWidthChanged, gvSamples.ColumnWidthChanged
        On Error GoTo ErrHandler

        ' Skips the echo event raised by the width assignment below.
        If _GridResizing = True Then Exit Sub
        If Me.gvFeed.Columns.Count = 0 Or Me.gvSamples.Columns.Count = 0 Then Exit Sub

        _GridResizing = True
        ' Matches columns by index, which works because LoadSamples adds the columns in parallel.
        ' Checked, FeedName and FeedType in gvFeed pair with Checked, FeedName and LogDate in
        ' gvSamples, with widths 40, 200 and 100, and the value columns are added to both grids in
        ' the same loop step.
        If sender Is Me.gvFeed Then
            If e.Column.Width <> Me.gvSamples.Columns(e.Column.Index).Width Then
                Me.gvSamples.Columns(e.Column.Index).Width = e.Column.Width
            End If
        Else
            If e.Column.Width <> Me.gvFeed.Columns(e.Column.Index).Width Then
                Me.gvFeed.Columns(e.Column.Index).Width = e.Column.Width
            End If
        End If
        _GridResizing = False

        Exit Sub

ErrHandler:
        Logging.LogError("frmLabSample.GridView.ColumnWidthChanged Line " & Err.Erl(), Err.Number, Err.Description, True)

    End Sub

    Private Sub LoadLabNames()
        On Error GoTo ErrHandler
        Dim row As System.Data.DataRowView

        Me.cbLabName.Items.Clear()

        ' The blank first entry lets the user remove the lab filter; LoadSamples adds no lab
        ' condition when the text is empty.
        Me.cbLabName.Items.Add("")
        ' The query returns one row for each sample, so the Contains check drops repeated names.
        ' ORDER BY keeps the list sorted.
        For Each row In Repository.ActiveRep.Database.DataView("SELECT LabName FROM SetSamples " & _
                                                   "WHERE LabName IS NOT NULL AND LabName<>'' " & _
                                                   "ORDER BY LabName")
            If Not Me.cbLabName.Items.Contains(row("LabName")) Then
                Me.cbLabName.Items.Add(row("LabName"))
            End If
        Next

        Exit Sub

ErrHandler:
        Logging.LogError("frmLabSample.LoadLabNames Line " & Err.Erl(), Err.Number, Err.Description, True)

    End Sub

    Private Sub LoadClients()
        On Error GoTo ErrHandler
        Dim row As System.Data.DataRowView

        Me.cbClientRef.Items.Clear()

        ' Same pattern as LoadLabNames, here for ClientRef: a blank entry first, then names
        ' without repeats.
        Me.cbClientRef.Items.Add("")
        For Each row In Repository.ActiveRep.Database.DataView("SELECT ClientRef FROM SetSamples " & _
                                                   "WHERE ClientRef IS NOT NULL AND ClientRef<>'' " & _
                                                   "ORDER BY ClientRef")
            If Not Me.cbClientRef.Items.Contains(row("ClientRef")) Then
                Me.cbClientRef.Items.Add(row("ClientRef"))
            End If
        Next

        Exit Sub

ErrHandler:
        Logging.LogError("frmLabSample.LoadClients Line " & Err.Erl(), Err.Number, Err.Description, True)

    End Sub

    Private Sub LoadSamples()
        On Error GoTo ErrHandler
        Dim dv As System.Data.DataView
        Dim sql As String
        Dim lab As String = ""
        Dim cl As String = ""

        If Me.cbLabName.SelectedItem IsNot Nothing Then
            ' Doubles quotes so the name can sit inside a SQL literal; for example, Lab's becomes
            ' Lab''s.
            lab = Me.cbLabName.SelectedItem.ToString.Replace("'", "''")
        End If
        If Me.cbClientRef.SelectedItem IsNot Nothing Then
            cl = Me.cbClientRef.SelectedItem.ToString.Replace("'", "''")
        End If

        'Get the feeds
        sql = "SELECT *,0 AS Checked FROM SetSamples " & _
                "WHERE FeedSource='Lab'"
        ' The SELECT adds a constant Checked column of 0. A chosen lab matches its own name and
        ' also samples whose lab is NULL, empty or 'All'. For example, picking North keeps the
        ' rows for North, '', NULL and All. With the blank entry chosen, no lab condition is
        ' added.
        If lab.Length > 0 Then
            sql &= " AND (LabName IS NULL OR LabName='' OR LabName='All' OR LabName IN ('" & lab & "'))"
        End If
        ' Same rule as the lab filter, applied to ClientRef.
        If cl.Length > 0 Then
            sql &= " AND (ClientRef IS NULL OR ClientRef='' OR ClientRef='All' OR ClientRef IN ('" & cl & "'))"
        End If
        sql &= " ORDER BY FeedName"

        dv = Repository.ActiveRep.Database.DataView(sql)

        ' Only the columns defined below are shown; nothing is generated from the bound objects.
        Me.gvFeed.AutoGenerateColumns = False
        Me.gvSamples.AutoGenerateColumns = False

        'Checkbox column
        Dim chkBoxColumn0 As DataGridViewTextBoxColumn
        ' Each column is looked up by name, reused if it already exists and reconfigured, and
        ' added only if it is new. This lets repeated calls avoid duplicates. Columns added by an
        ' earlier call are not removed here. gvFeed's Checked column is a read-only text column so
        ' that its index and width match gvSamples' checkbox column.
        If Not Me.gvFeed.Columns.Contains(Me.gvFeed.Name & "_Checked") Then
            chkBoxColumn0 = New DataGridViewTextBoxColumn
        Else
            chkBoxColumn0 = DirectCast(Me.gvFeed.Columns(Me.gvFeed.Name & "_Checked"), DataGridViewTextBoxColumn)
        End If
        chkBoxColumn0.Name = Me.gvFeed.Name & "_Checked"
        chkBoxColumn0.HeaderText = ""
        chkBoxColumn0.Tag = "Checked"
        chkBoxColumn0.DataPropertyName = "Checked"
        chkBoxColumn0.ReadOnly = True
        chkBoxColumn0.Visible = True
        chkBoxColumn0.Frozen = True
        chkBoxColumn0.SortMode = DataGridViewColumnSortMode.NotSortable
        chkBoxColumn0.MaxInputLength = 1
        chkBoxColumn0.Width = 40
        If Not Me.gvFeed.Columns.Contains(Me.gvFeed.Name & "_Checked") Then
            Me.gvFeed.Columns.Add(chkBoxColumn0)
        End If

        Dim nameColumn0 As DataGridViewTextBoxColumn
        If Not Me.gvFeed.Columns.Contains(Me.gvFeed.Name & "_FeedName") Then
            nameColumn0 = New DataGridViewTextBoxColumn
        Else
            nameColumn0 = DirectCast(Me.gvFeed.Columns(Me.gvFeed.Name & "_FeedName"), DataGridViewTextBoxColumn)
        End If
        nameColumn0.Name = Me.gvFeed.Name & "_FeedName"
        nameColumn0.HeaderText = Translation.Translate("Title.Feed", "Feed", False)
        nameColumn0.Tag = "FeedName"
        nameColumn0.DataPropertyName = "FeedName"
        nameColumn0.ReadOnly = True
        nameColumn0.Visible = True
        nameColumn0.Frozen = True
        nameColumn0.SortMode = DataGridViewColumnSortMode.NotSortable
        nameColumn0.MaxInputLength = 100
        nameColumn0.Width = 200
        If Not Me.gvFeed.Columns.Contains(Me.gvFeed.Name & "_FeedName") Then
            Me.gvFeed.Columns.Add(nameColumn0)
        End If

        Dim typeColumn0 As DataGridViewTextBoxColumn
        If Not Me.gvFeed.Columns.Contains(Me.gvFeed.Name & "_FeedType") Then
            typeColumn0 = New DataGridViewTextBoxColumn
        Else
            typeColumn0 = DirectCast(Me.gvFeed.Columns(Me.gvFeed.Name & "_FeedType"), DataGridViewTextBoxColumn)
        End If
        typeColumn0.Name = Me.gvFeed.Name & "_FeedType"
        typeColumn0.HeaderText = Translation.Translate("Title.Type", "Type", False)
        typeColumn0.Tag = "FeedType"
        typeColumn0.DataPropertyName = "FeedType"
        typeColumn0.ReadOnly = True
        typeColumn0.Visible = True
        typeColumn0.Frozen = True
        typeColumn0.SortMode = DataGridViewColumnSortMode.NotSortable
        typeColumn0.MaxInputLength = 50
        typeColumn0.Width = 100
        If Not Me.gvFeed.Columns.Contains(Me.gvFeed.Name & "_FeedType") Then
            Me.gvFeed.Columns.Add(typeColumn0)
        End If

        ' The only editable column. DirectCast expects an existing column with this name to be a
        ' checkbox column.
        Dim chkBoxColumn As DataGridViewCheckBoxColumn
        If Not Me.gvSamples.Columns.Contains(Me.gvSamples.Name & "_Checked") Then
            chkBoxColumn = New DataGridViewCheckBoxColumn
        Else
            chkBoxColumn = DirectCast(Me.gvSamples.Columns(Me.gvSamples.Name & "_Checked"), DataGridViewCheckBoxColumn)
        End If
        chkBoxColumn.Name = Me.gvSamples.Name & "_Checked"
        chkBoxColumn.HeaderText = ""
        chkBoxColumn.Tag = "Checked"
        chkBoxColumn.DataPropertyName = "Checked"
        chkBoxColumn.ReadOnly = False
        chkBoxColumn.Visible = True
        chkBoxColumn.Frozen = True
        chkBoxColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        chkBoxColumn.Width = 40
        If Not Me.gvSamples.Columns.Contains(Me.gvSamples.Name & "_Checked") Then
            Me.gvSamples.Columns.Add(chkBoxColumn)
        End If

        Dim nameColumn As DataGridViewTextBoxColumn
        If Not Me.gvSamples.Columns.Contains(Me.gvSamples.Name & "_FeedName") Then
            nameColumn = New DataGridViewTextBoxColumn
        Else
            nameColumn = DirectCast(Me.gvSamples.Columns(Me.gvSamples.Name & "_FeedName"), DataGridViewTextBoxColumn)
        End If
        nameColumn.Name = Me.gvSamples.Name & "_FeedName"
        nameColumn.HeaderText = Translation.Translate("Title.Feed", "Feed", False)
        nameColumn.Tag = "FeedName"
        nameColumn.DataPropertyName = "FeedName"
        nameColumn.ReadOnly = True
        nameColumn.Visible = True
        nameColumn.Frozen = True
        nameColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        nameColumn.MaxInputLength = 100
        nameColumn.Width = 200
        If Not Me.gvSamples.Columns.Contains(Me.gvSamples.Name & "_FeedName") Then
            Me.gvSamples.Columns.Add(nameColumn)
        End If

        Dim dateColumn As DataGridViewTextBoxColumn
        If Not Me.gvSamples.Columns.Contains(Me.gvSamples.Name & "_LogDate") Then
            dateColumn = New DataGridViewTextBoxColumn
        Else
            dateColumn = DirectCast(Me.gvSamples.Columns(Me.gvSamples.Name & "_LogDate"), DataGridViewTextBoxColumn)
        End If
        dateColumn.Name = Me.gvSamples.Name & "_LogDate"
        dateColumn.HeaderText = Translation.Translate("Title.Date", "Date", False)
        dateColumn.Tag = "LogDate"
        dateColumn.DataPropertyName = "LogDate"
        dateColumn.ReadOnly = True
        dateColumn.Visible = True
        dateColumn.Frozen = True
        dateColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        dateColumn.MaxInputLength = 50
        dateColumn.Width = 100
        If Not Me.gvSamples.Columns.Contains(Me.gvSamples.Name & "_LogDate") Then
            Me.gvSamples.Columns.Add(dateColumn)
        End If

        ' Value columns come from the layout's feed field list, in that list's order, and the same
        ' order is used for both grids.
        For Each fd As iFieldDef In TorroVik.Layout.TabFields.List(eFieldSource.Feed)
            'Process only the fields in the original feed
            If _OrigFeedRec.Fields.Contains(fd.FieldName) And dv.Table.Columns.Contains(fd.FieldName) Then
                If fd.FieldName = "FeedID" Then Continue For

                ' Only decimal and integer fields can get a column. The column is added only when
                ' at least one sample has a non-null value that is neither -1 nor equal to the
                ' original's value. For example, with an original value of 18 and samples of 18
                ' and -1, no column is added; one sample at 19 adds the column.
                If fd.FieldType = eFieldType.eDecimal Or fd.FieldType = eFieldType.eInteger Then
                    Dim PopulateFound As Boolean = False
                    For Each rv As System.Data.DataRowView In dv
                        If Not IsDBNull(rv(fd.FieldName)) Then
                            If rv(fd.FieldName) <> -1 And rv(fd.FieldName) <> _OrigFeedRec(fd.FieldName).DataValue Then
                                PopulateFound = True
                            End If
                        End If
                    Next
                    If PopulateFound = False Then Continue For
                Else
                    Continue For
                End If

                ' Declared as Object so that both a new column and an existing one are set up
                ' through the same late-bound calls.
                Dim columnFeed As Object = Nothing
                Dim columnSamples As Object = Nothing

                'Add new GridView columns
                If Not Me.gvFeed.Columns.Contains(Me.gvFeed.Name & "_" & fd.FieldName) Then
                    columnFeed = New DataGridViewTextBoxColumn
                Else
                    columnFeed = Me.gvFeed.Columns(Me.gvFeed.Name & "_" & fd.FieldName)
                End If
                columnFeed.Name = Me.gvFeed.Name & "_" & fd.FieldName
                columnFeed.Tag = fd.FieldName
                columnFeed.DataPropertyName = fd.FieldName
                columnFeed.ReadOnly = True
                columnFeed.Visible = True
                columnFeed.Frozen = False
                columnFeed.SortMode = DataGridViewColumnSortMode.NotSortable
                columnFeed.Width = 60
                columnFeed.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                columnFeed.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                ' The format follows the field's precision; for example, Precision 2 gives "N2",
                ' which shows 1234.567 as 1,234.57.
                columnFeed.DefaultCellStyle.Format = "N" & fd.Precision
                columnFeed.MaxInputLength = 10
                columnFeed.HeaderText = fd.FieldTrans
                If Not Me.gvFeed.Columns.Contains(Me.gvFeed.Name & "_" & fd.FieldName) Then
                    Me.gvFeed.Columns.Add(columnFeed)
                End If

                If Not Me.gvSamples.Columns.Contains(Me.gvSamples.Name & "_" & fd.FieldName) Then
                    columnSamples = New DataGridViewTextBoxColumn
                Else
                    columnSamples = Me.gvSamples.Columns(Me.gvSamples.Name & "_" & fd.FieldName)
                End If
                columnSamples.Name = Me.gvSamples.Name & "_" & fd.FieldName
                columnSamples.Tag = fd.FieldName
                columnSamples.DataPropertyName = fd.FieldName
                columnSamples.ReadOnly = True
                columnSamples.Visible = True
                columnSamples.Frozen = False
                columnSamples.SortMode = DataGridViewColumnSortMode.NotSortable
                columnSamples.Width = 60
                columnSamples.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                columnSamples.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                columnSamples.DefaultCellStyle.Format = "N" & fd.Precision
                columnSamples.MaxInputLength = 10
                columnSamples.HeaderText = fd.FieldTrans
                If Not Me.gvSamples.Columns.Contains(Me.gvSamples.Name & "_" & fd.FieldName) Then
                    Me.gvSamples.Columns.Add(columnSamples)
                End If
            End If
        Next

        'Load the feed data
        'Feed
        Me.FeedData.Clear()
        ' gvFeed shows a single row: the original record in its display values.
        Me.FeedData.Add(New iFeedRec(_OrigFeedRec, ePropertyName.DispValue))
        Me.gvFeed.DataSource = FeedData

        'Samples
        Me.SampleData.Clear()
        ' Each sample gets a fresh FeedRec built on a new row from the SetFeeds view. Every field
        ' that is also a query column is copied, except LogTS and FeedID.
        For Each rv As System.Data.DataRowView In dv
            'Add the sample record to the grid.
            Dim dr As System.Data.DataRowView = Repository.ActiveRep.Database.DataView("SELECT * FROM SetFeeds WHERE FeedSource='Lab'").AddNew
            Dim samplefeedrec As New FeedRec(dr, _UOMInt, -1, -1, "-1")
            For Each fld As Object In samplefeedrec.Fields
                If dv.Table.Columns.Contains(CStr(fld.FieldName)) And fld.FieldName.ToLower <> "logts" And fld.FieldName.ToLower <> "feedid" Then
                    ' A numeric -1 is written to DispValue; every other value goes into DataValue.
                    If IsNumeric(rv(fld.FieldName)) Then
                        If rv(fld.FieldName) = -1 Then
                            samplefeedrec.Item(CStr(fld.FieldName)).DispValue = -1
                        Else
                            samplefeedrec.Item(CStr(fld.FieldName)).DataValue = rv(fld.FieldName)
                        End If
                    Else
                        samplefeedrec.Item(CStr(fld.FieldName)).DataValue = rv(fld.FieldName)
                    End If
                End If
            Next
            Dim newiFR As New iFeedRec(samplefeedrec, ePropertyName.DispValue)
            ' A sample with no LogDate is shown with today's date.
            newiFR.LogDate = CDate(IIf(IsDBNull(rv("LogDate")), Today, rv("LogDate")))
            Me.SampleData.Add(newiFR)
        Next
        ' DataSource is cleared before RowCount is set, and the lists are then bound again.
        Me.gvSamples.DataSource = Nothing
        Me.gvSamples.RowCount = Me.SampleData.Count
        Me.gvSamples.DataSource = Me.SampleData

        ' Re-runs the width match, because the new rows may show or hide gvSamples' vertical
        ' scrollbar.
        GridView_Resize(Nothing, Nothing)

        ' The grids are bound to the lists, not to dv, so the view is not used after this point.
        dv.Dispose()
        dv = Nothing

        Exit Sub

ErrHandler:
        Logging.LogError("frmLabSample.LoadSamples Line " & Err.Erl(), Err.Number, Err.Description, True)

    End Sub

    'Handles button options
    Private Sub butOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butOk.Click
        On Error GoTo ErrHandler

        For Each row As DataGridViewRow In Me.gvSamples.Rows
            ' Only the first checked row is used, because Exit For ends the loop. If no row is
            ' checked, the form closes without changing the record.
            If row.Cells(gvSamples.Name & "_Checked").Value = True Then
                For Each col As DataGridViewColumn In Me.gvSamples.Columns
                    ' LogDate is display-only here and is not written back. Any column whose
                    ' DataPropertyName is not a field of the original record is also skipped.
                    If col.DataPropertyName <> "LogDate" Then
                        If _OrigFeedRec.Fields.Contains(col.DataPropertyName) Then
                            Select Case _OrigFeedRec(col.DataPropertyName).FieldType
                                Case eFieldType.eDecimal, eFieldType.eInteger
                                    If IsNumeric(row.Cells(col.Name).Value) Then
                                        ' -1 is treated as no value, so numeric cells holding -1
                                        ' leave the original field unchanged.
                                        If CDbl(row.Cells(col.Name).Value) <> -1 Then
                                            _OrigFeedRec(col.DataPropertyName).DispValue = row.Cells(col.Name).Value
                                            ' RDPPct and RUPPct are kept summing to 100; for
                                            ' example, a sample RDPPct of 35 sets RUPPct to 65.
                                            If col.DataPropertyName = "RDPPct" Then _OrigFeedRec("RUPPct").DispValue = 100 - row.Cells(col.Name).Value
                                            If col.DataPropertyName = "RUPPct" Then _OrigFeedRec("RDPPct").DispValue = 100 - row.Cells(col.Name).Value
                                        End If
                                    End If
                                ' Fields that are not decimal or integer are copied as they are,
                                ' without the -1 test.
                                Case Else
                                    _OrigFeedRec(col.DataPropertyName).DispValue = row.Cells(col.Name).Value
                            End Select
                        End If
                    End If
                Next
                Exit For
            End If
        Next

        ' The form closes after the copy, or straight away when no row is checked.
        Close()

        Exit Sub

ErrHandler:
        Logging.LogError("frmLabSample.butOk.Click Line " & Err.Erl(), Err.Number, Err.Description, True)

    End Sub

    Private Sub butClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClose.Click
        On Error GoTo ErrHandler

        ' Marks that no feed was chosen before the form closes.
        SelFeedID = -1
        Close()

        Exit Sub

ErrHandler:
        Logging.LogError("frmLabSample.butClose.Click Line " & Err.Erl(), Err.Number, Err.Description, True)

    End Sub

End Class

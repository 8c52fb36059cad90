' Shows a ration's nutrient analysis as read-only grids, one tab page per entry in
' AnalysisTabs.List, and can print the selected tab or warn about rumen health. The constructor
' keeps the ration and builds an AnalysisRec from it. Load then builds the tabs, binds the
' selected grid and sets the status line, and each tab change or refresh repeats the last two
' steps. Each tab page's Tag holds its TabID, which links the tab to its grid's name, to the
' DataTable requested from AnalysisRec and to the report title key. Handlers catch errors with On
' Error and log them through Logging.LogError rather than raising them.
Option Explicit On

Imports System.Windows.Forms

Friend Class frmRationAnalysis

    ''' <summary>
    ''' Set only by the constructor and read by printing, refresh and the rumen warning source
    ''' record; cleared when the form closes.
    ''' </summary>
    Private _RatInt As RatInt = Nothing
    ''' <summary>
    ''' Supplies one DataTable per TabID plus AnalysisDataValues; replaced on refresh and disposed
    ''' on close.
    ''' </summary>
    Private _AnalysisRec As AnalysisRec = Nothing

    ''' <summary>
    ''' When DataInt is Nothing the constructor returns right after InitializeComponent, leaving
    ''' both fields Nothing. Errors are logged, not thrown, so the caller always receives a form.
    ''' </summary>
    Friend Sub New(ByRef DataInt As Object)

        On Error GoTo ErrLabel

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        If DataInt Is Nothing Then
            Exit Sub
        Else
            _RatInt = New RatInt
            _RatInt = CType(DataInt, RatInt)
            ' The analysis is computed from the ration's values as they stand now; use Refresh to
            ' pick up later edits.
            _AnalysisRec = New AnalysisRec(_RatInt)
        End If

        Exit Sub

ErrLabel:
        Call Logging.LogError("frmRationAnalysis.New Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmRationAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel

        ' Tabs must exist before LoadGrid and LoadStatus run, because both read the selected tab
        ' and its Tag.
        TranslateForm(Me)

        ' LoadTab has no error handler of its own, so any failure there is reported through this
        ' Load handler.
        LoadTab()
        LoadGrid()
        LoadStatus()

        Exit Sub

ErrLabel:
        Call Logging.LogError("frmRationAnalysis.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmRationAnalysis_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrLabel

        _RatInt = Nothing
        ' The analysis record is disposed here so its resources are released when the form closes.
        _AnalysisRec.Dispose()
        _AnalysisRec = Nothing

        Me.Dispose()

        Exit Sub

' The form is disposed even when clearing the fields fails.
ErrLabel:
        Call Logging.LogError("frmRationAnalysis.Closing Line " & Err.Erl, Err.Number, Err.Description, True)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Flattens the visible grid into a DataTable: one row per nutrient row. Each row repeats every
    ''' ration field and the catalog, client, mill and header text, so the report can show ration
    ''' details beside each nutrient.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        On Error GoTo ErrLabel
        ' Create Report
        ' Load report

        Dim GridView As DataGridView = AnalysisGrid()
        If GridView Is Nothing Then
            Exit Sub
        End If

        Dim dtAnalysis As New DataTable()

        Me.Cursor = Cursors.WaitCursor

        dtAnalysis.Columns.Add("RationHeader", GetType(System.String))
        dtAnalysis.Columns.Add("CatalogName", GetType(System.String))
        dtAnalysis.Columns.Add("ClientName", GetType(System.String))
        dtAnalysis.Columns.Add("MillName", GetType(System.String))

        dtAnalysis.Columns.Add("NutName", GetType(System.String))
        dtAnalysis.Columns.Add("NutVal", GetType(System.String))
        dtAnalysis.Columns.Add("NutRec", GetType(System.String))

        If Not _RatInt Is Nothing Then
            With _RatInt
                Dim drAnalysis As Data.DataRow
                ' The catalog name comes from a database query keyed on the ration's CatalogID
                ' value.
                Dim CatalogName As String = Repository.ActiveRep.Database.DataValue("SELECT CatalogName FROM RatCatalogs WHERE CatalogID=" & ._RatRec("CatalogID").DataValue)
                Dim ClientName As String = ""
                ' Client and mill names stay empty when the lookup by reference returns Nothing.
                If Not ClientObj.Clients(._RatRec("ClientRef").DataValue) Is Nothing Then
                    ClientName = ClientObj.Clients(._RatRec("ClientRef").DataValue).ClientName
                End If
                Dim MillName As String = ""
                If Not MillObj.Mills(._RatRec("MillRef").DataValue) Is Nothing Then
                    MillName = MillObj.Mills(._RatRec("MillRef").DataValue).MillName
                End If
                Dim RationHeaderValue As String = RationHeader(_RatInt)

                Dim dgrAnalysis As DataGridViewRow
                With dtAnalysis
                    For Each dgrAnalysis In GridView.Rows
                        drAnalysis = dtAnalysis.Rows.Add
                        Dim objField As Object
                        ' Ration field columns are added the first time a field name is seen,
                        ' typed by the field's SystemType. Later rows find them already present
                        ' and only fill values.
                        For Each objField In _RatInt._RatRec.Fields
                            If Not .Columns.Contains(objField.FieldName) Then
                                .Columns.Add(objField.FieldName, objField.SystemType)
                            End If
                            drAnalysis.Item(objField.FieldName) = objField.DispValue
                        Next

                        drAnalysis.Item("NutName") = dgrAnalysis.Cells(0).Value
                        drAnalysis.Item("NutVal") = dgrAnalysis.Cells(1).Value
                        ' Only tabs marked Recommend have a third grid column; on the other tabs
                        ' NutRec is left empty.
                        If GridView.Columns.Count > 2 Then
                            drAnalysis.Item("NutRec") = dgrAnalysis.Cells(2).Value
                        End If
                        drAnalysis.Item("CatalogName") = CatalogName
                        drAnalysis.Item("ClientName") = ClientName
                        drAnalysis.Item("MillName") = MillName
                        drAnalysis.Item("RationHeader") = RationHeaderValue
                    Next
                End With
            End With
        End If

        ' The report receives the selected tab's TabID and the filled table. The table is disposed
        ' as soon as the constructor returns.
        Dim oResults = New AnalysisReport(CStr(Me.tabForm.SelectedTab.Tag), dtAnalysis)

        dtAnalysis.Dispose()
        dtAnalysis = Nothing
        Me.Cursor = Cursors.Default

        Exit Sub

ErrLabel:

        ' The wait cursor set earlier is reset on the error path as well.
        Me.Cursor = Cursors.Default
        Call Logging.LogError("frmRationAnalysis.mnuOptionsPrint.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub mnuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
        On Error GoTo ErrLabel

        ' The new AnalysisRec is built and bound before the old one is disposed, so the grid is
        ' never bound to a disposed record.
        Dim oldAnalysisRec As AnalysisRec = _AnalysisRec
        _AnalysisRec = New AnalysisRec(_RatInt)

        ' ChangeTab ignores its arguments; calling it just rebinds the selected grid and
        ' re-evaluates the status line.
        Call ChangeTab(Nothing, Nothing)

        If Not oldAnalysisRec Is Nothing Then oldAnalysisRec.Dispose()

        Exit Sub

ErrLabel:
        Call Logging.LogError("frmRationAnalysis.mnuRefresh.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        On Error GoTo ErrLabel

        LoadHelp("frmRationAnalysis")

        Exit Sub

ErrLabel:
        Call Logging.LogError("frmRationAnalysis.mnuHelp.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        On Error GoTo ErrLabel

        Me.Close()

        Exit Sub

ErrLabel:
        Call Logging.LogError("frmRationAnalysis.mnuExit.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadTab()

        ' Rebuilding from scratch lets repeated calls replace the existing pages instead of adding
        ' copies.
        Me.tabForm.TabPages.Clear()

        Dim grid As DataGridView
        Dim oDataCol As Object
        Dim tp As TabPage
        For Each objAnalysisTab As iAnalysisTab In AnalysisTabs.List
            tp = New TabPage
            ' The "grid" + TabID name is what AnalysisGrid searches for, and the Tag is what
            ' LoadGrid passes to AnalysisRec.DataTable.
            tp.Name = "tp" & objAnalysisTab.TabID
            tp.Tag = objAnalysisTab.TabID
            tp.Text = objAnalysisTab.TabTrans

            grid = Nothing
            grid = New DataGridView
            grid.Name = "grid" & objAnalysisTab.TabID
            grid.AllowUserToAddRows = False
            grid.AllowUserToDeleteRows = False
            grid.AllowUserToOrderColumns = False
            ' With auto generation off, only the columns defined below appear. They bind through
            ' DataPropertyName to the AnalysisLabel, AnalysisVal and AnalysisRec columns of the
            ' bound table.
            grid.AutoGenerateColumns = False
            grid.RowHeadersWidth = 20
            grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            grid.Dock = System.Windows.Forms.DockStyle.Fill
            grid.ScrollBars = System.Windows.Forms.ScrollBars.Both
            grid.MultiSelect = False
            grid.SelectionMode = DataGridViewSelectionMode.CellSelect
            grid.ReadOnly = True

            oDataCol = New DataGridViewTextBoxColumn
            oDataCol.Name = objAnalysisTab.TabID & "_AnalysisName"
            oDataCol.HeaderText = Translate("Title.Nutrient", "Nutrient")
            oDataCol.DataPropertyName = "AnalysisLabel"
            oDataCol.ReadOnly = True
            oDataCol.Visible = True
            oDataCol.Frozen = False
            oDataCol.SortMode = DataGridViewColumnSortMode.Automatic
            oDataCol.MaxInputLength = 500
            oDataCol.Width = 450
            grid.Columns.Add(oDataCol)

            oDataCol = New DataGridViewTextBoxColumn
            oDataCol.Name = objAnalysisTab.TabID & "_AnalysisVal"
            oDataCol.HeaderText = Translate("Title.Value", "Value")
            oDataCol.DataPropertyName = "AnalysisVal"
            oDataCol.ReadOnly = True
            oDataCol.Visible = True
            oDataCol.Frozen = False
            oDataCol.SortMode = DataGridViewColumnSortMode.Automatic
            oDataCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            oDataCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            oDataCol.MaxInputLength = 10
            oDataCol.Width = 100
            grid.Columns.Add(oDataCol)

            ' The Recommended column exists only for tabs that request it; printing checks the
            ' column count to detect this.
            If objAnalysisTab.Recommend Then
                oDataCol = New DataGridViewTextBoxColumn
                oDataCol.Name = objAnalysisTab.TabID & "_AnalysisRec"
                oDataCol.HeaderText = Translate("Title.Recommended", "Recommended")
                oDataCol.DataPropertyName = "AnalysisRec"
                oDataCol.ReadOnly = True
                oDataCol.Visible = True
                oDataCol.Frozen = False
                oDataCol.SortMode = DataGridViewColumnSortMode.Automatic
                oDataCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                oDataCol.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                oDataCol.MaxInputLength = 10
                oDataCol.Width = 100
                grid.Columns.Add(oDataCol)
            End If
            tp.Controls.Add(grid)
            Me.tabForm.TabPages.Add(tp)
        Next

    End Sub

    ''' <summary>
    ''' Also called directly by Refresh, with Nothing for both arguments.
    ''' </summary>
    Private Sub ChangeTab(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabForm.SelectedIndexChanged
        On Error GoTo ErrLabel


        Call LoadGrid()
        Call LoadStatus()

        Exit Sub

ErrLabel:
        Call Logging.LogError("frmRationAnalysis.ChangeTab Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadGrid()
        On Error GoTo ErrLabel

        Dim GridView As DataGridView = AnalysisGrid()
        If GridView Is Nothing Then
            Exit Sub
        End If

        ' The table is chosen by the selected tab's TabID and filled with display values, so the
        ' grid shows formatted text.
        GridView.DataSource = _AnalysisRec.DataTable(CStr(Me.tabForm.SelectedTab.Tag), ePropertyName.DispValue)

        ' The label is cleared here, and LoadStatus, which runs after this, decides whether to
        ' fill it.
        Me.lblStatus.Text = ""

        Exit Sub

ErrLabel:
        Call Logging.LogError("frmRationAnalysis.LoadTab Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadStatus()
        On Error GoTo ErrLabel
        Me.lblStatus.Text = ""

        Dim iNutCount As Integer = 0

        ' With no tab pages there is no selected tab to test, so the label stays empty.
        If Me.tabForm.TabPages.Count = 0 Then
            Exit Sub
        End If

        If Me.tabForm.SelectedTab Is Nothing Then
            Me.tabForm.TabPages.Item(0).Select()
        End If

        ' Tab tags hold the TabID set in LoadTab, so this warning only shows on the tab whose
        ' TabID is "RumenHealth".
        If Me.tabForm.SelectedTab.Tag = "RumenHealth" Then

            ' The warning is considered only when rumen pH is below 5.9 and the acetate to
            ' propionate ratio is below 2.5. Each fiber measure outside its range then adds one to
            ' the count.
            If CDbl(_AnalysisRec.AnalysisDataValues.pRumenpH) < 5.9 And _
               CDbl(_AnalysisRec.AnalysisDataValues.AcetatePropionate) < 2.5 Then

                If _AnalysisRec.AnalysisDataValues.NDFPctBwt < 1.1 Or _
                   _AnalysisRec.AnalysisDataValues.NDFPctBwt > 1.3 Then
                    iNutCount += 1
                End If

                If _AnalysisRec.AnalysisDataValues.NDFForPctBwt < 0.75 Or _
                   _AnalysisRec.AnalysisDataValues.NDFForPctBwt > 0.95 Then
                    iNutCount += 1
                End If

                If _AnalysisRec.AnalysisDataValues.NDFForPctDM < 24 Or _
                   _AnalysisRec.AnalysisDataValues.NDFForPctDM > 28 Then
                    iNutCount += 1
                End If

                If _AnalysisRec.AnalysisDataValues.NDFForPctNDF < 70 Or _
                   _AnalysisRec.AnalysisDataValues.NDFForPctNDF > 85 Then
                    iNutCount += 1
                End If

                ' Two or more fiber measures out of range trigger the warning. Example: pH 5.7 and
                ' ratio 2.3 pass the gate. NDF at 1.0% of body weight (outside 1.1–1.3) and forage
                ' NDF at 30% of dry matter (outside 24–28) give a count of 2. Forage NDF at 0.8%
                ' of body weight and 75% of NDF are in range, so the warning shows.
                If iNutCount >= 2 Then
                    Me.lblStatus.Text = Translate("Error.RumenHealth", "Rumen health may be compromised.  Please check fiber, fiber from forage, effective fiber and starch levels in the diet.")
                End If
            End If
        End If

        Exit Sub

ErrLabel:
        Call Logging.LogError("frmRationAnalysis.LoadStatus Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' With the default of -1, the selected tab is used. A negative index, no control named "grid"
    ''' + Tag, or a control that is not a DataGridView returns Nothing.
    ''' </summary>
    Friend Overloads ReadOnly Property AnalysisGrid(Optional ByVal iTabNo As Integer = -1) As DataGridView
        Get
            On Error GoTo ErrLabel

            If iTabNo = -1 Then iTabNo = Me.tabForm.SelectedIndex
            ' SelectedIndex is -1 when there is no selected tab, so nothing is returned in that
            ' case.
            If iTabNo < 0 Then Exit Property

            Dim gvControls() As Control = Nothing

            ' The search goes through nested controls and depends on the naming used in LoadTab.
            gvControls = Me.tabForm.TabPages(iTabNo).Controls.Find("grid" & Me.tabForm.TabPages.Item(iTabNo).Tag.ToString, True)

            If gvControls.Length = 0 Then Exit Property

            Return CType(IIf(TypeOf gvControls(0) Is DataGridView, gvControls(0), Nothing), DataGridView)

ErrLabel:
            Call Logging.LogError("frmAnalysis.AnalysisView Line " & Err.Erl, Err.Number, Err.Description, True)
            Exit Property
        End Get
    End Property

    ''' <summary>
    ''' Builds one line of labelled ration values for the report. Each label is translated and
    ''' followed by the field's display value.
    ''' </summary>
    Private Function RationHeader(ByRef Ration As RatInt) As String
        On Error GoTo ErrLabel

        Dim strRationHeader As String = ""

        With Ration

            ' Only the first segment gets no separator, since the string is still empty; each
            ' later one is prefixed with five spaces. For example: "Type/Breed: X Y     Lactation
            ' #: 2     Body Weight: ...".
            strRationHeader &= IIf(strRationHeader.Length > 0, "     ", "") & Translate("Label.TypeBreed", "Type/Breed:", True) & " " & ._RatRec.Fields.Item("BreedType").DispValue & " " & ._RatRec.Fields.Item("BreedName").DispValue

            strRationHeader &= IIf(strRationHeader.Length > 0, "     ", "") & Translate("Label.LactationNo", "Lactation #:", True) & " " & ._RatRec.Fields.Item("LactationNo").DispValue

            strRationHeader &= IIf(strRationHeader.Length > 0, "     ", "") & Translate("Label.BodyWeight", "Body Weight:", True) & " " & ._RatRec.Fields.Item("BodyWeight").DispValue
            strRationHeader &= IIf(strRationHeader.Length > 0, "     ", "") & Translate("Label.BodyScore", "Body Score:", True) & " " & ._RatRec.Fields.Item("BodyCondScore").DispValue

            strRationHeader &= IIf(strRationHeader.Length > 0, "     ", "") & Translate("Label.MilkProduction", "Milk Prod:", True) & " " & ._RatRec.Fields.Item("MilkProduction").DispValue
            strRationHeader &= IIf(strRationHeader.Length > 0, "     ", "") & Translate("Label.DaysInMilk", "Days In Milk:", True) & " " & ._RatRec.Fields.Item("DaysInMilk").DispValue

            strRationHeader &= IIf(strRationHeader.Length > 0, "     ", "") & Translate("Label.DaysToCalf", "Days To Calf:", True) & " " & ._RatRec.Fields.Item("DaysToCalf").DispValue

            strRationHeader &= IIf(strRationHeader.Length > 0, "     ", "") & Translate("Label.AgeInMonths", "Age In Months:", True) & " " & ._RatRec.Fields.Item("AgeInMonths").DispValue

            strRationHeader &= IIf(strRationHeader.Length > 0, "     ", "") & Translate("Label.MilkFat", "Milk Fat:", True) & " " & ._RatRec.Fields.Item("MilkFatPct").DispValue
            strRationHeader &= IIf(strRationHeader.Length > 0, "     ", "") & Translate("Label.MilkProtein", "Milk Protein:", True) & " " & ._RatRec.Fields.Item("MilkProteinPct").DispValue

        End With

        Return strRationHeader

ErrLabel:
        Call Logging.LogError("Common.RationHeader Line " & Err.Erl, Err.Number, Err.Description, True)

        ' On failure the report gets an empty header instead of partial text.
        Return ""
    End Function

End Class

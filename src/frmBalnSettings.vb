''' <summary>
''' Collects the feed limits and nutrient constraints for the balancer, then builds a new
''' BalancerData from them. On load it makes sure the ration has a dry-matter requirement,
''' recalculating once if needed. It then fills two grids: one row per feed, with a maximum taken
''' from the feed's limit percent, and one row per constraint, with min/max weights and matching
''' concentrations. Editing a constraint weight or concentration recomputes its partner in
''' CellValidated. Solve reads the enabled rows back in the order they were loaded, converts display
''' units to stored units and closes with OK; a failure leaves the form open with BalancerHalt set.
''' </summary>
Friend Class frmBalnSettings

    ''' <summary>
    ''' Set when a Solve attempt here fails, so the next Solve can clear the BalancerHalt raised by
    ''' that failure, while a halt raised elsewhere still blocks it.
    ''' </summary>
    Private blnSolveFailed As Boolean

#Region "Form Load / Unload Events"
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo L0

        Translation.TranslateForm(Me)

        ' Shows the shared iteration count; butSolve_Click writes the edited value back to the
        ' same variable.
        txtIterations.Text = BalancerIterations.ToString

        'get updated requirements
        If BalancerRation._TotRec("DMReq").DataValue = 0 Then BalancerRation.Calculate(Nothing, Nothing)
        ' Checked again after the recalculation because every concentration in LoadGrids divides
        ' by the dry-matter requirement, so a zero would make the constraint grid meaningless.
        If BalancerRation._TotRec("DMReq").DataValue = 0 Then
            MsgBox(Translation.Translate("Error.NoRequirements", "The requirements have not been correctly defined.  Please re-calculate your ration and try again.", False), MsgBoxStyle.Exclamation, Translation.Translate("Title.Invalid", "", False))
            ' PerformClick runs butCancel_Click, which sets Cancel and disposes the form; Exit Sub
            ' then keeps LoadGrids from running on the disposed form.
            butCancel.PerformClick()
            Exit Sub
        End If

        Call LoadGrids()
        Exit Sub

L0:
        Call LogError("frmSettings.Load " & "Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub
#End Region

#Region "LoadGrids"
    Private Sub LoadGrids()
        On Error GoTo L0

        Dim decDMReq As Decimal
        Dim iFeedRec As iFeedRec
        Dim iConstDef As iConstraintDef
        Dim decAmt, decMin, decMax, decInclRat As Decimal
        Dim intRecNum As Integer, intIdx As Integer

        Dim cnsWidth1 As Integer = 95
        Dim cnsWidth2 As Integer = 110
        Dim padHead As Padding
        Dim cBackColor As Color

        'set shared variables
        padHead = New Padding() : padHead.All = 3
        ' The system Control colour gives the checkbox, name and requirement columns the form's
        ' background look, setting them apart from the editable min/max columns.
        cBackColor = New Color : cBackColor = Drawing.Color.FromKnownColor(KnownColor.Control)
        intRecNum = -1

        'set static fields 
        'feeds
        gvFeeds.Columns("FeedEnabled").CellTemplate.Style.BackColor = cBackColor
        gvFeeds.Columns("FeedName").CellTemplate.Style.BackColor = cBackColor
        gvFeeds.Columns("FeedName").HeaderText = Translation.Translate("Title.Feed", "Feed", False)
        gvFeeds.Columns("FeedMin").HeaderCell.Style.Padding = padHead
        gvFeeds.Columns("FeedMin").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Headers carry the ration's display amount unit, converted from kg, because the grid
        ' values are shown in that unit and Solve converts them back.
        gvFeeds.Columns("FeedMin").HeaderText = Translation.Translate("Title.MinAmt", "Min", False) & " (" & BalancerRation._UOMInt.Convert("kg") & " " & Translation.Translate("Title.DM", "DM", False) & ")"
        gvFeeds.Columns("FeedMax").HeaderCell.Style.Padding = padHead
        gvFeeds.Columns("FeedMax").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        gvFeeds.Columns("FeedMax").HeaderText = Translation.Translate("Title.MaxAmt", "Max", False) & " (" & BalancerRation._UOMInt.Convert("kg") & " " & Translation.Translate("Title.DM", "DM", False) & ")"

        'set requirements
        decDMReq = BalancerRation._TotRec.ReqDispValues.DMReq

        'load feeds
        For Each iFeedRec In BalancerRation._FeedInt.FeedDispValues
            ' Rows are added in FeedDispValues order; butSolve_Click walks the same collection
            ' with a counter and relies on that counter matching the row index.
            intIdx = gvFeeds.Rows.Add()
            gvFeeds.Rows(intIdx).Cells("FeedEnabled").Value = True
            gvFeeds.Rows(intIdx).Cells("FeedIndex").Value = iFeedRec.FeedID
            gvFeeds.Rows(intIdx).Cells("FeedName").Value = iFeedRec.FeedName
            gvFeeds.Rows(intIdx).Cells("FeedMin").Value = 0
            ' The maximum is the feed's limit percent of the dry-matter requirement, e.g. DMReq 25
            ' and LimitAmt 20 give 25 × 0.20 = 5. The minimum always starts at zero.
            gvFeeds.Rows(intIdx).Cells("FeedMax").Value = decDMReq * (iFeedRec.LimitAmt / 100)
        Next

        'constraints
        gvConstraints.Columns("ConstEnabled").CellTemplate.Style.BackColor = cBackColor
        gvConstraints.Columns("ConstName").CellTemplate.Style.BackColor = cBackColor
        gvConstraints.Columns("ConstName").HeaderText = Translation.Translate("Title.Constraint", "Constraint", False)
        gvConstraints.Columns("ConstReq").CellTemplate.Style.BackColor = cBackColor
        gvConstraints.Columns("ConstReq").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        gvConstraints.Columns("ConstReq").HeaderText = Translation.Translate("Title.ReqWt", "Req Wt", False)
        gvConstraints.Columns("ConstReqCon").CellTemplate.Style.BackColor = cBackColor
        gvConstraints.Columns("ConstReqCon").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        gvConstraints.Columns("ConstReqCon").HeaderText = Translation.Translate("Title.ConPct", "Con Pct", False)
        gvConstraints.Columns("ConstMin").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        gvConstraints.Columns("ConstMin").HeaderText = Translation.Translate("Title.MinWt", "Min Wt", False)
        gvConstraints.Columns("ConstMinCon").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        gvConstraints.Columns("ConstMinCon").HeaderText = Translation.Translate("Title.MinCon", "Min Con", False)
        gvConstraints.Columns("ConstMax").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        gvConstraints.Columns("ConstMax").HeaderText = Translation.Translate("Title.MaxWt", "Max Wt", False)
        gvConstraints.Columns("ConstMaxCon").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        gvConstraints.Columns("ConstMaxCon").HeaderText = Translation.Translate("Title.MaxCon", "Max Con", False)

        'load constraints
        For Each iConstDef In BalancerConstraints.List
            ' Heifer rations get no NEL row; both sides are lower-cased, so the match ignores
            ' case.
            If BalancerRation._RatRec("BreedType").DataValue.ToString.ToLower = "heifer" And iConstDef.ConstraintName.ToLower = "nel" Then Continue For

            intIdx = gvConstraints.Rows.Add()

            ' CallByName reads the property whose name is held in ReqField, here from the display
            ' values, so grid weights are in display units.
            decAmt = CallByName(BalancerRation._TotRec.ReqDispValues, iConstDef.ReqField, CallType.Get)
            ' The forage NDF requirement is taken at 70 percent; butSolve_Click applies the same
            ' factor so both stay aligned.
            If iConstDef.ConstraintName = "NDFForage" Then decAmt = decAmt * 0.7

            decDMReq = BalancerRation._TotRec.ReqDispValues.DMReq
            ' Percent bands become multipliers, e.g. PctBelowReq 5 gives 0.95 and PctAboveReq 10
            ' gives 1.10, so a requirement of 20 shows min 19 and max 22.
            decMin = (100 - iConstDef.PctBelowReq) / 100
            decMax = (100 + iConstDef.PctAboveReq) / 100

            gvConstraints.Rows(intIdx).Cells("ConstEnabled").Value = True
            gvConstraints.Rows(intIdx).Cells("ConstIndex").Value = iConstDef.ConstraintName
            gvConstraints.Rows(intIdx).Cells("ConstName").Value = iConstDef.ConstraintTrans & " " & Translation.Translate("Title.Requirement", "Requirement", False)
            gvConstraints.Rows(intIdx).Cells("ConstReq").Value = decAmt
            gvConstraints.Rows(intIdx).Cells("ConstMin").Value = decAmt * (decMin)
            gvConstraints.Rows(intIdx).Cells("ConstMax").Value = decAmt * (decMax)
            ' The DM row leaves its concentration cells empty. Nel is shown per unit of dry
            ' matter, e.g. 40 / 25 = 1.6; the others are a percent of dry matter, e.g. 2 / 25 ×
            ' 100 = 8.
            If (iConstDef.ConstraintName = "DM") = False Then
                ' Exact-case match on "Nel", the same test ConPctFactor uses, so values loaded
                ' here and values recomputed on edit share one scale.
                If iConstDef.ConstraintName = "Nel" Then
                    gvConstraints.Rows(intIdx).Cells("ConstReqCon").Value = decAmt / decDMReq
                    gvConstraints.Rows(intIdx).Cells("ConstMinCon").Value = decAmt * (decMin) / decDMReq
                    gvConstraints.Rows(intIdx).Cells("ConstMaxCon").Value = decAmt * (decMax) / decDMReq
                Else
                    gvConstraints.Rows(intIdx).Cells("ConstReqCon").Value = decAmt / decDMReq * 100
                    gvConstraints.Rows(intIdx).Cells("ConstMinCon").Value = decAmt * (decMin) / decDMReq * 100
                    gvConstraints.Rows(intIdx).Cells("ConstMaxCon").Value = decAmt * (decMax) / decDMReq * 100
                End If
            End If
        Next

        Exit Sub

L0:
        Call LogError("frmSettings.LoadGrids " & "Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub
#End Region

#Region "Grid Events"
    'allow cells to be selected and manipulated
    Private Sub GridView_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvFeeds.CellContentClick, gvConstraints.CellContentClick
        On Error GoTo L0

        ' Only the checkbox columns of either grid are toggled here; the value is flipped by hand
        ' rather than left to the cell's own editing.
        If CType(sender, DataGridView).Columns(e.ColumnIndex).Name.EndsWith("Enabled") Then
            If CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex).Value = True Then
                CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex).Value = False
            Else
                CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex).Value = True
            End If
            ' Committing and refreshing puts the new Boolean in the cell's Value at once, which is
            ' what butSolve_Click reads, rather than waiting for the cell to leave edit mode.
            CType(sender, DataGridView).CommitEdit(DataGridViewDataErrorContexts.Commit)
            CType(sender, DataGridView).UpdateCellValue(e.ColumnIndex, e.RowIndex)
        End If

        Exit Sub
L0:
        Call LogError("frmSettings.GridView_CellContentClick " & "Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub

    'validate grid inputs
    Private Sub GridView_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles gvFeeds.CellValidating, gvConstraints.CellValidating
        On Error GoTo L0

        ' Checkbox and name columns are never validated; every other column in both grids must
        ' hold a number.
        If CType(sender, DataGridView).Columns(e.ColumnIndex).Name.EndsWith("Enabled") Then Exit Sub
        If CType(sender, DataGridView).Columns(e.ColumnIndex).Name.EndsWith("Name") Then Exit Sub

        ' Cancelling keeps focus in the cell until the user enters a numeric value.
        If IsNumeric(e.FormattedValue) = False Then e.Cancel = True

        Exit Sub
L0:
        Call LogError("frmSettings.GridView_CellValidating " & "Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub

    'set constraint values, then re-format grid value
    Private Sub GridView_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvFeeds.CellValidated, gvConstraints.CellValidated
        On Error GoTo L0

        'set constraint values
        If CType(sender, DataGridView).Name = "gvConstraints" Then
            Select Case CType(sender, DataGridView).Columns(e.ColumnIndex).Name
                Case "ConstMin"
                    ' Rows are located by position: row 0's requirement serves as the dry-matter
                    ' base, and row 2's percentages are taken against row 1's requirement. This
                    ' relies on the row order LoadGrids produced from the constraint list.
                    If e.RowIndex = 2 Then
                        'requirements for carbs are expressed as % not lbs
                        CType(sender, DataGridView).Rows(e.RowIndex).Cells("ConstMinCon").Value = CType(sender, DataGridView).Rows(e.RowIndex).Cells("ConstMin").Value / CType(sender, DataGridView).Rows(1).Cells("ConstReq").Value * 100
                    Else
                        ' Weight to concentration, e.g. a min of 2.0 with a row 0 requirement of
                        ' 25 gives 2.0 / 25 × 100 = 8; for Nel the factor is 1, so 40 / 25 = 1.6.
                        CType(sender, DataGridView).Rows(e.RowIndex).Cells("ConstMinCon").Value = CType(sender, DataGridView).Rows(e.RowIndex).Cells("ConstMin").Value / CType(sender, DataGridView).Rows(0).Cells("ConstReq").Value * ConPctFactor(CType(sender, DataGridView), e.RowIndex)
                    End If
                Case "ConstMinCon"
                    If e.RowIndex = 2 Then
                        'requirements for carbs are expressed as % not lbs
                        CType(sender, DataGridView).Rows(e.RowIndex).Cells("ConstMin").Value = (CType(sender, DataGridView).Rows(e.RowIndex).Cells("ConstMinCon").Value / 100) * CType(sender, DataGridView).Rows(1).Cells("ConstReq").Value
                    Else
                        ' Inverse of the ConstMin case, e.g. a concentration of 8 gives 8 / 100 ×
                        ' 25 = 2.0 weight. Only the weight columns are passed to the solver, so
                        ' this sync is how concentration edits take effect.
                        CType(sender, DataGridView).Rows(e.RowIndex).Cells("ConstMin").Value = (CType(sender, DataGridView).Rows(e.RowIndex).Cells("ConstMinCon").Value / ConPctFactor(CType(sender, DataGridView), e.RowIndex)) * CType(sender, DataGridView).Rows(0).Cells("ConstReq").Value
                    End If
                Case "ConstMax"
                    If e.RowIndex = 2 Then
                        'requirements for carbs are expressed as % not lbs
                        CType(sender, DataGridView).Rows(e.RowIndex).Cells("ConstMaxCon").Value = CType(sender, DataGridView).Rows(e.RowIndex).Cells("ConstMax").Value / CType(sender, DataGridView).Rows(1).Cells("ConstReq").Value * 100
                    Else
                        CType(sender, DataGridView).Rows(e.RowIndex).Cells("ConstMaxCon").Value = CType(sender, DataGridView).Rows(e.RowIndex).Cells("ConstMax").Value / CType(sender, DataGridView).Rows(0).Cells("ConstReq").Value * ConPctFactor(CType(sender, DataGridView), e.RowIndex)
                    End If
                Case "ConstMaxCon"
                    If e.RowIndex = 2 Then
                        'requirements for carbs are expressed as % not lbs
                        CType(sender, DataGridView).Rows(e.RowIndex).Cells("ConstMax").Value = CType(sender, DataGridView).Rows(e.RowIndex).Cells("ConstMaxCon").Value / 100 * CType(sender, DataGridView).Rows(1).Cells("ConstReq").Value
                    Else
                        CType(sender, DataGridView).Rows(e.RowIndex).Cells("ConstMax").Value = CType(sender, DataGridView).Rows(e.RowIndex).Cells("ConstMaxCon").Value / ConPctFactor(CType(sender, DataGridView), e.RowIndex) * CType(sender, DataGridView).Rows(0).Cells("ConstReq").Value
                    End If
            End Select
        End If

        ' Redraws the edited cell after its partner cell may have been rewritten.
        CType(sender, DataGridView).UpdateCellValue(e.ColumnIndex, e.RowIndex)

        Exit Sub
L0:
        Call LogError("frmSettings.GridView_CellValidated " & "Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub

    'Nel concentration is per unit of DM, the others are a percent of DM
    Private Function ConPctFactor(ByVal dgv As DataGridView, ByVal intRow As Integer) As Decimal
        ' CStr turns an empty index into an empty string, which falls through to the percent
        ' factor of 100.
        If CStr(dgv.Rows(intRow).Cells("ConstIndex").Value) = "Nel" Then Return 1
        Return 100
    End Function
#End Region

#Region "Form Button Events"
    Private Sub butSolve_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSolve.Click
        On Error GoTo L1

        Me.Cursor = Cursors.WaitCursor

        Dim iFeedInputs As List(Of iFeedInput)
        Dim iConstInputs As List(Of iConstInput)
        Dim iFeedRec As iFeedRec
        Dim iInput As iFeedInput
        Dim decMin, decMax, decAmt As Decimal, iConstraint As iConstraintDef
        Dim intDGVRecNum As Integer
        Dim rowConst As DataGridViewRow
        Dim fld As iFieldNum
        Dim dbl As Decimal

        'show cursor
        Dim frmRun As New frmRunning(Translation.Translate("Message.SetBalnVal", "Establishing balancer values", False), False)
        frmRun.Cursor = Cursors.WaitCursor
        frmRun.Show(Me)
        Application.DoEvents()

        'verify that no issues are pending
        If BalancerHalt = True And blnSolveFailed = True Then BalancerHalt = False
        If BalancerHalt = True Then frmRun.Dispose() : frmRun = Nothing : Me.Cursor = Cursors.Default : Exit Sub

        'load feed data
        iFeedInputs = New List(Of iFeedInput)
        intDGVRecNum = -1
        ' Walks the same collection LoadGrids used, so the counter lines up with the feed grid's
        ' row index.
        For Each iFeedRec In BalancerRation._FeedInt.FeedDispValues
            intDGVRecNum += 1
            If CType(gvFeeds.Rows(intDGVRecNum).Cells("FeedEnabled"), DataGridViewCheckBoxCell).Value = True Then
                decMin = CType(gvFeeds.Rows(intDGVRecNum).Cells("FeedMin"), DataGridViewTextBoxCell).Value
                ' Converts the typed amount from the ration's display amount unit to the default
                ' amount unit.
                decMin = Conversion.ConvertUOMValue(decMin, BalancerRation._UOMInt.AmountUOM, Conversion.UOMs.GetDefault(eUOMType.Amount).UOMName, 15)

                decMax = CType(gvFeeds.Rows(intDGVRecNum).Cells("FeedMax"), DataGridViewTextBoxCell).Value
                decMax = Conversion.ConvertUOMValue(decMax, BalancerRation._UOMInt.AmountUOM, Conversion.UOMs.GetDefault(eUOMType.Amount).UOMName, 15)

                ' The input wraps the underlying feed record, which the cost check below reads.
                iFeedInputs.Add(New iFeedInput(iFeedRec._FeedRec, decMin, decMax))
            End If
        Next
        'verify that feed cost values have been entered
        For Each iInput In iFeedInputs
            ' Only enabled feeds are checked; a zero cost or a blank cost unit on any of them
            ' jumps to L0. Concatenating "" turns a Nothing unit into an empty string.
            If iInput.Feed("CostAmt").DataValue = 0 Then GoTo L0
            If (iInput.Feed("CostUOM").DataValue & "").Length = 0 Then GoTo L0
        Next

        'load constraint data
        iConstInputs = New List(Of iConstInput)
        For Each rowConst In gvConstraints.Rows
            If CType(rowConst.Cells("ConstEnabled"), DataGridViewCheckBoxCell).Value = True Then
                'get values
                iConstraint = BalancerConstraints.Item(CType(rowConst.Cells("ConstIndex"), DataGridViewTextBoxCell).Value)
                ' The requirement comes from the stored data values, not the display values shown
                ' in the grid, with the same 70 percent forage NDF factor as LoadGrids.
                decAmt = CallByName(BalancerRation._TotRec.ReqDataValues, iConstraint.ReqField, CallType.Get)
                If iConstraint.ConstraintName = "NDFForage" Then decAmt = decAmt * 0.7
                fld = BalancerRation._TotRec.Item(iConstraint.TotField)

                decMin = CType(rowConst.Cells("ConstMin"), DataGridViewTextBoxCell).Value
                decMax = CType(rowConst.Cells("ConstMax"), DataGridViewTextBoxCell).Value
                ' ConvertUOM derives this field's display unit from the ration's amount, energy
                ' and bulk units; the typed weight is converted from that unit into the field's
                ' own unit.
                decMin = Conversion.ConvertUOMValue(decMin, Conversion.UOMs.ConvertUOM(fld.UOMName, BalancerRation._UOMInt.AmountUOM, BalancerRation._UOMInt.EnergyUOM, BalancerRation._UOMInt.BulkUOM), fld.UOMName, 15)
                decMax = Conversion.ConvertUOMValue(decMax, Conversion.UOMs.ConvertUOM(fld.UOMName, BalancerRation._UOMInt.AmountUOM, BalancerRation._UOMInt.EnergyUOM, BalancerRation._UOMInt.BulkUOM), fld.UOMName, 15)

                iConstInputs.Add(New iConstInput(fld, decAmt, decMin, decMax))
            End If
        Next

        ' Text that is not an integer raises an error here, which lands in L1.
        BalancerIterations = CType(txtIterations.Text, Integer)

        'solve for balanced solutions
        BalancerData = New iBalancerData(iFeedInputs, iConstInputs)

        'dispose
        iFeedInputs.Clear() : iFeedInputs = Nothing
        iConstInputs.Clear() : iConstInputs = Nothing

        frmRun.Dispose() : frmRun = Nothing
        Me.Cursor = Cursors.Default
        Me.DialogResult = Windows.Forms.DialogResult.OK

        'unload
        Me.Dispose()

        Exit Sub
L0:
        'missing feed cost data
        frmRun.Dispose()
        frmRun = Nothing
        Me.Cursor = Cursors.Default
        ' Both failure paths set BalancerHalt for the caller; a later Solve click here tries again.
        BalancerHalt = True
        blnSolveFailed = True
        MsgBox(Translation.Translate("Error.NoFeedCost", "The feed cost data has not been specified for one or more feeds.", False), MsgBoxStyle.Exclamation, Translation.Translate("Title.Invalid", "", False))
        Exit Sub
L1:
        'error
        frmRun.Dispose()
        frmRun = Nothing
        Me.Cursor = Cursors.Default
        BalancerHalt = True
        blnSolveFailed = True
        Call LogError("frmSettings.butSolve.Click " & "Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub

    Private Sub butCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCancel.Click
        On Error GoTo L0

        'declare values
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        'unload
        Me.Dispose()

        Exit Sub
L0:
        Call LogError("frmSettings.butCancel.Click " & "Line " & Err.Erl, Err.Number, Err.Description, True)
        Exit Sub
    End Sub
#End Region

End Class

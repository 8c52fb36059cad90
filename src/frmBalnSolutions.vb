''' <summary>
''' A dialog that pages through a list of balancer results handed to its constructor, showing one at
''' a time with its feed amounts, total cost and total deviation, and reports the user's choice
''' through DialogResult. Load translates the grid headers and shows entry 0. Prev and Next call
''' LoadSolution with CurInd minus or plus one, and LoadSolution refreshes the button states, the
''' grid and the labels. Accept writes the shown solution's DM amounts onto each feed record and
''' returns OK, while Retry and Cancel only close with their own result. Every handler logs errors
''' instead of raising them.
''' </summary>
Friend Class frmBalnSolutions

#Region " Private variables (Constants/Statics/Local Variables) "

    ''' <summary>
    ''' This holds the caller's own list reference, not a copy, so the Clear done on closing also
    ''' empties the list the caller passed in.
    ''' </summary>
    Private SolList As New List(Of iBalancerResult)
    ''' <summary>
    ''' Stays -1 until an entry is shown, and changes only when LoadSolution gets an index inside
    ''' the list, so Prev and Next always step from the entry on screen.
    ''' </summary>
    Private CurInd As Integer = -1
    ''' <summary>
    ''' Stays Nothing for an empty list, which is why Accept checks the count before reading it.
    ''' </summary>
    Private CurSol As iBalancerResult

#End Region

#Region " Methods - Private "

    Private Sub Form_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrHandler

        Translation.TranslateForm(Me)

        'Update the translation that do not default to the design-time values.
        gvFeeds.Columns("FeedName").HeaderText = Translation.Translate("Title.Feed", "Feed", False)
        ' The amount columns get right-aligned headers to match their numeric values.
        gvFeeds.Columns("FeedDM").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        gvFeeds.Columns("FeedDM").HeaderText = Translation.Translate("Title.DM", "DM", False)
        gvFeeds.Columns("FeedAsFed").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        gvFeeds.Columns("FeedAsFed").HeaderText = Translation.Translate("Title.AsFed", "AsFed", False)

        'Load up the first solution.
        LoadSolution(0)

        Exit Sub

ErrHandler:

        Logging.LogError("frmSolutions.Load Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    Private Sub frmBalnSolutions_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        On Error GoTo ErrHandler

        ' Closing releases the list and the shown solution, then disposes the form, so nothing
        ' here should be touched after the dialog closes.
        SolList.Clear()
        SolList = Nothing
        CurSol = Nothing
        Me.Dispose()

        Exit Sub

ErrHandler:

        Logging.LogError("frmSolutions.Closing Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    Private Sub LoadSolution(ByVal SolIndex As Integer)

        On Error GoTo ErrHandler

        ' Next turns off at or past the last index, for example with 3 solutions and index 2 (2 <=
        ' 2). An empty list also disables it, since -1 <= 0.
        If SolList.Count - 1 <= SolIndex Then
            butNext.Enabled = False
        Else
            butNext.Enabled = True
        End If

        ' Prev turns off at the first entry or when there is at most one solution.
        If SolList.Count <= 1 Or SolIndex = 0 Then
            butPrev.Enabled = False
        Else
            butPrev.Enabled = True
        End If

        ' Accept is only ever disabled here and otherwise keeps its designer state.
        If SolList.Count = 0 Then
            butAccept.Enabled = False
        End If

        ' An index past the end leaves the grid, CurInd and CurSol as they were.
        If SolList.Count - 1 >= SolIndex Then

            CurInd = SolIndex
            CurSol = SolList.Item(CurInd)

            'Get the feed list for the chosen solution.
            gvFeeds.Rows.Clear()
            Dim iFe As iFeedResult
            Dim curRow As Integer
            For Each iFe In CurSol.FeedResults
                curRow = gvFeeds.Rows.Add
                gvFeeds.Rows.Item(curRow).Cells("FeedIndex").Value = iFe.FeedRef
                gvFeeds.Rows.Item(curRow).Cells("FeedName").Value = iFe.FeedName
                ' Both amounts are converted from the unit named by the Amount entry of
                ' Conversion.UOMs into the ration's chosen amount unit before display.
                gvFeeds.Rows.Item(curRow).Cells("FeedDM").Value = Conversion.ConvertUOMValue(iFe.DMAmt, Conversion.UOMs(eUOMType.Amount).UOMName, Balancer.BalancerRation._UOMInt.AmountUOM, 15)
                gvFeeds.Rows.Item(curRow).Cells("FeedAsFed").Value = Conversion.ConvertUOMValue(iFe.AsFedAmt, Conversion.UOMs(eUOMType.Amount).UOMName, Balancer.BalancerRation._UOMInt.AmountUOM, 15)
            Next

            lblCost.Text = Translation.Translate("Label.TotalCost", "Total Cost:", False) _
             & "  " & FormatNumber(CurSol.TotalCost, Balancer.BalancerRation._TotRec("CostTot").Precision, TriState.True, TriState.False, TriState.True)

            ' The deviation is formatted with the same precision as the CostTot total record, just
            ' as the cost is.
            lblDeviation.Text = Translation.Translate("Label.TotalDeviation", "Total Deviation:", False) _
             & "  " & FormatNumber(CurSol.TotalDev, Balancer.BalancerRation._TotRec("CostTot").Precision, TriState.True, TriState.False, TriState.True)
        End If

        ' Lets the grid and labels repaint before control goes back to the caller.
        Application.DoEvents()

        Exit Sub

ErrHandler:

        Logging.LogError("frmSolutions.LoadSolution.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

#End Region

#Region " Methods - Friend "

    Friend Sub New(ByVal SolutionList As List(Of iBalancerResult))

        On Error GoTo ErrHandler

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Set after InitializeComponent so the list is in place before Load calls LoadSolution(0).
        SolList = SolutionList

        Exit Sub

ErrHandler:

        Logging.LogError("frmSolutions.New Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

#End Region

#Region " Event Handlers - Buttons "

    Private Sub butPrev_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles butPrev.Click

        On Error GoTo ErrHandler

        ' Prev is disabled at index 0, so this step stays at or above zero.
        LoadSolution(CurInd - 1)

        Exit Sub

ErrHandler:

        Logging.LogError("frmSolutions.butPrev.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    Private Sub butNext_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles butNext.Click


        On Error GoTo ErrHandler

        ' Next is disabled at the last index, so this step stays within the list.
        LoadSolution(CurInd + 1)

        Exit Sub

ErrHandler:

        Logging.LogError("frmSolutions.butNext.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    Private Sub butAccept_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles butAccept.Click

        On Error GoTo ErrHandler

        If SolList.Count = 0 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Dim sMessage As String = Translation.Translate("Message.LoadSolution", "Loading selected solution into the ration... Please be patient...", False)
        Dim frmRun As New frmRunning(sMessage, False)
        frmRun.Cursor = Cursors.WaitCursor
        ' The progress form is shown modeless and owned by this dialog while the loop below runs
        ' on the same thread.
        frmRun.Show(Me)

        Dim curFR As iFeedResult
        For Each curFR In CurSol.FeedResults
            ' The new DM amount is stored on the feed record first, and a CalcInt is then built
            ' from that same record and its DMAmt property.
            curFR.FeedRecord("DMAmt").DataValue = curFR.DMAmt
            Dim Calc As Object = New CalcInt(Balancer.BalancerRation, curFR.FeedRecord, curFR.FeedRecord("DMAmt"), ePropertyName.DataValue, ePropertyName.DMConcentration)
        Next

        frmRun.Dispose()
        frmRun = Nothing

        Me.Cursor = Cursors.Default

        ' The result is set before Close so the caller of the dialog reads OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()

        Exit Sub

ErrHandler:

        ' On failure the cursor is restored and the progress form is disposed, but the dialog
        ' stays open with no result set.
        Me.Cursor = Cursors.Default
        If frmRun IsNot Nothing Then frmRun.Dispose()

        Logging.LogError("frmSolutions.butAccept.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    Private Sub butRetry_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles butRetry.Click

        On Error GoTo ErrHandler

        ' Closes with Retry and leaves the list untouched, so the caller can tell this apart from
        ' OK and Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()

        Exit Sub

ErrHandler:

        Logging.LogError("frmSolutions.butRetry.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    Private Sub butCancel_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles butCancel.Click


        On Error GoTo ErrHandler

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

        Exit Sub

ErrHandler:

        Logging.LogError("frmSolutions.butCancel.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

#End Region

End Class

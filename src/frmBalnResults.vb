' Shows one grid row per balancer constraint, with the achieved total, the required value and a
' pink highlight when a constraint falls outside its limits, then hands the user's next step back
' to the caller as a DialogResult. The constructor stores the constraint list. Load translates the
' headers, sets the radio options and fills the grid through LoadSolution. The OK button turns the
' checked option into a DialogResult and closes the form.
Imports System.Math

Friend Class frmBalnResults

    Private ConstList As List(Of iBalancerConst)

    Friend Sub New(ByVal ConstraintList As List(Of iBalancerConst))
        On Error GoTo FormError

        InitializeComponent()

        ConstList = ConstraintList

        Exit Sub
' Errors are not rethrown; they are logged with the failing line from Err.Erl.
FormError:
        Logging.LogError("frmResults.New Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo LoadFormERror

        Translation.TranslateForm(Me)
        Me.gvConstraints.Columns("Constraint").HeaderText = Translation.Translate("Title.Constraint", "Constraint", False)
        Me.gvConstraints.Columns("Total").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.gvConstraints.Columns("Total").HeaderText = Translation.Translate("Title.Total", "Total", False)
        Me.gvConstraints.Columns("Required").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.gvConstraints.Columns("Required").HeaderText = Translation.Translate("Title.Required", "Required", False)

        ' When the balancer list is already included, that option is disabled and viewing the
        ' results is preselected instead.
        If Balancer.BalancerListIncluded Then
            Me.rbBalnList.Enabled = False
            Me.rbViewResults.Checked = True
        Else
            Me.rbBalnList.Enabled = True
            Me.rbBalnList.Checked = True
        End If

        Call LoadSolution(0)

        Exit Sub
LoadFormERror:
        Logging.LogError("frmResults.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmBalnResults_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ClosingError

        ' The list reference is dropped and the form disposed on close, so an instance cannot be
        ' shown again after closing.
        ConstList = Nothing
        Me.Dispose()

        Exit Sub
ClosingError:
        Logging.LogError("frmResults.Closing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadSolution(ByVal SolIndex As Integer)
        On Error GoTo SolError
        Dim ReqValue, TotalValue As Decimal
        For Each BalnConst As iBalancerConst In ConstList
            Dim NewRow As Integer = Me.gvConstraints.Rows.Add
            ' The required value is read by name at runtime: the constraint's ReqField names a
            ' property on ReqDispValues, so a ReqField that matches no property raises an error
            ' and jumps to SolError.
            ReqValue = CallByName(Balancer.BalancerRation._TotRec.ReqDispValues, Balancer.BalancerConstraints(BalnConst.ConstRef).ReqField, CallType.Get)
            ' For this constraint only, the displayed requirement is scaled to 70 percent, so a
            ' stored 40 shows as 28.
            If BalnConst.ConstRef = "NDFForTot" Then
                ReqValue = ReqValue * 0.7
            End If
            ' The raw BalnValue is converted from the field's own unit to a target unit chosen
            ' from the ration's amount, energy and bulk units.
            TotalValue = Conversion.ConvertUOMValue(BalnConst.ConstField.BalnValue, BalnConst.ConstField.UOMName, _
                Conversion.UOMs.ConvertUOM(BalnConst.ConstField.UOMName, Balancer.BalancerRation._UOMInt.AmountUOM, _
                                            Balancer.BalancerRation._UOMInt.EnergyUOM, Balancer.BalancerRation._UOMInt.BulkUOM), 15)
            ' The total is rounded to the field's own precision, with a leading zero and digit
            ' grouping.
            TotalValue = FormatNumber(IIf(TotalValue = 0, 0, TotalValue), BalnConst.ConstField.Precision, TriState.True, TriState.False, TriState.True)
            Me.gvConstraints.Rows(NewRow).Cells("ConIndex").Value = BalnConst.ConstRef
            Me.gvConstraints.Rows(NewRow).Cells("Constraint").Value = BalnConst.ConstField.FieldTrans
            Me.gvConstraints.Rows(NewRow).Cells("Total").Value = TotalValue
            Me.gvConstraints.Rows(NewRow).Cells("Required").Value = ReqValue

            ' The highlight uses ConstValue against ConstMin and ConstMax, not the converted total
            ' shown in the cell.
            If BalnConst.ConstValue < BalnConst.ConstMin Or BalnConst.ConstValue > BalnConst.ConstMax Then
                Me.gvConstraints.Rows(NewRow).Cells("Total").Style.BackColor = Color.LightPink
            End If
        Next
        Application.DoEvents()

        Exit Sub
SolError:
        Logging.LogError("frmResults.LoadSolution.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click
        On Error GoTo OkError

        ' Caller mapping: Yes means the balancer list, OK means view results, Retry means modify
        ' constraints, and Cancel covers no checked option.
        If Me.rbBalnList.Checked Then
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        ElseIf Me.rbViewResults.Checked Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        ElseIf Me.rbModifyConst.Checked Then
            Me.DialogResult = Windows.Forms.DialogResult.Retry
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()

        Exit Sub
OkError:
        Cursor = Cursors.Default
        Logging.LogError("frmResults.butOk.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
End Class

''' <summary>
''' Drives the ration balancer from the user interface, keeping the ration, halt flag, progress
''' form, solver and result data in module fields that every step shares. BalanceRation is the entry
''' point. It recalculates the ration and runs AutoBalance unless only the list is wanted. It then
''' asks whether to finish, runs FinishBalance and clears the shared state. AutoBalance jumps back
''' to its label when a dialog returns Retry or the user halts during solving, and it tries the
''' fixed-forage solver, then least-squared deviation, then the balancer list. The progress form's
''' HaltProcess event sets BalancerHalt, which each step reads after DoEvents.
''' </summary>
Friend Module Balancer

    Friend BalancerRation As RatInt
    Friend BalancerHalt As Boolean = False

    Friend WithEvents frmRun As frmRunning
    Friend BalancerData As iBalancerData
    ''' <summary>
    ''' Untyped, so each solver class is created and disposed through late binding; only one is held
    ''' at a time.
    ''' </summary>
    Private BalancerSolver
    Friend BalancerIterations As Integer = 5
    Friend BalancerSolutionCount As Integer = 3
    Friend BalancerConstraints As New ConstraintDefs
    ''' <summary>
    ''' Set once the user accepts the balancer list after a failed run. Solvers then receive False
    ''' for their constructor flag, and the Yes option for that failed-run dialog is no longer
    ''' reached.
    ''' </summary>
    Friend BalancerListIncluded As Boolean = False

    Friend Sub BalanceRation(ByRef iRatInt As RatInt, _
                             ByVal BalnListOnly As Boolean)
        On Error GoTo Err_
        BalancerRation = iRatInt
        ' Constructed only for its side effect of recalculating the ration on DataValue before
        ' balancing starts; the object itself is discarded.
        Dim tmp = New CalcInt(BalancerRation, Nothing, Nothing, ePropertyName.DataValue, ePropertyName.DMConcentration)

        ' When BalnListOnly is True the solvers are skipped and, with BalancerHalt still False,
        ' control goes straight to FinishBalance without the confirmation prompt.
        If Not BalnListOnly Then AutoBalance()

        If Not BalancerHalt And Not BalnListOnly Then
            If MsgBox(Translation.Translate("Message.DoFinishBaln", _
                                            "Would you like to run the vitamin/mineral balancer to finalize the ration?"), _
                      vbYesNo, _
                      Translation.Translate("Title.AutoBalance", "Auto-Balancer")) = vbNo Then
                BalancerHalt = True
            End If
        End If

        If Not BalancerHalt Then FinishBalance()

        If frmRun IsNot Nothing Then frmRun.Dispose() : frmRun = Nothing

        ' Reset so the next call starts from a clean state.
        BalancerHalt = False
        BalancerData = Nothing
        BalancerListIncluded = False
        BalancerSolver = Nothing

        Exit Sub

Err_:
        LogError("BalancerInterface.New Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub AutoBalance()
        On Error GoTo Err_
L_Balancer:

        ' Cleared on every pass, including each GoTo L_Balancer restart, so a halt during one
        ' attempt does not stop the retried attempt.
        BalancerHalt = False
        Dim iMessage As String

        Dim fSettings As New frmBalnSettings
        If fSettings.ShowDialog(mdiMain) = Windows.Forms.DialogResult.Cancel Then
            BalancerHalt = True
            fSettings.Dispose()
            Exit Sub
        End If
        If fSettings IsNot Nothing Then
            fSettings.Dispose()
            fSettings = Nothing
        End If

        System.Windows.Forms.Application.DoEvents()
        If BalancerHalt Then Exit Sub

        iMessage = Translation.Translate("Message.BalancingRation", _
                                         "Balancing the ration... Please be patient...")
        frmRun = New frmRunning(iMessage, True)
        frmRun.Cursor = Cursors.WaitCursor
        frmRun.Show(mdiMain)
        ' DoEvents lets a pending HaltProcess event from the progress form run Halt before the
        ' flag is read.
        System.Windows.Forms.Application.DoEvents()
        ' A halt while solving does not end the balancer: the progress form is dropped and the
        ' settings dialog is shown again, where Cancel is the way out.
        If BalancerHalt Then frmRun.Dispose() : GoTo L_Balancer

        ' The solver is disposed right after construction, so its results must already be in
        ' BalancerData when SolutionCount is read below. IIf passes the negation of
        ' BalancerListIncluded.
        BalancerSolver = New FixedForageSolver(IIf(BalancerListIncluded, False, True))
        If Not BalancerSolver Is Nothing Then
            BalancerSolver.Dispose()
            BalancerSolver = Nothing
        End If
        System.Windows.Forms.Application.DoEvents()
        If BalancerHalt Then frmRun.Dispose() : GoTo L_Balancer

        ' Least-squared deviation runs only as a fallback when the fixed-forage pass found no
        ' solution.
        If BalancerData.SolutionCount = 0 Then
            BalancerSolver = New LeastSquaredDeviationSolver(IIf(BalancerListIncluded, False, True))
            If Not BalancerSolver Is Nothing Then
                BalancerSolver.Dispose()
                BalancerSolver = Nothing
            End If
            System.Windows.Forms.Application.DoEvents()
            If BalancerHalt Then frmRun.Dispose() : GoTo L_Balancer
        End If

        frmRun.Dispose() : frmRun = Nothing

        Dim fResult As DialogResult = System.Windows.Forms.DialogResult.None

        'if no solution, maybe BL is too tight. Provide option to retry
        If BalancerData.SolutionCount = 0 And Not BalancerListIncluded Then
            ' Cancel halts everything, Retry restarts from the settings dialog, and Yes runs the
            ' balancer-list solver; any other result falls through to the solutions dialog.
            Dim fResults As New frmBalnResults(BalancerData.AllConstraints)
            fResult = fResults.ShowDialog(mdiMain)
            fResults.Dispose()
            fResults = Nothing
            If fResult = System.Windows.Forms.DialogResult.Cancel Then BalancerHalt = True : Exit Sub
            If fResult = System.Windows.Forms.DialogResult.Retry Then GoTo L_Balancer
            If fResult = System.Windows.Forms.DialogResult.Yes Then
                'user clicked Yes, include the balancer list
                BalancerListIncluded = True
                BalancerSolver = New BalancerListSolver()
            End If
            If Not BalancerSolver Is Nothing Then
                BalancerSolver.Dispose()
                BalancerSolver = Nothing
            End If
        End If

        ' Reached right after the list solver above or on a later pass with the list already
        ' included; there is no Yes branch here, so only Cancel or Retry change the flow.
        If BalancerData.SolutionCount = 0 And BalancerListIncluded Then
            Dim fListResults As New frmBalnResults(BalancerData.AllConstraints)
            fResult = fListResults.ShowDialog(mdiMain)
            fListResults.Dispose()
            fListResults = Nothing
            If fResult = System.Windows.Forms.DialogResult.Cancel Then BalancerHalt = True : Exit Sub
            If fResult = System.Windows.Forms.DialogResult.Retry Then GoTo L_Balancer
        End If

        Dim fSolutions As frmBalnSolutions
        ' With no balanced solution every result is offered, sorted by deviation; otherwise only
        ' balanced results are offered, cheapest as-fed cost first.
        If BalancerData.SolutionCount = 0 Then
            fSolutions = New frmBalnSolutions(BalancerData.SortResults(eSortMethod.byDeviation, eSortOrder.LowestToHighest, BalancerData.AllResults))
        Else
            fSolutions = New frmBalnSolutions(BalancerData.SortResults(eSortMethod.byAsFedCost, eSortOrder.LowestToHighest, BalancerData.BalancedResults))
        End If
        fResult = fSolutions.ShowDialog(mdiMain)
        fSolutions.Dispose()
        fSolutions = Nothing

        If fResult = System.Windows.Forms.DialogResult.Cancel Then BalancerHalt = True : Exit Sub
        If fResult = System.Windows.Forms.DialogResult.Retry Then GoTo L_Balancer

        Exit Sub
Err_:
        LogError("BalancerInterface.AutoBalance Line " & Err.Erl, Err.Number, Err.Description, True)
        ' Setting the halt flag makes BalanceRation skip both the finishing prompt and
        ' FinishBalance.
        BalancerHalt = True
    End Sub

    Private Sub FinishBalance()
        On Error GoTo Err_

        Dim iMessage As String = _
         Translation.Translate("Message.FinishingRation", _
                               "Finalizing the ration with feeds from the Balancer List... Please be patient...")
        frmRun = New frmRunning(iMessage, True)
        frmRun.Cursor = Cursors.WaitCursor
        frmRun.Show(mdiMain)
        Application.DoEvents()

        If BalancerHalt Then frmRun.Dispose() : Exit Sub

        ' Like the solvers in AutoBalance, the finisher is constructed and disposed with nothing
        ' called in between.
        BalancerSolver = New BalancerListFinisher()
        If Not BalancerSolver Is Nothing Then
            BalancerSolver.Dispose()
            BalancerSolver = Nothing
        End If
        frmRun.Dispose()
        Exit Sub

Err_:
        LogError("BalancerInterface.FinishBalance Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Raised by the progress form; the flag takes effect where the balancer reads it after
    ''' DoEvents.
    ''' </summary>
    Private Sub Halt() Handles frmRun.HaltProcess
        BalancerHalt = True
    End Sub

End Module

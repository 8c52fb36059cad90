' Loads saved choices for the ration summary report into its options and checkboxes, saves them
' under a name the user enters, and builds the animal header line for a ration. RationSummary_Cust
' walks each analysis field and each tab layout total field, reads its saved flag through
' GetSetting, and updates or adds the matching entry in _ReportOpts. It then sets the three option
' checkboxes and calls RationSummary_Ctr and RationSummary_Sel. RationSummary_Save writes the same
' options and checkboxes back through PutSetting, which updates a matching row of _ReportTable's
' view or adds one. Both directions share _ReportTable, _ReportOpts, _ReportSel.StandardName and
' the checkbox names as setting keys.
Partial Friend Class frmRationReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the option list from saved settings, so that every analysis field and every layout
    ''' column with a total field becomes an option whose Enabled flag comes from the stored value.
    ''' </summary>
    Public Sub RationSummary_Cust()

        On Error GoTo ErrorHandler

        'Show wait cursor
        Me.Cursor = Cursors.WaitCursor

        _IsLoading = True

        Dim CustomHeaders As Collection = _RatInt(eFieldSource.Tot)
        Dim ahf As iAnalysisField
        Dim tle As iTabLayout
        Dim FieldTrans As String, FieldUOM As String, UOMType As eUOMType
        Dim FieldSel As Boolean

        ' Analysis options are handled first. An option that already exists keeps its caption,
        ' while a new one takes AnalysisTrans as its caption.
        For Each ahf In AnalysisFields.List("")
            ' The comparison is case-sensitive, so only the exact string "True" selects the field.
            ' The checkbox settings below are upper-cased before they are compared.
            FieldSel = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, ahf.AnalysisName) = "True", True, False)
            If _ReportOpts(ahf.AnalysisName) = True Then
                'If found then set enabled property due to the fact that all fields enabled/disabled as a group
                _ReportOpts.Item(ahf.AnalysisName).Enabled = FieldSel
            Else
                'If not found then add additional option
                _ReportOpts.Add(ReportDefinitions.iReportSource.Analysis, ahf.AnalysisName, ahf.AnalysisTrans, FieldSel)
            End If

        Next ahf

        ' Only layout entries with a total field produce an option. The caption is built from the
        ' field text plus its unit before the option is looked up.
        For Each tle In TabLayouts.List("")
            If tle.TotField Is Nothing = False Then

                'Get default header text
                FieldTrans = tle.TotField.FieldTrans

                'Add UOM if specified
                FieldUOM = tle.TotField.UOMName

                ' Custom fields take their caption and unit from the ration's custom headers
                ' rather than the layout. CustomHeaders may be Nothing, and then the layout text is kept.
                If tle.TotField.FieldName.StartsWith("Custom") And CustomHeaders Is Nothing = False Then
                    ' Caption and unit are replaced together, and only when the header collection
                    ' holds an entry keyed by the field name.
                    If CustomHeaders.Contains(tle.TotField.FieldName) Then
                        FieldTrans = CType(CustomHeaders.Item(tle.TotField.FieldName), iCustomHeader).FieldName
                        FieldUOM = CType(CustomHeaders.Item(tle.TotField.FieldName), iCustomHeader).FeedUOM
                    End If
                End If

                ' A unit is appended only when it is non-empty, not "-", and resolves to a known
                ' UOM after conversion. For a Number unit named "%", its translation follows a
                ' space, so "Fat" becomes "Fat %". Any other Number unit goes in brackets, so
                ' "Intake" with a unit translated as "kg" becomes "Intake (kg)". Other UOM types
                ' leave the caption without a unit.
                If FieldUOM.Length > 0 And FieldUOM <> "-" And UOMs.Item(_RatInt._UOMInt.Convert(FieldUOM)) Is Nothing = False Then
                    UOMType = UOMs.Item(_RatInt._UOMInt.Convert(FieldUOM)).UOMType
                    If UOMType = eUOMType.Number Then
                        If UOMs.Item(_RatInt._UOMInt.Convert(FieldUOM)).UOMName = "%" Then
                            'Percent UOM
                            FieldUOM = UOMs.Item(_RatInt._UOMInt.Convert(FieldUOM)).UOMTrans
                            FieldTrans = FieldTrans & " " & FieldUOM
                        Else
                            'Number UOM
                            FieldUOM = UOMs.Item(_RatInt._UOMInt.Convert(FieldUOM)).UOMTrans
                            FieldTrans = FieldTrans & " (" & FieldUOM & ")"
                        End If
                    Else
                        'Do nothing as no other UOM types supported
                    End If
                End If

                ' The saved flag is read with the raw field name as key, which is the same key
                ' Save writes. The caption built above is used only when the option is new.
                FieldSel = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, tle.TotField.FieldName) = "True", True, False)
                If _ReportOpts(tle.TotField.FieldName) = True Then
                    'If found then set enabled property due to the fact that all fields enabled/disabled as a group
                    _ReportOpts.Item(tle.TotField.FieldName).Enabled = FieldSel
                Else
                    'If not found then add additional option
                    _ReportOpts.Add(ReportDefinitions.iReportSource.Ration, tle.TotField.FieldName, FieldTrans, FieldSel)
                End If
            End If
        Next tle

        ' Each checkbox is found by name anywhere under panOptions, and element zero of the result
        ' is taken, so the control must exist. The stored text is upper-cased, so "True" as
        ' written by Save checks the box.
        CType(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxDisclaimer").ToString.ToUpper = "TRUE", True, False)
        CType(panOptions.Controls.Find("cbxUnmixed", True)(0), CheckBox).Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxUnmixed").ToString.ToUpper = "TRUE", True, False)
        CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked = IIf(GetSetting(_ReportSel.ReportName, _ReportSel.StandardName, "cbxConAsFed").ToString.ToUpper = "TRUE", True, False)

        Me.Cursor = Cursors.Default

        'Prepare options and selection then run report
        _IsLoading = True
        ' The layout and selection routines run only after _ReportOpts and the checkboxes hold the
        ' loaded values.
        RationSummary_Ctr()
        _IsLoading = True
        RationSummary_Sel()
        _IsLoading = False
        Exit Sub

ErrorHandler:
        Me.Cursor = Cursors.Default
        LogError("frmRationReport.RationSummary.Cust Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Stores the current option and checkbox states under a name the user enters, with
    ''' StandardName as the target of every row. Reusing a name overwrites its matching keys through
    ''' PutSetting.
    ''' </summary>
    Public Sub RationSummary_Save()

        On Error GoTo ErrorHandler

        'Show wait cursor
        Me.Cursor = Cursors.WaitCursor

        'Prompt for a name to save configuration as
        Dim InputName As String = IIf(_ReportSel.ReportName = "Custom Ration Summary", "My Custom Summary", _ReportSel.ReportName)
        ' The default offered is "My Custom Summary" for the generic custom report and the current
        ' report name otherwise, so accepting the default saves over the existing entries.
        InputName = InputBox(Translate("Message.EnterReportName", "Enter a name for your new report", False), Translate("Title.Save", "Save", False), InputName)
        ' InputBox returns an empty string on Cancel, so an empty name ends the save before
        ' anything is written, after the cursor is restored.
        If InputName.Length = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Names are cut to their first 100 characters, so two long names that share those
        ' characters save to the same entries.
        If InputName.Length > 100 Then InputName = InputName.Substring(0, 100)

        Dim rop, rlp As ReportDefinitions.iReportOpt

        'Loop through each ration selection and add to settings
        For Each rop In _ReportOpts.List(ReportDefinitions.iReportSource.Ration, False)
            ' Enabled is written as "True" or "False", the exact strings that Cust's
            ' case-sensitive comparison expects.
            PutSetting(InputName, _ReportSel.StandardName, rop.OptName, IIf(rop.Enabled, "True", "False"))
        Next rop

        'Loop through each analysis selection and add to settings
        For Each rlp In _ReportOpts.List(ReportDefinitions.iReportSource.Analysis, False)
            PutSetting(InputName, _ReportSel.StandardName, rlp.OptName, IIf(rlp.Enabled, "True", "False"))
        Next rlp

        'Store settings
        PutSetting(InputName, _ReportSel.StandardName, "cbxDisclaimer", CType(panOptions.Controls.Find("cbxDisclaimer", True)(0), CheckBox).Checked.ToString)
        ' Boolean.ToString yields "True" or "False" for each checkbox, and Cust compares these in
        ' upper case.
        PutSetting(InputName, _ReportSel.StandardName, "cbxUnmixed", CType(panOptions.Controls.Find("cbxUnmixed", True)(0), CheckBox).Checked.ToString)
        PutSetting(InputName, _ReportSel.StandardName, "cbxConAsFed", CType(panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked.ToString)

        Me.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        Me.Cursor = Cursors.Default
        LogError("frmRationReport.RationSummary.Save Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Builds one line of animal details for the report heading. Each item is a translated label, a
    ''' space and the field's display value, and items are separated by five spaces. Which items
    ''' appear depends on the upper-cased BreedType data value. A lactating ration shows type/breed,
    ''' lactation number, body weight, body score, milk production, days in milk, milk fat and milk
    ''' protein. A dry cow shows type/breed, lactation number, weight, score and days to calf. A
    ''' heifer shows type/breed, weight, score, age in months and age at fresh.
    ''' </summary>
    Public Function RationHeader(ByRef Ration As RatInt) As String

        On Error GoTo ErrorHandler

        Dim ReportHead As String = ""

        ' The length check adds the separator only before an item that is not the first; at this
        ' point the header is still empty.
        ReportHead = ReportHead & IIf(ReportHead.Length > 0, "     ", "") & Translate("Label.Label.TypeBreed", "Type/Breed:", True) & " " & Ration._RatRec.Fields("BreedType").DispValue & " " & Ration._RatRec.Fields("BreedName").DispValue

        If Not Ration._RatRec.Fields("BreedType").DataValue.ToString.ToUpper = "HEIFER" Then
            ReportHead = ReportHead & IIf(ReportHead.Length > 0, "     ", "") & Translate("Label.LactationNo", "Lactation #:", True) & " " & Ration._RatRec.Fields("LactationNo").DispValue
        End If

        ReportHead = ReportHead & IIf(ReportHead.Length > 0, "     ", "") & Translate("Label.BodyWeight", "Body Weight:", True) & " " & Ration._RatRec.Fields("BodyWeight").DispValue

        ReportHead = ReportHead & IIf(ReportHead.Length > 0, "     ", "") & Translate("Label.BodyScore", "Body Score:", True) & " " & Ration._RatRec.Fields("BodyCondScore").DispValue

        ' The milk items here and below are left out for dry cows and heifers. A breed type
        ' matching none of the three known values gets every item.
        If Not Ration._RatRec.Fields("BreedType").DataValue.ToString.ToUpper = "DRY COW" And Not Ration._RatRec.Fields("BreedType").DataValue.ToString.ToUpper = "HEIFER" Then
            ReportHead = ReportHead & IIf(ReportHead.Length > 0, "     ", "") & Translate("Label.MilkProduction", "Milk Prod:", True) & " " & Ration._RatRec.Fields("MilkProduction").DispValue
        End If

        If Not Ration._RatRec.Fields("BreedType").DataValue.ToString.ToUpper = "DRY COW" And Not Ration._RatRec.Fields("BreedType").DataValue.ToString.ToUpper = "HEIFER" Then
            ReportHead = ReportHead & IIf(ReportHead.Length > 0, "     ", "") & Translate("Label.DaysInMilk", "Days In Milk:", True) & " " & Ration._RatRec.Fields("DaysInMilk").DispValue
        End If

        If Not Ration._RatRec.Fields("BreedType").DataValue.ToString.ToUpper = "LACTATING" And Not Ration._RatRec.Fields("BreedType").DataValue.ToString.ToUpper = "HEIFER" Then
            ReportHead = ReportHead & IIf(ReportHead.Length > 0, "     ", "") & Translate("Label.DaysToCalf", "Days To Calf:", True) & " " & Ration._RatRec.Fields("DaysToCalf").DispValue
        End If

        ' Both age items are skipped for lactating and dry cows, which leaves them to heifers and
        ' other types.
        If Not Ration._RatRec.Fields("BreedType").DataValue.ToString.ToUpper = "LACTATING" And Not Ration._RatRec.Fields("BreedType").DataValue.ToString.ToUpper = "DRY COW" Then
            ReportHead = ReportHead & IIf(ReportHead.Length > 0, "     ", "") & Translate("Label.AgeInMonths", "Age In Months:", True) & " " & Ration._RatRec.Fields("AgeInMonths").DispValue
        End If

        If Not Ration._RatRec.Fields("BreedType").DataValue.ToString.ToUpper = "LACTATING" And Not Ration._RatRec.Fields("BreedType").DataValue.ToString.ToUpper = "DRY COW" Then
            ReportHead = ReportHead & IIf(ReportHead.Length > 0, "     ", "") & Translate("Label.AgeAtFresh", "Age At Fresh:", True) & " " & Ration._RatRec.Fields("AgeAtFresh").DispValue
        End If

        If Not Ration._RatRec.Fields("BreedType").DataValue.ToString.ToUpper = "DRY COW" And Not Ration._RatRec.Fields("BreedType").DataValue.ToString.ToUpper = "HEIFER" Then
            ReportHead = ReportHead & IIf(ReportHead.Length > 0, "     ", "") & Translate("Label.MilkFat", "Milk Fat:", True) & " " & Ration._RatRec.Fields("MilkFatPct").DispValue
        End If

        If Not Ration._RatRec.Fields("BreedType").DataValue.ToString.ToUpper = "DRY COW" And Not Ration._RatRec.Fields("BreedType").DataValue.ToString.ToUpper = "HEIFER" Then
            ReportHead = ReportHead & IIf(ReportHead.Length > 0, "     ", "") & Translate("Label.MilkProtein", "Milk Protein:", True) & " " & Ration._RatRec.Fields("MilkProteinPct").DispValue
        End If

        Return ReportHead

ErrorHandler:
        LogError("frmRationReport.RationHeader Line " & Err.Erl, Err.Number, Err.Description, True)
        ' An error yields an empty header rather than a partial one.
        Return ""

    End Function

    ''' <summary>
    ''' Visits the available feeds of the form's ration whose MixRef equals the given reference.
    ''' </summary>
    Public Sub UpdateMixConcentrations(ByVal MixRef As String, ByVal AsFedTot As Decimal)

        On Error GoTo ErrorHandler

        Dim fri As FeedRec

        For Each fri In Me._RatInt._FeedInt.Feeds
            If fri.IsAvailable = True And fri("MixRef").DataValue = MixRef Then
                If fri("FeedMixed").DataValue = True Then
                Else
                End If
            End If
        Next fri

        Exit Sub

ErrorHandler:
        LogError("frmRationReport.UpdateMixConcentrations Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ''' <summary>
    ''' Returns the value of the first row in _ReportTable's view whose SettingKey equals the given
    ''' key. It returns an empty string when no row matches or an error occurs, and callers then
    ''' treat the setting as not selected.
    ''' </summary>
    Private Function GetSetting(ByVal SettingName As String, ByVal SettingTarget As String, ByVal SettingKey As String) As String

        On Error GoTo ErrorHandler

        Dim dv As System.Data.DataRowView
        Dim SettingValue As String = ""
        'Search for a row containing the specified setting
        For Each dv In _ReportTable.DataView
            If dv.Item("SettingKey") = SettingKey Then
                SettingValue = dv.Item("SettingValue")
                Exit For
            End If
        Next dv
        Return SettingValue

ErrorHandler:
        LogError("frmRationReport.GetSetting Line " & Err.Erl, Err.Number, Err.Description, True)
        Return ""

    End Function

    ''' <summary>
    ''' Updates or adds one setting. A row matching name, target and key has its value replaced;
    ''' otherwise a new row of type "Report" is added through the view. Saving the same name twice
    ''' therefore updates rows rather than adding them.
    ''' </summary>
    Private Sub PutSetting(ByVal SettingName As String, ByVal SettingTarget As String, ByVal SettingKey As String, ByVal SettingValue As String)

        On Error GoTo ErrorHandler

        Dim dv As System.Data.DataRowView, NewRecord As Boolean = True
        'Search for a record containing the specified setting and update the value if found
        For Each dv In _ReportTable.DataView
            If dv.Item("SettingName") = SettingName And dv.Item("SettingTarget") = SettingTarget And dv.Item("SettingKey") = SettingKey Then
                dv.Item("SettingValue") = SettingValue
                NewRecord = False
                Exit For
            End If
        Next dv

        ' NewRecord stays True only when the loop finished without a match.
        If NewRecord = True Then
            'If not found then add a record for specified setting
            dv = _ReportTable.DataView.AddNew
            dv.Item("SettingType") = "Report"
            dv.Item("SettingName") = SettingName
            dv.Item("SettingTarget") = SettingTarget
            dv.Item("SettingKey") = SettingKey
            dv.Item("SettingValue") = SettingValue
        End If
        Exit Sub

ErrorHandler:
        LogError("frmRationReport.PutSetting Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

End Class

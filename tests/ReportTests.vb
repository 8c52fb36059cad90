Imports System.Windows.Forms
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Reports, Send to Excel and ration imports, run the way the menus run them. A timer answers the
''' modal windows a step opens: it reads and closes each report, picks the library feed for a foreign
''' one, fills or cancels the Save dialog and closes message boxes.
''' </summary>
Public Class ReportTests
    Private Shared Seen As New Dictionary(Of String, Object)
    Private Shared SaveAs As String = ""
    Private Shared ReadOnly Picks As New Dictionary(Of String, String) From {{"Corn silage", "S-CSIL"}, {"Alfalfa hay", "S-LHAY"}}

    ''' <summary>
    ''' Runs one user action and answers every modal window it opens. Seen is cleared first, so
    ''' afterwards it holds only what this step's report received. The 50 ms timer is a Windows
    ''' Forms timer, so its ticks run on the UI thread only while messages are pumped, such as
    ''' inside a modal window's loop. A step that opens nothing just returns. The timer is disposed
    ''' once the step returns, so no tick can reach a window from a later step.
    ''' </summary>
    Private Shared Sub Answer(ByVal [Step] As Action)
        Seen.Clear()
        Dim Tick As New Timer With {.Interval = 50}
        AddHandler Tick.Tick, Sub()
                                  ' Takes the last modal, visible form in OpenForms, which is the
                                  ' innermost open window. A message box raised over another modal
                                  ' window is therefore answered before its owner. A tick that
                                  ' finds no modal form does nothing.
                                  Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                  If f IsNot Nothing Then Reply(f)
                              End Sub
        Tick.Start()
        [Step]()
        Tick.Dispose()
    End Sub

    ''' <summary>
    ''' The branch order matters. Report and feed-pick forms are recognised by type. Any other modal
    ''' form with a button titled Save is filled in only while SaveAs is set. Everything else is
    ''' closed, which cancels that Save form when SaveAs is empty and dismisses message boxes.
    ''' </summary>
    Private Shared Sub Reply(ByVal f As Form)
        If TypeOf f Is frmReport Then
            Read(CType(f, frmReport))
            f.Close()
        ElseIf TypeOf f Is frmFeedSelect Then
            With CType(f, frmFeedSelect)
                ' Chooses the Picks entry whose key ends the feed label's text, so "Corn silage"
                ' leads to S-CSIL. First throws when no key matches, which fails the step instead
                ' of leaving the form open.
                Dim Ref As String = Picks.First(Function(p) .lblFeed.Text.EndsWith(p.Key)).Value
                ' Makes the FeedName cell of the row whose FeedRef equals the pick the current
                ' cell, so that row is the selection when Ok is clicked.
                .gvSelect.CurrentCell = .gvSelect.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("FeedRef").Value = Ref).Cells("FeedName")
                .butOk.PerformClick()
            End With
        ElseIf SaveAs.Length > 0 AndAlso f.Controls.OfType(Of Button).Any(Function(b) b.Text = "Save") Then
            ' Writes the path into the box whose text ends in ".csv" and has no "*". That is the
            ' file name box, not a pattern box such as "*.csv".
            f.Controls.OfType(Of ComboBox).First(Function(c) c.Text.EndsWith(".csv") AndAlso Not c.Text.Contains("*")).Text = SaveAs
            f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
        Else
            f.Close()
        End If
    End Sub

    ''' <summary>Keeps a copy of what the report was given: title, parameters and tables.</summary>
    Private Shared Sub Read(ByVal f As frmReport)
        ' Only the first value of each parameter is kept. Data tables are stored as copies, so
        ' they stay readable after Reply closes the report form. Entries are keyed by parameter
        ' name or data source name, plus "Title" for the display name.
        With f.rvReport.LocalReport
            Seen("Title") = .DisplayName
            For Each p As ReportParameter In .Parameters
                Seen(p.Name) = p.Values(0)
            Next
            For Each d As ReportDataSource In .DataSources
                Seen(d.Name) = CType(d.Value, DataTable).Copy()
            Next
        End With
    End Sub

    ''' <summary>
    ''' Returns one column of a table kept by Read, as strings in row order. It throws if the table
    ''' was not seen in the current step.
    ''' </summary>
    Private Shared Function Column(ByVal Table As String, ByVal Name As String) As String()
        Return CType(Seen(Table), DataTable).Rows.Cast(Of DataRow).Select(Function(r) r(Name).ToString).ToArray
    End Function

    ''' <summary>
    ''' Passes only when errorlog.txt under the local data folder's "improve" folder is missing or
    ''' holds nothing but a byte order mark, spaces and line breaks. Any error the program logged
    ''' during the test fails it.
    ''' </summary>
    Private Shared Sub NoErrorLogged()
        Dim Log As String = Path.Combine(Repository.LocalRep.DataFolder, "improve", "errorlog.txt")
        Assert.Equal("", If(File.Exists(Log), File.ReadAllText(Log).Trim(ChrW(&HFEFF), " "c, vbCr, vbLf), ""))
    End Sub

    ''' <summary>Settings rows as an earlier OK with save leaves them: Name, Target, then key/value pairs.</summary>
    Private Shared Sub Saved(ByVal SettingType As String, ByVal Name As String, ByVal Target As String, ByVal ParamArray KeyValues() As String)
        ' Writes to the local repository's AppSettings, not the active one. One row is written per
        ' key/value pair, each repeating type, name and target, and all rows are saved in a single
        ' Save. KeyValues must have an even count: an odd count indexes past its end. Example:
        ' "txtSize", "500", "txtPrecision", "1" gives two rows.
        Dim Bind As intDataBind = Repository.LocalRep.Database.DataBind("SELECT * FROM AppSettings")
        For i As Integer = 0 To KeyValues.Length - 1 Step 2
            Dim Row As DataRow = Bind.Insert
            Row("SettingType") = SettingType : Row("SettingName") = Name : Row("SettingTarget") = Target
            Row("SettingKey") = KeyValues(i) : Row("SettingValue") = KeyValues(i + 1)
        Next
        Bind.Save()
    End Sub

    Private Shared Function Lines(ByVal ParamArray Text() As String) As String()
        ' Turns every "=" into a tab, so "RationName=Cows" becomes the key, a tab, then the value.
        ' A line with several "=", like the eight-field line in the import test, becomes eight
        ' tab-separated fields. Lines using ";" are left as they are.
        Return Text.Select(Function(t) t.Replace("=", vbTab)).ToArray
    End Function

    ''' <summary>Catalog "Herd A" and, through the program's own .ncr import, ration "Cows" with a mix.</summary>
    Private Shared Function MakeRation() As RatInt
        ' The catalog is saved before the import, because the import takes its CatalogID from this
        ' table.
        Dim Cat As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatCatalogs")
        Cat.Insert()("CatalogName") = "Herd A"
        Cat.Save()
        ' Corn Grain carries MixRef=TMR, so it sits inside the Grain Mix feed and not at the
        ' ration's top level. That is why the reports list only Corn Silage (30) and Grain Mix
        ' (10). It is also why the mix's first ingredient is 8 of 10 kg, or 80%.
        RationImport.ImportNittanyCowRation(Repository.ActiveRep.Database.DataValue("SELECT CatalogID FROM RatCatalogs", 0), Lines(
            "Begin Ration", "RationName=Cows", "RationType=0", "AmountUOM=kg", "EnergyUOM=mcal/kg", "Requirement=Default", "BreedType=Lactating",
            "BreedName=Holstein", "BodyWeight=650", "BodyCondScore=3", "LactationNo=2", "MilkProduction=40", "MilkFatPct=3.8", "MilkProteinPct=3.1", "DaysInMilk=100",
            "Begin Feed", "FeedRef=S-CSIL", "FeedName=Corn Silage", "FeedMixed=False", "MixRef=", "AsFedAmt=30", "DMPct=35", "End Feed",
            "Begin Feed", "FeedRef=TMR", "FeedName=Grain Mix", "FeedMixed=True", "MixRef=", "AsFedAmt=10", "End Feed",
            "Begin Feed", "FeedRef=S-CORNFG", "FeedName=Corn Grain", "FeedMixed=False", "MixRef=TMR", "AsFedAmt=8", "DMPct=88", "End Feed", "End Ration", "End File"))
        Dim Rat As New RatInt(CInt(Repository.ActiveRep.Database.DataValue("SELECT RationID FROM RatRations", 0)))
        ' Calculate fills the totals that the report assertions read back through _TotRec.
        Rat.Calculate(Nothing, Nothing)
        Return Rat
    End Function

    ''' <summary>Mix "Dairy Grain" (600 kg corn, 400 kg soybean meal), through the program's own .ncm import.</summary>
    Private Shared Function MakeMix() As MixInt
        Dim MixFile As String = Path.Combine(Home, "grain.ncm")
        ' Two ingredients, 600 and 400 kg, make a 1000 kg mix. Its configuration shares are
        ' therefore 60 and 40. At CostAmt 0.3 per kg, a 1000 kg batch costs 300.
        File.WriteAllLines(MixFile, Lines("Mixes File", "Begin Mix", "FeedRef=MIX1", "FeedName=Dairy Grain", "AmountUOM=kg", "EnergyUOM=mcal/kg", "CostUOM=kg", "CostAmt=0.3",
            "Begin Feed", "MixID=0", "FeedRef=S-CORNFG", "FeedName=Corn Grain", "FeedMixed=False", "AsFedAmt=600", "DMPct=88", "End Feed",
            "Begin Feed", "MixID=0", "FeedRef=S-SBM48", "FeedName=Soybean Meal", "FeedMixed=False", "AsFedAmt=400", "DMPct=89", "End Feed", "End Mix", "End File"))
        Mix.ImportMix(MixFile)
        Dim MixI As New MixInt(CInt(Repository.ActiveRep.Database.DataValue("SELECT MixID FROM MixMixes", 0)))
        MixI.Calculate(Nothing, Nothing)
        Return MixI
    End Function

    <Fact>
    Public Sub RationPrint_EachReportGetsTheRationsValues_AndOkClosesTheForm()
        ' Each saved row sets the options a report opens with. Basic=True leads to tabBasic "True"
        ' and tabEnergy "False". txtCows 120 comes back as the Cows parameter. txtSize 500 comes
        ' back as Size.
        StartFresh()
        Dim Rat As RatInt = MakeRation()
        Saved("Report", "Ration Report", "Ration Report", "Basic", "True")
        Saved("Report", "Group Feed Sheet", "Group Feed Sheet", "txtCows", "120")
        Saved("Report", "Mix Configuration Report", "Mix Configuration Report", "txtSize", "500", "txtPrecision", "1")
        Saved("Report", "My Custom", "Custom Ration Report", "AsFedAmt", "True")
        Saved("Report", "My Summary", "Custom Ration Summary", "AsFedTot", "True")
        ' Reload runs after the settings rows are written, so the saved names like "My Custom" are
        ' in the report list when the form is built.
        RationReports.Reload(False)
        For Each Name As String In {"Ration List", "Ration Report", "Group Feed Sheet", "Mix Configuration Report", "My Custom", "My Summary"}
            ' As RatInt.Print opens it, then the user picks the report and clicks Ok.
            Dim Form As New frmRationReport("Ration List", Rat._RatRec("CatalogID").DataValue, Rat)
            ' Shown without a dialog loop, so the test thread goes on. Only the windows the next
            ' steps open are modal.
            Form.Show()
            Answer(Sub() Form.lbReport.SelectedValue = Name)
            ' Ok runs inside Answer, because the report opens modally. Reply reads it into Seen
            ' and closes it, and only then does PerformClick return.
            Answer(Sub() Form.butOk.PerformClick())
            Assert.True(Form.IsDisposed, Name)
            Assert.Equal(Name, Seen("Title"))
            Select Case Name
                Case "Ration List"
                    Assert.Equal({"Cows"}, Column("Reporting_Ration", "RationName"))
                    Assert.Equal({"Herd A"}, Column("Reporting_Ration", "CatalogName"))
                Case "Ration Report"
                    Assert.Equal({"Corn Silage", "Grain Mix"}, Column("Reporting_Ration", "FeedName"))
                    Assert.Equal({"True", "False"}, {Seen("tabBasic"), Seen("tabEnergy")})
                    Assert.Equal(Rat._RationID.ToString, Seen("RationID"))
                Case "Group Feed Sheet"
                    Assert.Equal("120", Seen("Cows"))
                    ' Only the top-level feeds appear, 30 and 10 kg. Corn Grain is inside the mix.
                    Assert.Equal({30D, 10D}, Column("Reporting_Ration", "AsFedAmt").Select(Function(v) CDec(v)))
                Case "Mix Configuration Report"
                    ' Worked case: the first row is Corn Grain in Grain Mix, at 8 of the mix's 10
                    ' kg, so AsFedCon rounds to "80".
                    Assert.Equal({"Grain Mix", "Corn Grain", "80"}, {Column("Reporting_Ration", "MixName")(0), Column("Reporting_Ration", "FeedName")(0), CDec(Column("Reporting_Ration", "AsFedCon")(0)).ToString("0")})
                    Assert.Equal("500", Seen("Size"))
                Case "My Custom"
                    Assert.Equal({30D, 10D}, Column("Reporting_Ration", "CustomFeed01").Select(Function(v) CDec(v)))
                    Assert.Equal(CDec(Rat._TotRec("AsFedTot").DispValue), CDec(Column("Reporting_Ration", "CustomTot01")(0)))
                Case "My Summary"
                    ' The summary's totals are spread over the NutTot1 and NutTot2 columns, so
                    ' both are searched. A match is the display value followed by a space.
                    Assert.Contains(Column("Ration_Totals", "NutTot1").Concat(Column("Ration_Totals", "NutTot2")), Function(v) v.StartsWith(Rat._TotRec("AsFedTot").DispValue.ToString & " "))
            End Select
        Next
        NoErrorLogged()
        StopProgram()
    End Sub

    <Fact>
    Public Sub Delete_DropsTheSavedReportFromTheList()
        StartFresh()
        Dim Rat As RatInt = MakeRation()
        Dim MixI As MixInt = MakeMix()
        Saved("Report", "My Custom", "Custom Ration Report", "AsFedAmt", "True")
        Saved("Report", "My Mix", "Custom Mix Report", "AsFedAmt", "True")
        RationReports.Reload(False)
        MixReports.Reload(False)
        ' Each tuple holds the form, its report list, its Delete button and the saved name, so one
        ' loop covers the ration form and the mix form.
        Dim RatForm As New frmRationReport("Ration List", 0, Rat)
        Dim MixForm As New frmMixReport("Mix List", MixI)
        For Each Pair In {Tuple.Create(CType(RatForm, Form), RatForm.lbReport, RatForm.butDelete, "My Custom"), Tuple.Create(CType(MixForm, Form), MixForm.lbReport, MixForm.butDelete, "My Mix")}
            Pair.Item1.Show()
            Answer(Sub() Pair.Item2.SelectedValue = Pair.Item4)
            ' Delete must be enabled once a saved report is selected, or the click below would do
            ' nothing.
            Assert.True(Pair.Item3.Enabled)
            ' Runs inside Answer, so any message box the delete raises is closed by Reply.
            Answer(Sub() Pair.Item3.PerformClick())
            Assert.DoesNotContain(Pair.Item4, Pair.Item2.Items.Cast(Of DataRowView).Select(Function(r) r("ReportName").ToString))
            Pair.Item1.Dispose()
        Next
        ' Both deletes must remove the stored settings rows, not only the list entries.
        Assert.Equal(0, Repository.LocalRep.Database.DataView("SELECT * FROM AppSettings WHERE SettingType='Report'").Count)
        NoErrorLogged()
        StopProgram()
    End Sub

    <Fact>
    Public Sub Delete_ThenClose_ClosesTheForm()
        StartFresh()
        Dim Rat As RatInt = MakeRation()
        Dim MixI As MixInt = MakeMix()
        Saved("Report", "My Custom", "Custom Ration Report", "AsFedAmt", "True")
        Saved("Report", "My Mix", "Custom Mix Report", "AsFedAmt", "True")
        RationReports.Reload(False)
        MixReports.Reload(False)
        Dim RatForm As New frmRationReport("Ration List", 0, Rat)
        Dim MixForm As New frmMixReport("Mix List", MixI)
        For Each Pair In {Tuple.Create(CType(RatForm, Form), RatForm.lbReport, RatForm.butDelete, "My Custom"), Tuple.Create(CType(MixForm, Form), MixForm.lbReport, MixForm.butDelete, "My Mix")}
            Pair.Item1.Show()
            Answer(Sub() Pair.Item2.SelectedValue = Pair.Item4)
            Answer(Sub() Pair.Item3.PerformClick())
            ' As the title bar's close button does.
            Answer(Sub() Pair.Item1.Close())
            ' A modeless form that is shown gets disposed when it closes. IsDisposed is true only
            ' if the close was not held back by a prompt left after the delete.
            Assert.True(Pair.Item1.IsDisposed, Pair.Item1.Name)
        Next
        NoErrorLogged()
        StopProgram()
    End Sub

    <Fact>
    Public Sub MixPrint_EachReportGetsTheMixsValues_AndOkClosesTheForm()
        StartFresh()
        Dim MixI As MixInt = MakeMix()
        Saved("Report", "Mix Report", "Mix Report", "Basic", "True")
        Saved("Report", "Mix Configuration Report", "Mix Configuration Report", "txtSize", "1000", "txtPrecision", "1")
        Saved("Report", "Mix Analysis Report", "Mix Analysis Report", "txtSize", "1000", "txtPrecision", "1", "AsFedTot", "True")
        Saved("Report", "My Mix", "Custom Mix Report", "AsFedAmt", "True")
        Saved("Report", "My Mix Summary", "Custom Mix Summary", "AsFedTot", "True")
        MixReports.Reload(False)
        ' Read once, before the loop. A trailing space is added so a match must be the whole
        ' number followed by its unit.
        Dim Total As String = MixI._TotRec("AsFedTot").DispValue.ToString & " "
        For Each Name As String In {"Mix List", "Mix Report", "Mix Configuration Report", "Mix Analysis Report", "My Mix", "My Mix Summary"}
            ' As MixInt.Print opens it, then the user picks the report and clicks Ok.
            Dim Form As New frmMixReport("Mix List", MixI)
            Form.Show()
            Answer(Sub() Form.lbReport.SelectedValue = Name)
            Answer(Sub() Form.butOk.PerformClick())
            Assert.True(Form.IsDisposed, Name)
            Assert.Equal(Name, Seen("Title"))
            Select Case Name
                Case "Mix List"
                    Assert.Equal({"Dairy Grain"}, Column("Reporting_Ration", "RationName"))
                Case "Mix Report"
                    Assert.Equal({"Corn Grain", "Soybean Meal"}, Column("Reporting_Ration", "FeedName"))
                    Assert.Equal({"True", "False"}, {Seen("tabBasic"), Seen("tabEnergy")})
                Case "Mix Configuration Report"
                    Assert.Equal({60D, 40D}, Column("Reporting_Ration", "AsFedCon").Select(Function(v) CDec(v)))
                    ' The 1000 kg batch at 0.3 per kg gives a bulk cost of 300, rounded to a whole
                    ' number.
                    Assert.Equal({"1000", "300"}, {Seen("Size"), CDec(Seen("amtCostBulk")).ToString("0")})
                Case "Mix Analysis Report"
                    ' This report's rows come from a data source named "Ration", not
                    ' "Reporting_Ration".
                    Assert.Equal({"Dairy Grain", "Dairy Grain"}, Column("Ration", "MixName"))
                    Assert.Contains(Column("Ration_Totals", "NutTot1").Concat(Column("Ration_Totals", "NutTot2")), Function(v) v.StartsWith(Total))
                Case "My Mix"
                    Assert.Equal({600D, 400D}, Column("Reporting_Ration", "CustomFeed01").Select(Function(v) CDec(v)))
                Case "My Mix Summary"
                    Assert.Equal("False", Seen("ShowAnalysis"))
                    Assert.Contains(Column("Ration_Totals", "NutTot1").Concat(Column("Ration_Totals", "NutTot2")), Function(v) v.StartsWith(Total))
            End Select
        Next
        NoErrorLogged()
        StopProgram()
    End Sub

    <Fact>
    Public Sub MixAnalysis_SavedDisclaimerAndAsFed_BothLoadChecked()
        StartFresh()
        Dim MixI As MixInt = MakeMix()
        ' No Reload is called here. The saved options are read when the report is selected in the
        ' list.
        Saved("Report", "Mix Analysis Report", "Mix Analysis Report", "cbxDisclaimer", "True", "cbxConAsFed", "True")
        Dim Form As New frmMixReport("Mix List", MixI)
        Form.Show()
        Answer(Sub() Form.lbReport.SelectedValue = "Mix Analysis Report")
        ' Find searches the panel's nested controls. Index 0 throws if the option control was
        ' never built.
        Assert.True(CType(Form.panOptions.Controls.Find("cbxConAsFed", True)(0), CheckBox).Checked)
        Form.Dispose()
        NoErrorLogged()
        StopProgram()
    End Sub

    <Fact>
    Public Sub MixConfiguration_OfAMixWithNoAmountsYet_ShowsTheReport()
        StartFresh()
        Dim MixFile As String = Path.Combine(Home, "empty.ncm")
        ' The only ingredient has AsFedAmt 0, so the mix total is zero when the shares are worked
        ' out.
        File.WriteAllLines(MixFile, Lines("Mixes File", "Begin Mix", "FeedRef=MIX2", "FeedName=New Mix", "AmountUOM=kg", "EnergyUOM=mcal/kg", "CostUOM=kg", "CostAmt=0.3",
            "Begin Feed", "MixID=0", "FeedRef=S-CORNFG", "FeedName=Corn Grain", "FeedMixed=False", "AsFedAmt=0", "DMPct=88", "End Feed", "End Mix", "End File"))
        Mix.ImportMix(MixFile)
        Dim MixI As New MixInt(CInt(Repository.ActiveRep.Database.DataValue("SELECT MixID FROM MixMixes", 0)))
        MixI.Calculate(Nothing, Nothing)
        Saved("Report", "Mix Configuration Report", "Mix Configuration Report", "txtSize", "1000", "txtPrecision", "1")
        MixReports.Reload(False)
        ' The form is built with the report already chosen, so Ok is clicked without picking from
        ' the list.
        Dim Form As New frmMixReport("Mix Configuration Report", MixI)
        Form.Show()
        Answer(Sub() Form.butOk.PerformClick())
        Assert.Equal("Mix Configuration Report", Seen("Title"))
        ' A zero-amount mix still yields one row, with share 0.
        Assert.Equal({0D}, Column("Reporting_Ration", "AsFedCon").Select(Function(v) CDec(v)))
        NoErrorLogged()
        StopProgram()
    End Sub

    <Fact>
    Public Sub AnalysisPrint_ReportGetsTheChosenTabsRows()
        StartFresh()
        Dim Anl As New frmRationAnalysis(MakeRation())
        Anl.Show()
        ' Tab index 1 is chosen before printing, so the report must carry that tab's grid, not the
        ' first tab's.
        Anl.tabForm.SelectedIndex = 1
        Answer(Sub() Anl.mnuPrint.PerformClick())
        ' This report opens as a child of the main MDI window, not as a modal form, so Reply never
        ' sees it. The test takes the last such child and reads it itself.
        Dim Report As frmReport = TorroVik.My.MyProject.Forms.mdiMain.MdiChildren.OfType(Of frmReport).Last
        Read(Report)
        Report.Close()
        ' The grid is named "grid" plus the selected tab's Tag.
        Dim Grid As DataGridView = Anl.tabForm.SelectedTab.Controls.Find("grid" & Anl.tabForm.SelectedTab.Tag, True)(0)
        Assert.Equal("NitrogenEfficiency", Anl.tabForm.SelectedTab.Tag)
        Assert.Equal("False", Seen("ShowRecommended"))
        ' Row by row, the first grid column must match NutName and the second must match NutVal,
        ' in the same order.
        Assert.Equal(Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value.ToString), Column("Reporting_Ration", "NutName"))
        Assert.Equal(Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value.ToString), Column("Reporting_Ration", "NutVal"))
        Assert.All(Column("Reporting_Ration", "CatalogName"), Sub(v) Assert.Equal("Herd A", v))
        Anl.Close()
        NoErrorLogged()
        StopProgram()
    End Sub

    <Fact>
    Public Sub Excel_WritesTheRationsValues_OnlyWhenTheSaveDialogIsAnswered()
        StartFresh()
        Dim Rat As RatInt = MakeRation()
        Saved("Export", "My Export", "Custom Export", "DMPct", "True")
        Dim Csv As String = Path.Combine(Home, "cows.csv")
        ' Old outputs are removed first so a leftover file can't satisfy the checks. "Ration
        ' Complete.csv" is a relative path, so it is looked for in the current folder.
        File.Delete(Csv) : File.Delete(Path.Combine(Home, "custom.csv")) : File.Delete("Ration Complete.csv")
        ' As RatInt.Excel opens it; the user picks Complete Listing and cancels the Save dialog.
        Dim Xl As New frmRationExcel("Ration", Nothing, 0, Rat)
        Xl.Show()
        Answer(Sub() Xl.lbExport.SelectedValue = "Complete Listing")
        ' With SaveAs empty, Reply closes the Save form unanswered.
        SaveAs = ""
        Answer(Sub() Xl.butOk.PerformClick())
        ' A cancelled save leaves the form open for another try.
        Assert.False(Xl.IsDisposed)
        Assert.False(File.Exists("Ration Complete.csv")) ' not even under the dialog's preset name
        ' With a path set, Reply fills in and confirms the Save form. The export then writes the
        ' file and the form closes.
        SaveAs = Csv
        Answer(Sub() Xl.butOk.PerformClick())
        Assert.True(Xl.IsDisposed)
        ' Single throws unless exactly one line holds the quoted feed name. Fields are written
        ' quoted and comma-separated.
        Dim Silage As String = File.ReadAllLines(Csv).Single(Function(l) l.Contains("""Corn Silage"""))
        Assert.Contains("""S-CSIL"",""Corn Silage""", Silage)
        Assert.Contains("""" & Rat._FeedInt.Feeds.First(Function(f) f("FeedName").DataValue = "Corn Silage")("AsFedAmt").DispValue.ToString & """", Silage)
        ' The saved Custom Export writes the feed name and each chosen field.
        Xl = New frmRationExcel("Ration", Nothing, 0, Rat)
        Xl.Show()
        Answer(Sub() Xl.lbExport.SelectedValue = "My Export")
        SaveAs = Path.Combine(Home, "custom.csv")
        Answer(Sub() Xl.butOk.PerformClick())
        Dim Custom() As String = File.ReadAllLines(SaveAs)
        Assert.StartsWith("""Corn Silage"",""35", Custom(1))
        ' SaveAs is shared, so it is cleared before later tests run their Save forms.
        SaveAs = ""
        NoErrorLogged()
        StopProgram()
    End Sub

    <Fact>
    Public Sub ExcelCustom_FieldUncheckedAndSaved_IsStoredAsFalse()
        StartFresh()
        Dim Rat As RatInt = MakeRation()
        Saved("Export", "My Export", "Custom Export", "DMPct", "True", "AsFedAmt", "True")
        Dim Xl As New frmRationExcel("Ration", Nothing, 0, Rat)
        Xl.Show()
        Answer(Sub() Xl.lbExport.SelectedValue = "My Export")
        ' The user unchecks DMPct in the field list, clicks Ok and saves under the same name.
        Dim Fields As CheckedListBox = Xl.panOptions.Controls.Find("clbOptions", True)(0)
        ' Selects DMPct by value, then unchecks the entry at that index.
        Fields.SelectedValue = "DMPct"
        Fields.SetItemChecked(Fields.SelectedIndex, False)
        Xl.RationCustom_Sel()
        ' The target file is removed so the export writes a new one.
        File.Delete(Path.Combine(Home, "custom.csv"))
        Dialogs(Sub() Xl.butOk.PerformClick(), Press("Yes"), Press("OK"), PickFile(Path.Combine(Home, "custom.csv")))
        ' The row must still exist, now holding "False". A missing row returns the "" default and
        ' fails.
        Assert.Equal("False", Repository.LocalRep.Database.DataValue("SELECT SettingValue FROM AppSettings WHERE SettingName='My Export' AND SettingKey='DMPct'", ""))
        NoErrorLogged()
        StopProgram()
    End Sub

    <Fact>
    Public Sub Import_ReadsXmlCpmAndAminoCowFiles_MappingEachFeedToALibraryFeed()
        StartFresh()
        Dim Cat As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatCatalogs")
        Cat.Insert()("CatalogName") = "Imports"
        Cat.Save()
        Dim CatID As Integer = Repository.ActiveRep.Database.DataValue("SELECT CatalogID FROM RatCatalogs", 0)
        ' Each "name>value" item becomes an element. For example, "drymatter>40" becomes
        ' "<drymatter>40</drymatter>".
        Dim Analysis As String = String.Concat({"sampleid>S1", "describe>silage", "datesampled>2024-01-01", "drymatter>40", "aciddetergentfiber_dm>25", "neutraldetergentfiber_dm>40",
            "nonfibercarbohydrates_dm>40", "starch_dm>30", "netenergylactation>0.7", "crudeprotein_dm>8", "crudefat_dm>3", "phosphorus_dm>0.2", "calcium_dm>0.2", "sulfur_dm>0.1",
            "potassium_dm>1", "magnesium_dm>0.2", "sodium_dm>0", "chloride_dm>0.2", "copper_ppm>5", "iron_ppm>100", "manganese_ppm>30", "selenium_ppm>0", "zinc_ppm>20"}.Select(Function(e) "<" & e & "</" & e.Split(">"c)(0) & ">"))
        ' Worked case for the xml file: 10 lb of feed at 40% dry matter is 25 lb as fed, or 11.3
        ' kg. Its body weight of 1400 lb is checked as 635 kg.
        Dim Files As New Dictionary(Of String, String()) From {
            {"xml", {"<?xml version=""1.0"" encoding=""UTF-8""?>", "<Farm><bodyWeightLbs>1400</bodyWeightLbs><feeds><feed>" & Analysis & "</feed></feeds>",
                     "<Ration><Rationinfo/><Feed><sampleid>S1</sampleid><feedname>Corn silage</feedname><feedcost>0</feedcost><feedamount>10</feedamount></Feed></Ration></Farm>"}},
            {"cpm", {"CPMDAIRY32 Version = 3.0", "", "[Bovine]", "Animal Type = 2", "CurrentWeight = 650", "", "[Ration]", "2", "30 Corn silage", Lines("a=b=c=35=20=40=x=8")(0),
                     "10 Alfalfa hay", Lines("a=b=c=90=30=40=x=20")(0)}},
            {"aminocow", Lines("AminoCow Ration File", "Version 4.0 - 2010", "Ration;Ac Cows", "Cow Type;Lactating", "Item;1", "Feed;Alfalfa hay", "AsFed;12", "End Feed", "End Feeds", "End Ration", "End File")}}
        ' Each import runs inside Answer. A feed-select form that comes up for an imported name is
        ' answered from Picks, so "Corn silage" becomes S-CSIL and "Alfalfa hay" becomes S-LHAY.
        For Each Kind In Files
            File.WriteAllLines(Path.Combine(Home, "ration." & Kind.Key), Kind.Value)
            Answer(Sub() RationImport.ImportRation(CatID, Kind.Key & " import", Path.Combine(Home, "ration." & Kind.Key)))
        Next
        ' Pairs each ration with each of its feeds as "name|ref|amount". The amount has one
        ' decimal, and the list is sorted so the order is fixed.
        Dim Got = From r In Repository.ActiveRep.Database.DataView("SELECT * FROM RatRations").Cast(Of DataRowView)
                  From f In Repository.ActiveRep.Database.DataView("SELECT * FROM RatFeeds WHERE RationID=" & r("RationID")).Cast(Of DataRowView)
                  Select r("RationName") & "|" & f("FeedRef") & "|" & CDec(f("AsFedAmt")).ToString("0.0")
        ' The xml and cpm rations take the name passed to ImportRation. The third ration takes "Ac
        ' Cows" from its own file.
        Assert.Equal({"Ac Cows|S-LHAY|12.0", "cpm import|S-CSIL|30.0", "cpm import|S-LHAY|10.0", "xml import|S-CSIL|11.3"}, Got.OrderBy(Function(g) g).ToArray)
        ' BodyWeight is compared after rounding to a whole number.
        Assert.Equal({"635", "650"}, {"xml", "cpm"}.Select(Function(k) CDec(Repository.ActiveRep.Database.DataValue("SELECT BodyWeight FROM RatRations WHERE RationName='" & k & " import'", 0)).ToString("0")))
        NoErrorLogged()
        StopProgram()
    End Sub

    <Fact>
    Public Sub Import_NittanyCowFeedLeftOpen_IsSavedWithItsOwnRation()
        StartFresh()
        Dim Cat As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatCatalogs")
        Cat.Insert()("CatalogName") = "Herd A"
        Cat.Save()
        ' The first ration's feed has no "End Feed" and the ration has no "End Ration" before the
        ' next "Begin Ration".
        RationImport.ImportNittanyCowRation(Repository.ActiveRep.Database.DataValue("SELECT CatalogID FROM RatCatalogs", 0), Lines(
            "Begin Ration", "RationName=First", "Begin Feed", "FeedRef=S-CSIL", "FeedName=Corn Silage", "AsFedAmt=30",
            "Begin Ration", "RationName=Second", "Begin Feed", "FeedRef=S-LHAY", "FeedName=Alfalfa hay", "AsFedAmt=10", "End Feed", "End Ration", "End File"))
        Dim Got = From r In Repository.ActiveRep.Database.DataView("SELECT * FROM RatRations").Cast(Of DataRowView)
                  From f In Repository.ActiveRep.Database.DataView("SELECT * FROM RatFeeds WHERE RationID=" & r("RationID")).Cast(Of DataRowView)
                  Select r("RationName") & "|" & f("FeedRef")
        ' Each feed must be stored under the ration it was read in. A feed still open when the
        ' next ration begins must not be lost or moved.
        Assert.Equal({"First|S-CSIL", "Second|S-LHAY"}, Got.OrderBy(Function(g) g).ToArray)
        NoErrorLogged()
        StopProgram()
    End Sub

    <Fact>
    Public Sub Import_XmlUnderACommaDecimalCulture_ReadsTheDotDecimals()
        StartFresh()
        Dim Cat As intDataBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM RatCatalogs")
        Cat.Insert()("CatalogName") = "Imports"
        Cat.Save()
        Dim CatID As Integer = Repository.ActiveRep.Database.DataValue("SELECT CatalogID FROM RatCatalogs", 0)
        Dim Analysis As String = String.Concat({"sampleid>S1", "describe>silage", "datesampled>2024-01-01", "drymatter>62.5", "aciddetergentfiber_dm>25", "neutraldetergentfiber_dm>40",
            "nonfibercarbohydrates_dm>40", "starch_dm>30", "netenergylactation>0.7", "crudeprotein_dm>8", "crudefat_dm>3", "phosphorus_dm>0.2", "calcium_dm>0.2", "sulfur_dm>0.1",
            "potassium_dm>1", "magnesium_dm>0.2", "sodium_dm>0", "chloride_dm>0.2", "copper_ppm>5", "iron_ppm>100", "manganese_ppm>30", "selenium_ppm>0", "zinc_ppm>20"}.Select(Function(e) "<" & e & "</" & e.Split(">"c)(0) & ">"))
        File.WriteAllLines(Path.Combine(Home, "ration.xml"), {"<?xml version=""1.0"" encoding=""UTF-8""?>", "<Farm><feeds><feed>" & Analysis & "</feed></feeds>",
                     "<Ration><Rationinfo/><Feed><sampleid>S1</sampleid><feedname>Corn silage</feedname><feedcost>0</feedcost><feedamount>10</feedamount></Feed></Ration></Farm>"})
        Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' de-DE uses a comma as its decimal separator, so the file's "62.5" must be read in a way
        ' that ignores the thread culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Answer(Sub() RationImport.ImportRation(CatID, "xml import", Path.Combine(Home, "ration.xml")))
        Finally
            ' The culture is restored in Finally, so a failed import can't leave de-DE in place
            ' for later tests.
            Threading.Thread.CurrentThread.CurrentCulture = Culture
        End Try
        ' 10 lb of dry matter at 62.5% is 16 lb, or 7.3 kg, as fed.
        Dim RatID As Integer = Repository.ActiveRep.Database.DataValue("SELECT RationID FROM RatRations", 0)
        ' The amount is formatted after the culture is restored, so "7.3" uses a dot.
        Assert.Equal("7.3", CDec(Repository.ActiveRep.Database.DataView("SELECT * FROM RatFeeds WHERE RationID=" & RatID)(0)("AsFedAmt")).ToString("0.0"))
        NoErrorLogged()
        StopProgram()
    End Sub
End Class

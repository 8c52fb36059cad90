Imports System.Windows.Forms

' Rations, formulations and catalogs: the catalog and ration lists and the ration editor driven
' through their forms as the Rations menu opens them, then the calculation rules behind them.
' Expected numbers are worked by hand from the shipped SetFeeds values of corn silage (S-CSIL:
' DMPct 35.361, CPPct 7.707, NDFPct 40.931, 60 per tonne) and soybean meal (S-SBM48: DMPct
' 89.267, CPPct 52.644, NDFPct 11.065, 420 per tonne).
Public Class RationTests
    Public Sub New()
        ' The last test's background table saves can outlive StopProgram for a moment.
        StopProgram()
        Threading.Thread.Sleep(1000)
        StartFresh()
        Repository.Improvement = True
    End Sub

    <Fact>
    Public Sub Catalogs_AddedSavedThenDeleted_WithTheirRations()
        Dim F As New frmCatalogs
        Dialogs(Sub() F.Show())
        ' The evaluation licence keeps Grant Access off.
        Assert.False(F.mnuRecordAccess.Enabled)
        F.mnuRecordAdd.PerformClick()
        F.gvAppData.CurrentCell = F.gvAppData.Rows(0).Cells("CatalogName")
        Assert.False(F.gvAppData.CurrentCell.ReadOnly)
        F.gvAppData.BeginEdit(True)
        F.gvAppData.EditingControl.Text = "Herd A"
        F.mnuSave.PerformClick()
        Dim CatID As Integer = CatalogID("Herd A")
        Assert.Equal("Herd A", CatalogObj.Catalogs(CatID).CatalogName)
        ' The edited row records who edited it.
        Assert.Equal(Authorization.User.LoginUser, Stored("SELECT * FROM RatCatalogs", "LogUser"))

        Dim RatID As Integer = SaveRation(NewRation("S-CSIL", 40D), "Ration A", CatID)
        Dialogs(Sub() F.mnuRecordDelete.PerformClick(), Press("Yes"))
        Dialogs(Sub() F.mnuSave.PerformClick(), Press("Yes"))
        Assert.Null(CatalogObj.Catalogs(CatID))
        Assert.Equal("", Stored("SELECT * FROM RatCatalogs", "CatalogID") & Stored("SELECT * FROM RatRations", "RationID"))
        Assert.Equal("", Stored("SELECT * FROM RatTotals WHERE RationID=" & RatID, "RationID") & Stored("SELECT * FROM RatFeeds WHERE RationID=" & RatID, "FeedID"))
        Dialogs(Sub() F.Close())
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub RationList_FilteredByCatalog_CopyExportImportAndDelete()
        Dim CatA As Integer = AddCatalog("Herd A"), CatB As Integer = AddCatalog("Herd B")
        Dim RatID As Integer = SaveRation(NewRation("S-CSIL", 40D, "S-SBM48", 3D), "Ration A", CatA)
        SaveRation(NewRation("S-CSIL", 30D), "Ration B", CatB)
        SaveRation(New RatInt(-1, "-1", eRationType.Formulation), "Formula A", CatA)
        Dim F As New frmRations(CatA, eRationType.Ration)
        Dialogs(Sub() F.Show())
        Assert.Equal("Ration A", Listed(F))
        ' Formulations has its own list, as the menu opens it.
        Dim FL As New frmRations(CatA) With {.RationType = eRationType.Formulation}
        Dialogs(Sub() FL.Show())
        Assert.Equal("Formula A", Listed(FL))
        Dialogs(Sub() FL.Close())

        ' Copy suggests the next free name in the ration's catalog.
        Dialogs(Sub() F.mnuOptionsCopy.PerformClick(), Sub(D) CType(D, frmRationSelect).butOk.PerformClick())
        Assert.Equal("Ration A;Ration A 1", Listed(F))
        Assert.Equal(2, New RatInt(RationID("Ration A 1"))._FeedInt.FeedDataValues.Count)

        ' Import offers the current ration's catalog and adds the exported ration under the next name.
        Dim NcrFile As String = Path.Combine(Repository.LocalRep.DataFolder, "ration.ncr")
        Dim Offered As Object = Nothing
        F.gvAppData.CurrentCell = F.gvAppData.Rows(0).Cells("RationName")
        Dialogs(Sub() F.mnuOptionsExport.PerformClick(), PickFile(NcrFile), Press("OK"))
        Dialogs(Sub() F.mnuOptionsImport.PerformClick(), PickFile(NcrFile),
                Sub(D)
                    Offered = CType(D, frmCatalogSelect).ddCatalog.SelectedValue
                    CType(D, frmCatalogSelect).butOk.PerformClick()
                End Sub, Press("OK"))
        Assert.Equal(CatA, Offered)
        Assert.Equal("Ration A;Ration A 1;Ration A 2", Listed(F))

        ' Delete then Save removes the ration with its feeds and totals; the other catalog keeps its own.
        F.gvAppData.CurrentCell = F.gvAppData.Rows(0).Cells("RationName")
        Dialogs(Sub() F.mnuRecordDelete.PerformClick(), Press("Yes"))
        F.mnuSave.PerformClick()
        F.mnuRefresh.PerformClick()
        Assert.Equal("Ration A 1;Ration A 2", Listed(F))
        Assert.Equal("", Stored("SELECT * FROM RatTotals WHERE RationID=" & RatID, "RationID") & Stored("SELECT * FROM RatFeeds WHERE RationID=" & RatID, "FeedID"))
        Assert.Equal("Ration B", Stored("SELECT * FROM RatRations WHERE CatalogID=" & CatB, "RationName"))
        Dialogs(Sub() F.Close())
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub RationEditor_HeaderFeedsAndAmounts_SavedAndListRefreshed()
        Dim CatID As Integer = AddCatalog("Herd A")
        Repository.ActiveRep.Database.Execute("INSERT INTO SetClients (ClientRef,ClientName,PreparedBy,PreparedFor) VALUES ('C1','Smith Farm','Ann','Bob Smith')")
        ClientObj.Clients.Update()
        Dim L As New frmRations(CatID, eRationType.Ration)
        Dialogs(Sub() L.Show())
        ' Add opens the editor as a child of the main window, which tests do not show; it is opened
        ' here as Add builds it and handed to the list as Add hands it.
        Dim F As New frmRation(CatID, -1, eRationType.Ration)
        GetType(frmRations).GetProperty("dlgRation", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(L, F)
        Dim Changed As Integer = 0
        AddHandler F.RationChanged, Sub(S, E) Changed += 1
        Dialogs(Sub() F.Show())
        F.txtRationName.Text = "Cow Ration"
        F.txtRationName.DataBindings(0).WriteValue()
        F.ddClientRef.SelectedValue = "C1"
        Assert.Equal("Ann|Bob Smith", F.txtPreparedBy.Text & "|" & F.txtPreparedFor.Text)
        ' Type, then breed, then lactation loads the SetBreeds weights (Holstein, 2nd: 635 kg, 39 kg milk).
        F.ddBreedType.SelectedValue = "Lactating"
        F.ddBreedName.SelectedValue = "Holstein"
        F.ddLactationNo.SelectedValue = "2"
        Assert.Equal("635|39", F.txtBodyWeight.Text & "|" & F.txtMilkProduction.Text)

        Dialogs(Sub() F.mnuFeedsAdd.PerformClick(), PickFeeds("S-CSIL", "S-SBM48"))
        F.tabNutrients.SelectedIndex = 1
        ' Each amount is typed into a clicked cell and committed by moving on, as with the Tab key.
        Dim G As DataGridView = Grid(F, "feed")
        Dim T As Object = Member(F, "_TabInt")
        Dialogs(Sub()
                    For Each R As DataGridViewRow In G.Rows
                        Dim Box As Drawing.Rectangle = G.GetCellDisplayRectangle(G.Columns(G.Name & "_AsFedAmt").Index, R.Index, False)
                        Member(T, "GridView_MouseDown", G, New MouseEventArgs(MouseButtons.Left, 1, Box.X + 5, Box.Y + 5, 0))
                        G.CurrentCell = R.Cells(G.Name & "_AsFedAmt")
                        G.BeginEdit(True)
                        G.EditingControl.Text = If(R.Cells(G.Name & "_FeedName").Value.ToString.StartsWith("Corn"), "40", "3")
                        G.CurrentCell = R.Cells(G.Name & "_FeedName")
                    Next
                End Sub)
        ' 40 kg x 35.361% + 3 kg x 89.267% DM; CP of that DM as 7.707% and 52.644%.
        Assert.Equal(16.8224D, CDec(Grid(F, "tot").Rows(0).Cells("totBasic_DMAmt").Value))
        Assert.Equal(14.86D, CDec(Grid(F, "con").Rows(0).Cells("conBasic_CPPct").Value))

        F.mnuSave.PerformClick()
        Assert.Equal(1, Changed)
        Assert.Equal("Cow Ration", Listed(L))
        Dim Saved As New RatInt(RationID("Cow Ration"))
        Assert.Equal(CatID, CInt(Saved._RatRec("CatalogID").DataValue))
        Assert.Equal("635|Ann", Saved._RatRec("BodyWeight").DataValue.ToString & "|" & Saved._RatRec("PreparedBy").DataValue)
        Assert.Equal(43D, Saved._FeedInt.FeedDataValues.Sum(Function(R) R.AsFedAmt))
        Assert.Equal(16.82241D, CDec(Saved._TotRec("DMAmtTot").DataValue), 4)

        ' Save As stores a copy under the next name and goes on editing it.
        Dialogs(Sub() F.mnuSaveAs.PerformClick(), Sub(D) CType(D, frmRationSelect).butOk.PerformClick())
        Assert.Equal("Cow Ration;Cow Ration 1", Listed(L))
        Assert.Equal("Cow Ration 1", F.txtRationName.Text)
        Assert.Equal(2, New RatInt(RationID("Cow Ration 1"))._FeedInt.FeedDataValues.Count)
        Dialogs(Sub() F.Close())
        Dialogs(Sub() L.Close())
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub Analysis_FromTheRation_WarnsOnlyForAnAcidRumen()
        Dim Forage As RatInt = NewRation("S-CSIL", 40D, "S-SBM48", 3D)
        Dim Grain As RatInt = NewRation("S-CSIL", 5D, "S-CORNFG", 18D, "S-SBM48", 3D)
        Dim A As New frmRationAnalysis(Grain)
        Dialogs(Sub() A.Show())
        Assert.StartsWith("Rumen health", A.lblStatus.Text)
        ' Nitrogen consumed (g) is the ration's CP total over 6.25.
        A.tabForm.SelectedIndex = 1
        Assert.Equal("", A.lblStatus.Text)
        Dialogs(Sub() A.Close())

        A = New frmRationAnalysis(Forage)
        Dialogs(Sub() A.Show())
        Assert.Equal("", A.lblStatus.Text)
        A.tabForm.SelectedIndex = 1
        Assert.Equal((1000D * CDec(Forage._TotRec("CPTot").DataValue) / 6.25D).ToString("N2"), A.AnalysisGrid.Rows(0).Cells(1).Value.ToString)
        Dialogs(Sub() A.Close())
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub Totals_FollowTheFeeds_DifferencesAreTotalLessRequirement()
        Dim R As RatInt = NewRation("S-CSIL", 40D, "S-SBM48", 3D)
        Dim DM As Decimal = 40D * 0.35361D + 3D * 0.89267D
        Dim CP As Decimal = 40D * 0.35361D * 0.07707D + 3D * 0.89267D * 0.52644D
        Dim V As Func(Of String, Decimal) = Function(Field) CDec(R._TotRec(Field).DataValue)
        Assert.Equal(43D, V("AsFedTot"), 4)
        Assert.Equal(DM, V("DMAmtTot"), 4)
        Assert.Equal(DM / 43D * 100D, V("DMPctTot"), 2)
        Assert.Equal(CP, V("CPTot"), 4)
        Assert.Equal(CP / DM * 100D, V("CPCon"), 2)
        Assert.Equal((40D * 0.35361D * 0.40931D + 3D * 0.89267D * 0.11065D) / DM * 100D, V("NDFCon"), 2)
        Assert.Equal(40D * 0.06D + 3D * 0.42D, V("CostTot"), 4)
        Assert.True(V("CPReq") > 0)
        Assert.Equal(V("CPTot") - V("CPReq"), V("CPDif"), 4)
        Assert.Equal(V("DMAmtTot") - V("DMReq"), V("DMDif"), 4)

        ' Saving every feed's deletion leaves no feed stored for the ration.
        Dim RatID As Integer = SaveRation(R, "Ration A", AddCatalog("Herd A"))
        R = New RatInt(RatID)
        For Each Feed As FeedRec In R._FeedInt.Feeds.ToList
            R.DeleteFeed(Feed)
        Next
        R.Save()
        Assert.Empty(New RatInt(RatID)._FeedInt.FeedDataValues)
        Assert.Equal(0D, CDec(New RatInt(RatID)._TotRec("DMAmtTot").DataValue))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub RequirementsAndAnalysis_AtDaysInMilk315And365_AreComputed()
        Dim R As RatInt = NewRation("S-CSIL", 40D, "S-SBM48", 3D)
        R._RatRec("BodyCondScore").DataValue = 3
        ' Day 315 ends the condition gain term and day 365 the weight gain term.
        For Each Days As Integer In {315, 365}
            R._RatRec("DaysInMilk").DataValue = Days
            Dim A As AnalysisRec = Nothing
            Dialogs(Sub()
                        R.Calculate(Nothing, Nothing)
                        A = New AnalysisRec(R)
                    End Sub)
            Assert.True(R._TotRec.ReqDataValues.NelReq > 0)
            Assert.NotEqual("", A("ForCon").DispValue)
        Next
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub Units_PoundRationShowsKilogramValuesConverted()
        Dim R As RatInt = NewRation("S-CSIL", 40D)
        R._UOMInt.AmountUOM = "lb"
        Assert.Equal(Math.Round(40D * 2.20462262D, 4), R._FeedInt.FeedDispValues(0).AsFedAmt)
        Assert.Equal(Math.Round(40D * 0.35361D * 2.20462262D, 4), R._TotRec.TotDispValues.DMAmtTot, 3)
        ' Energy per kg becomes per lb; a ratio keeps its numerator; mcal and mj trade at 4.184.
        Assert.Equal(Math.Round(1.4709D * 0.45359237D, 4), ConvertUOMValue(1.4709D, "mcal/kg", "mcal/lb", 4))
        Assert.Equal("g/lb", UOMs.ConvertUOM("g/kg", "lb"))
        Assert.Equal("mj", UOMs.ConvertUOM("mcal", "kg", "mj/kg"))
        Assert.Equal(41.84D, ConvertUOMValue(10D, "mcal", "mj", 2))
        Assert.Equal(2000D, ConvertUOMValue(1D, "ton", "lb"))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub Units_LiquidBulkAndMilligramPairs_ConvertBothWays()
        ' A gallon holds 3.785 liters, a short ton is 0.907 tonne and a gram 1000 mg.
        Assert.Equal(3.7854D, ConvertUOMValue(1D, "g/liter", "g/gallon", 4))
        Assert.Equal(1D, ConvertUOMValue(3.78541178D, "mg/gallon", "mg/liter", 4))
        Assert.Equal(0.9072D, ConvertUOMValue(1D, "ton", "tonne", 4))
        Assert.Equal(1D, ConvertUOMValue(0.90718474D, "tonne", "ton", 4))
        Assert.Equal(453.5924D, ConvertUOMValue(1D, "g/kg", "mg/lb", 4))
        Assert.Equal(1D, ConvertUOMValue(453.59237D, "mg/lb", "g/kg", 4))
        Assert.Equal(2.2046D, ConvertUOMValue(1D, "kg/liter", "lb/liter", 4))
        Assert.Equal(1D, ConvertUOMValue(2.20462262D, "lb/liter", "kg/liter", 4))
    End Sub

    <Fact>
    Public Sub NutrientTabs_RevisitedAndSorted_KeepOneHeaderAndSortByField()
        Dim R As RatInt = NewRation("S-CSIL", 40D, "S-SBM48", 3D)
        Dim Frm As New Form, Tabs As New TabControl With {.Dock = DockStyle.Fill}
        Tabs.TabPages.Add("Cow")
        Frm.Controls.Add(Tabs)
        Dim T As New TabInt(eFieldSource.Ration, R._UOMInt, Tabs, R.CustomHeaders, True)
        Dim Sorted As String = ""
        AddHandler T.GridSort, Sub(ByRef G As DataGridView, Field As String, Order As System.ComponentModel.ListSortDirection) Sorted &= Field & " "
        Dialogs(Sub() Frm.Show())
        Dialogs(Sub()
                    For Each I As Integer In {1, 0, 1}
                        Tabs.SelectedIndex = I
                    Next
                End Sub)
        Assert.Single(Tabs.TabPages(1).Controls.Find("hpBasic", True))
        Assert.Equal("AsFed" & vbCrLf & "(kg)", T.FeedGrid.Columns("feedBasic_AsFedAmt").HeaderText)

        ' A header click on a sortable layout column sorts by its feed field.
        CType(T.FeedGrid.Columns("feedBasic_CPPct").Tag, iTabLayout).IsSortable = True
        Dialogs(Sub()
                    For Each Col As String In {"feedBasic_FeedName", "feedBasic_CPPct"}
                        Member(T, "GridView_ColumnHeaderMouseClick", T.FeedGrid, New DataGridViewCellMouseEventArgs(T.FeedGrid.Columns(Col).Index, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                    Next
                End Sub)
        CType(T.FeedGrid.Columns("feedBasic_CPPct").Tag, iTabLayout).IsSortable = False
        Assert.Equal("FeedName CPPct ", Sorted)
        Dialogs(Sub() Frm.Close())
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub Lists_DeleteThenRefresh_SaveKeepsWhatTheListShowsAgain()
        Dim CatA As Integer = AddCatalog("Herd A")
        Dim RatID As Integer = SaveRation(NewRation("S-CSIL", 40D), "Ration A", CatA)
        ' A refresh brings a deleted ration back, and a Save after it deletes nothing of it.
        Dim F As New frmRations(CatA, eRationType.Ration)
        Dialogs(Sub() F.Show())
        F.gvAppData.CurrentCell = F.gvAppData.Rows(0).Cells("RationName")
        Dialogs(Sub() F.mnuRecordDelete.PerformClick(), Press("Yes"))
        F.mnuRefresh.PerformClick()
        F.mnuSave.PerformClick()
        F.mnuRefresh.PerformClick()
        Assert.Equal("Ration A", Listed(F))
        Assert.Equal("S-CSIL", Stored("SELECT * FROM RatFeeds WHERE RationID=" & RatID, "FeedRef"))
        Dialogs(Sub() F.Close())

        ' The same for a catalog, with no prompt to delete its rations.
        Dim C As New frmCatalogs
        Dialogs(Sub() C.Show())
        C.gvAppData.CurrentCell = C.gvAppData.Rows(0).Cells("CatalogName")
        Dialogs(Sub() C.mnuRecordDelete.PerformClick(), Press("Yes"))
        C.mnuRefresh.PerformClick()
        Dialogs(Sub() C.mnuSave.PerformClick())
        Assert.Equal("Herd A", CatalogObj.Catalogs(CatA).CatalogName)
        Assert.Equal(RatID.ToString, Stored("SELECT * FROM RatRations", "RationID"))
        Dialogs(Sub() C.Close())
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub Import_FileWithoutExtension_AddsTheRation()
        Dim CatA As Integer = AddCatalog("Herd A")
        SaveRation(NewRation("S-CSIL", 40D), "Ration A", CatA)
        Dim F As New frmRations(CatA, eRationType.Ration)
        Dialogs(Sub() F.Show())
        ' The export is picked under All Files once its extension is taken off.
        Dim NcrFile As String = Path.Combine(Repository.LocalRep.DataFolder, "ration.ncr")
        Dim Plain As String = Path.Combine(Repository.LocalRep.DataFolder, "ration")
        F.gvAppData.CurrentCell = F.gvAppData.Rows(0).Cells("RationName")
        Dialogs(Sub() F.mnuOptionsExport.PerformClick(), PickFile(NcrFile), Press("OK"))
        File.Move(NcrFile, Plain)
        Dim PickCatalog As Action(Of Form) = Sub(D) CType(D, frmCatalogSelect).butOk.PerformClick()
        Dialogs(Sub() F.mnuOptionsImport.PerformClick(), PickFile(Plain), PickCatalog, Press("OK"))
        Assert.Equal("Ration A;Ration A 1", Listed(F))

        ' The ration editor imports the same way.
        Dim E As New frmRation(CatA, RationID("Ration A"), eRationType.Ration)
        Dialogs(Sub() E.Show())
        Dialogs(Sub() E.mnuOptionsImport.PerformClick(), PickFile(Plain), PickCatalog, Press("OK"))
        Dialogs(Sub() E.Close())
        F.mnuRefresh.PerformClick()
        Assert.Equal("Ration A;Ration A 1;Ration A 2", Listed(F))
        Dialogs(Sub() F.Close())
        Assert.Equal("", ErrorsLogged())
    End Sub

    ''' <summary>A new ration for a 2nd-lactation Holstein holding FeedRef, as-fed kg pairs from
    ''' SetFeeds, added through Add Feed and recalculated per feed as the feed grid does.</summary>
    Private Function NewRation(ParamArray FeedAmounts() As Object) As RatInt
        Dim R As New RatInt()
        For Each Pair As String() In {({"BreedType", "Lactating"}), ({"BreedName", "Holstein"}), ({"LactationNo", "2"}), ({"BodyWeight", "635"}),
                                       ({"MilkProduction", "39"}), ({"MilkFatPct", "3.9"}), ({"MilkProteinPct", "3.1"}), ({"DaysInMilk", "60"})}
            R._RatRec(Pair(0)).DataValue = Pair(1)
        Next
        R.UpdateBreed()
        Dim Refs As String() = FeedAmounts.Where(Function(V, I) I Mod 2 = 0).Cast(Of String).ToArray
        Dialogs(Sub() R.AddFeed(), PickFeeds(Refs))
        For Each Feed As iFeedRec In R.FeedRec
            Feed._FeedRec("AsFedAmt").DataValue = FeedAmounts(Array.IndexOf(Refs, Feed._FeedRec("FeedRef").DataValue) * 2 + 1)
            Dim Calc As New CalcInt(R, Feed, Feed._FeedRec("AsFedAmt"))
        Next
        Return R
    End Function

    Private Function SaveRation(ByVal R As RatInt, ByVal Name As String, ByVal CatID As Integer) As Integer
        R._RatRec("RationName").DataValue = Name
        R._RatRec("CatalogID").DataValue = CatID
        Assert.True(R.Save())
        Return R._RationID
    End Function

    Private Function AddCatalog(ByVal Name As String) As Integer
        Repository.ActiveRep.Database.Execute("INSERT INTO RatCatalogs (CatalogName) VALUES ('" & Name & "')")
        CatalogObj.Catalogs.Update()
        Return CatalogID(Name)
    End Function

    Private Function CatalogID(ByVal Name As String) As Integer
        Return Repository.ActiveRep.Database.DataValue("SELECT CatalogID FROM RatCatalogs WHERE CatalogName='" & Name & "'", -1)
    End Function

    Private Function RationID(ByVal Name As String) As Integer
        Return Repository.ActiveRep.Database.DataValue("SELECT RationID FROM RatRations WHERE RationName='" & Name & "'", -1)
    End Function

    ''' <summary>The ration names the list shows, in name order.</summary>
    Private Function Listed(ByVal F As frmRations) As String
        Return String.Join(";", F.gvAppData.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells("RationName").Value.ToString).OrderBy(Function(N) N))
    End Function

    ''' <summary>The editor's grid of the open nutrient tab whose name starts with Prefix.</summary>
    Private Function Grid(ByVal F As frmRation, ByVal Prefix As String) As DataGridView
        Return CType(F.tabNutrients.SelectedTab.Controls.Find(Prefix & F.tabNutrients.SelectedTab.Tag.ToString, True)(0), DataGridView)
    End Function

    ''' <summary>The private property or field Name of Target, or the result of its private method Name called with Args.</summary>
    Private Function Member(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        If Args.Length > 0 Then Return Target.GetType.GetMethod(Name, Flags).Invoke(Target, Args)
        Return Target.GetType.GetProperty(Name, Flags).GetValue(Target)
    End Function

    ''' <summary>Answers frmFeedsSelect: every source, type, client and mill, then ticks the feeds FeedRefs name.</summary>
    Private Function PickFeeds(ParamArray FeedRefs() As String) As Action(Of Form)
        Return Sub(D)
                   With CType(D, frmFeedsSelect)
                       For Each Box As ListBox In {.clbFeedSource, .clbFeedType, .clbClientRef, .clbMillRef}
                           For I As Integer = 0 To Box.Items.Count - 1
                               Box.SetSelected(I, True)
                           Next
                       Next
                       For Each R As DataGridViewRow In .gvSelect.Rows
                           If FeedRefs.Contains(R.Cells("FeedRef").Value.ToString) Then R.Cells("Checked").Value = True
                       Next
                       .butOk.PerformClick()
                   End With
               End Sub
    End Function

End Class

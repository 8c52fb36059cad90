' Mixes: save and reload, copy, export and import, and mixing feeds inside a ration.
Public Class MixTests
    <Fact>
    Public Sub Mix_SaveAndReload_KeepsFeedsAndTotals()
        StartFresh()
        Dim iMix As MixInt = NewMix("TMIX", "Test Mix")
        ' 10 kg and 5 kg of DM from AddTwoFeeds give a total of 15.
        Dim DMTot As Decimal = iMix._TotRec("DMAmtTot").DataValue
        Dim CPCon As Decimal = iMix._TotRec("CPCon").DataValue
        Assert.Equal(15D, DMTot)
        Assert.True(CPCon > 0)
        iMix.Dispose()

        ' The mix is reloaded by the MixID its ref has in MixMixes, so the assertions read what
        ' Save stored.
        iMix = New MixInt(SavedMixID("TMIX"))
        Assert.Equal("Test Mix", iMix._MixRec("FeedName").DataValue)
        Assert.Equal(2, iMix._FeedInt.FeedDataValues.Count)
        Assert.Equal(DMTot, iMix._TotRec("DMAmtTot").DataValue)
        Assert.Equal(CPCon, iMix._TotRec("CPCon").DataValue)
        iMix.Dispose()
    End Sub

    <Fact>
    Public Sub MixCopy_MakesUserMixWithNextRefAndItsFeeds()
        StartFresh()
        Dim iMix As MixInt = NewMix("TMIX", "Test Mix")
        ' The source is changed to Mill before Copy, yet the copy is expected as User.
        iMix._MixRec("FeedSource").DataValue = "Mill"
        Assert.True(iMix.Copy())
        iMix.Dispose()

        ' The copy takes the ref TMIX 1 and the name Test Mix 1, " 1" being appended to both.
        iMix = New MixInt(SavedMixID("TMIX 1"))
        Assert.Equal("Test Mix 1", iMix._MixRec("FeedName").DataValue)
        Assert.Equal("User", iMix._MixRec("FeedSource").DataValue)
        Assert.Equal(2, iMix._FeedInt.FeedDataValues.Count)
        iMix.Dispose()
    End Sub

    <Fact>
    Public Sub MixExportThenImport_AddsUniqueCopyWithFeeds()
        StartFresh()
        Dim iFile As String = Path.Combine(Home, "mix.ncm")
        Dim iMix As MixInt = NewMix("TMIX", "Test Mix")
        Assert.True(iMix.Export(iFile))
        iMix.Dispose()

        ' TMIX already exists, so the imported mix is expected under TMIX 1.
        Assert.True(Mix.ImportMix(iFile))
        iMix = New MixInt(SavedMixID("TMIX 1"))
        Assert.Equal("Test Mix 1", iMix._MixRec("FeedName").DataValue)
        Assert.Equal(2, iMix._FeedInt.FeedDataValues.Count)
        ' The feeds' 10 and 5 kg DM amounts survive the export and import, summing to 15.
        Assert.Equal(15D, iMix._FeedInt.FeedDataValues.Sum(Function(f) f.DMAmt))
        iMix.Dispose()
    End Sub

    <Fact>
    Public Sub RationMix_GroupsFeedsUnderHeader_UnMixReturnsThem()
        StartFresh()
        Dim iRat As New RatInt()
        Dim iFeeds As List(Of FeedRec) = AddTwoFeeds(iRat, iRat._FeedInt, iRat._UOMInt)
        ' Both feeds are grouped under a header RMIX in the ration.
        Assert.True(iRat._FeedInt.Mix(iFeeds, "RMIX", "Ration Mix", "", ""))
        Dim iHead As FeedRec = iRat._FeedInt.Feed("RMIX")
        Assert.Equal(15D, iHead("DMAmt").DataValue)
        ' Corn silage's share of the mix DM is 10 / 15 × 100 = 66.666667, compared to 6 decimals.
        Assert.Equal(CDec(200 / 3), iFeeds(0)("DMCon").DataValue, 6)
        ' While mixed, the ration lists only the header. Showing the mix or the unmixed view lists
        ' its two feeds again.
        Assert.Equal(1, iRat.FeedRec.Count)
        iRat._FeedInt.ShowMix("RMIX")
        Assert.Equal(2, iRat.FeedRec.Count)
        iRat._FeedInt.CloseMix()
        Assert.Equal(1, iRat.FeedRec.Count)
        iRat._FeedInt.ShowUnMixed()
        Assert.Equal(2, iRat.FeedRec.Count)
        iRat._FeedInt.ShowMixed()
        Assert.Equal(1, iRat.FeedRec.Count)

        ' The header is stored as a mix in MixMixes with the source Mill, keeping both feeds.
        Assert.True(iRat._FeedInt.CopyToMixMixes(iHead, "Mill"))
        Dim iMix As New MixInt(SavedMixID("RMIX"))
        Assert.Equal("Mill", iMix._MixRec("FeedSource").DataValue)
        Assert.Equal(2, iMix._FeedInt.FeedDataValues.Count)
        iMix.Dispose()

        ' UnMix returns both feeds to the ration and clears each feed's MixRef.
        Assert.True(iRat._FeedInt.UnMix(iHead))
        Assert.Equal(2, iRat.FeedRec.Count)
        Assert.All(iRat.FeedRec, Sub(f) Assert.Equal("", f._FeedRec("MixRef").DataValue))
        iRat.Dispose()
    End Sub

    <Fact>
    Public Sub FieldList_AllSources_HoldsEveryRowAndKeysTheFirst()
        StartFresh()
        Dim iList As Microsoft.VisualBasic.Collection = Layout.TabFields.List()
        Assert.Equal(562, iList.Count)
        ' The keyed lookups expect BodyWeight under Breed and FeedName under Mix.
        Assert.Equal(eFieldSource.Breed, CType(iList("BodyWeight"), iFieldDef).FieldSource)
        Assert.Equal(eFieldSource.Mix, CType(iList("FeedName"), iFieldDef).FieldSource)
    End Sub

    ''' <summary>A new mix of two library feeds, calculated and saved as frmMix does.</summary>
    Private Function NewMix(ByVal MixRef As String, ByVal MixName As String) As MixInt
        Dim iMix As New MixInt()
        iMix._MixRec("FeedRef").DataValue = MixRef
        iMix._MixRec("FeedName").DataValue = MixName
        iMix._MixRec("FeedSource").DataValue = "User"
        ' The feeds are added and calculated before Save, so the stored totals include them.
        AddTwoFeeds(iMix, iMix._FeedInt, iMix._UOMInt)
        Assert.True(iMix.Save())
        Return iMix
    End Function

    ''' <summary>Two library feeds of 10 and 5 kg DM, each added as FeedInt.Add does after its
    ''' selection dialog, then calculated as a grid edit does.</summary>
    Private Function AddTwoFeeds(ByVal Source As Object, ByVal Feeds As FeedInt, ByVal UOM As UOMInt) As List(Of FeedRec)
        AddTwoFeeds = New List(Of FeedRec)
        ' The first feed gets 10 kg DM; iAmt drops by 5 each pass, so the second gets 5 kg.
        Dim iAmt As Decimal = 10
        For Each iRef As String In {"S-CSIL", "S-SBM48"}
            Dim iRow As DataRowView = Feeds.Bind.DataView.AddNew
            Dim iFeed As New FeedRec(iRow, UOM)
            ' The library row for the ref is copied into the new record. The ref is placed
            ' straight into the SQL text.
            Feeds.CopyRecord(Repository.ActiveRep.Database.DataView("SELECT * FROM SetFeeds WHERE FeedRef='" & iRef & "'")(0), iFeed)
            ' The new feed goes after the highest FeedOrder already present.
            iFeed("FeedOrder").DataValue = Feeds.MaxFeedOrder("-1") + 1
            ' The row is committed before the record is added and Update runs.
            iRow.EndEdit()
            Feeds.Feeds.Add(iFeed)
            Feeds.Update()
            iFeed("DMAmt").DataValue = iAmt
            iAmt -= 5
            ' Constructing CalcInt on the changed DMAmt field is the calculation step, and the
            ' instance itself is not kept.
            Dim iCalc As New CalcInt(Source, iFeed, iFeed("DMAmt"))
            AddTwoFeeds.Add(iFeed)
        Next
    End Function

    Private Function SavedMixID(ByVal MixRef As String) As Integer
        ' When no mix has the ref, -1 is returned.
        Return Repository.ActiveRep.Database.DataValue("SELECT MixID FROM MixMixes WHERE FeedRef='" & MixRef & "'", -1)
    End Function
End Class

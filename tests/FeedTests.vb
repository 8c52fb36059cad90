Imports System.Windows.Forms

' Feeds and lab samples, driven through the program's forms as the Feeds menu opens them; each
' modal dialog the job opens is answered as a user would.
Public Class FeedTests
    ''' <summary>
    ''' Count is taken before anything is added. The first add is closed without saving and the
    ''' second is saved, so Count + 1 after the list's Save shows that only the saved add left a
    ''' row.
    ''' </summary>
    <Fact>
    Public Sub FeedList_AddEditDeleteSave_ReachTheTable()
        ' OpenList starts from fresh data, and the assert below expects exactly one User row, so
        ' the fresh data must hold no User feed of its own.
        Dim F As frmFeeds = OpenList("User")
        Dim Count As Integer = Repository.ActiveRep.Database.DataView("SELECT * FROM SetFeeds").Count
        ' A new feed closed unsaved leaves no row; one given a code and a name is saved.
        Dialogs(Sub() F.mnuRecordAdd.PerformClick(), Sub(D) CType(D, frmFeed).butClose.PerformClick())
        ' The row count is checked only after the list's own mnuSave, so the test never relies on
        ' the dialog's butSave alone writing to SetFeeds.
        Dialogs(Sub() F.mnuRecordAdd.PerformClick(),
                Sub(D)
                    With CType(D, frmFeed)
                        .txtFeedRef.Text = "T1"
                        .txtFeedName.Text = "Test Silage"
                        ' The type and class are set by their stored codes, and the assert below
                        ' reads back those same codes: Forage and CS.
                        .ddFeedType.SelectedValue = "Forage"
                        .ddFeedClass.SelectedValue = "CS"
                        .butSave.PerformClick()
                    End With
                End Sub)
        F.mnuSave.PerformClick()
        Assert.Equal(Count + 1, Repository.ActiveRep.Database.DataView("SELECT * FROM SetFeeds").Count)
        Assert.Equal("Test Silage|Forage|CS|User", Stored("SELECT * FROM SetFeeds WHERE FeedSource='User'", "FeedName", "FeedType", "FeedClass", "FeedSource"))

        ' Edit shows the stored class and writes the changed name back.
        Dim Cls As String = ""
        ' After the add there is one User row, T1, so Edit opens that feed; the query on
        ' FeedRef='T1' confirms the change landed there.
        Dialogs(Sub() F.mnuRecordEdit.PerformClick(),
                Sub(D)
                    With CType(D, frmFeed)
                        ' The handler runs while the dialog is open, so the class is captured
                        ' before the name changes and is checked only after the dialog has closed.
                        Cls = .ddFeedClass.SelectedValue
                        .txtFeedName.Text = "Test Silage 2"
                        .butSave.PerformClick()
                    End With
                End Sub)
        F.mnuSave.PerformClick()
        Assert.Equal("CS", Cls)
        Assert.Equal("Test Silage 2|CS", Stored("SELECT * FROM SetFeeds WHERE FeedRef='T1'", "FeedName", "FeedClass"))

        ' Press("Yes") answers the delete confirmation. Only after the following Save does the T1
        ' query return an empty result.
        Dialogs(Sub() F.mnuRecordDelete.PerformClick(), Press("Yes"))
        F.mnuSave.PerformClick()
        Assert.Equal("", Stored("SELECT * FROM SetFeeds WHERE FeedRef='T1'", "FeedRef"))
        Dialogs(Sub() F.Close())
        ' An empty error log covers the whole run, including steps whose outcome is not asserted.
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub FeedList_SwitchedFromLabToUser_RefusesARefAStandardFeedHolds()
        ' The list opens on Lab and is switched to User. The index is looked up by the source's
        ' translated text, because the drop-down holds display strings.
        Dim F As frmFeeds = OpenList("Lab")
        F.ddFeedSource.SelectedIndex = F.ddFeedSource.Items.IndexOf(Feed.FeedSources("User").SourceTrans)
        ' This add sets only a ref and a name, with no type or class.
        Dialogs(Sub() F.mnuRecordAdd.PerformClick(),
                Sub(D)
                    With CType(D, frmFeed)
                        .txtFeedRef.Text = "T1"
                        .txtFeedName.Text = "Test Silage"
                        .butSave.PerformClick()
                    End With
                End Sub)
        F.mnuSave.PerformClick()
        ' The standard feed's ref is in SetFeeds but not in the User grid.
        Dim Taken As String = Stored("SELECT * FROM SetFeeds WHERE FeedSource='Standard'", "FeedRef").Split(";"c)(0)
        ' Typing the taken ref into row 0 and moving to FeedName commits the cell. The message
        ' this raises is answered with OK, and CancelEdit then drops the typed text.
        F.gvAppData.CurrentCell = F.gvAppData.Rows(0).Cells("FeedRef")
        F.gvAppData.BeginEdit(True)
        F.gvAppData.EditingControl.Text = Taken
        Dialogs(Sub() F.gvAppData.CurrentCell = F.gvAppData.Rows(0).Cells("FeedName"), Press("OK"))
        F.gvAppData.CancelEdit()
        F.mnuSave.PerformClick()
        ' User still holding only T1 shows the refused ref never replaced it in the table.
        Assert.Equal("T1", Stored("SELECT * FROM SetFeeds WHERE FeedSource='User'", "FeedRef"))
        Dialogs(Sub() F.Close())
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub StandardSave_WritesTranslationUnderFeedRef()
        Dim F As frmFeeds = OpenList("Standard")
        ' The ref is read before renaming because the translation key is "Feed." followed by this
        ' ref.
        Dim Ref As String = F.gvAppData.Rows(0).Cells("FeedRef").Value
        ' TransNew holds the new display name, which the list's Save writes as the feed's
        ' translation.
        F.gvAppData.Rows(0).Cells("TransNew").Value = "Renamed Feed"
        F.mnuSave.PerformClick()
        Assert.Equal("Renamed Feed", Translation.Translate("Feed." & Ref, "", True))
        Dialogs(Sub() F.Close())
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub FeedsSelect_MixEntryIsNotTheFeedsWord()
        StartFresh()
        ' With Title.Feeds given the text Feeds, the expected items show Feeds once, and the
        ' second entry must read Mixes rather than repeat that word.
        Repository.ActiveRep.Database.Execute("INSERT INTO AppTranslations (TransRef,TransEnglish) VALUES ('Title.Feeds','Feeds')")
        Dim S As New frmFeedsSelect(eFieldSource.Feed, "Standard")
        Dialogs(Sub() S.Show())
        ' The drop-down items are DataRowViews, so each entry's text is taken from its TableTrans
        ' column.
        Assert.Equal("Feeds;Mixes", String.Join(";", S.ddTableSource.Items.Cast(Of DataRowView).Select(Function(R) R("TableTrans").ToString)))
        Dialogs(Sub() S.Close())
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub CopyFeed_AddsUserFeedsWithNewRefs()
        Dim F As frmFeeds = OpenList("Standard")
        ' All SetFeeds rows are captured before copying. The expected copies are these same rows,
        ' in the same order, each as the only User rows afterwards.
        Dim Feeds As String = Stored("SELECT * FROM SetFeeds", "FeedRef", "FeedName")
        ' PickAll answers the selection dialog so that every feed of every source and type is
        ' copied.
        Dialogs(Sub() F.mnuOptionsCopy.PerformClick(), PickAll())
        ' A save of the list after the copy must keep the copies.
        F.mnuSave.PerformClick()
        Dim Copies As String = Stored("SELECT * FROM SetFeeds WHERE FeedSource='User'", "FeedRef", "FeedName")
        ' Replace inserts " 1" only before the first separator, so each ref gains " 1" and its
        ' name stays; for example "A|Hay" is expected as "A 1|Hay". Equal compares the sequences
        ' element by element, so count and order both matter.
        Assert.Equal(Feeds.Split(";"c).Select(Function(S) S.Replace("|", " 1|")), Copies.Split(";"c))
        Dialogs(Sub() F.Close())
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub ExportFeed_ThenImportFeed_BringsTheFeedsBack()
        Dim F As frmFeeds = OpenList("User")
        Dim NcfFile As String = Path.Combine(Repository.LocalRep.DataFolder, "export", "feeds.ncf")
        Const Query As String = "SELECT * FROM SetFeeds"
        Dim Feeds As String = Stored(Query, "FeedRef", "FeedName", "FeedClass", "DMPct", "CPPct")
        ' The handlers answer, in turn, the feed selection and then the save-file dialog.
        Dialogs(Sub() F.mnuOptionsExport.PerformClick(), PickAll(), PickFile(NcfFile))
        ' PickAll selects every source, so the file holds one "Begin Feed" line per SetFeeds row,
        ' not only the User rows the list shows.
        Assert.Equal(Feeds.Split(";"c).Length, File.ReadAllLines(NcfFile).Count(Function(L) L = "Begin Feed"))

        Dialogs(Sub() F.mnuOptionsImport.PerformClick(), PickFile(NcfFile))
        ' Import keeps each feed's ref, name, class, DM and CP. The query returns the originals
        ' followed by the imported rows, hence Feeds twice.
        Assert.Equal(Feeds & ";" & Feeds, Stored(Query, "FeedRef", "FeedName", "FeedClass", "DMPct", "CPPct"))
        Dialogs(Sub() F.Close())
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub ImportFeed_FeedWithoutRef_IsSkippedAndTheNextImported()
        Dim F As frmFeeds = OpenList("User")
        Dim NcfFile As String = Path.Combine(Repository.LocalRep.DataFolder, "import", "noref.ncf")
        ' A header line is followed by two Begin/End Feed blocks of tab-separated name and value
        ' lines; the first block has no FeedRef.
        File.WriteAllLines(NcfFile, {"Feeds File", "Begin Feed", "FeedName" & vbTab & "No Ref", "End Feed",
                                     "Begin Feed", "FeedRef" & vbTab & "T2", "FeedName" & vbTab & "Second", "FeedSource" & vbTab & "User", "End Feed"})
        Dialogs(Sub() F.mnuOptionsImport.PerformClick(), PickFile(NcfFile))
        ' Only T2 is stored: the refless block is skipped and the import carries on to the next
        ' block.
        Assert.Equal("T2|Second", Stored("SELECT * FROM SetFeeds WHERE FeedSource='User'", "FeedRef", "FeedName"))
        Dialogs(Sub() F.Close())
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub ImportLabSample_ReadsEachFormat_IntoTheLabList()
        Dim F As frmFeeds = OpenList("Lab")
        Dim Folder As String = Path.Combine(Repository.LocalRep.DataFolder, "import")
        ' Cvas(41) has 42 elements, joined by tabs into one line with unset slots left empty. The
        ' assert below takes slot 0 as the ref, 5 as the name, 2 as the lab and 7 as CP.
        Dim Cvas(41) As String
        Cvas(0) = "CV1" : Cvas(2) = "LabB" : Cvas(3) = "Jones" : Cvas(5) = "CVAS Corn" : Cvas(7) = "8.5"
        ' The three files cover three formats: an AminoCow text file, a single tab-separated line,
        ' and XML.
        Dim Files As New Dictionary(Of String, String) From {
            {"amino.ncls", "AminoCow Lab Analysis File" & vbCrLf & "Version 4.0 [kg]" & vbCrLf & "Reference" & vbTab & "AC1" & vbCrLf &
                "Feed" & vbTab & "Amino Hay" & vbCrLf & "Lab" & vbTab & "LabA" & vbCrLf & "CP" & vbTab & "18.5" & vbCrLf & "End Feed" & vbCrLf & "End File"},
            {"cvas.ncls", String.Join(vbTab, Cvas)},
            {"lab.xml", "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf & "<Results><Lab_Name Value=""LabC""/><Sample_Data><Sample_No Value=""X1""/>" &
                "<Desc_1 Value=""XML Haylage""/><CP Value=""16""/><OtherFA Value=""1.25""/></Sample_Data></Results>"}}
        For Each Sample As KeyValuePair(Of String, String) In Files
            File.WriteAllText(Path.Combine(Folder, Sample.Key), Sample.Value)
            ' Each sample goes through the Lab Samples menu: the file dialog is answered first,
            ' then a message with OK.
            Dialogs(Sub() F.mnuOptionsLabSamples.PerformClick(), PickFile(Path.Combine(Folder, Sample.Key)), Press("OK"))
        Next
        ' Rows come back in import order, with CP values 18.5, 8.5 and 16 taken from each file.
        Assert.Equal("AC1|Amino Hay|LabA|18.5;CV1|CVAS Corn|LabB|8.5;X1|XML Haylage|LabC|16", Stored("SELECT * FROM SetSamples", "FeedRef", "FeedName", "LabName", "CPPct"))
        ' The XML's OtherFA value is expected in the FatOPct column.
        Assert.Equal(1.25D, CDec(Stored("SELECT * FROM SetSamples WHERE FeedRef='X1'", "FatOPct")))
        Assert.Equal(3, F.gvAppData.RowCount)
        Dialogs(Sub() F.Close())
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub ImportLabSample_XmlWithACommentBetweenSamples_ImportsEverySample()
        ' The list is opened only for its fresh data and setup, then closed; the import is then
        ' called directly.
        OpenList("Lab").Close()
        Dim Xml As String = Path.Combine(Repository.LocalRep.DataFolder, "import", "lab.xml")
        File.WriteAllText(Xml, "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf & "<Results><Sample_Data><Sample_No Value=""X1""/><Desc_1 Value=""Hay""/><CP Value=""16""/></Sample_Data>" &
                "<!-- second sample --><Sample_Data><Sample_No Value=""X2""/><Desc_1 Value=""Straw""/><CP Value=""17""/></Sample_Data></Results>")
        ' The comment sits between the two Sample_Data elements, and both samples must still be
        ' stored.
        Dialogs(Sub() LabSampleImport.ImportOtherLabSample(Xml), Press("OK"))
        Assert.Equal("X1|16;X2|17", Stored("SELECT * FROM SetSamples", "FeedRef", "CPPct"))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub UseLabSample_CopiesTheTickedSampleIntoTheFeed()
        OpenList("Lab").Close()
        Dim Xml As String = Path.Combine(Repository.LocalRep.DataFolder, "import", "lab.xml")
        File.WriteAllText(Xml, "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf & "<Results><Sample_Data><Sample_No Value=""X1""/>" &
                "<Desc_1 Value=""XML Haylage""/><CP Value=""16.5""/></Sample_Data></Results>")
        Dialogs(Sub() LabSampleImport.ImportOtherLabSample(Xml), Press("OK"))
        Dim UOM As New UOMInt(Nothing, Nothing, Nothing)
        ' The feed record is built from the first Standard feed row, with a UOMInt created from
        ' Nothing arguments.
        Dim Rec As New FeedRec(Repository.ActiveRep.Database.DataView("SELECT * FROM SetFeeds WHERE FeedSource='Standard'")(0), UOM)
        Dim L As New frmLabSample(Rec, UOM)
        Dialogs(Sub() L.Show())
        ' X1 is the only sample imported, so the first lab entry and the first grid row pick it.
        L.cbLabName.SelectedIndex = 0
        L.gvSamples.Rows(0).Cells("gvSamples_Checked").Value = True
        L.butOk.PerformClick()
        Assert.Equal(16.5D, CDec(Rec("CPPct").DataValue))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub ImportLabSample_KilogramFile_KeepsItsEnergiesForAPoundUser()
        OpenList("Lab").Close()
        Dim Amino As String = Path.Combine(Repository.LocalRep.DataFolder, "import", "amino.ncls")
        File.WriteAllText(Amino, "AminoCow Lab Analysis File" & vbCrLf & "Version 4.0 [kg]" & vbCrLf & "Reference" & vbTab & "AC1" & vbCrLf &
                "Feed" & vbTab & "Amino Hay" & vbCrLf & "NEL" & vbTab & "1.6" & vbCrLf & "End Feed" & vbCrLf & "End File")
        ' Pound units are set before the import. Finally restores kg even if the import throws, so
        ' later tests start in kg.
        Repository.AmountUOM = "lb" : Repository.EnergyUOM = "mcal/lb"
        Try
            Dialogs(Sub() LabSampleImport.ImportOtherLabSample(Amino), Press("OK"))
        Finally
            Repository.AmountUOM = "kg" : Repository.EnergyUOM = "mcal/kg"
        End Try
        ' The file's header declares kg, and NEL is expected stored unchanged as 1.6 despite the
        ' pound settings.
        Assert.Equal(1.6D, CDec(Stored("SELECT * FROM SetSamples", "NelEnr")))
        Assert.Equal("", ErrorsLogged())
    End Sub

    ''' <summary>A fresh data folder with the feed list of Source open, as the Feeds menu shows it.</summary>
    Private Function OpenList(ByVal Source As String) As frmFeeds
        ' Each test that opens a list starts from the same fresh data with Improvement turned on.
        StartFresh()
        Repository.Improvement = True
        OpenList = New frmFeeds(Source)
        Dim F As frmFeeds = OpenList
        Dialogs(Sub() F.Show())
    End Function

    ''' <summary>Answers frmFeedsSelect: every source and feed type, Select All, Ok.</summary>
    Private Function PickAll() As Action(Of Form)
        Return Sub(D)
                   With CType(D, frmFeedsSelect)
                       ' Every item of the source and type lists is selected before Select All, so
                       ' the grid offers every feed for Ok to take.
                       For Each Box As ListBox In {.clbFeedSource, .clbFeedType}
                           For I As Integer = 0 To Box.Items.Count - 1
                               Box.SetSelected(I, True)
                           Next
                       Next
                       .butSelect.PerformClick()
                       .butOk.PerformClick()
                   End With
               End Sub
    End Function

End Class

Imports System.Windows.Forms

' The Utilities jobs on the local zip store, driven through their forms and the repository as the
' menus open them; each modal dialog the job opens is answered as a user would.
Public Class DatabaseUtilityTests
    ''' <summary>
    ''' The program's data folder under Home; backups, updates, exports and the working database
    ''' files all sit inside it.
    ''' </summary>
    Private ReadOnly Data As String = Path.Combine(Home, "My TorroVik")

    ''' <summary>
    ''' A new instance is created for each test, so every test starts from a fresh store.
    ''' </summary>
    Public Sub New()
        ' The last test's background saves may still be finishing in the data folder.
        Try
            StartFresh()
        Catch ex As IOException
            ' A single retry after one second; a second IOException fails the test.
            Threading.Thread.Sleep(1000)
            StartFresh()
        End Try
        ' Accepted at the first start, as frmDisclaimer stores it, so the next start does not ask.
        Repository.LocalRep.Database.Execute("UPDATE AppSetup SET Disclaimer = 1")
        ' Set again after every restart and restore in this class.
        Repository.Improvement = True
    End Sub

    <Fact>
    Public Sub BackupDatabase_ThenRestore_BringsBackTheChangedRows()
        Execute("INSERT INTO SetClients (ClientRef,ClientName) VALUES ('C1','Smith Farm')")
        ' The backup ends with a message box, which OK closes.
        Dialogs(Sub() Repository.ActiveRep.Database.BackupDatabase(), Press("OK"))
        ' Exactly one .ncb file, so the restore list below has a single entry at index 0.
        Assert.Single(Directory.GetFiles(Path.Combine(Data, "backups", "database"), "*.ncb"))
        ' The change comes after the backup, so only a working restore can undo it.
        Execute("UPDATE SetClients SET ClientName='Changed' WHERE ClientRef='C1'")
        Dialogs(Sub() Repository.ActiveRep.Database.RestoreDatabase(),
                Sub(D)
                    CType(D.Controls.Find("lbSettings", True)(0), ListBox).SelectedIndex = 0
                    CType(D, frmDatabaseRestore).butSave.PerformClick()
                End Sub, Press("OK"))
        ' Stored joins a row's columns with "|" and separates rows with ";", so this is one row
        ' with the original name.
        Assert.Equal("C1|Smith Farm", Stored("SELECT * FROM SetClients", "ClientRef", "ClientName"))
        ' An empty string means no error was logged during the job.
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub RestoreList_ABackupRenamedWithASpace_IsListedAndPicked()
        Dialogs(Sub() Repository.ActiveRep.Database.BackupDatabase(), Press("OK"))
        Dim Folder As String = Path.Combine(Data, "backups", "database")
        ' The only backup is renamed to a name that contains a space.
        File.Move(Directory.GetFiles(Folder, "*.ncb").Single, Path.Combine(Folder, "old backup.ncb"))
        Dim F As New frmDatabaseRestore(Folder)
        Dialogs(Sub() F.Show())
        CType(F.Controls.Find("lbSettings", True)(0), ListBox).SelectedIndex = 0
        F.butSave.PerformClick()
        ' SelFile pointing at an existing file shows the spaced name was listed and picked whole.
        Assert.True(File.Exists(F.SelFile))
    End Sub

    <Fact>
    Public Sub BackupDatabase_AfterARationsFeedsAreAllRemoved_RestoresTheNextRationsFeeds()
        Execute("INSERT INTO RatRations (CatalogID,RationType,RationName) VALUES (1,0,'Emptied')")
        Execute("INSERT INTO RatRations (CatalogID,RationType,RationName) VALUES (1,0,'Fed')")
        ' The feeds point at rations 1 and 2, the ids these two inserts are expected to get on a
        ' fresh store.
        Execute("INSERT INTO RatFeeds (RationID,FeedName) VALUES (1,'Hay')")
        Execute("INSERT INTO RatFeeds (RationID,FeedName) VALUES (2,'Corn')")
        ' Ration 1 is left with no feeds before the backup, which is the case under test.
        Execute("DELETE FROM RatFeeds WHERE RationID=1")
        Dialogs(Sub() Repository.ActiveRep.Database.BackupDatabase(), Press("OK"))
        Execute("DELETE FROM RatFeeds WHERE RationID=2")
        Dialogs(Sub() Repository.ActiveRep.Database.RestoreDatabase(),
                Sub(D)
                    CType(D.Controls.Find("lbSettings", True)(0), ListBox).SelectedIndex = 0
                    CType(D, frmDatabaseRestore).butSave.PerformClick()
                End Sub, Press("OK"))
        ' Ration 2's feeds come back even though ration 1, backed up before it, had none.
        Assert.Equal("Corn", Stored("SELECT * FROM RatFeeds WHERE RationID=2", "FeedName"))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub ExportThenImport_BringsTheChosenDataSetsBack()
        Execute("INSERT INTO SetClients (ClientRef,ClientName) VALUES ('C1','Smith Farm')")
        Execute("INSERT INTO RatCatalogs (CatalogName) VALUES ('Herd')")
        Dim Ncd As String = Path.Combine(Data, "export", "all.ncd")
        ' The export form is answered in turn: tick every data set and save, pick the .ncd file,
        ' then OK.
        Dialogs(Sub() Call New frmDatabaseExport().ShowDialog(), CheckAllAndSave(), PickFile(Ncd), Press("OK"))
        Execute("DELETE FROM SetClients")
        Execute("DELETE FROM RatCatalogs")
        ' The import is answered in turn: pick the file, tick every data set and save, Yes to
        ' confirm, then OK.
        Dialogs(Sub() Call New frmDatabaseImport().ShowDialog(), PickFile(Ncd), CheckAllAndSave(), Press("Yes"), Press("OK"))
        Assert.Equal("C1|Smith Farm", Stored("SELECT * FROM SetClients", "ClientRef", "ClientName"))
        Assert.Equal("Herd", Stored("SELECT * FROM RatCatalogs", "CatalogName"))
        ' After the import no working files are left in database/data.
        Assert.Empty(Directory.GetFiles(Path.Combine(Data, "database", "data")))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub ManagerSelectBackup_ArchivesAndRemovesTheTickedRation_ItsRestoreBringsItBack()
        Execute("INSERT INTO SetClients (ClientRef,ClientName) VALUES ('C1','Smith Farm')")
        Execute("INSERT INTO RatCatalogs (CatalogName) VALUES ('Herd')")
        Execute("INSERT INTO RatRations (CatalogID,RationType,RationName) VALUES (1,0,'Keep')")
        Execute("INSERT INTO RatRations (CatalogID,RationType,RationName,ClientRef) VALUES (1,0,'Archive','C1')")
        Execute("INSERT INTO RatFeeds (RationID,FeedName) VALUES (2,'Corn')")
        ' Restarting lets the manager form open on rows stored in an earlier session.
        Restart()
        Dim Archive As String = Path.Combine(Data, "backups", "database", "archive.ncdb")

        Dim F As New frmDatabaseManage
        Dialogs(Sub() F.Show())
        Dialogs(Sub()
                    F.butBackupBegin.PerformClick()
                    ' Filtering by client C1 must leave only the ration that belongs to it.
                    F.ddBackupRationClient.SelectedValue = "C1"
                    Assert.Equal({"Archive"}, F.gvBackupRation.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells("gvBackupRation_RationName").Value))
                    Tick(F.gvBackupRation, "Archive")
                    ' The six Next buttons step through rations, mixes, feeds, samples, clients
                    ' and mills with their default choices.
                    For Each B As Button In {F.butBackupRationNext, F.butBackupMixNext, F.butBackupFeedNext, F.butBackupSampleNext, F.butBackupClientNext, F.butBackupMillNext}
                        B.PerformClick()
                    Next
                    F.txtBackupFile.Text = Archive
                    F.butBackupFinish.PerformClick()
                End Sub, Press("Yes"), Press("OK"))
        Assert.True(F.IsDisposed)
        Assert.Equal("Keep", Stored("SELECT * FROM RatRations", "RationName"))
        ' The working database is a zip file. No RatFeeds_2 entry means the archived ration's
        ' feeds were removed with it.
        Using Zip As New Ionic.Zip.ZipFile(Repository.ActiveRep.DatabaseFile)
            Assert.Null(Zip("RatFeeds_2"))
        End Using

        F = New frmDatabaseManage
        Dialogs(Sub() F.Show())
        ' The same form's Restore tab reads the archive just written.
        F.tabMain.SelectedTab = F.tpRestore
        F.txtRestoreFile.Text = Archive
        Dialogs(Sub()
                    F.butRestoreBegin.PerformClick()
                    Tick(F.gvRestoreRation, "Archive")
                    For Each B As Button In {F.butRestoreRationNext, F.butRestoreMixNext, F.butRestoreFeedNext, F.butRestoreSampleNext, F.butRestoreClientNext, F.butRestoreMillNext}
                        B.PerformClick()
                    Next
                    F.butRestoreFinish.PerformClick()
                End Sub, Press("OK"))
        ' Both rations are back, and both still belong to catalog 1.
        Assert.Equal("Archive|1;Keep|1", Stored("SELECT * FROM RatRations ORDER BY RationName", "RationName", "CatalogID"))
        Assert.Equal("Corn", Stored("SELECT * FROM RatFeeds WHERE RationID=2", "FeedName"))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub ManagerSelectBackup_OfAllRations_WithNoneStored_WritesTheArchive()
        ' Nothing is inserted, so the backup of all rations finds none to store.
        Dim Archive As String = Path.Combine(Data, "backups", "database", "empty.ncdb")
        Dim F As New frmDatabaseManage
        Dialogs(Sub() F.Show())
        Dialogs(Sub()
                    F.butBackupBegin.PerformClick()
                    F.rbBackupRationAll.Checked = True
                    For Each B As Button In {F.butBackupRationNext, F.butBackupMixNext, F.butBackupFeedNext, F.butBackupSampleNext, F.butBackupClientNext, F.butBackupMillNext}
                        B.PerformClick()
                    Next
                    F.txtBackupFile.Text = Archive
                    F.butBackupFinish.PerformClick()
                End Sub, Press("No"), Press("OK"))
        Assert.True(File.Exists(Archive))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub ManagerSelectBackup_OverAFeedFileAnEarlierBackupLeft_WritesTheArchive()
        Execute("INSERT INTO RatRations (CatalogID,RationType,RationName) VALUES (1,0,'Fed')")
        Execute("INSERT INTO RatFeeds (RationID,FeedName) VALUES (1,'Corn')")
        Restart()
        ' A file left in database/data under a name a backup of ration 1's feeds uses; the archive
        ' must still be written over it.
        File.WriteAllText(Path.Combine(Data, "database", "data", "RatFeeds_1"), "left")
        Dim Archive As String = Path.Combine(Data, "backups", "database", "again.ncdb")
        Dim F As New frmDatabaseManage
        Dialogs(Sub() F.Show())
        Dialogs(Sub()
                    F.butBackupBegin.PerformClick()
                    F.rbBackupRationAll.Checked = True
                    For Each B As Button In {F.butBackupRationNext, F.butBackupMixNext, F.butBackupFeedNext, F.butBackupSampleNext, F.butBackupClientNext, F.butBackupMillNext}
                        B.PerformClick()
                    Next
                    F.txtBackupFile.Text = Archive
                    F.butBackupFinish.PerformClick()
                End Sub, Press("No"), Press("OK"))
        Assert.True(File.Exists(Archive))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub ManagerBackupAll_HoldsThisSessionsChanges_RestoreAllBringsThemBack()
        Execute("INSERT INTO SetClients (ClientRef,ClientName) VALUES ('C1','Smith Farm')")
        Dim Full As String = Path.Combine(Data, "backups", "database", "full.ncdb")
        Dim F As New frmDatabaseManage
        Dialogs(Sub() F.Show())
        Dialogs(Sub()
                    ' The whole-database option skips the step pages; Begin then Finish is enough.
                    F.rbBackupAll.Checked = True
                    F.butBackupBegin.PerformClick()
                    F.txtBackupFile.Text = Full
                    F.butBackupFinish.PerformClick()
                End Sub, Press("OK"))
        ' Changed after the full backup, so the assert shows the restore brought back the older
        ' value.
        Execute("UPDATE SetClients SET ClientName='Changed' WHERE ClientRef='C1'")

        F = New frmDatabaseManage
        Dialogs(Sub() F.Show())
        Dialogs(Sub()
                    F.tabMain.SelectedTab = F.tpRestore
                    F.txtRestoreFile.Text = Full
                    F.rbRestoreAll.Checked = True
                    F.butRestoreBegin.PerformClick()
                    F.butRestoreFinish.PerformClick()
                End Sub, Press("OK"))
        ' Set again because the restore replaced the stored setting.
        Repository.Improvement = True
        Assert.Equal("C1|Smith Farm", Stored("SELECT * FROM SetClients", "ClientRef", "ClientName"))
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub UpdateAndLanguagePacks_InTheUpdatesFolder_AreTakenInAtStart()
        Dim Updates As String = Path.Combine(Data, "updates")
        ' An update pack: SQL statements, here one insert followed by a blank line.
        File.WriteAllLines(Path.Combine(Updates, "fix.ncu"), {"INSERT INTO SetBreeds (BreedName,BreedType) VALUES ('Jersey X','Dairy')", ""})
        ' A language pack: the language name on the first line, then a reference, the English text
        ' and the translation, separated by tabs.
        File.WriteAllLines(Path.Combine(Updates, "es.nct"), {"Spanish", "Title.Herd" & vbTab & "Herd" & vbTab & "Hato"})
        ' One OK for each pack taken in at start.
        Restart(Press("OK"), Press("OK"))
        Assert.Equal("Dairy", Stored("SELECT * FROM SetBreeds WHERE BreedName='Jersey X'", "BreedType"))
        Assert.Equal("Herd|Hato", Stored("SELECT * FROM AppTranslations WHERE TransRef='Title.Herd'", "TransEnglish", "TransSpanish"))
        Assert.Empty(Directory.GetFiles(Updates))
        ' Both packs are moved out of updates into backups/updates.
        Assert.Equal(2, Directory.GetFiles(Path.Combine(Data, "backups", "updates")).Length)
        Assert.Equal("", ErrorsLogged())
    End Sub

    <Fact>
    Public Sub SettingsExport_IsTakenIn_AtTheNextStart()
        ' EUR is exported, then USD is set, so EUR after the restart can only have come from the
        ' exported file.
        Repository.LocalRep.Database.Execute("UPDATE AppSetup SET Currency='EUR'")
        Dim F As New frmSettingsExport
        Dialogs(Sub() F.Show())
        ' Saved into the updates folder, where the next start picks it up.
        F.txtExportFile.Text = Path.Combine(Data, "updates", "nittanycow.ncs")
        F.butSave.PerformClick()
        Repository.LocalRep.Database.Execute("UPDATE AppSetup SET Currency='USD'")
        Restart(Press("OK"))
        Assert.Equal("EUR", Repository.CurrencySymbol)
        Assert.True(File.Exists(Path.Combine(Data, "backups", "updates", "nittanycow.ncs")))
        Assert.Equal("", ErrorsLogged())
    End Sub

    ''' <summary>Closes and starts the program again on the same data folder, as the next session would.</summary>
    Private Sub Restart(ParamArray Answers() As Action(Of Form))
        StopProgram()
        ' Initialize runs the start-up, and the Answers close whatever dialogs it opens.
        Dialogs(Sub() Initialization.Initialize(), Answers)
        Repository.Improvement = True
    End Sub

    Private Sub Execute(ByVal Query As String)
        ' Queries run against the active repository's database, not the local one.
        Repository.ActiveRep.Database.Execute(Query)
    End Sub

    ''' <summary>Ticks the check cell of the row named Name, as a click and a move to the next cell do.</summary>
    Private Sub Tick(ByVal Grid As DataGridView, ByVal Name As String)
        ' Rows are found by their name cell; the column names carry the grid's name as a prefix.
        Dim Row As DataGridViewRow = Grid.Rows.Cast(Of DataGridViewRow).First(Function(R) R.Cells(Grid.Name & "_RationName").Value.ToString = Name)
        Grid.CurrentCell = Row.Cells(Grid.Name & "_Check")
        Grid.BeginEdit(True)
        ' The value is set through the editing cell, as a click would set it, and not by writing
        ' Value directly.
        CType(Grid.CurrentCell, IDataGridViewEditingCell).EditingCellFormattedValue = True
        Grid.NotifyCurrentCellDirty(True)
        ' Moving to another cell commits the edit, so the grid's handlers see the tick.
        Grid.CurrentCell = Row.Cells(Grid.Name & "_RationName")
    End Sub

    ''' <summary>Answers the export or import form: every data set ticked, then its Save button.</summary>
    Private Function CheckAllAndSave() As Action(Of Form)
        Return Sub(D)
                   ' The list of data sets is found by control name, so the same answer serves
                   ' both the export and the import form.
                   Dim List As CheckedListBox = D.Controls.Find("lbSettings", True)(0)
                   For I As Integer = 0 To List.Items.Count - 1
                       List.SetItemChecked(I, True)
                   Next
                   ' Clicked from the form's own loop, as the dialogs it opens need.
                   D.BeginInvoke(New Action(AddressOf CType(D.Controls.Find("butSave", True)(0), Button).PerformClick))
               End Sub
    End Function

End Class

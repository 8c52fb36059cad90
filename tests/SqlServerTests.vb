Imports System.Windows.Forms

' The SQL Server repository, through the stand-in (stubs/SqlServer) that .ci/run starts on
' 127.0.0.1 (SQLSERVER_HOST names another host): a ration saved and read back, the network
' repository from the NetDb settings, the legacy upgrade, export to NCDB, and a back-up and its
' restore.
Public Class SqlServerTests
    <Fact>
    Public Sub Ration_SavedAndReadBack_ThroughSqlServer()
        StartSql()
        Assert.Equal(eDatabaseType.SQLServer, Repository.ActiveRep.DatabaseType)
        Dim iRat As New RatInt(SaveRation())
        Assert.Equal("SQL Ration", iRat._RatRec("RationName").DataValue)
        Assert.Equal(12.5D, iRat._FeedInt.FeedDataValues.Single.DMAmt)
        iRat.Dispose()
    End Sub

    <Fact>
    Public Sub NetworkConnection_FromAppSetupNetDbSettings_OpensSqlServerRepository()
        Dim iName As String = NewDatabase()
        StartFresh()
        Repository.LocalRep.Database.Execute("UPDATE AppSetup SET Connection=0, Disclaimer=1, NetDbHost='" & Host & "', NetDbName='" & iName & "', NetDbUid='sa', NetDbPwd='sa'")
        StopProgram()
        Dialogs(Sub() Initialization.Initialize())
        Assert.Equal(eDatabaseType.CustomZip, Repository.ActiveRep.DatabaseType)
        ' A local start offers the network repository in Setup → Connection; choosing it, saved as
        ' the default, opens it.
        Authorization.Permissions.Update("Network", -1, eLoginLevel.User)
        Dim iConnect As New frmConnect
        iConnect.Show()
        Assert.Equal(2, iConnect.ddAppConnect.Items.Count)
        iConnect.ddAppConnect.SelectedIndex = eConnectMode.Network
        Dialogs(Sub() iConnect.butOk.PerformClick(), "Yes")
        Assert.Equal(eDatabaseType.CustomZip, Repository.LocalRep.DatabaseType)
        Assert.Equal(eDatabaseType.SQLServer, Repository.ActiveRep.DatabaseType)
        Assert.Equal("1", Repository.LocalRep.Database.DataValue("SELECT Connection FROM AppSetup").ToString)
    End Sub

    <Fact>
    Public Sub LegacyRepository_UpdateRepository_AddsTablesAndColumns()
        StartSql("DROP TABLE SetSamples", "ALTER TABLE RatRations DROP COLUMN RationType",
                 "ALTER TABLE AppSetup DROP COLUMN ComputerID", "UPDATE AppSetup SET InstallVersion='1.3.0'")
        Dim iSamples As DataTable = Repository.ActiveRep.Database.DataView("SELECT * FROM SetSamples").Table
        Assert.True(iSamples.Columns.Contains("LogTS") And iSamples.Columns.Contains("MEEnr"))
        Assert.True(Repository.ActiveRep.Database.DataView("SELECT * FROM RatRations").Table.Columns.Contains("RationType"))
        Assert.True(Repository.ActiveRep.Database.DataView("SELECT * FROM AppSetup").Table.Columns.Contains("ComputerID"))
        Assert.Equal(Repository.InstallVs, Repository.ActiveRep.Database.DataValue("SELECT InstallVersion FROM AppSetup"))
    End Sub

    <Fact>
    Public Sub ExportToNcdb_ThenReinitialize_StartsOnZipStoreWithTheRation()
        StartSql()
        SaveRation()
        ' LogUser, the first RatRations field, empty as a restore leaves it.
        Repository.ActiveRep.Database.Execute("UPDATE RatRations SET LogUser=''")
        Dialogs(Sub() Assert.True(ZipDatabase.ZipToDatabase() AndAlso ZipDatabase.ZipToConfig()), "OK", "Yes")
        Initialization.Initialize()
        Assert.Equal(eDatabaseType.CustomZip, Repository.ActiveRep.DatabaseType)
        Dim iRat As RatInt = Nothing
        Dialogs(Sub() iRat = New RatInt(Repository.ActiveRep.Database.DataValue("SELECT RationID FROM RatRations WHERE RationName='SQL Ration'", -1)))
        Assert.Equal(12.5D, iRat._FeedInt.FeedDataValues.Single.DMAmt)
        iRat.Dispose()
    End Sub

    <Fact>
    Public Sub Backup_ThenRestore_BringsBackDeletedRation()
        StartSql()
        SaveRation()
        Dialogs(Sub() Repository.ActiveRep.Database.BackupDatabase(), "OK")
        Repository.ActiveRep.Database.Execute("DELETE FROM RatRations")
        Repository.ActiveRep.Database.Execute("DELETE FROM RatFeeds")
        Dialogs(Sub() Repository.ActiveRep.Database.RestoreDatabase(), "Import", "OK")
        Dim iRat As New RatInt(Repository.ActiveRep.Database.DataValue("SELECT RationID FROM RatRations WHERE RationName='SQL Ration'", -1))
        Assert.Equal(12.5D, iRat._FeedInt.FeedDataValues.Single.DMAmt)
        iRat.Dispose()
    End Sub

    Private Shared ReadOnly Host As String = If(Environment.GetEnvironmentVariable("SQLSERVER_HOST"), "127.0.0.1")

    ''' <summary>A new SQL Server database (the stand-in makes it on first login), with the
    ''' disclaimer accepted and Sql run on it; returns its name.</summary>
    Private Function NewDatabase(ParamArray Sql() As String) As String
        NewDatabase = "t" & Guid.NewGuid.ToString("N")
        Using iConn As New SqlClient.SqlConnection("Data Source=" & Host & ";Database=" & NewDatabase & ";UID=sa;PWD=sa")
            iConn.Open()
            For Each iSql As String In {"UPDATE AppSetup SET Disclaimer=1"}.Concat(Sql)
                Call New SqlClient.SqlCommand(iSql, iConn).ExecuteNonQuery()
            Next
        End Using
    End Function

    ''' <summary>A fresh data folder whose database.config names a new SQL Server database.</summary>
    Private Sub StartSql(ParamArray Sql() As String)
        Dim iName As String = NewDatabase(Sql)
        StartFresh()
        StopProgram()
        File.WriteAllLines(Path.Combine(Home, "My TorroVik", "database", "database.config"),
                           {"DatabaseHost=" & Host, "DatabaseName=" & iName, "DatabaseUID=sa", "DatabasePWD=sa"})
        Initialization.Initialize()
    End Sub

    ''' <summary>A ration of 12.5 kg DM corn silage, saved as frmRation does; returns its ID.</summary>
    Private Function SaveRation() As Integer
        Dim iRat As New RatInt()
        iRat._RatRec("RationName").DataValue = "SQL Ration"
        Dim iRow As DataRowView = iRat._FeedInt.Bind.DataView.AddNew
        Dim iFeed As New FeedRec(iRow, iRat._UOMInt)
        iRat._FeedInt.CopyRecord(Repository.ActiveRep.Database.DataView("SELECT * FROM SetFeeds WHERE FeedRef='S-CSIL'")(0), iFeed)
        iRow.EndEdit()
        iRat._FeedInt.Feeds.Add(iFeed)
        iFeed("DMAmt").DataValue = 12.5D
        Assert.True(iRat.Save())
        SaveRation = iRat._RationID
        iRat.Dispose()
    End Function

    ''' <summary>Runs Act; each modal form it opens in turn gets its button whose text is the next
    ''' answer pressed (a list box's first item selected first); any other form is closed.</summary>
    Private Sub Dialogs(ByVal Act As Action, ParamArray Answers() As String)
        Dim iAnswers As New Queue(Of String)(Answers)
        Dim iSeen As New List(Of Form)
        Dim iTimer As New Timer With {.Interval = 100}
        AddHandler iTimer.Tick, Sub()
                                    For Each iForm As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible AndAlso Not iSeen.Contains(f)).ToList
                                        iSeen.Add(iForm)
                                        Dim iAll As New List(Of Control) From {iForm}
                                        For i As Integer = 0 To Integer.MaxValue
                                            If i >= iAll.Count Then Exit For
                                            iAll.AddRange(iAll(i).Controls.Cast(Of Control))
                                        Next
                                        For Each iList As ListBox In iAll.OfType(Of ListBox)
                                            iList.SelectedIndex = 0
                                        Next
                                        Dim iText As String = If(iAnswers.Count > 0, iAnswers.Dequeue, "")
                                        Dim iButton As Button = iAll.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = iText)
                                        If iButton Is Nothing Then iForm.Close() Else iButton.PerformClick()
                                    Next
                                End Sub
        iTimer.Start()
        Act()
        iTimer.Stop()
        Assert.Empty(iAnswers)
    End Sub
End Class

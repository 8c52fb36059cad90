' The zip store: Execute's INSERT, UPDATE and DELETE must reach the stored table.
Public Class ZipDatabaseTests
    <Fact>
    Public Sub ZipExecute_InsertUpdateDelete_ChangeTheStoredTable()
        ' The program's repositories are released first; this test works only through Database
        ' objects on its own file.
        StopProgram()
        ' A new GUID gives a file name no other run or test shares.
        Dim DbFile As String = Path.Combine(Path.GetTempPath(), "zip" & Guid.NewGuid.ToString("N") & ".ncdb")
        Using Zip As New Ionic.Zip.ZipFile
            ' The SetBreeds entry holds a single tab-separated header line naming three columns,
            ' so the table starts empty.
            Zip.AddEntry("SetBreeds", "BreedID" & vbTab & "BreedName" & vbTab & "BreedType" & vbCrLf)
            Zip.Save(DbFile)
        End Using
        Dim Db As New Database(eDatabaseType.CustomZip, "", DbFile, "", BkgSaverType.InProcess)
        Const Query As String = "SELECT BreedType FROM SetBreeds WHERE BreedName='ZipTest'"

        ' Each Execute must report one affected row, and each Stored read must then show the
        ' change.
        Assert.Equal(1, Db.Execute("INSERT INTO SetBreeds (BreedName, BreedType) VALUES ('ZipTest', 'Dairy')"))
        Assert.Equal("Dairy", Stored(DbFile, Query))
        Assert.Equal(1, Db.Execute("UPDATE SetBreeds SET BreedType='Beef' WHERE BreedName='ZipTest'"))
        Assert.Equal("Beef", Stored(DbFile, Query))
        Assert.Equal(1, Db.Execute("DELETE FROM SetBreeds WHERE BreedName='ZipTest'"))
        ' After the delete no row matches, so DataValue without a default gives Nothing.
        Assert.Null(Stored(DbFile, Query))
        Db.Dispose()
        File.Delete(DbFile)
    End Sub

    <Fact>
    Public Sub ZipDataValue_OfANullField_GivesTheDefault()
        StopProgram()
        Dim DbFile As String = Path.Combine(Path.GetTempPath(), "zip" & Guid.NewGuid.ToString("N") & ".ncdb")
        Using Zip As New Ionic.Zip.ZipFile
            Zip.AddEntry("SetBreeds", "BreedID" & vbTab & "BreedName" & vbTab & "BreedType" & vbCrLf)
            Zip.Save(DbFile)
        End Using
        Dim Db As New Database(eDatabaseType.CustomZip, "", DbFile, "", BkgSaverType.InProcess)
        ' Only BreedName is set, so the new row's BreedType stays null.
        Db.Execute("INSERT INTO SetBreeds (BreedName) VALUES ('ZipTest')")
        ' DataValue returns its second argument, here "None", when the field it reads is null.
        Assert.Equal("None", Db.DataValue("SELECT BreedType FROM SetBreeds WHERE BreedName='ZipTest'", "None"))
        Db.Dispose()
        File.Delete(DbFile)
    End Sub

    ''' <summary>Reads through a second store on the same file, so only what the file holds counts.</summary>
    Private Function Stored(ByVal DbFile As String, ByVal Query As String) As Object
        Dim Db As New Database(eDatabaseType.CustomZip, "", DbFile, "", BkgSaverType.InProcess)
        Stored = Db.DataValue(Query)
        Db.Dispose()
    End Function
End Class

''' <summary>
''' Checks that a start on an emptied data folder puts it under Home, creates database.ncdb, leaves
''' the program licensed with RatRations enabled and AppUsers not, and sets an install date.
''' </summary>
Public Class StartupTests
    <Fact>
    Public Sub Initialize_OnEmptyHome_BuildsDataFolderAndPermissions()
        StartFresh()
        Assert.StartsWith(Home, Repository.LocalRep.DataFolder)
        Assert.True(File.Exists(Path.Combine(Repository.LocalRep.DataFolder, "database", "database.ncdb")))
        Assert.True(Authorization.License.IsLicensed)
        Assert.True(Authorization.IsEnabled("RatRations"))
        Assert.False(Authorization.IsEnabled("AppUsers"))
        Assert.NotEqual(Nothing, Repository.InstallDt)
    End Sub
End Class

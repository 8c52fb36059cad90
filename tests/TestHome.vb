' Test helper: runs the program's own start path on an emptied data folder in the tests' home
' folder (test.runsettings sets HOME).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestHome
    Friend Home As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

    ''' <summary>An empty data folder, then Initialize as mdiMain runs it (disclaimer already accepted).</summary>
    Friend Sub StartFresh()
        Assert.Contains("torrovik-tests", Home)
        Dim iData As String = Path.Combine(Home, "My TorroVik")
        StopProgram()
        If Directory.Exists(iData) Then Directory.Delete(iData, True)
        ' The first start copies AppData from beside the exe; the test host is not that exe.
        Dim iAppData As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AppData")
        For Each iFile As String In Directory.GetFiles(iAppData, "*", SearchOption.AllDirectories)
            Dim iTarget As String = iData & iFile.Substring(iAppData.Length)
            Directory.CreateDirectory(Path.GetDirectoryName(iTarget))
            File.Copy(iFile, iTarget)
        Next
        Repository.Disclaimer = True
        Initialization.Initialize()
    End Sub

    ''' <summary>Releases the repositories as CloseProgram does, without ending the process.</summary>
    Friend Sub StopProgram()
        If Repository.ActiveRep IsNot Nothing Then Repository.ActiveRep.Dispose()
        If Repository.LocalRep IsNot Nothing Then Repository.LocalRep.Dispose()
        Repository.ActiveRep = Nothing
        Repository.LocalRep = Nothing
    End Sub
End Module

' The web-service jobs: program updates, the improve files sent at exit, the licence refusal and
' the help pages. Each test starts the stand-in (stubs/WebServices, built by .ci/run) on a free
' loopback port and points the program's service settings at it.
Public Class WebServiceTests
    Implements IDisposable

    ''' <summary>
    ''' The service process for this test; Dispose kills it and then waits until it has actually
    ''' exited.
    ''' </summary>
    Private ReadOnly Service As Process
    ''' <summary>
    ''' Given to the service as its second argument; the tests read the XML files it writes here,
    ''' such as LogVersion.xml, LogError.xml and LogTranslation.xml.
    ''' </summary>
    Private ReadOnly Store As String = Path.Combine(Home, "service", "store")
    ''' <summary>
    ''' Given as the third argument; the update test writes 1.0.1.zip here for the service to offer
    ''' and send back.
    ''' </summary>
    Private ReadOnly Packages As String = Path.Combine(Home, "service", "packages")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets a fresh data folder, an
    ''' emptied service folder and its own service process.
    ''' </summary>
    Public Sub New()
        StartFresh()
        ' Deleting the whole service folder keeps files stored during an earlier test from
        ' satisfying this test's asserts; CreateDirectory then rebuilds it with Packages inside.
        If Directory.Exists(Path.Combine(Home, "service")) Then Directory.Delete(Path.Combine(Home, "service"), True)
        Directory.CreateDirectory(Packages)
        ' Port 0 lets the OS pick a free loopback port; the listener is stopped at once so the
        ' service can bind that port.
        Dim iFree As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        iFree.Start()
        Dim iPort As Integer = CType(iFree.LocalEndpoint, Net.IPEndPoint).Port
        iFree.Stop()
        Dim iRoot As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Walks up from the test binaries until a folder holding stubs appears; at the file system
        ' root Parent is Nothing and FullName throws.
        Do Until Directory.Exists(Path.Combine(iRoot.FullName, "stubs"))
            iRoot = iRoot.Parent
        Loop
        Dim iExe As String = Path.Combine(iRoot.FullName, "stubs", "WebServices", "bin", "Debug", "net48", "WebServices.exe")
        ' Arguments are the port, then the store and package folders, each quoted so paths with
        ' spaces stay whole; output is redirected so the next line can read it.
        Service = Process.Start(New ProcessStartInfo(iExe, iPort & " """ & Store & """ """ & Packages & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Blocks until the service prints its first line, so no request is sent before it is
        ' listening.
        Assert.StartsWith("Listening", Service.StandardOutput.ReadLine())
        For Each iSetting As String In {"TorroVik_Licensing_Licensing", "TorroVik_ErrorLogging_ErrorLogging", "TorroVik_Translations_Translations", "NittanyCow_Versioning_Versioning"}
            ' Every ":digits/" in the URL becomes the chosen port, e.g. ":8080/" turns into
            ' ":51234/" when iPort is 51234; a URL without an explicit port is left unchanged.
            Global.TorroVik.My.MySettings.Default(iSetting) = Text.RegularExpressions.Regex.Replace(Global.TorroVik.My.MySettings.Default(iSetting), ":\d+/", ":" & iPort & "/")
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Service.Kill()
        Service.WaitForExit()
    End Sub

    <Fact>
    Public Sub CheckForUpdates_NewerPackage_IsFoundAndDownloaded()
        Dim iBytes As Byte() = Text.Encoding.ASCII.GetBytes("package 1.0.1")
        File.WriteAllBytes(Path.Combine(Packages, "1.0.1.zip"), iBytes)
        Dim iZip As String = ""
        ' With 1.0.1 already current, the only package is not newer; from 1.0.0 it is, and its
        ' file name comes back through iZip.
        Assert.False(WebServices.CheckForUpdates("1.0.1", iZip))
        Assert.True(WebServices.CheckForUpdates("1.0.0", iZip))
        Assert.Equal("1.0.1.zip", iZip)
        ' The download must land in the data folder's updates folder with exactly the bytes
        ' written to Packages.
        Assert.True(WebServices.DownloadUpdates(iZip, Repository.LocalRep.DataFolder & "\updates"))
        Assert.Equal(iBytes, File.ReadAllBytes(Path.Combine(Repository.LocalRep.DataFolder, "updates", iZip)))
        Assert.True(WebServices.LogVersion("TorroVik", "1.0.0", "", ""))
        Assert.Contains("<ProductVersion>1.0.0</ProductVersion>", File.ReadAllText(Path.Combine(Store, "LogVersion.xml")))
    End Sub

    ''' <summary>A real error log, written where the date separator is "-", as the lines' field separator.</summary>
    <Fact>
    Public Sub SendImproveFiles_SendsLogsAndKeepsDatedCopies()
        Dim iImprove As String = Path.Combine(Repository.LocalRep.DataFolder, "improve")
        ' nl-NL is set only around writing and sending, and the old culture is restored in Finally
        ' so other tests on this thread keep it.
        Dim iCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("nl-NL")
        Try
            Logging.LogError("WebServiceTests", "42", "Something failed")
            ' A translate line in the same dash-separated form; its fifth field, Bonjour, must
            ' reach the service as TranslatedText.
            File.WriteAllText(Path.Combine(iImprove, "translate.txt"), "12-English-Hello-French-Bonjour" & vbCrLf)
            Logging.SendImproveFiles()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = iCulture
        End Try
        ' MMddyyyy has no separators, so the restored culture yields the same extension the sent
        ' copies were given.
        Dim iDay As String = Format(Now(), "MMddyyyy")
        Assert.False(File.Exists(Path.Combine(iImprove, "errorlog.txt")))
        Assert.Contains("Something failed", File.ReadAllText(Path.Combine(iImprove, "errorlog." & iDay)))
        Assert.Contains("<ErrorDesc>Something failed</ErrorDesc>", File.ReadAllText(Path.Combine(Store, "LogError.xml")))
        Assert.False(File.Exists(Path.Combine(iImprove, "translate.txt")))
        Assert.True(File.Exists(Path.Combine(iImprove, "translate." & iDay)))
        Assert.Contains("<TranslatedText>Bonjour</TranslatedText>", File.ReadAllText(Path.Combine(Store, "LogTranslation.xml")))
    End Sub

    <Fact>
    Public Sub UpdateLicense_ServiceRefuses_DialogSaysNoNewKey()
        ' Show raises Load before the user name is set and the button is clicked, as with a user
        ' at the form.
        Dim iForm As New frmLicense
        iForm.Show()
        iForm.txtUserName.Text = "user"
        iForm.butLicense.PerformClick()
        Assert.StartsWith("Your license has not been updated.  No new license keys", iForm.lblResponse.Text)
        iForm.Close()
    End Sub

    ''' <summary>The page goes to the desktop's opener (xdg-open), here a script that notes what it is given.</summary>
    <Fact>
    Public Sub LoadHelp_GivesTheTopicsPageOrTheContents()
        ' Sits in the service folder the constructor just recreated; the script appends each
        ' argument it gets as a line to xdg-open.txt beside it.
        Dim iOpener As String = Path.Combine(Home, "service", "xdg-open")
        File.WriteAllText(iOpener, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & iOpener & ".txt""" & vbLf)
        ' The test waits for chmod to finish so the script is executable before LoadHelp runs it.
        Process.Start("chmod", "+x """ & iOpener & """").WaitForExit()
        ' Putting the folder first on PATH, with ":" as the Unix separator, makes this script the
        ' xdg-open found first.
        Environment.SetEnvironmentVariable("PATH", Path.GetDirectoryName(iOpener) & ":" & Environment.GetEnvironmentVariable("PATH"))
        Assistance.LoadHelp("SetBreeds")
        ' An unknown topic must open contents.htm instead, as the assertion below expects.
        Assistance.LoadHelp("NoSuchTopic")
        Dim iHelp As String = Path.Combine(Home, "My TorroVik", "assistance")
        Dim iOpened As String() = {}
        ' Polls up to 50 times with 100 ms pauses, about five seconds, since the openers run as
        ' separate processes; if both lines never arrive the assertion fails on what was read.
        For iWait As Integer = 1 To 50
            If File.Exists(iOpener & ".txt") Then iOpened = File.ReadAllLines(iOpener & ".txt")
            If iOpened.Length = 2 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' The two openers run side by side, so either may write first.
        Assert.Equal({Path.Combine(iHelp, "SetBreeds.htm"), Path.Combine(iHelp, "contents.htm")}.OrderBy(Function(f) f), iOpened.OrderBy(Function(f) f))
    End Sub
End Class

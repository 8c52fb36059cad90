Imports System.Windows.Forms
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

    ''' <summary>Runs Act; each modal form it opens gets the next answer. Unasked forms are closed and fail the test.</summary>
    Friend Sub Dialogs(ByVal Act As Action, ParamArray Answers() As Action(Of Form))
        Dim Queue As New Queue(Of Action(Of Form))(Answers)
        Dim Seen As New List(Of Form)
        Dim Unasked As String = ""
        Dim Newest As Form = Nothing, Since As Date
        ' Only the newest form is answered: a form whose Load opens a file dialog waits for it.
        Dim OnTick As EventHandler = Sub()
                                         Dim D As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(F) F.Modal AndAlso F.Visible)
                                         If D Is Nothing OrElse Seen.Contains(D) Then Return
                                         ' Answered once it has been up a moment, so a dialog's own loop is running.
                                         If D IsNot Newest Then Newest = D : Since = Now : Return
                                         If (Now - Since).TotalMilliseconds < 300 Then Return
                                         Seen.Add(D)
                                         If Queue.Count > 0 Then
                                             Queue.Dequeue()(D)
                                         Else
                                             Unasked &= D.GetType.Name & " " & String.Join(" ", D.Controls.Cast(Of Control).Select(Function(C) C.Text)) & " "
                                             D.Close()
                                         End If
                                     End Sub
        ' A timer does not tick again while its handler runs, so a second one answers the dialogs an answer opens.
        Dim Timers() As Timer = {New Timer With {.Interval = 100}, New Timer With {.Interval = 100}}
        For Each T As Timer In Timers
            AddHandler T.Tick, OnTick
            T.Start()
        Next
        Try
            Act()
        Finally
            Array.ForEach(Timers, Sub(T) T.Dispose())
        End Try
        Assert.Equal("", Unasked)
        Assert.Empty(Queue)
    End Sub

    ''' <summary>Answers a file dialog with FileName.</summary>
    Friend Function PickFile(ByVal FileName As String) As Action(Of Form)
        Return Sub(D)
                   Dim All As New List(Of Control) From {D}
                   Dim I As Integer = 0
                   Do While I < All.Count
                       All.AddRange(All(I).Controls.Cast(Of Control))
                       I += 1
                   Loop
                   All.OfType(Of ComboBox).First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                   D.AcceptButton.PerformClick()
               End Sub
    End Function

    ''' <summary>Answers a message box with the button that reads Text.</summary>
    Friend Function Press(ByVal Text As String) As Action(Of Form)
        Return Sub(D) D.Controls.OfType(Of Button).First(Function(B) B.Text.Replace("&", "") = Text).PerformClick()
    End Function

    ''' <summary>The named columns of the rows Query finds, "|" between values and ";" between rows.</summary>
    Friend Function Stored(ByVal Query As String, ParamArray Columns() As String) As String
        Return String.Join(";", Repository.ActiveRep.Database.DataView(Query).Cast(Of DataRowView).Select(Function(R) String.Join("|", Columns.Select(Function(C) R(C).ToString))))
    End Function

    ''' <summary>What LogError wrote to the data folder's error log.</summary>
    Friend Function ErrorsLogged() As String
        Dim Log As String = Path.Combine(Repository.LocalRep.DataFolder, "improve", "errorlog.txt")
        Return If(File.Exists(Log), File.ReadAllText(Log), "")
    End Function
End Module

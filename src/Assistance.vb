Imports System.IO

Module Assistance

    ''' <summary>
    ''' Opens the help page for a topic from the assistance folder of the local data folder. The
    ''' installation's AppData\assistance pages are copied there when the local repository starts.
    ''' An empty topic, or a topic without its own page, opens the contents page.
    ''' </summary>
    Friend Sub LoadHelp(ByVal Topic As String)
        On Error GoTo ErrorHandler

        Dim HelpFolder As String = Repository.LocalRep.DataFolder & "\assistance"
        Dim HelpFile As String = HelpFolder & "\" & Topic & ".htm"

        If Topic.Trim.Length = 0 Or Not File.Exists(HelpFile) Then HelpFile = HelpFolder & "\contents.htm"

        ' The page opens with the shell's default handler, as other links in the program do. The
        ' handler is given the path with this system's own separators.
        OpenTarget(HelpFile.Replace("\", Path.DirectorySeparatorChar))

        Exit Sub
ErrorHandler:
        LogError("Assistance.LoadHelp Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Opens a page, file or web address with the desktop's default handler. On Linux, Mono's
    ''' shell start never reaches that handler (xdg-open), so xdg-open is started for it there.
    ''' Errors go to the caller.
    ''' </summary>
    Friend Sub OpenTarget(ByVal Target As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & Target & """")
        Else
            Process.Start(Target)
        End If
    End Sub

    ''' <summary>
    ''' The support contact for a region. A region with no contact of its own gets the default
    ''' contact, so the caller always receives an object.
    ''' </summary>
    Friend Function Support(ByVal RegionName As String) As iSupportDef
        For Each sd As iSupportDef In SupportDefs
            If sd.RegionName = RegionName Then Return sd
        Next
        For Each sd As iSupportDef In SupportDefs
            If sd.IsDefault Then Return sd
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' No regional contacts ship with the program, so only the default entry is listed. Its empty
    ''' e-mail lets frmSupport show the general help address.
    ''' </summary>
    Private SupportDefs As iSupportDef() = New iSupportDef() { _
        New iSupportDef("", "Technical Support", "", "", True)}

End Module
Class iSupportDef
    Friend RegionName As String
    Friend SupportName As String
    Friend SupportPhone As String
    Friend SupportEmail As String
    Friend IsDefault As Boolean = False
    Friend Sub New(ByVal iRegionName As String, ByVal iSupportName As String, ByVal iSupportPhone As String, ByVal iSupportEmail As String, Optional ByVal iIsDefault As Boolean = False)
        RegionName = iRegionName
        SupportName = iSupportName
        SupportPhone = iSupportPhone
        SupportEmail = iSupportEmail
        IsDefault = iIsDefault
    End Sub
End Class

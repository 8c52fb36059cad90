Imports System.IO

Module WebServices
    ''' <summary>
    ''' Asks the licensing service for a key, adding the current Windows user and machine name. It
    ''' returns "NotAvailable" when GetLicenseKey raises an error, because the handler leaves the
    ''' default result in place. LicenseType moves to sixth place in the service call.
    ''' </summary>
    Friend Function DownloadLicense(ByVal ApplicationName As String, ByVal ApplicationVersion As String, ByVal LicenseType As String, ByVal UserName As String, ByVal Password As String, ByVal CompanyName As String) As String
        On Error GoTo L0
        DownloadLicense = "NotAvailable"
        Dim lsng As Licensing.Licensing = New Licensing.Licensing
        DownloadLicense = lsng.GetLicenseKey(ApplicationName, ApplicationVersion, UserName, Password, CompanyName, LicenseType, Environment.UserName.ToString(), Environment.MachineName.ToString())
        lsng.Dispose()
        lsng = Nothing
        Exit Function
L0:
        lsng.Dispose()
        lsng = Nothing
    End Function

    ''' <summary>
    ''' Reads an error log file into strErrorLog entries tagged with product, user and machine, then
    ''' sends them all in one LogError call. Returns True only when the file exists, every line
    ''' parses and the service answers 0; any error jumps to L0 and gives False. The file is left in
    ''' place.
    ''' </summary>
    Friend Function SendErrorLog(ByVal FileName As String, ByVal UserName As String, ByVal Password As String, ByVal CompanyName As String) As Boolean
        On Error GoTo L0
        Dim lstErrors As List(Of ErrorLogging.strErrorLog) = Nothing
        Dim intAns As Integer = 0
        Dim errWS As ErrorLogging.ErrorLogging = Nothing
        If File.Exists(FileName) = False Then
            Return False
        End If
        lstErrors = New List(Of ErrorLogging.strErrorLog)
        Dim dtMessage As Date
        Dim strErrorSource As String = ""
        Dim strErrorDesc As String = ""
        Dim strErrorCode As String = ""
        ' Encoding.Default is the system ANSI code page, so the log must be written in that
        ' encoding for non-ASCII text to survive.
        For Each strLogText As String In File.ReadAllLines(FileName, System.Text.Encoding.Default)
            With strLogText
                dtMessage = Now
                If .Split(New Char() {"-"}).Length > 0 Then
                    ' Expected line: timestamp - source - code - description, with the timestamp
                    ' in exactly MM/dd/yyyy HH:mm:ss. A blank line or any other timestamp format
                    ' makes ParseExact throw, which aborts the whole send.
                    dtMessage = Date.ParseExact(.Split(New Char() {"-"})(0).Trim, "MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                End If
                strErrorSource = ""
                If .Split(New Char() {"-"}).Length > 1 Then
                    strErrorSource = .Split(New Char() {"-"})(1).Trim
                End If
                strErrorCode = ""
                If .Split(New Char() {"-"}).Length > 2 Then
                    strErrorCode = .Split(New Char() {"-"})(2).Trim
                End If
                strErrorDesc = ""
                If .Split(New Char() {"-"}).Length > 3 Then
                    ' The split is capped at four parts so dashes inside the description survive:
                    ' "<timestamp> - frmMain - 91 - Load failed - retry" gives source "frmMain",
                    ' code "91" and description "Load failed - retry". A dash inside the source or
                    ' code shifts the later fields.
                    strErrorDesc = .Split(New Char() {"-"}, 4)(3).Trim
                End If
                Dim strLog1 As New ErrorLogging.strErrorLog
                strLog1.LogDate = dtMessage
                strLog1.ProductName = Application.ProductName.ToString()
                strLog1.ProductVersion = Application.ProductVersion.ToString()
                strLog1.UserName = UserName
                strLog1.Password = Password
                strLog1.CompanyName = CompanyName
                strLog1.WindowsUser = Environment.UserName.ToString()
                strLog1.MachineName = Environment.MachineName.ToString()
                strLog1.ErrorSource = strErrorSource
                strLog1.ErrorCode = strErrorCode
                strLog1.ErrorDesc = strErrorDesc
                lstErrors.Add(strLog1)
            End With
        Next
        errWS = New ErrorLogging.ErrorLogging
        intAns = errWS.LogError(lstErrors.ToArray)
        errWS.Dispose()
        errWS = Nothing
        ' The service signals success with 0; any other value returns False.
        If intAns = 0 Then
            Return True
        Else
            Return False
        End If
L0:
        If errWS IsNot Nothing Then errWS.Dispose()
        errWS = Nothing
        Return False
    End Function

    ''' <summary>
    ''' Same pattern for translation logs: each line becomes one strTranslation, and all of them go
    ''' in a single LogTranslation call. No part is parsed as a date, so odd lines give empty fields
    ''' instead of aborting.
    ''' </summary>
    Friend Function SendTranslationLog(ByVal FileName As String, ByVal UserName As String, ByVal Password As String, ByVal CompanyName As String) As Boolean
        On Error GoTo L0
        Dim lstTL As List(Of Translations.strTranslation) = Nothing
        Dim intAns As Integer = 0
        Dim t_ws As Translations.Translations = Nothing
        If File.Exists(FileName) = False Then
            Return False
        End If
        lstTL = New List(Of Translations.strTranslation)
        Dim strLang As String = ""
        Dim strOrigText As String = ""
        Dim strNewText As String = ""
        Dim strTransID As String = ""
        Dim T1 As Translations.strTranslation = Nothing
        For Each strT As String In File.ReadAllLines(FileName, System.Text.Encoding.Default)
            strTransID = ""
            ' Parts by index are 0 TransID, 1 skipped, 2 English text, 3 language and 4
            ' translation. The split is not capped, so a text containing a dash keeps only its
            ' first piece. "17 - x - Save - German - Speichern" gives TransID "17", EnglishText
            ' "Save", LanguageName "German" and TranslatedText "Speichern". A line without a dash
            ' gives empty fields throughout.
            If strT.Split(New Char() {"-"}).Length > 1 Then
                strTransID = strT.Split(New Char() {"-"})(0).Trim
            End If
            strOrigText = ""
            If strT.Split(New Char() {"-"}).Length > 2 Then
                strOrigText = strT.Split(New Char() {"-"})(2).Trim
            End If
            strLang = ""
            If strT.Split(New Char() {"-"}).Length > 3 Then
                strLang = strT.Split(New Char() {"-"})(3).Trim
            End If
            strNewText = ""
            If strT.Split(New Char() {"-"}).Length > 4 Then
                strNewText = strT.Split(New Char() {"-"})(4).Trim
            End If
            T1 = New Translations.strTranslation
            T1.ProductName = Application.ProductName.ToString()
            T1.ProductVersion = Application.ProductVersion.ToString()
            T1.UserName = UserName
            T1.Password = Password
            T1.CompanyName = CompanyName
            T1.WindowsUser = Environment.UserName.ToString()
            T1.MachineName = Environment.MachineName.ToString()
            T1.TransID = strTransID
            T1.EnglishText = strOrigText
            T1.LanguageName = strLang
            T1.TranslatedText = strNewText
            lstTL.Add(T1)
        Next
        t_ws = New Translations.Translations
        intAns = t_ws.LogTranslation(lstTL.ToArray)
        t_ws.Dispose()
        t_ws = Nothing
        If intAns = 0 Then
            Return True
        Else
            Return False
        End If
L0:
        If t_ws IsNot Nothing Then t_ws.Dispose()
        t_ws = Nothing
        Return False
    End Function

    ''' <summary>
    ''' Gets the latest version name from the versioning service and sets ZipFileName to that name
    ''' plus ".zip". Returns True when Repository.VersionToInteger gives it a larger value than
    ''' CurrentVersion. ZipFileName is filled even when no update is found.
    ''' </summary>
    Friend Function CheckForUpdates(ByVal CurrentVersion As String, ByRef ZipFileName As String) As Boolean
        On Error GoTo L0
        CheckForUpdates = False
        Dim strVers As String
        Dim v_ws As Versioning.Versioning = New Versioning.Versioning
        strVers = v_ws.GetZippedVersion
        ZipFileName = strVers & ".zip"
        CheckForUpdates = (Repository.VersionToInteger(strVers) > Repository.VersionToInteger(CurrentVersion))
        v_ws.Dispose()
        v_ws = Nothing
        Exit Function
L0:
        v_ws.Dispose()
        v_ws = Nothing
    End Function

    Friend Function DownloadUpdates(ByVal ZipFileName As String, ByVal UpdateDir As String) As Boolean
        On Error GoTo L0
        Dim brAns() As Byte
        DownloadUpdates = False
        Dim v_ws As Versioning.Versioning = New Versioning.Versioning
        ' Both paths go through GetFullPath, so ".." segments are resolved before comparing. With
        ' UpdateDir C:\Upd, "..\a.zip" resolves to C:\a.zip, outside the C:\Upd\ prefix, and is
        ' refused. An empty name resolves to the directory itself and fails the length test.
        Dim strBaseDir As String = Path.GetFullPath(UpdateDir & "\")
        Dim strTargetFile As String = Path.GetFullPath(UpdateDir & "\" & ZipFileName)
        If Not strTargetFile.StartsWith(strBaseDir, StringComparison.OrdinalIgnoreCase) OrElse strTargetFile.Length <= strBaseDir.Length Then
            GoTo L0
        End If
        brAns = v_ws.GetFileStream(ZipFileName)
        ' A Nothing reply falls through to L0, so the result stays False.
        If Not brAns Is Nothing Then
            File.WriteAllBytes(UpdateDir & "\" & ZipFileName, brAns)
            DownloadUpdates = File.Exists(UpdateDir & "\" & ZipFileName)
            v_ws.Dispose()
            v_ws = Nothing
            Exit Function
        End If
L0:
        v_ws.Dispose()
        v_ws = Nothing
    End Function

    ''' <summary>
    ''' Records the running version with the versioning service, adding the machine name; returns
    ''' the service's reply as Boolean, or False when that call raises an error.
    ''' </summary>
    Friend Function LogVersion(ByVal ApplicationName As String, ByVal ApplicationVersion As String, ByVal UserName As String, ByVal CompanyName As String) As Boolean
        On Error GoTo L0
        LogVersion = False
        Dim v_ws As Versioning.Versioning = New Versioning.Versioning
        LogVersion = v_ws.LogVersion(ApplicationName, ApplicationVersion, UserName, CompanyName, Environment.MachineName.ToString())
        v_ws.Dispose()
        v_ws = Nothing
        Exit Function
L0:
        v_ws.Dispose()
        v_ws = Nothing
    End Function
End Module

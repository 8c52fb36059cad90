''' <summary>
''' Writes error entries to an append-only log under the local repository's improve folder, and can
''' show the user a translated message first. It also uploads that log and the translation log
''' through WebServices, and keeps a dated copy of each file after a successful send. LogError is
''' the sink that error handlers call, and SendImproveFiles sends its own failures back through it.
''' </summary>
Module Logging

    Friend Sub LogError(ByVal ErrSource As String, ByVal ErrCode As String, ByVal ErrDesc As String, Optional ByVal DisplayMsg As Boolean = False)

        ' Any failure in here jumps to the empty handler, including a missing improve folder or an
        ' unwritable file, so logging never raises an error back into the caller's handler.
        On Error GoTo ErrorHandler

        Err.Clear()

        If DisplayMsg Then

            Dim OutText As String = Translate("Error." & ErrCode, ErrCode & " - " & ErrDesc)
            ' Falls back to the generic unknown-error text when the lookup gives back an empty
            ' string.
            If OutText.ToString.Length = 0 Then OutText = Translate("Error.Unknown")

            MsgBox(OutText, MsgBoxStyle.Exclamation, Translate("Error.ErrorOccurred", "An error has occurred"))

        End If

        'Log Error to File
        If Repository.LocalRep IsNot Nothing Then
            ' Entries are written only while Improvement is on, and nothing is written when there
            ' is no local repository.
            If Repository.Improvement Then
                Dim objWriter As New System.IO.StreamWriter(Repository.LocalRep.DataFolder & "\improve\errorlog.txt", True, System.Text.Encoding.Default)
                ' The invariant-culture timestamp, and newlines turned into spaces, keep each
                ' entry on a single line of the file.
                objWriter.WriteLine(Now.ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & " - " & ErrSource & " - " & ErrCode & " - " & ErrDesc.Replace(ControlChars.NewLine, " "))
                objWriter.Close()
                objWriter.Dispose()
                objWriter = Nothing
            End If
        End If

        Exit Sub

ErrorHandler:

    End Sub

    Friend Sub SendImproveFiles()

        On Error GoTo ErrorHandler

        'Check if folder exists
        If Not IO.Directory.Exists(Repository.LocalRep.DataFolder & "\improve") Then Exit Sub

        'Send Error Log
        Dim Result As Boolean = False

        ' On a failed send the log stays where it is, so the next call tries again with the
        ' entries that have built up.
        If IO.File.Exists(Repository.LocalRep.DataFolder & "\improve\errorlog.txt") Then
            Result = WebServices.SendErrorLog(Repository.LocalRep.DataFolder & "\improve\errorlog.txt", Authorization.License.LicenseUser, "", Authorization.License.LicenseCompany)
            If Result = True Then
                ' Replace acts only on the literal, so the copy becomes errorlog.MMddyyyy in the
                ' same folder. The overwrite flag lets a second upload on the same day replace
                ' that copy.
                IO.File.Copy(Repository.LocalRep.DataFolder & "\improve\errorlog.txt", Repository.LocalRep.DataFolder & "\improve\errorlog.txt".Replace(".txt", "." & Format(Now(), "MMddyyyy")), True)
                IO.File.Delete(Repository.LocalRep.DataFolder & "\improve\errorlog.txt")
            End If
        End If

        If IO.File.Exists(Repository.LocalRep.DataFolder & "\improve\translate.txt") Then
            Result = WebServices.SendTranslationLog(Repository.LocalRep.DataFolder & "\improve\translate.txt", Authorization.License.LicenseUser, "", Authorization.License.LicenseCompany)
            If Result = True Then
                IO.File.Copy(Repository.LocalRep.DataFolder & "\improve\translate.txt", Repository.LocalRep.DataFolder & "\improve\translate.txt".Replace(".txt", "." & Format(Now(), "MMddyyyy")), True)
                IO.File.Delete(Repository.LocalRep.DataFolder & "\improve\translate.txt")
            End If
        End If

        Exit Sub

ErrorHandler:
        ' LogError does nothing without a local repository, so a failure caused by a missing
        ' LocalRep is not recorded.
        LogError("SendImproveFiles Line " & Err.Erl, CStr(Err.Number), Err.Description)

    End Sub

End Module

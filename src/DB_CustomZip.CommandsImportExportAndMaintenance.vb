' Implements the command, import/export and upkeep side of a database kept as tab-separated
' entries inside a password-protected zip archive. Execute parses a SQL-like string, edits the
' in-memory table it maps to, and posts the table back only when something changed. BatchUpdate
' sends its queries either through Execute one at a time or through a single data binding that is
' saved once. VerifyDatabase and CleanupDatabase work on archive entries directly: they restore
' leftover temp files, drop the reserved RatFeeds_0 and MixFeeds_0 entries, and drop feed lists
' whose ration or mix is gone. UpdateLibraryFeeds merges feeds from the library archive shipped
' with the program.
Imports Ionic.Zip
Imports System.IO
Imports System.Text

Partial Friend Class DB_CustomZip
    Implements intDatabase

    ''' <summary>
    ''' Returns the number of changes made: inserted rows for an insert, field assignments for an
    ''' update, deleted rows for a delete. Early exits return 0. After an error it returns the count
    ''' reached so far, and the table is not posted.
    ''' </summary>
    Friend Function Execute(ByVal strQuery As String) As Integer Implements intDatabase.Execute
        On Error GoTo ErrorHandler

        Dim intReturn As Integer = 0
        Dim cdStruc As dbCommandDefs = GetCommandDefs(strQuery)

        ' Gets the working table through the class's default property for the parsed command.
        ' Every later edit is made on this table and written back at the end.
        Dim dt As DataTable = Me(cdStruc)

        If dt Is Nothing Then Exit Function

        Select Case cdStruc.SQLType
            Case eCommandType.SQLInsert
                If cdStruc.SELFields.Count = 0 Then Exit Function
                If cdStruc.SELFields.Count <> cdStruc.SELValues.Count Then Exit Function

                Dim dr As DataRow = dt.NewRow

                For I As Integer = 0 To cdStruc.SELFields.Count - 1
                    Dim strValue As String = cdStruc.SELValues(I)

                    ' For a boolean field, the value goes through CBool and back to text, so "1"
                    ' becomes "True". A value CBool cannot read raises an error and sends control
                    ' to the handler.
                    If dbFields.Fields(cdStruc.SQLTable).Contains(cdStruc.SELFields(I)) Then
                        If dbFields(cdStruc.SELFields(I), cdStruc.SQLTable).FieldType = eFieldType.eBoolean Then
                            Dim boolValue As Boolean = CBool(strValue)
                            strValue = boolValue.ToString
                        End If
                    End If
                    ' Any value starting with "getdate", in any case, is replaced by the current
                    ' local time in general date format.
                    If strValue.ToString.ToLower.StartsWith("getdate") Then strValue = FormatDateTime(Now, DateFormat.GeneralDate)
                    If strValue.Length >= 2 Then
                        ' Strips one pair of surrounding single quotes, so 'abc' becomes abc. A
                        ' lone quote is shorter than two characters and is kept as it is.
                        If Left(strValue, 1) = "'" And Right(strValue, 1) = "'" Then strValue = Mid(strValue, 2, strValue.Length - 2)
                    End If
                    If dr.Table.Columns.Contains(cdStruc.SELFields(I)) Then dr.Item(cdStruc.SELFields(I)) = strValue

                Next

                ' If more than one field is marked as identity, the last one in the collection is
                ' used.
                Dim dbfs As Collection = dbFields.Fields(cdStruc.SQLTable)
                Dim strIdentityColumn As String = ""
                For Each dbf As dbFieldDef In dbfs
                    If dbf.FieldType = eFieldType.eIdentity Then strIdentityColumn = dbf.FieldName
                Next
                Dim intMaxRecID As Integer = 0
                If strIdentityColumn.Length > 0 Then
                    ' Finds the largest numeric identity already in the table. With rows holding 3
                    ' and 7, a new row left empty or given 0 or less gets 8. In an empty table it
                    ' gets 1.
                    For Each dr2 As DataRow In dt.Rows
                        If Not IsDBNull(dr2.Item(strIdentityColumn)) Then
                            If IsNumeric(dr2.Item(strIdentityColumn)) AndAlso intMaxRecID < dr2.Item(strIdentityColumn) Then intMaxRecID = dr2.Item(strIdentityColumn)
                        End If
                    Next
                    If IsDBNull(dr.Item(strIdentityColumn)) Then dr.Item(strIdentityColumn) = intMaxRecID + 1
                    If IsNumeric(dr.Item(strIdentityColumn)) AndAlso dr.Item(strIdentityColumn) <= 0 Then dr.Item(strIdentityColumn) = intMaxRecID + 1
                End If

                ' The row joins the table only after its identity is set, so it cannot match
                ' itself in the maximum scan above.
                dt.Rows.Add(dr)
                intReturn += 1

            Case eCommandType.SQLUpdate
                If cdStruc.SELFields.Count = 0 Then Exit Function
                If cdStruc.SELFields.Count <> cdStruc.SELValues.Count Then Exit Function

                'Perform updates
                Dim colFields As New List(Of String)
                Dim colValues As New List(Of String)
                For Each strField As String In cdStruc.SELFields
                    colFields.Add(strField)
                Next
                For Each strValue As String In cdStruc.SELValues
                    colValues.Add(strValue)
                Next
                ' The count rises once per field written on each matching row. Two matching rows
                ' with three known columns give 6, not 2. Fields whose column is missing are
                ' skipped silently.
                For Each dr As DataRow In dt.Select(cdStruc.SQLWhere)
                    For I As Integer = 0 To colFields.Count - 1
                        Dim strValue As String = colValues(I)

                        If dbFields.Fields(cdStruc.SQLTable).Contains(colFields(I)) Then
                            If dbFields(colFields(I), cdStruc.SQLTable).FieldType = eFieldType.eBoolean Then
                                Dim boolValue As Boolean = CBool(strValue)
                                strValue = boolValue.ToString
                            End If
                        End If
                        If strValue.ToString.ToLower.StartsWith("getdate") Then strValue = FormatDateTime(Now, DateFormat.GeneralDate)
                        If strValue.Length >= 2 Then
                            If Left(strValue, 1) = "'" And Right(strValue, 1) = "'" Then strValue = Mid(strValue, 2, strValue.Length - 2)
                        End If
                        If dr.Table.Columns.Contains(colFields(I)) Then
                            dr.Item(colFields(I)) = strValue
                            intReturn += 1
                        End If
                    Next
                Next

            Case eCommandType.SQLDelete
                ' Rows are marked deleted rather than removed, and each matching row adds one to
                ' the count.
                For Each dr As DataRow In dt.Select(cdStruc.SQLWhere)
                    dr.Delete()
                    intReturn += 1
                Next
        End Select

        If intReturn > 0 Then
            ' Posts through the default property with a TBLPost command that carries the original
            ' filter. This happens only when the count is positive, so a command that matched
            ' nothing writes nothing back.
            Me(New dbCommandDefs With {.SQLType = eCommandType.TBLPost, .SQLWhere = cdStruc.SQLWhere}) = dt
        End If

        Return intReturn

ErrorHandler:
        Call LogError("DB_CustomZip.Execute Line " & Err.Erl, Err.Number, Err.Description, True)
        Return intReturn
    End Function

    ''' <summary>
    ''' Returns the summed counts from each query. An empty list returns 0 without opening anything.
    ''' </summary>
    Friend Function BatchUpdate(ByVal strTable As String, ByVal strQuery As List(Of String)) As Integer Implements intDatabase.BatchUpdate
        On Error GoTo ErrorHandler

        Dim intReturn As Integer = 0

        If strQuery.Count = 0 Then Exit Function

        'Use dataview to data bind those tables that can be bound
        'Otherwise just use the execute function

        If strQuery(0).ToLower.Contains(" RatFeeds ".ToLower) Or strQuery(0).ToLower.Contains(" MixFeeds ".ToLower) Then
            For Each sql As String In strQuery
                intReturn += Execute(sql)
            Next
        Else
            ' All other tables are edited through one binding on strTable, and Save runs once
            ' after every query has been applied.
            Dim dbD As iDataBind = DataBind("SELECT * FROM " & strTable)

            For Each sql As String In strQuery
                intReturn += dbD.Update(GetCommandDefs(sql))
            Next
            dbD.Save()
        End If

        Return intReturn

ErrorHandler:
        Call LogError("DB_CustomZip.BatchUpdate Line " & Err.Erl, Err.Number, Err.Description, True)
        Return intReturn
    End Function

    Friend Function Export(ByVal ExportName As String) As String Implements intDatabase.Export
        On Error GoTo ErrorHandler

        Dim dbSchema As New DB_CustomZip_Export

        ' Rations and mixes take their feed lists from the archive's entries, so queued tables are
        ' written first.
        SaveTables()
        ' The export helper's default property takes the export name and produces the string
        ' returned. Errors return an empty string.
        Return dbSchema(ExportName)

ErrorHandler:
        Call LogError("DB_CustomZip.Export Line " & Err.Erl, Err.Number, Err.Description, True)
        Return ""
    End Function

    Friend Function Import(ByVal ImportName As String) As Boolean Implements intDatabase.Import
        On Error GoTo ErrorHandler

        Dim dbSchema As New DB_CustomZip_Import

        ' Before a Rations or Mixes import, every existing ratfeeds or mixfeeds entry is removed
        ' from the archive. The entries are copied to a list first, so removing them does not
        ' disturb the loop.
        If ImportName = "Rations" Then
            Using zfTemp As New ZipFile(_ZipFile)
                zfTemp.Password = _ZipPwd
                zfTemp.Encryption = _ZipEnc

                For Each zeTemp As ZipEntry In New List(Of ZipEntry)(zfTemp.Entries)
                    If zeTemp.FileName.ToLower.StartsWith("ratfeeds") Then
                        zfTemp.RemoveEntry(zeTemp)
                    End If
                Next
                zfTemp.Save()
            End Using
        End If
        If ImportName = "Mixes" Then
            Using zfTemp As New ZipFile(_ZipFile)
                zfTemp.Password = _ZipPwd
                zfTemp.Encryption = _ZipEnc

                For Each zeTemp As ZipEntry In New List(Of ZipEntry)(zfTemp.Entries)
                    If zeTemp.FileName.ToLower.StartsWith("mixfeeds") Then
                        zfTemp.RemoveEntry(zeTemp)
                    End If
                Next
                zfTemp.Save()
            End Using
        End If

        ' Each table produced for the import name is posted with a TBLPost command that has no
        ' filter.
        For Each dt As DataTable In dbSchema(ImportName)
            Me(New dbCommandDefs With {.SQLType = eCommandType.TBLPost}) = dt
        Next

        ' Catalogs, Clients and Mills imports then refresh the matching in-memory collections. An
        ' error skips these steps and the function returns its default of False.
        If ImportName = "Catalogs" Then
            CatalogObj.Catalogs.Update("", eLoginLevel.User)
        End If
        If ImportName = "Clients" Then
            ClientObj.Clients.Update("", eLoginLevel.User)
        End If
        If ImportName = "Mills" Then
            MillObj.Mills.Update("", eLoginLevel.User)
        End If

        Return True

ErrorHandler:
        Call LogError("DB_CustomZip.Import Line " & Err.Erl, Err.Number, Err.Description, True)
    End Function

    ''' <summary>
    ''' Shows a wait cursor while it runs and resets it on both the normal path and the error path.
    ''' Errors are logged without being shown to the user.
    ''' </summary>
    Private Sub VerifyDatabase()
        On Error GoTo ErrorHandler

        My.Forms.mdiMain.Cursor = Cursors.WaitCursor

        'Get the database directory
        Dim dbTempFolder As String = ""
        If Repository.LocalRep IsNot Nothing AndAlso Repository.LocalRep.DataFolder.Length > 0 Then
            dbTempFolder = Repository.LocalRep.DataFolder & "\database\temp"
        End If

        ' Without a repository data folder, the temp folder sits beside the archive. For
        ' C:\data\db.ncdb the path becomes C:\data\temp.
        If dbTempFolder.Length = 0 Then
            'We don't know what directory to look in yet
            dbTempFolder = _ZipFile.Replace(_ZipFile.Split("\")(_ZipFile.Split("\").GetUpperBound(0)), "")
            If Right(dbTempFolder, 1) = "\" Then dbTempFolder = Left(dbTempFolder, dbTempFolder.Length - 1)
            dbTempFolder &= "\temp"
        End If

        'Check to see if we have any temp files
        If IO.Directory.Exists(dbTempFolder) Then
            If IO.Directory.GetFiles(dbTempFolder).Length > 0 Then
                For Each strTempFile As String In IO.Directory.GetFiles(dbTempFolder)
                    Dim strTextAll() As String = {}
                    Dim strFileName As String = ""
                    Dim strTempFileName As String = ""
                    Dim strTextAllZip() As String = {}
                    Dim strMessage As String = ""

                    ' The temp file is read, then deleted at once. Its lines are the restore
                    ' candidate, and an empty file is simply dropped.
                    strTextAll = IO.File.ReadAllLines(strTempFile)
                    IO.File.Delete(strTempFile)
                    If Not strTextAll.Length > 0 Then Continue For

                    'Rebuild temp zip file
                    strFileName = strTempFile.Substring(dbTempFolder.Length + 1).Trim
                    strTempFileName = dbTempFolder & "\" & strFileName

                    ' Extracts the archive entry with the same name into the temp folder, only to
                    ' count its current lines for the prompt. That extracted copy is deleted right
                    ' after.
                    Using zfTemp As New ZipFile(_ZipFile)
                        zfTemp.Password = _ZipPwd
                        zfTemp.Encryption = _ZipEnc

                        For Each zeTemp As ZipEntry In zfTemp.Entries
                            If zeTemp.FileName = strFileName Then
                                zeTemp.Extract(dbTempFolder)
                                Exit For
                            End If
                        Next
                    End Using
                    If IO.File.Exists(strTempFile) Then strTextAllZip = IO.File.ReadAllLines(strTempFile)
                    IO.File.Delete(strTempFile)


                    strMessage = ""
                    strMessage &= Translate("Error.RestoreData", "Data files have been located in the database directory.  This may be the result of an improper shut-down during your last session.", True)
                    strMessage &= "  "
                    strMessage &= Translate("Error.RestoreDBContains", "The database table '", True)
                    strMessage &= strFileName
                    strMessage &= Translate("Error.RestoreContains", "' contains ", True)
                    strMessage &= strTextAllZip.Length
                    strMessage &= Translate("Error.RestoreRecords", " records.", True)
                    strMessage &= "  "
                    strMessage &= Translate("Error.RestoreFileContains", "The restore file contains ", True)
                    strMessage &= strTextAll.Length
                    strMessage &= Translate("Error.RestoreRecords", " records.", True)
                    strMessage &= "  "
                    strMessage &= Translate("Error.RestoreFile", "Would you like to restore this file?", True)
                    ' On Yes, the restore lines are written back under the entry's name and pushed
                    ' into the archive root. On No, nothing is kept, because both copies are
                    ' already deleted.
                    If MsgBox(strMessage, MsgBoxStyle.YesNo, Translate("Title.Restore", "Restore", True)) = MsgBoxResult.Yes Then
                        IO.File.WriteAllLines(strTempFile, strTextAll, System.Text.Encoding.Default)

                        Using zfTemp As New ZipFile(_ZipFile)
                            zfTemp.Password = _ZipPwd
                            zfTemp.Encryption = _ZipEnc
                            zfTemp.CompressionLevel = _ZipCmpr

                            'Update the entry in the zip file
                            zfTemp.UpdateFile(strTempFile, "")

                            'Then save
                            zfTemp.Save()
                        End Using

                        'Then delete the file
                        IO.File.Delete(strTempFile)
                    End If
                Next
            End If
        End If

        'Make sure the database does not contain reserved data elements
        Dim blnMadeModifications As Boolean = False

        Using zfTemp As New ZipFile(_ZipFile)
            zfTemp.Password = _ZipPwd
            zfTemp.Encryption = _ZipEnc
            Dim zeTemp As ZipEntry = Nothing
            Dim strZipFileRemove As String = ""

            ' Removes one reserved entry per pass and then rescans from the start, since the entry
            ' collection changes with each removal. The archive is saved only if something was
            ' removed.
            Do
                strZipFileRemove = ""

                For Each zeTemp In zfTemp.Entries
                    If zeTemp.FileName = "RatFeeds_0" Or zeTemp.FileName = "MixFeeds_0" Then
                        strZipFileRemove = zeTemp.FileName
                        Exit For
                    End If
                Next
                If strZipFileRemove.Length > 0 Then zfTemp.RemoveEntry(strZipFileRemove) : blnMadeModifications = True
            Loop Until strZipFileRemove.Length = 0
            If blnMadeModifications Then zfTemp.Save()
        End Using

        My.Forms.mdiMain.Cursor = Cursors.Default

        Exit Sub
ErrorHandler:
        My.Forms.mdiMain.Cursor = Cursors.Default

        Call LogError("DB_CustomZip.VerifyDatabase Line " & Err.Erl, Err.Number, Err.Description, False)
    End Sub

    ''' <summary>
    ''' Runs three passes over the archive, each opened and saved separately. The first removes
    ''' reserved entries, the second removes ration feed lists, and the third removes mix feed
    ''' lists. Any error resets the cursor, shows a message and logs it.
    ''' </summary>
    Friend Sub CleanupDatabase() Implements intDatabase.CleanupDatabase
        On Error GoTo ErrorHandler

        My.Forms.mdiMain.Cursor = Cursors.WaitCursor

        'Make sure the database does not contain reserved data elements
        Dim blnMadeModifications As Boolean = False

        Using zfTemp As New ZipFile(_ZipFile)
            zfTemp.Password = _ZipPwd
            zfTemp.Encryption = _ZipEnc
            Dim zeTemp As ZipEntry = Nothing
            Dim strZipFileRemove As String = ""

            Do
                strZipFileRemove = ""

                For Each zeTemp In zfTemp.Entries
                    If zeTemp.FileName = "RatFeeds_0" Or zeTemp.FileName = "MixFeeds_0" Then
                        strZipFileRemove = zeTemp.FileName
                        Exit For
                    End If
                Next
                If strZipFileRemove.Length > 0 Then zfTemp.RemoveEntry(strZipFileRemove) : blnMadeModifications = True
            Loop Until strZipFileRemove.Length = 0
            If blnMadeModifications Then zfTemp.Save()
        End Using

        'Check what feeds rations are still being used
        Dim dvTemp As DataView
        Dim colRatIDs As New List(Of Integer)
        ' The ration IDs come from the active repository's database, not from this instance.
        dvTemp = Repository.ActiveRep.Database.DataView("SELECT * FROM RatRations")
        For Each drv As DataRowView In dvTemp
            colRatIDs.Add(drv.Item("RationID"))
        Next : dvTemp.Dispose()
        blnMadeModifications = False

        'Check what feeds are still being used
        Using zfTemp As New ZipFile(_ZipFile)
            zfTemp.Password = _ZipPwd
            zfTemp.Encryption = _ZipEnc
            Dim zeTemp As ZipEntry = Nothing
            Dim strZipFileRemove As String = ""

            ' RatFeeds_12 is removed when 12 is not among the ration IDs. Suffixes that are not
            ' numeric are kept. The scan restarts after every removal.
            Do
                strZipFileRemove = ""

                For Each zeTemp In zfTemp.Entries
                    If zeTemp.FileName.StartsWith("RatFeeds_") Then
                        Dim strRationID As String = zeTemp.FileName.Replace("RatFeeds_", "")

                        If IsNumeric(strRationID) Then
                            If Not colRatIDs.Contains(strRationID) Then
                                strZipFileRemove = zeTemp.FileName
                                Exit For
                            End If
                        End If
                    End If
                Next
                If strZipFileRemove.Length > 0 Then zfTemp.RemoveEntry(strZipFileRemove) : blnMadeModifications = True
            Loop Until strZipFileRemove.Length = 0
            If blnMadeModifications Then zfTemp.Save()
        End Using

        'Check what feeds mixes are still being used
        Dim dvTemp2 As DataView
        Dim colMixIDs As New List(Of Integer)
        ' The mix pass follows the ration pass, driven by the MixID values in MixMixes.
        dvTemp2 = Repository.ActiveRep.Database.DataView("SELECT * FROM MixMixes")
        For Each drv As DataRowView In dvTemp2
            colMixIDs.Add(drv.Item("MixID"))
        Next : dvTemp2.Dispose()
        blnMadeModifications = False

        'Check what feeds are still being used
        Using zfTemp As New ZipFile(_ZipFile)
            zfTemp.Password = _ZipPwd
            zfTemp.Encryption = _ZipEnc
            Dim zeTemp As ZipEntry = Nothing
            Dim strZipFileRemove As String = ""

            Do
                strZipFileRemove = ""

                For Each zeTemp In zfTemp.Entries
                    If zeTemp.FileName.StartsWith("MixFeeds_") Then
                        Dim strMixID As String = zeTemp.FileName.Replace("MixFeeds_", "")

                        If IsNumeric(strMixID) Then
                            If Not colMixIDs.Contains(strMixID) Then
                                strZipFileRemove = zeTemp.FileName
                                Exit For
                            End If
                        End If
                    End If
                Next
                If strZipFileRemove.Length > 0 Then zfTemp.RemoveEntry(strZipFileRemove) : blnMadeModifications = True
            Loop Until strZipFileRemove.Length = 0
            If blnMadeModifications Then zfTemp.Save()
        End Using

        My.Forms.mdiMain.Cursor = Cursors.Default

        Exit Sub
ErrorHandler:
        My.Forms.mdiMain.Cursor = Cursors.Default

        'There was an error, display a message
        MsgBox(Translate("Error.Database.Backup", "", False), MsgBoxStyle.OkOnly, Translate("Title.Failed", "", False))

        Call LogError("DB_CustomZip.BackupDatabase Line " & Err.Erl, Err.Number, Err.Description, False)
    End Sub

    ''' <summary>
    ''' Commercial feeds are updated first, then the standard feeds. A failure in either is
    ''' logged, and the other still runs.
    ''' </summary>
    Friend Sub UpdateVersion(ByVal CurrentVersion As String) Implements intDatabase.UpdateVersion
        ' UpdateVersion runs both feed updates in order, the Commercial one first and then the
        ' Standard one.
        On Error GoTo ErrorHandler

        'Update the feeds and set some defaults
        Call UpdateCommercialFeeds(CurrentVersion)
        Call UpdateStandardFeeds()

        Exit Sub
ErrorHandler:
        Call LogError("DB_CustomZip.UpdateVersion Line " & Err.Erl, Err.Number, Err.Description, False)
    End Sub

    ''' <summary>
    ''' A database last opened by an older program version takes the Commercial feeds shipped
    ''' with this one.
    ''' </summary>
    Private Sub UpdateCommercialFeeds(ByVal CurrentVersion As String)
        ' For example, when the stored version converts to a smaller integer than the running
        ' program's, the Commercial feeds from the library are brought in with overwrite on.
        If Repository.VersionToInteger(CurrentVersion) < Repository.VersionToInteger(Application.ProductVersion) Then UpdateLibraryFeeds(Me, "Commercial", True)
    End Sub

    ''' <summary>
    ''' Standard feeds shipped with the program that the database lacks are added; those it holds
    ''' keep their edits.
    ''' </summary>
    Private Sub UpdateStandardFeeds()
        UpdateLibraryFeeds(Me, "Standard", False)
    End Sub

    ''' <summary>
    ''' Brings one FeedSource of Target's SetFeeds in line with the database in the program's
    ''' AppData folder, from which every data folder is first copied. Feeds are matched by FeedRef:
    ''' a missing feed is added, a feed of the same source is overwritten only with Overwrite, and a
    ''' feed of another source is left alone.
    ''' </summary>
    Friend Shared Sub UpdateLibraryFeeds(ByVal Target As intDatabase, ByVal FeedSource As String, ByVal Overwrite As Boolean)
        On Error GoTo ErrorHandler
        ' The library database is read-only here. The method exits quietly if the file is missing
        ' or has no SetFeeds entry.
        Dim LibFile As String = My.Application.Info.DirectoryPath & "\AppData\database\database.ncdb"
        If Not File.Exists(LibFile) Then Exit Sub
        Dim LibLines() As String
        Using zp As New ZipFile(LibFile), ms As New MemoryStream
            zp.Password = _ZipPwd
            If zp("SetFeeds") Is Nothing Then Exit Sub
            zp("SetFeeds").Extract(ms)
            ' Splits on both CRLF and LF and drops empty lines, so the first remaining line must
            ' be the tab-separated header.
            LibLines = Encoding.Default.GetString(ms.ToArray).Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
        Dim ColNames() As String = LibLines(0).Split(vbTab)
        Dim iSource As Integer = Array.IndexOf(ColNames, "FeedSource"), iRef As Integer = Array.IndexOf(ColNames, "FeedRef")
        Dim FeedDB As intDataBind = Target.DataBind("SELECT * FROM SetFeeds")
        For Each LibLine As String In LibLines.Skip(1)
            ' Embedded <NL> markers become line breaks before the line is split into cells. Rows
            ' too short to hold both key cells, or rows of another source, are skipped.
            Dim ColData() As String = LibLine.Replace("<NL>", vbCrLf).Split(vbTab)
            If ColData.Length <= Math.Max(iSource, iRef) OrElse ColData(iSource) <> FeedSource Then Continue For
            Dim DR As DataRow = Nothing
            ' The whole view is scanned, so if several rows share a FeedRef, the last match is
            ' used.
            For Each DVSet As DataRowView In FeedDB.DataView
                If DVSet("FeedRef").ToString = ColData(iRef) Then DR = DVSet.Row
            Next
            ' A feed with no matching FeedRef is inserted. An existing feed is rewritten only with
            ' Overwrite on and only if it has the same source. With Overwrite off, any existing
            ' feed is left as it is.
            If DR Is Nothing Then
                DR = FeedDB.Insert
            ElseIf Not Overwrite Or DR("FeedSource").ToString <> FeedSource Then
                Continue For
            End If
            ' Copies every column except FeedID, so the target keeps its own IDs. Empty library
            ' cells are skipped, leaving existing or default values in place. <TAB> markers become
            ' tabs.
            For iCol As Integer = 0 To Math.Min(ColNames.Length, ColData.Length) - 1
                If ColNames(iCol) <> "FeedID" AndAlso ColData(iCol).Length > 0 AndAlso DR.Table.Columns.Contains(ColNames(iCol)) Then DR(ColNames(iCol)) = ColData(iCol).Replace("<TAB>", vbTab)
            Next
        Next
        ' All changes are saved in one go after the loop, then the binding is released.
        FeedDB.Save()
        FeedDB.Dispose()
        Exit Sub
ErrorHandler:
        Call LogError("DB_CustomZip.UpdateLibraryFeeds Line " & Err.Erl, Err.Number, Err.Description, False)
    End Sub

End Class

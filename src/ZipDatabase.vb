' Exports every table listed by dbFieldDefs into tab-delimited text files in a staging folder,
' packs that folder into one zip archive, and clears the staging folder again. ZipToDatabase
' drives the run by calling ZipClearFiles, then ZipToFile once per table (and once per ration or
' mix for their feed rows), then ZipToDB, then ZipClearFiles again. ZipToFile lays out columns as
' dbFieldDefs defines them and rereads each file to check its line count against the rows.
' ZipToConfig runs on its own and, after the user agrees, points the repository configuration at
' the archive path.
Imports System.IO
Imports Ionic.Zip

Module ZipDatabase

    Friend Function ZipToDatabase() As Boolean
        ' Overview: To create a NCDB zip file in the \data\database folder
        ' Details: Clear the zip folder, generate output files for each table, zip up the database and remove files from the zip folder
        On Error GoTo GenericError
        ' Identify the folder to house the database
        Dim ZipFile As String = Repository.LocalRep.DataFolder & "\database\database.ncdb"
        ' The staging folder must already exist, because Directory.GetFiles in ZipClearFiles
        ' throws otherwise and the run goes to the error path.
        Dim ZipFolder As String = Repository.LocalRep.DataFolder & "\database\data"
        mdiMain.Cursor = Cursors.WaitCursor
        ' Delete any previous data
        If File.Exists(ZipFile) Then File.Delete(ZipFile)
        ' Clearing first matters because ZipToDB adds the whole folder, so leftover files from an
        ' earlier run, such as feed files for a ration since deleted, would otherwise end up in
        ' the archive.
        If ZipClearFiles(ZipFolder) = False Then GoTo GenericError
        ' Output each table into a separate tab delimited text file
        Dim oDb As New dbFieldDefs
        ' Names are compared in upper case, so the matching ignores the case of the names
        ' dbFieldDefs returns.
        For Each TableName As String In oDb.Tables
            Select Case TableName.ToUpper
                Case "RatRations".ToUpper
                    Dim oRations As DataView = Repository.ActiveRep.Database.DataView("SELECT * FROM RatRations ORDER BY RationID")
                    Dim TableFile As String = ZipFolder & "\" & TableName
                    ' An empty table produces no file, so the archive holds only tables that have
                    ' rows.
                    If oRations.Count > 0 Then
                        If ZipToFile(oRations, TableFile) = False Then GoTo GenericError
                    End If
                    For Each rRation As DataRowView In oRations
                        ' Feed rows are written per parent, one file each; for example, RationID 7
                        ' gives RatFeeds_7, holding only that ration's feeds in FeedOrder.
                        Dim oRationFeeds As DataView = Repository.ActiveRep.Database.DataView("SELECT * FROM RatFeeds WHERE RationID=" & rRation("RationID") & " ORDER BY FeedOrder")
                        Dim FeedFile As String = ZipFolder & "\" & "RatFeeds_" & rRation("RationID").ToString
                        If oRationFeeds.Count > 0 Then
                            If ZipToFile(oRationFeeds, FeedFile) = False Then GoTo GenericError
                        End If
                        oRationFeeds.Dispose()
                        oRationFeeds = Nothing
                    Next
                    oRations.Dispose()
                    oRations = Nothing
                Case "MixMixes".ToUpper
                    Dim oMixes As DataView = Repository.ActiveRep.Database.DataView("SELECT * FROM MixMixes ORDER BY MixID")
                    Dim TableFile As String = ZipFolder & "\" & TableName
                    If oMixes.Count > 0 Then
                        If ZipToFile(oMixes, TableFile) = False Then GoTo GenericError
                    End If
                    For Each rMix As DataRowView In oMixes
                        Dim oMixFeeds As DataView = Repository.ActiveRep.Database.DataView("SELECT * FROM MixFeeds WHERE MixID=" & rMix("MixID") & " ORDER BY FeedOrder")
                        Dim FeedFile As String = ZipFolder & "\" & "MixFeeds_" & rMix("MixID").ToString
                        If oMixFeeds.Count > 0 Then
                            If ZipToFile(oMixFeeds, FeedFile) = False Then GoTo GenericError
                        End If
                        oMixFeeds.Dispose()
                        oMixFeeds = Nothing
                    Next
                    oMixes.Dispose()
                    oMixes = Nothing
                ' These tables are skipped here because the two cases above already write their
                ' rows per parent; Case Else would otherwise also dump them as one whole-table
                ' file.
                Case "RatFeeds".ToUpper, "MixFeeds".ToUpper
                    ' To be output in RatRations or MixMixes
                Case Else
                    ' There is no ORDER BY, so the row order in these files follows whatever the
                    ' database returns.
                    Dim ztbl As DataView = Repository.ActiveRep.Database.DataView("SELECT * FROM " & TableName)
                    Dim TableFile As String = ZipFolder & "\" & TableName
                    If ztbl.Count > 0 Then
                        If ZipToFile(ztbl, TableFile) = False Then GoTo GenericError
                    End If
                    ztbl.Dispose()
                    ztbl = Nothing
            End Select
        Next
        ' Zip up the database file
        If ZipToDB(ZipFile, ZipFolder) = False Then GoTo GenericError
        ' Delete the text files in the data folder
        ZipClearFiles(ZipFolder)
        mdiMain.Cursor = Cursors.Default
        MsgBox(Translation.Translate("Message.ZipDBCreated", "The Zip database has been created successfully.", False), MsgBoxStyle.OkOnly, Translation.Translate("Title.Complete", "Complete", False))
        Return True
' Both runtime errors and a False from any helper lead here, after the old archive has already
' been deleted, so the staging folder may still hold text files.
GenericError:
        mdiMain.Cursor = Cursors.Default
        Logging.LogError("ZipDatabase.ZipToDatabase Line " & Err.Erl, CStr(Err.Number), Err.Description, False)
        MsgBox(Translation.Translate("Message.ZipDBError", "An error occurred while creating the Zip database.", False), MsgBoxStyle.OkOnly, Translation.Translate("Title.Complete", "Complete", False))
        Return False
    End Function

    ''' <summary>
    ''' Only files directly in the folder are removed, and the first file that cannot be deleted
    ''' stops the loop and returns False.
    ''' </summary>
    Private Function ZipClearFiles(ByVal ZipFolder As String) As Boolean
        ' To delete the text files in the \database\data folder
        On Error GoTo GenericError
        For Each TableFile As String In Directory.GetFiles(ZipFolder)
            File.Delete(TableFile)
        Next
        Return True
GenericError:
        Logging.LogError("ZipDatabase.ZipClearFiles Line " & Err.Erl, CStr(Err.Number), Err.Description, False)
        Return False
    End Function

    ''' <summary>
    ''' The file is overwritten, not appended, using the system default encoding, and the same
    ''' encoding is used to read it back for the count check.
    ''' </summary>
    Private Function ZipToFile(ByVal TableRows As DataView, ByVal TableFile As String) As Boolean
        ' Overview: Output a record set to a text file
        On Error GoTo GenericError
        ' Create the text file
        Dim sw As New StreamWriter(TableFile, False, System.Text.Encoding.Default)
        Dim sTable As String = ""
        Dim oDef As New dbFieldDefs
        ' The column layout comes from dbFieldDefs rather than the DataView, so the file shape
        ' follows the definitions even when the database table has more or fewer columns.
        Dim FieldList As Collection = oDef.Fields(TableRows.Table.TableName)
        ' Output the header record
        For Each fd As dbFieldDef In FieldList
            sTable = sTable & IIf(sTable.Length > 0, vbTab, "") & fd.FieldName
        Next
        sw.WriteLine(sTable)
        ' Output the data
        For Each rRow As DataRowView In TableRows
            Dim sLine As String = ""
            For Each fd As dbFieldDef In FieldList
                Dim FieldValue As String = ""
                ' A defined field that is missing from the actual table is still written, using
                ' the same default its type uses for null, so every line has one value per defined
                ' field.
                If TableRows.Table.Columns.Contains(fd.FieldName) Then
                    If fd.FieldType = eFieldType.eBoolean Then
                        If IsDBNull(rRow(fd.FieldName)) = True Then
                            ' Nulls become type defaults: "false" for booleans, "0" for identity
                            ' and numeric fields, and an empty string otherwise, so a null and a
                            ' real zero look the same in the output.
                            FieldValue = "false"
                        Else
                            ' Boolean.ToString yields "True" or "False" with a capital letter,
                            ' whereas nulls are written as lowercase "false".
                            FieldValue = CType(rRow(fd.FieldName), Boolean).ToString
                        End If
                    ElseIf fd.FieldType = eFieldType.eIdentity Or fd.FieldType = eFieldType.eInteger Or fd.FieldType = eFieldType.eDecimal Then
                        If IsDBNull(rRow(fd.FieldName)) = True Then
                            FieldValue = "0"
                        Else
                            FieldValue = rRow(fd.FieldName).ToString
                        End If
                    Else
                        If IsDBNull(rRow.Item(fd.FieldName)) = True Then
                            FieldValue = ""
                        Else
                            FieldValue = rRow(fd.FieldName).ToString
                        End If
                    End If
                Else
                    If fd.FieldType = eFieldType.eBoolean Then
                        FieldValue = "false"
                    ElseIf fd.FieldType = eFieldType.eIdentity Or fd.FieldType = eFieldType.eInteger Or fd.FieldType = eFieldType.eDecimal Then
                        FieldValue = "0"
                    Else
                        FieldValue = ""
                    End If
                End If
                ' FieldList(1) is the first item of the 1-based Collection, so no tab comes before
                ' it. CR-LF pairs and tabs inside values become <NL> and <TAB> markers, which
                ' keeps each row on one line with the expected number of columns.
                sLine = sLine & IIf(fd Is FieldList(1), "", vbTab) & FieldValue.Replace(vbTab, "<TAB>").Replace(vbNewLine, "<NL>")
            Next
            ' A row whose text is blank after trimming, tabs included, is not written, which
            ' leaves the file one line shorter than the view.
            If sLine.Trim.Length > 0 Then sw.WriteLine(sLine)
        Next
        sw.Close()
        sw.Dispose()
        sw = Nothing

        ' The file should hold a header plus one line per row; for example, 12 rows give 13 lines.
        ' Any other count logs an error, shows a message and returns False.
        Dim TableLines() As String = System.IO.File.ReadAllLines(TableFile, System.Text.Encoding.Default)
        If Not (TableLines.Length - 1 = TableRows.Count) And TableRows.Count > 0 Then
            Logging.LogError("ZipDatabase.ZipToFile", CStr(0), "Table output does not match table record count in table " & TableRows.Table.TableName & ".", False)
            MsgBox(Translation.Translate("Message.ZipVerification", "The output file does not match the data in table " & TableRows.Table.TableName & ".", False), MsgBoxStyle.OkOnly, Translation.Translate("Title.Complete", "Complete", False))
            Return False
        End If
        Return True
GenericError:
        Logging.LogError("ZipDatabase.ZipToFile Line " & Err.Erl, CStr(Err.Number), Err.Description, False)
        Return False
    End Function

    Private Function ZipToDB(ByVal ZipFile As String, ByVal ZipFolder As String) As Boolean
        On Error GoTo GenericError
        Using zip As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile(ZipFile)
            ' The password, encryption and compression level come from DB_CustomZip and apply to
            ' the entries added after them.
            zip.Password = DB_CustomZip._ZipPwd
            zip.Encryption = DB_CustomZip._ZipEnc
            zip.CompressionLevel = DB_CustomZip._ZipCmpr
            ' An empty archive path puts the staging files at the archive root. Because the old
            ' archive was deleted beforehand, the constructor starts a new archive and Save writes
            ' it to disk.
            zip.UpdateDirectory(ZipFolder, "")
            zip.Save()
        End Using
        Return True
GenericError:
        Logging.LogError("ZipDatabase.ZipToDB Line " & Err.Erl, CStr(Err.Number), Err.Description, False)
        Return False
    End Function

    ''' <summary>
    ''' Returns True only when the user answers Yes and the configuration update raises no error;
    ''' answering No returns False without changing the configuration.
    ''' </summary>
    Friend Function ZipToConfig() As Boolean
        On Error GoTo GenericError
        If MsgBox(Translation.Translate("Message.UpdateConfig", "Would you like to update your configuration file to begin using the NCDB database now?", True), MsgBoxStyle.YesNo, Translation.Translate("Title.Continue", "Continue", True)) = MsgBoxResult.Yes Then
            Dim sRelative As String = "\database\database.ncdb"
            Dim sAbsolute As String = Repository.LocalRep.DataFolder & "\database\database.ncdb"
            ' Only the two path arguments are supplied: the relative form names the same archive
            ' as the absolute one, measured from the data folder.
            Repository.LocalRep.UpdateConfig(sRelative, sAbsolute, Nothing, Nothing, Nothing, Nothing)
            Return True
        Else
            Return False
        End If
GenericError:
        Logging.LogError("ZipDatabase.ZipToConfig Line " & Err.Erl, CStr(Err.Number), Err.Description, False)
        Return False
    End Function

End Module

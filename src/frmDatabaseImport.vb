''' <summary>
''' Asks the user for an .ncd data file, decompresses it into the database data folder, and lists in
''' lbSettings each extracted file that Transfers recognizes, pre-checked from its ImportDefault.
''' After a Yes/No confirmation, Save imports each checked entry by its ExportName through
''' ActiveRep.Database.Import. Save and Close both then delete the extracted files recorded in
''' _ZipList. Each handler sends errors to LogError, and those that set the wait cursor restore it
''' first.
''' </summary>
Friend Class frmDatabaseImport

    ''' <summary>
    ''' While True, FormClosing cancels the close; the handlers shown only ever set it to False.
    ''' </summary>
    Private _Halt As Boolean = False
    ''' <summary>
    ''' Full paths of the extracted files; it stays empty if the dialog is cancelled, so DeleteFiles
    ''' then receives an empty list.
    ''' </summary>
    Private _ZipList As New List(Of String)

    Private Sub frmDatabaseImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR

        EnableForm(Me, "")
        TranslateForm(Me)

        LoadData()

        ' An empty list means the dialog was cancelled or no extracted file matched a Transfers
        ' entry, so the form closes itself through butClose.
        If lbSettings.Items.Count = 0 Then butClose.PerformClick()

        Exit Sub
PROC_ERR:
        LogError("frmDatabaseImport.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmDatabaseImport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo PROC_ERR

        If _Halt Then
            e.Cancel = True
            Exit Sub
        End If

        Dispose()

        Exit Sub
PROC_ERR:
        LogError("frmDatabaseImport.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click
        On Error GoTo PROC_ERR
        Dim Count As Integer

        If MsgBox(Translate("Message.DBImportWarning", "Warning:  This will replace all data in your database with the imported data.  All existing data will be permanently deleted.  Do you wish to continue?", False), MsgBoxStyle.YesNo, Translate("Form.DatabaseImport", "Database Import", False)) = MsgBoxResult.No Then
            Exit Sub
        End If
        _Halt = False
        mdiMain.Cursor = Cursors.WaitCursor

        ' Only checked rows are imported, in list order.
        For Count = 0 To lbSettings.CheckedItems.Count - 1
            If Transfers(lbSettings.CheckedItems.Item(Count).Item("ExportName")) Then
                ActiveRep.Database.Import(lbSettings.CheckedItems.Item(Count).Item("ExportName"))
            End If
        Next

        ' Reached only after every import succeeds; an error jumps to PROC_ERR, which skips this
        ' deletion and the Close.
        LocalRep.Database.DeleteFiles(_ZipList)

        mdiMain.Cursor = Cursors.Default
        MsgBox(Translate("Message.Database.Import", "The import process completed successfully.", False), MsgBoxStyle.OkOnly, Translate("Title.Complete", "Complete", False))
        Me.Close()

        Exit Sub
PROC_ERR:
        mdiMain.Cursor = Cursors.Default
        LogError("frmDatabaseImport.mnuSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        On Error GoTo PROC_ERR

        LocalRep.Database.DeleteFiles(_ZipList)

        _Halt = False
        Me.Close()

        Exit Sub
PROC_ERR:
        LogError("frmDatabaseImport.butClose.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadData()
        On Error GoTo PROC_ERR
        Dim FilePath As String
        Dim DataPath As String
        Dim Item As String
        Dim ImportNames As New Collection
        Dim Count As Integer

        Dim Dialog As New OpenFileDialog
        Dialog.InitialDirectory = LocalRep.DataFolder & "\import"
        Dialog.Filter = "Data Files (*.ncd)|*.ncd"
        Dialog.ShowDialog(mdiMain)
        FilePath = Dialog.FileName.ToString()
        ' Cancelling the dialog leaves FileName empty, so nothing is extracted.
        If FilePath.Length = 0 Then Exit Sub

        mdiMain.Cursor = Cursors.WaitCursor
        DataPath = LocalRep.DataFolder & "\database\data"

        _ZipList = LocalRep.Database.DeCompressFiles(FilePath, DataPath)
        For Each Item In _ZipList
            ' Each path is turned into a Transfers key by stripping the data folder prefix, so
            ' "<DataFolder>\database\data\x" becomes "x". Files without a matching entry are
            ' skipped. The ExportName is both the value and the key, so a repeated name makes Add
            ' raise and go to PROC_ERR.
            If Transfers(Item.Replace(DataPath & "\", "")) Then ImportNames.Add(Transfers.Item(Item.Replace(DataPath & "\", "")).ExportName, Transfers.Item(Item.Replace(DataPath & "\", "")).ExportName)
        Next

        lbSettings.DataSource = Transfers.DataTable(ImportNames)
        lbSettings.ValueMember = "ExportName"
        lbSettings.DisplayMember = "ExportTrans"

        ' Each row's initial check state comes from its transfer's ImportDefault.
        For Count = 0 To lbSettings.Items.Count - 1
            lbSettings.SetItemChecked(Count, Transfers.Item(lbSettings.Items(Count).Item("ExportName")).ImportDefault)
        Next

        mdiMain.Cursor = Cursors.Default

        Exit Sub
PROC_ERR:
        mdiMain.Cursor = Cursors.Default
        LogError("frmDatabaseImport.LoadData Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class

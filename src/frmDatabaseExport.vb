''' <summary>
''' Export form that lists every transfer definition as a checkbox, ticking those marked
''' ExportDefault. On Save it asks for a target .ncd file, exports each ticked set through
''' ActiveRep.Database.Export, and gathers the files that exist. It then compresses them into the
''' chosen file with LocalRep.Database.CompressFiles, reports success and closes. While _Halt is
''' True, closing is cancelled. Errors in each handler are logged with the failing line from
''' Err.Erl.
''' </summary>
Friend Class frmDatabaseExport
    ''' <summary>
    ''' While True, FormClosing cancels the close; both buttons reset it before any close they
    ''' cause.
    ''' </summary>
    Private _Halt As Boolean = False

    Private Sub frmDatabaseExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        EnableForm(Me, "")
        TranslateForm(Me)

        LoadData()
        Exit Sub

ErrorHandler:
        LogError("frmDatabaseExport.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmDatabaseExport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo ErrorHandler

        If _Halt = True Then
            e.Cancel = True
        Else
            ' The form is disposed on close, so it cannot be shown again.
            Dispose()
        End If
        Exit Sub

ErrorHandler:
        LogError("frmDatabaseExport.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click
        On Error GoTo ErrorHandler
        Dim FileNameText As String

        _Halt = False

        Dim fDialog As New SaveFileDialog
        fDialog.InitialDirectory = LocalRep.DataFolder & "\export"
        fDialog.Filter = "Data Files (*.ncd)|*.ncd"
        fDialog.ShowDialog(mdiMain)
        FileNameText = fDialog.FileName.ToString
        fDialog.Dispose()

        ' A cancelled dialog leaves FileName empty, so nothing is exported.
        If FileNameText.Length = 0 Then Exit Sub

        Dim DBFiles As New List(Of String)

        mdiMain.Cursor = Cursors.WaitCursor

        Dim X As Integer
        Dim FileName As String
        For X = 0 To lbSettings.CheckedItems.Count - 1
            ' This is the default Contains property, skipping any checked name not in Transfers.
            If Transfer.Transfers(lbSettings.CheckedItems.Item(X).Item("ExportName")) = True Then
                FileName = ActiveRep.Database.Export(lbSettings.CheckedItems.Item(X).Item("ExportName"))
                ' Sets whose export produced no file are left out of the archive.
                If System.IO.File.Exists(FileName) Then DBFiles.Add(FileName)
            End If
        Next X

        ' On failure the cursor is restored and the form stays open, with no success message.
        If Not LocalRep.Database.CompressFiles(FileNameText, DBFiles, True, False) Then mdiMain.Cursor = Cursors.Default : Exit Sub

        mdiMain.Cursor = Cursors.Default

        MsgBox(Translate("Message.Database.Export", "The export process completed successfully.", False), MsgBoxStyle.OkOnly, Translate("Title.Complete", "Complete", False))
        Me.Close()

        Exit Sub

ErrorHandler:
        ' Restores the cursor so an error does not leave the wait cursor showing.
        mdiMain.Cursor = Cursors.Default
        LogError("frmDatabaseExport.mnuSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        On Error GoTo ErrorHandler

        _Halt = False

        Me.Close()

        Exit Sub

ErrorHandler:
        LogError("frmDatabaseExport.butClose.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadData()
        On Error GoTo ErrorHandler

        ' Each list item is a DataRowView, which lets Item("ExportName") be read from it below.
        lbSettings.DataSource = Transfer.Transfers.DataTable
        lbSettings.ValueMember = "ExportName"
        lbSettings.DisplayMember = "ExportTrans"

        Dim x As Integer
        ' With the shown definitions, Catalogs, Rations, Mixes and Feeds start ticked while
        ' Samples, Clients and Mills do not.
        For x = 0 To lbSettings.Items.Count - 1
            lbSettings.SetItemChecked(x, Transfer.Transfers.Item(lbSettings.Items(x).Item("ExportName")).ExportDefault)
        Next x

        Exit Sub

ErrorHandler:
        LogError("frmDatabaseExport.LoadData Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
End Class

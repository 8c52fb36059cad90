' Lets the user choose columns of the first AppSetup row and write them to a file as one
' "name=value" line per column. On load, LoadData fills the checklist with AppSetup column names
' and proposes a default path. The export button only replaces that path through a save dialog.
' Save re-reads AppSetup, writes the checked columns and closes the form. Each handler sends
' errors to Logging.LogError instead of raising them.
Imports System.IO
Imports System.Text

Friend Class frmSettingsExport

    Private Sub frmSettingsExport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        On Error GoTo HandleError

        Authorization.EnableForm(Me, "")
        Translation.TranslateForm(Me)

        LoadData()

        Exit Sub
HandleError:
        Logging.LogError("frmSettingsExport.Load Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub frmSettingsExport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo HandleError

        Dispose()

        Exit Sub
HandleError:
        Logging.LogError("frmSettingsExport.FormClosing Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub butExportFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butExportFile.Click
        On Error GoTo HandleError

        Dim fdFile As New SaveFileDialog

        fdFile.InitialDirectory = Repository.LocalRep.DataFolder
        fdFile.Filter = "Settings Files (*.ncs)|*.ncs"
        ' The dialog is owned by the main MDI form; on Cancel the existing path is kept.
        If fdFile.ShowDialog(My.Forms.mdiMain) = DialogResult.OK Then
            txtExportFile.Text = fdFile.FileName.ToString
        End If

        Exit Sub
HandleError:
        Logging.LogError("frmSettingsExport.butExportFile.Click Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub butSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butSave.Click
        On Error GoTo HandleError
        Dim dvAppSetup As DataView
        Dim drvAppSetup As DataRowView
        Dim swExport As StreamWriter
        Dim csListBoxItem As String

        ' A blank or whitespace-only path does nothing and leaves the form open.
        If txtExportFile.Text.ToString.Trim.Length > 0 Then
            dvAppSetup = Repository.LocalRep.Database.DataView("SELECT * FROM AppSetup")
            ' With no AppSetup rows no file is written, but the form still closes below.
            If dvAppSetup.Count > 0 Then
                drvAppSetup = dvAppSetup(0)
                ' False overwrites any existing file rather than appending; Encoding.Default is
                ' the system's ANSI code page.
                swExport = New StreamWriter(txtExportFile.Text, False, Encoding.Default)
                ' Unchecked names are skipped, and lines follow the list order, which is the
                ' table's column order.
                For Each csListBoxItem In lbSettings.CheckedItems
                    ' Each item text is a column name, so it indexes the row directly; a checked
                    ' column Foo holding 5 writes "Foo=5".
                    swExport.WriteLine(csListBoxItem & "=" & drvAppSetup.Item(csListBoxItem))
                Next
                swExport.Close()
                swExport.Dispose()
                swExport = Nothing
            End If
            dvAppSetup.Dispose()
            dvAppSetup = Nothing

            Me.Close()
        End If

        Exit Sub
HandleError:
        Logging.LogError("frmSettingsExport.mnuSave.Click Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    End Sub

    Private Sub butClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butClose.Click
        On Error GoTo HandleError

        Close()

        Exit Sub
HandleError:
        Logging.LogError("frmSettingsExport.butClose.Click Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    End Sub
    Private Sub LoadData()
        On Error GoTo HandleError
        Dim dvAppSetup As DataView
        Dim mycolumn As DataColumn

        lbSettings.Items.Clear()
        dvAppSetup = Repository.LocalRep.Database.DataView("SELECT * FROM AppSetup")
        If dvAppSetup.Count > 0 Then
            For Each mycolumn In dvAppSetup.Table.Columns
                ' Names are lowercased first, so the six excluded columns are skipped whatever
                ' their casing.
                If mycolumn.ColumnName.ToString.ToLower <> "logts" And mycolumn.ColumnName.ToString.ToLower <> "appid" And mycolumn.ColumnName.ToString.ToLower <> "installdate" And mycolumn.ColumnName.ToString.ToLower <> "installversion" And mycolumn.ColumnName.ToString.ToLower <> "licensetype" And mycolumn.ColumnName.ToString.ToLower <> "reqlogin" Then
                    ' True adds each name already checked, so by default every listed column is
                    ' exported.
                    lbSettings.Items.Add(mycolumn.ColumnName.ToString, True)
                End If
            Next
        End If
        dvAppSetup.Dispose()
        dvAppSetup = Nothing

        txtExportFile.Text = Repository.LocalRep.DataFolder & "\export\nittanycow.ncs"

        Exit Sub
HandleError:
        Logging.LogError("frmSettingsExport.LoadData Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    End Sub
End Class

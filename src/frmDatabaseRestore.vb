''' <summary>
''' Lists the "*.ncb" backup files in the folder given to the constructor and hands back the one the
''' user picks through SelFile. LoadData fills the list when the form loads. The select button
''' strips any date suffix from the chosen entry and joins the folder and the file name, while the
''' close button clears SelFile. Both buttons set _Halt before closing, and FormClosing reads it to
''' decide whether to cancel the close or dispose the form.
''' </summary>
Friend Class frmDatabaseRestore
    Private _Path As String
    ''' <summary>
    ''' While true, FormClosing cancels every close, including one from the window's close box,
    ''' until a button clears it.
    ''' </summary>
    Private _Halt As Boolean = False
    ''' <summary>
    ''' Full path of the chosen backup, or empty after the close button.
    ''' </summary>
    Friend SelFile As String = ""

    Sub New(ByVal BackupPath As String)
        MyBase.New()
        _Path = BackupPath

        InitializeComponent()
    End Sub

    Private Sub frmDatabaseRestore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        Authorization.EnableForm(Me, "")
        Translation.TranslateForm(Me)

        LoadData()
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseRestore.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmDatabaseRestore_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo ErrorHandler

        If _Halt Then
            e.Cancel = True
        Else
            ' Reached on every close that is not halted, so the form is disposed as soon as it
            ' closes.
            Me.Dispose()
        End If
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseRestore.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSave.Click
        On Error GoTo ErrorHandler

        If lbSettings.SelectedItem Is Nothing Then
            ' Keeps the dialog open with nothing selected: FormClosing cancels while _Halt is set.
            _Halt = True
        Else
            ' Each entry is the file name plus an optional " (date)" suffix, so the text
            ' before the last " (" of an entry ending in ")" is the file name.
            Dim sel As String = lbSettings.SelectedItem.ToString
            If sel.EndsWith(")") AndAlso sel.LastIndexOf(" (") >= 0 Then sel = sel.Substring(0, sel.LastIndexOf(" ("))
            ' For example, folder "C:\Backups" and entry "a.ncb (7/3/2021)" give
            ' "C:\Backups\a.ncb".
            SelFile = _Path & "\" & sel
            _Halt = False
            Me.Close()
        End If
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseRestore.mnuSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClose.Click
        On Error GoTo ErrorHandler

        ' Clearing _Halt lets FormClosing allow the close, and clearing SelFile leaves no
        ' selection.
        _Halt = False
        SelFile = ""
        Me.Close()
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseRestore.butClose.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadData()
        On Error GoTo ErrorHandler

        ' Only the top folder is searched, not its subfolders.
        Dim Files() As String = IO.Directory.GetFiles(_Path, "*.ncb")
        For Each s As String In Files
            Dim f As New System.IO.FileInfo(s)

            Dim d As Integer ' Day
            Dim m As Integer ' Month
            Dim y As Integer ' Year
            Dim n As Integer
            Dim t As Integer
            ' Mid is 1-based: characters 1-4 are the year, 5-6 the month, 7-8 the day, and 10-13
            ' are two more numbers. A non-digit there leaves the date off that entry.
            Dim ok As Boolean = Integer.TryParse(Mid(f.Name, 5, 2), m) AndAlso _
                Integer.TryParse(Mid(f.Name, 7, 2), d) AndAlso _
                Integer.TryParse(Mid(f.Name, 1, 4), y) AndAlso _
                Integer.TryParse(Mid(f.Name, 10, 2), n) AndAlso _
                Integer.TryParse(Mid(f.Name, 12, 2), t)

            ' The tokens of the culture's short date pattern are replaced with the parsed numbers.
            ' Longer tokens go first, so "MM" is used up before "M". For example, "dd/MM/yyyy"
            ' becomes "DD/MM/YYYY", and with d=7, m=3, y=2021 it gives "7/3/2021".
            Dim tempDate As String = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
            tempDate = tempDate.ToUpper.Replace("MM", m.ToString)
            tempDate = tempDate.ToUpper.Replace("DD", d.ToString)
            tempDate = tempDate.ToUpper.Replace("YYYY", y.ToString)
            tempDate = tempDate.ToUpper.Replace("M", m.ToString)
            tempDate = tempDate.ToUpper.Replace("D", d.ToString)
            tempDate = tempDate.ToUpper.Replace("YY", y.ToString)

            Dim tempName As String = f.Name
            ' IsDate checks the built text under the current culture, so a value such as month 13
            ' leaves the date off.
            If ok AndAlso IsDate(tempDate) Then tempName += " (" & tempDate & ")"
            lbSettings.Items.Add(tempName)
        Next
        Exit Sub
ErrorHandler:
        Logging.LogError("frmDatabaseRestore.LoadData Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class

''' <summary>
''' A Windows form for editing one row of AppTranslations: a key or English text in the left box,
''' and its translation into the language of the selected tab in the right box. Load builds one tab
''' per language definition and selects the current language. It then binds both boxes to the row
''' whose TransID is SelTransID, or to a new blank row when that is 0. Saving inserts or updates
''' through SQL and appends a line to translate.txt. Leaving a tab saves pending edits, and entering
''' one rebinds to that language's column. HasChanged records edits in either box, and FormClosing
''' uses it to decide whether to ask about saving.
''' </summary>
Friend Class frmTranslation
    Private dbBind As intDataBind
    ''' <summary>
    ''' Zero means the row does not exist yet; the first save inserts it and stores the new ID here
    ''' so later saves update it.
    ''' </summary>
    Private SelTransID As Integer = 0
    Private HasChanged As Boolean = False

    Friend Sub New(ByVal TransID As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        SelTransID = TransID
    End Sub

    ' Form Events
    Private Sub frmTranslation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        Authorization.EnableForm(Me, "")

        Translation.TranslateForm(Me)

        ' The tabs must exist before LoadTranslation, because it reads the selected tab's name to
        ' choose columns.
        LoadLanguages()
        LoadTranslation()

        ' Binding in LoadTranslation can raise TextChanged, so the flag is reset here or an
        ' unedited form would still prompt on closing.
        HasChanged = False

        Exit Sub
ErrorHandler:
        LogError("frmTranslation.Load Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub
    Private Sub frmTranslation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo ErrorHandler
        If HasChanged And butSave.Enabled Then
            Select Case MsgBox(Translate("Error.SaveChanges", "", False), MsgBoxStyle.YesNoCancel, Translate("Title.SaveChanges", "", False))
                Case MsgBoxResult.Yes
                    butSave_Click(sender, Nothing)
                    ' butSave_Click clears HasChanged only when it runs to its end, so a save that
                    ' fails and is logged leaves the flag set, and closing is cancelled to keep
                    ' the edits.
                    If HasChanged Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' The binding is released only on a real close, after any prompt has been passed.
        If dbBind IsNot Nothing Then
            dbBind.Dispose()
            dbBind = Nothing
        End If

        Me.Dispose()

        Exit Sub
ErrorHandler:
        LogError("frmTranslation.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub tabTrans_Deselecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tabTrans.Deselecting
        On Error GoTo ErrorHandler
        ' Auto Save
        If tabTrans.SelectedTab IsNot Nothing And HasChanged Then
            ' The sender here is the tab control, not butSave, so this save does not close the
            ' form.
            butSave_Click(sender, Nothing)
        End If
        Exit Sub
ErrorHandler:
        LogError("frmTranslation.tabTrans.Deselecting Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub tabTrans_Selecting(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabTrans.Selecting
        On Error GoTo ErrorHandler
        If tabTrans.TabCount > 1 Then
            ' Rebinds the boxes to the column of the newly chosen tab; the reset below drops
            ' TextChanged raised by that rebinding.
            LoadTranslation()
            HasChanged = False
        End If
        Exit Sub
ErrorHandler:
        LogError("frmTranslation.tabTrans.Selecting Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub txtTranslation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTranslation.TextChanged, txtEnglish.TextChanged
        On Error Resume Next
        ' Both text boxes share this handler, so an edit in either one counts.
        HasChanged = True

    End Sub

    ' Action Buttons
    Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click
        On Error GoTo ErrorHandler
        ' Save Translation and Close Form
        Dim conDW As System.IO.StreamWriter
        ' Uses the active repository when there is one, otherwise the local one; LoadTranslation
        ' picks the same way.
        Dim CurRep As RepositoryObj = IIf(ActiveRep IsNot Nothing, ActiveRep, LocalRep)

        If SelTransID = 0 Then
            ' On the English tab, the left box is the TransRef key and the right box goes to
            ' TransEnglish, built as "Trans" plus the tab name; a tab named French would write
            ' TransFrench instead.
            If tabTrans.SelectedTab.Name.ToString.ToLower = "english" Then
                CurRep.Database.Execute( _
                                            "INSERT INTO AppTranslations (TransRef,Trans" & tabTrans.SelectedTab.Name & _
                                            ") VALUES ('" & txtEnglish.Text.Replace("'", "''") & "','" & txtTranslation.Text.Replace("'", "''") & "')")
            Else
                ' On other tabs the left box fills TransEnglish and TransRef is stored empty.
                CurRep.Database.Execute( _
                                            "INSERT INTO AppTranslations (TransRef,TransEnglish,Trans" & tabTrans.SelectedTab.Name & _
                                            ") VALUES ('','" & txtEnglish.Text.Replace("'", "''") & "','" & txtTranslation.Text.Replace("'", "''") & "')")
            End If
            ' This reads back the new ID by the translation just saved, newest first, so later
            ' saves update this row instead of inserting another.
            SelTransID = CurRep.Database.DataValue("SELECT TransID FROM AppTranslations WHERE Trans" & tabTrans.SelectedTab.Name & "='" & txtTranslation.Text.Replace("'", "''") & "' ORDER BY TransID DESC", Nothing)

        Else
            ' Update
            If tabTrans.SelectedTab.Name.ToString.ToLower = "english" Then
                ' Updates use the same box-to-column mapping as the inserts above, keyed on the
                ' stored ID.
                CurRep.Database.Execute( _
                                          "UPDATE AppTranslations SET TransRef='" & txtEnglish.Text.Replace("'", "''") & _
                                          "',Trans" & tabTrans.SelectedTab.Name & "='" & txtTranslation.Text.Replace("'", "''") & "' " & _
                                          "WHERE TransID=" & SelTransID.ToString)
            Else
                CurRep.Database.Execute( _
                                          "UPDATE AppTranslations SET TransEnglish='" & txtEnglish.Text.Replace("'", "''") & _
                                          "',Trans" & tabTrans.SelectedTab.Name & "='" & txtTranslation.Text.Replace("'", "''") & "' " & _
                                          "WHERE TransID=" & SelTransID.ToString)
            End If
        End If

        ' Also write to file
        conDW = New System.IO.StreamWriter(LocalRep.DataFolder & "\improve\translate.txt", True, System.Text.Encoding.Default)
        ' Opened in append mode with the system default encoding; a line looks like
        ' 12-English-Hello-French-Bonjour.
        conDW.WriteLine(SelTransID.ToString & "-English-" & txtEnglish.Text & "-" & tabTrans.SelectedTab.Name & "-" & txtTranslation.Text)
        conDW.Close()
        conDW.Dispose()
        conDW = Nothing

        HasChanged = False

        ' mark if we need to close
        If sender.name = "butSave" Then
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
        Exit Sub
ErrorHandler:
        LogError("frmTranslation.butSave.Click Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        On Error GoTo ErrorHandler
        ' Ignore tells the caller the form closed without a save, unlike OK after butSave.
        DialogResult = Windows.Forms.DialogResult.Ignore
        Me.Close()
        Exit Sub
ErrorHandler:
        LogError("frmTranslation.butClose.Click Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    ' Methods

    Private Sub LoadLanguages()
        On Error GoTo ErrorHandler
        Dim ldTemp As iLanguageDef
        ' Load from defs
        tabTrans.TabPages.Clear()
        For Each ldTemp In New LanguageDefs
            tabTrans.TabPages.Add(ldTemp.LanguageName, ldTemp.LanguageTrans)
            ' The page Name is set to the language name because save and load build column names
            ' and the English check from it.
            tabTrans.TabPages.Item(tabTrans.TabCount - 1).Name = ldTemp.LanguageName
            ' Selects the tab for the current language, so editing starts in that language.
            If LanguageName = ldTemp.LanguageName Then
                tabTrans.SelectedIndex = tabTrans.TabCount - 1
            End If
        Next
        Exit Sub
ErrorHandler:
        LogError("frmTranslation.LoadLanguages Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
    Private Sub LoadTranslation()
        On Error GoTo ErrorHandler
        Dim CurRep As RepositoryObj = IIf(ActiveRep IsNot Nothing, ActiveRep, LocalRep)

        ' The old binding is kept until the boxes are unbound from it, then disposed.
        Dim oldBind As intDataBind = dbBind
        dbBind = CurRep.Database.DataBind("SELECT * FROM AppTranslations WHERE TransID = " & SelTransID.ToString)
        If SelTransID = 0 Then
            ' When no row matches, AddNew gives Item(0) a blank row that the boxes can bind to.
            dbBind.DataView.AddNew()
        End If
        txtEnglish.DataBindings.Clear()
        txtTranslation.DataBindings.Clear()
        If oldBind IsNot Nothing Then
            oldBind.Dispose()
        End If
        ' Uses the same mapping as butSave_Click: on the English tab the left box shows TransRef,
        ' labelled Reference.
        If tabTrans.SelectedTab.Name.ToString.ToLower = "english" Then
            lblEnglish.Text = "Reference"
            txtEnglish.DataBindings.Add("Text", dbBind.DataView.Item(0), "TransRef")
            txtTranslation.DataBindings.Add("Text", dbBind.DataView.Item(0), "Trans" & tabTrans.SelectedTab.Name)
        Else
            ' Other tabs show TransEnglish, with a translated label.
            lblEnglish.Text = Translate("English", "English", True)
            txtEnglish.DataBindings.Add("Text", dbBind.DataView.Item(0), "TransEnglish")
            txtTranslation.DataBindings.Add("Text", dbBind.DataView.Item(0), "Trans" & tabTrans.SelectedTab.Name)
        End If

        Exit Sub
ErrorHandler:
        LogError("frmTranslation.LoadTranslation Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

End Class

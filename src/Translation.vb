' Looks up display text in the AppTranslations table of the active repository and applies it to
' Windows Forms forms and all their nested controls. TranslateForm starts at a form and
' TranslateControl walks menus, tool strips, tabs, split panels, grid columns and child controls
' recursively. Each element's Tag is the lookup key and its current text the fallback. Translate
' tries looser and looser queries and may open a translation dialog, capped per session by a
' counter. It then falls back to English or the original text and fills in $NAME$ placeholders.
Imports System.Windows.Forms.Form
Imports System.Windows.Forms.Control
Imports System.Windows.Forms.ListView
Imports System.Data.OleDb
Imports System.Data
Imports System

Module Translation

    ''' <summary>
    ''' At most this many translation dialogs open per run; TransCount counts the ones already
    ''' shown.
    ''' </summary>
    Private TransMax As Integer = 10
    Private TransCount As Integer = 0

    Friend Languages As New LanguageDefs()

    Friend Sub TranslateForm(ByRef FormObj As Form)

        On Error GoTo ErrorHandler

        FormObj.Text = Translate(IIf(FormObj.Tag IsNot Nothing, FormObj.Tag, ""), IIf(FormObj.Text IsNot Nothing, FormObj.Text, ""))

        Dim CurrentControl As Control

        If FormObj.Controls.Count > 0 Then

            For Each CurrentControl In FormObj.Controls
                ' Hidden controls are skipped here, and so are their children.
                If CurrentControl.Visible Then TranslateControl(CurrentControl)
            Next

        End If

        Exit Sub

ErrorHandler:
        Logging.LogError("Translation.TranslateForm Line " & Err.Erl, CStr(Err.Number), Err.Description, True)

    End Sub

    Friend Sub TranslateControl(ByRef CtrlObj As Object)

        On Error GoTo ErrorHandler

        If CtrlObj Is Nothing Then Exit Sub

        Dim Item, SubItem, TabPage, Panel1Control, Panel2Control
        Dim Column As DataGridViewColumn
        Dim SubControl As Control

        If TypeOf CtrlObj Is ToolStripContainer Then

            ' The panels carry no text of their own, so each one is passed back in so that its
            ' children are reached.
            TranslateControl(DirectCast(CtrlObj, ToolStripContainer).TopToolStripPanel)
            TranslateControl(DirectCast(CtrlObj, ToolStripContainer).BottomToolStripPanel)
            TranslateControl(DirectCast(CtrlObj, ToolStripContainer).LeftToolStripPanel)
            TranslateControl(DirectCast(CtrlObj, ToolStripContainer).RightToolStripPanel)
            TranslateControl(DirectCast(CtrlObj, ToolStripContainer).ContentPanel)

        ElseIf TypeOf CtrlObj Is MenuStrip Or TypeOf CtrlObj Is ToolStrip Then

            For Each Item In CtrlObj.Items
                TranslateControl(Item)
            Next

        ElseIf TypeOf CtrlObj Is ToolStripMenuItem Or TypeOf CtrlObj Is ToolStripDropDownButton Then

            CtrlObj.Text = Translate(IIf(CtrlObj.Tag IsNot Nothing, CtrlObj.Tag, ""), IIf(CtrlObj.Text IsNot Nothing, CtrlObj.Text, ""))

            ' The tooltip key comes from the Tag with "Action." swapped for "ToolTip.", for
            ' example Action.Save becomes ToolTip.Save, and the current tooltip is the fallback.
            CtrlObj.ToolTipText = Translate(IIf(CtrlObj.Tag IsNot Nothing, ("" & CtrlObj.Tag).ToString.Replace("Action.", "ToolTip."), ""), IIf(CtrlObj.ToolTipText IsNot Nothing, CtrlObj.ToolTipText, ""))

            For Each SubItem In CtrlObj.DropDownItems
                TranslateControl(SubItem)
            Next

        ElseIf TypeOf CtrlObj Is TabControl Then

            ' Tab pages and split-panel children are recursed without a visibility check, so
            ' hidden ones are translated too.
            For Each TabPage In CtrlObj.TabPages
                TranslateControl(TabPage)
            Next

        ElseIf TypeOf CtrlObj Is SplitContainer Then

            For Each Panel1Control In CtrlObj.Panel1.Controls
                TranslateControl(Panel1Control)
            Next

            For Each Panel2Control In CtrlObj.Panel2.Controls
                TranslateControl(Panel2Control)
            Next

        ElseIf TypeOf CtrlObj Is DataGridView Then

            CtrlObj.Text = Translate(IIf(CtrlObj.Tag IsNot Nothing, CtrlObj.Tag, ""), IIf(CtrlObj.Text IsNot Nothing, CtrlObj.Text, ""))

            For Each Column In DirectCast(CtrlObj, DataGridView).Columns
                ' A string Tag on the column is the key; otherwise the key is built from the
                ' header, so a header "Name" looks up Title.Name with "Name" as the fallback.
                If Column.Visible And Column.HeaderText.Length > 0 Then Column.HeaderText = Translate(IIf(Column.Tag IsNot Nothing And TypeOf Column.Tag Is String, Column.Tag, "Title." & Column.HeaderText), Column.HeaderText)
            Next

        Else

            ' Everything else is reached by late binding. An object without Text, Tag or Controls
            ' raises an error here and is skipped silently rather than logged.
            On Error GoTo SkipControl

            CtrlObj.Text = Translate(IIf(CtrlObj.Tag IsNot Nothing, CtrlObj.Tag, ""), IIf(CtrlObj.Text IsNot Nothing, CtrlObj.Text, ""))

            ' These tool strip items have no Controls collection, so the child walk is not tried
            ' for them.
            If Not TypeOf CtrlObj Is ToolStripStatusLabel And _
               Not TypeOf CtrlObj Is ToolStripSeparator And _
               Not TypeOf CtrlObj Is ToolStripButton And _
               Not TypeOf CtrlObj Is ToolStripLabel And _
               Not TypeOf CtrlObj Is ToolStripComboBox And _
               Not TypeOf CtrlObj Is ToolStripTextBox Then

                For Each SubControl In CtrlObj.Controls
                    If SubControl.Visible Then TranslateControl(SubControl)
                Next

            End If

        End If

        Exit Sub

SkipControl:
        Exit Sub

ErrorHandler:
        Logging.LogError("Translation.TranslateControl Line " & Err.Erl, CStr(Err.Number), Err.Description, True)

    End Sub

    Friend Function Translate(Optional ByVal orgRef As String = "", Optional ByVal orgText As String = "", Optional ByVal OverridePrompt As Boolean = False) As String

        On Error GoTo ErrorHandler

        Dim TransID As Integer = 0
        Dim LangText As String = ""
        Dim EngText As String = ""
        Dim LoginID As String
        Dim RepositoryType As String
        Dim LicenseType As String
        Dim ExpireDate As String
        Dim sSQL As String

        If orgText Is Nothing Then orgText = ""
        If orgRef Is Nothing Then orgRef = ""

        ' Because And binds tighter than Or, both key and text must be empty to skip. Text wrapped
        ' in dollar signs is skipped as well, so "$APPNAME$" goes straight to the placeholder step
        ' below, as do "-" and numbers.
        If (orgRef = "-" Or orgText = "-" Or orgRef.ToString.Length = 0 And orgText.ToString.Length = 0 Or (orgText.ToString.Trim.StartsWith("$") And orgText.ToString.Trim.EndsWith("$")) Or IsNumeric(orgText)) Then GoTo NoChange

        ' Uses the active repository's table when one is open, otherwise the local one.
        Dim CurRep As RepositoryObj = IIf(Repository.ActiveRep IsNot Nothing, Repository.ActiveRep, Repository.LocalRep)

        If CurRep IsNot Nothing Then

            'See if we can find this reference
            Dim TransView As DataView
            'Try and find the exact text string first
            sSQL = "SELECT * FROM AppTranslations WHERE TransRef='" & orgRef.ToString.Replace("'", "''") & "'"
            ' With a language set, only rows that have text in that language's column count as
            ' matches.
            If Repository.LanguageName.ToString.Length > 0 Then sSQL &= " AND Trans" & Repository.LanguageName & " IS NOT NULL"
            TransView = CurRep.Database.DataView(sSQL)

            If TransView IsNot Nothing Then
                'If we cannot find the exact start we look for both approaches (trans or eng values)
                If TransView.Count = 0 Then
                    ' Second pass: a match on the key, on the English text, or on text already in
                    ' the target language.
                    sSQL = "SELECT * FROM AppTranslations WHERE (TransRef='" & orgRef.ToString.Replace("'", "''") & "' OR TransEnglish='" & orgText.Replace("'", "''") & "'"
                    If Repository.LanguageName.ToString.Length > 0 Then sSQL &= " OR Trans" & Repository.LanguageName & "='" & orgText.Replace("'", "''") & "'"
                    sSQL &= ")"
                    If Repository.LanguageName.ToString.Length > 0 Then sSQL &= " AND Trans" & Repository.LanguageName & " IS NOT NULL"
                    TransView = CurRep.Database.DataView(sSQL)
                End If
                If TransView.Count = 0 And Not orgRef.Contains("%") Then
                    'Lets try and match just the last parent
                    sSQL = "SELECT * FROM AppTranslations WHERE TransRef LIKE '%." & orgRef.ToString.Replace("'", "''") & "'"
                    If Repository.LanguageName.ToString.Length > 0 Then sSQL &= " AND Trans" & Repository.LanguageName & " IS NOT NULL"
                    TransView = CurRep.Database.DataView(sSQL)
                End If
                ' When several rows match, the first one the query returns is used.
                If TransView.Count > 0 Then
                    TransID = TransView(0).Item("TransID")
                    EngText = TransView(0).Item("TransEnglish").ToString
                    LangText = TransView(0).Item("Trans" & Repository.LanguageName).ToString
                End If
            End If

            If TransView IsNot Nothing Then TransView.Dispose()
            TransView = Nothing

            If LangText.ToString.Trim.Length = 0 Then

                If Repository.LocalRep IsNot Nothing Then

                    Dim PromptUser As Boolean = True

                    If OverridePrompt Then PromptUser = False
                    If Not Repository.Improvement Then PromptUser = False
                    If Not TransCount < TransMax Then PromptUser = False
                    If Repository.LanguageName.ToString.ToLower = "english" Then PromptUser = False
                    ' Prompt only when a row was found, so EngText is set and TransID names the row
                    ' to edit.
                    If orgText.ToString.Trim.Length = 0 Or EngText.ToString.Trim.Length = 0 Then PromptUser = False

                    For Each CurForm As Form In Application.OpenForms
                        ' Never stacks a second translation dialog while one is already open.
                        If CurForm.Name.ToString = "frmTranslation" Then PromptUser = False
                    Next

                    If PromptUser Then

                        Dim NewTranslate As New frmTranslation(TransID)

                        NewTranslate.ShowDialog()
                        NewTranslate.Dispose()
                        ' Counted only after a dialog is actually shown, so suppressed prompts do
                        ' not use up the limit.
                        TransCount += 1

                    End If

                End If

            End If

        End If

NoChange:

        ' Fallback order: the translated text, then the English text from the row, then the text
        ' the caller passed.
        If LangText.ToString.Trim.Length = 0 Then LangText = EngText
        If LangText.ToString.Trim.Length = 0 Then LangText = orgText
        If orgText = "-" Then LangText = ""

        LoginID = ""
        If Authorization.User IsNot Nothing Then LoginID = Authorization.User.LoginUser
        ' The admin and author logins, or having no login at all, are shown as the licensed user
        ' instead.
        If Authorization.License IsNot Nothing AndAlso (LoginID.ToString.Length = 0 Or LoginID = "admin" Or LoginID = "author") Then LoginID = Authorization.License.LicenseUser
        If LoginID.ToString.Length = 0 Then LoginID = "[Not Logged In]"

        LicenseType = ""
        If Authorization.License IsNot Nothing Then LicenseType = Authorization.License.LicenseType

        ExpireDate = ""
        If Authorization.License IsNot Nothing Then ExpireDate = Authorization.License.LicenseExpire

        RepositoryType = "Local"
        If Repository.LocalRep IsNot Nothing Then
            If Repository.Connection = eConnectMode.Network Then
                RepositoryType = "Network"
            Else
                RepositoryType = "Local"
            End If
        End If

        'Apply Values - Global
        LangText = LangText.Replace("$APPNAME$", Application.ProductName)
        LangText = LangText.Replace("$APPVERSION$", Application.ProductVersion)
        LangText = LangText.Replace("$LICENSETYPE$", LicenseType)
        LangText = LangText.Replace("$LICENSEEXPIRE$", ExpireDate)
        LangText = LangText.Replace("$APPUSER$", LoginID)
        LangText = LangText.Replace("$CONNECTION$", RepositoryType)
        If Repository.LocalRep IsNot Nothing Then LangText = LangText.Replace("$LOCDATADIR$", Repository.LocalRep.DataFolder)
        If Repository.ActiveRep IsNot Nothing Then LangText = LangText.Replace("$APPDATADIR$", Repository.ActiveRep.DataFolder)
        LangText = LangText.Replace("$SUPPORTEMAIL$", "help@helpdesk.example")

        LangText = LangText.Replace("$NEWLINE$", ControlChars.NewLine)

        Return LangText

ErrorHandler:
        Logging.LogError("Translation.Translate Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
        ' After an error the result is whatever was found so far or the caller's text, with no
        ' placeholder filling.
        If LangText.ToString.Length = 0 Then LangText = orgText

        Return LangText

    End Function

End Module

''' <summary>
''' Dialog for choosing an existing ration catalog or creating a new one, and for entering a ration
''' name that must be unique within that catalog. The constructor stores a preselected catalog and
''' ration name. Load fills the catalog combo and the name box from these values. OK validates the
''' input, may insert a catalog row and raise CatalogChanged, then checks the ration name before
''' closing with DialogResult.OK. Callers read CatalogID and RationName once the dialog returns.
''' </summary>
Friend Class frmRationSelect

  ''' <summary>
  ''' Raised only from butOk_Click, after a new catalog row has been inserted and Catalogs
  ''' refreshed.
  ''' </summary>
  Public Event CatalogChanged()

  ''' <summary>
  ''' A value of 0 means no catalog is chosen; Cancel and a failed name check both set it back to 0.
  ''' </summary>
  Private SelCatID As Integer = 0
  Private SelCatName As String = ""
  Private SelRatName As String = ""

  Friend Sub New(Optional ByVal CatalogID As Integer = 0, _
    Optional ByVal CatalogName As String = "", Optional ByVal RationName As String = "")
    On Error GoTo ErrorHandler

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    SelCatID = CatalogID
    SelCatName = CatalogName
    SelRatName = RationName

    Exit Sub
' On any failure the error is logged with the failing line and the constructor returns, so the
' fields may keep their defaults.
ErrorHandler:
    Call LogError("frmRationSelect.New" & " Line " & Err.Erl, Err.Number, Err.Description, True)
  End Sub

  Friend ReadOnly Property CatalogID() As Integer
    Get
      Return SelCatID
    End Get
  End Property
  Friend ReadOnly Property RationName() As String
    Get
      Return SelRatName
    End Get
  End Property

  Private Sub frmRationSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    On Error GoTo ErrorHandler

    ' Set text values to current language.
    EnableForm(Me, "")
    TranslateForm(Me)

    ' Load catalog data.
    Call LoadCatalogs()
    ' Filled after LoadCatalogs so the preset name appears whichever catalog ends up selected.
    txtRationName.Text = SelRatName

    Exit Sub
ErrorHandler:
    Call LogError("frmRationSelect.Load" & " Line " & Err.Erl, Err.Number, Err.Description, True)
  End Sub

  Private Sub ddCatalog_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ddCatalog.SelectedIndexChanged
    On Error GoTo ErrorHandler

    ' Enable/Disable the catalog name/comment txtboxes.
    If ddCatalog.SelectedIndex = 0 Then
      txtCatalogName.Enabled = True
      txtCatalogComment.Enabled = True
    Else
      txtCatalogName.Enabled = False
      txtCatalogComment.Enabled = False
    End If

    Exit Sub
ErrorHandler:
    Call LogError("frmRationSelect.ddCatalog.SelectedIndexChanged" & " Line " & Err.Erl, Err.Number, Err.Description, True)
  End Sub

  Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click
    On Error GoTo ErrorHandler

    If txtRationName.Text.Length = 0 Then
      MsgBox(Translate("Error.Info.Missing", "", False), MsgBoxStyle.Exclamation, Translate("Title.Invalid", "", False))
      Exit Sub
    End If

    ' Get selected catalog id
    If ddCatalog.SelectedIndex = 0 Then
      If txtCatalogName.Text.Length = 0 Then
        MsgBox(Translate("Error.Info.Missing", "", False), MsgBoxStyle.Exclamation, Translate("Title.Invalid", "", False))
        Exit Sub
      End If
      ' Catalog names must be unique, because the new ID is looked up by name right after the
      ' insert.
      If ActiveRep.Database.DataView("SELECT * FROM RatCatalogs WHERE CatalogName='" & txtCatalogName.Text.ToString.Replace("'", "''") & "'").Count > 0 Then
        MsgBox(Translate("Error.CatalogName.Unique", "", False), MsgBoxStyle.OkOnly, Translate("Title.Invalid", "", False))
        Exit Sub
      End If
      ActiveRep.Database.Execute("INSERT INTO RatCatalogs (LogUser,CatalogName,CatalogComment) VALUES ('" & User.LoginUser.ToString.Replace("'", "''") & _
       "','" & txtCatalogName.Text.ToString.Replace("'", "''") & _
       "','" & txtCatalogComment.Text.ToString.Replace("'", "''") & "')")
      ' The new ID is read back by catalog name, which works only because of the uniqueness check
      ' above.
      SelCatID = CInt(ActiveRep.Database.DataValue("SELECT CatalogID FROM RatCatalogs WHERE CatalogName='" & txtCatalogName.Text.ToString.Replace("'", "''") & "'", 0))
      SelCatName = txtCatalogName.Text

      ' Users other than admin and author get a link row so the new catalog is enabled for them
      ' but not set as their default.
      If User.LoginUser <> "admin" And User.LoginUser <> "author" Then
        ActiveRep.Database.Execute("INSERT INTO RatCatalogsUsers (CatalogID,UserName,IsEnabled,IsDefault) VALUES (" & SelCatID & _
            ",'" & User.LoginUser.ToString.Replace("'", "''") & "',1,0)")
      End If

      ' Update the catalogs.
      Catalogs.Update("", eLoginLevel.User)

      ' Raise an event indicating that the catalog has changed.
      RaiseEvent CatalogChanged()

    Else
      SelCatID = CInt(ddCatalog.SelectedValue)
      SelCatName = ddCatalog.GetItemText(ddCatalog.SelectedItem)
    End If

    SelRatName = txtRationName.Text
    ' Ration names must be unique only within one catalog: the same name is accepted under a
    ' different CatalogID.
    If ActiveRep.Database.DataView("SELECT * FROM RatRations WHERE CatalogID=" & SelCatID.ToString & " AND RationName='" & SelRatName.Replace("'", "''") & "'").Count > 0 Then
      ' Clearing the selection makes CatalogID read 0 while the dialog stays open for a corrected
      ' name.
      SelCatID = 0
      SelCatName = ""
      MsgBox(Translate("Error.RationName.Unique", "", False), MsgBoxStyle.OkOnly, Translate("Title.Invalid", "", False))
      Exit Sub
    End If

    Me.DialogResult = Windows.Forms.DialogResult.OK
    Me.Close()
    Exit Sub
ErrorHandler:
    Call LogError("frmRationSelect.butOk.Click" & " Line " & Err.Erl, Err.Number, Err.Description, False)
  End Sub

  Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
    On Error GoTo ErrorHandler

    ' Cancel clears the catalog, so a caller reading CatalogID gets 0; the ration name is left as
    ' it was.
    SelCatID = 0
    SelCatName = ""
    Me.DialogResult = DialogResult.Cancel
    Me.Close()

    Exit Sub
ErrorHandler:
    Call LogError("frmRationSelect.butClose.Click" & " Line " & Err.Erl, Err.Number, Err.Description, False)
  End Sub

  Private Sub LoadCatalogs()
    On Error GoTo ErrorHandler

    ' Load catalog combobox.
    ddCatalog.DataSource = Catalogs.DataTable(True, False, True)
    ddCatalog.DisplayMember = "CatalogName"
    ddCatalog.ValueMember = "CatalogID"

    ' Select the default catalog.
    If SelCatID > 0 Then
      ddCatalog.SelectedValue = SelCatID
    End If

    ' Select the first item
    If ddCatalog.SelectedIndex < 0 Then
      If ddCatalog.Items.Count > 1 Then
        ddCatalog.SelectedIndex = 1
      Else
        ddCatalog.SelectedIndex = 0
      End If
    End If

    Exit Sub
ErrorHandler:
    Call LogError("frmRationSelect.LoadCatalogs" & " Line " & Err.Erl, Err.Number, Err.Description, True)
  End Sub
End Class

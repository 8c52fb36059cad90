''' <summary>
''' Dialog that lets the user pick an existing catalog from a drop-down or create a new one, then
''' returns the chosen ID through CatalogID. The constructor stores a preselected ID, Load fills the
''' list and applies that selection, and the OK handler either reads the selected row or inserts a
''' new catalog and looks up its ID. The drop-down entry at index 0 is treated as "new catalog": it
''' enables the name and comment boxes, and OK on it requires a name.
''' </summary>
Friend Class frmCatalogSelect
    Public Event CatalogChanged()

    ''' <summary>
    ''' Zero means no catalog chosen; set by the constructor and OK, and reset to zero by Close.
    ''' </summary>
    Private SelCatID As Integer = 0
    Private SelCatName As String = ""

    Friend Sub New(Optional ByVal CatalogID As Integer = 0, Optional ByVal CatalogName As String = "")
        On Error GoTo ErrorCatch

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SelCatID = CatalogID
        SelCatName = CatalogName

        Exit Sub
ErrorCatch:
        LogError("frmCatalogSelect.New Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' Read by the caller after the dialog closes; it is zero after Close.
    ''' </summary>
    Friend ReadOnly Property CatalogID As Integer
        Get
            Return SelCatID
        End Get
    End Property

    Private Sub frmCatalogSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorCatch

        Authorization.EnableForm(Me, "")
        Translation.TranslateForm(Me)

        ' Runs after translation, and after the constructor has stored SelCatID, so the
        ' preselection can be applied.
        LoadCatalogs()

        Exit Sub
ErrorCatch:
        LogError("frmCatalogSelect.Load Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub frmCatalogSelect_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorCatch

        'determine if no catalog was chosen or named
        If Me.DialogResult = Windows.Forms.DialogResult.OK And ddCatalog.SelectedIndex = 0 And txtCatalogName.Text.Length = 0 Then
            ' Keeps the form open when it is closing with OK but index 0 is selected and no name
            ' was typed.
            e.Cancel = True
        End If

        Exit Sub
ErrorCatch:
        LogError("frmCatalogSelect.FormClosing Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub ddCatalog_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddCatalog.SelectedIndexChanged
        On Error GoTo ErrorCatch

        ' Only index 0 allows typing a name and comment; any real catalog disables both boxes.
        If Me.ddCatalog.SelectedIndex = 0 Then
            Me.txtCatalogName.Enabled = True
            Me.txtCatalogComment.Enabled = True
        Else
            Me.txtCatalogName.Enabled = False
            Me.txtCatalogComment.Enabled = False
        End If

        Exit Sub
ErrorCatch:
        LogError("frmCatalogSelect.ddCatalog.SelectedIndexChanged Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub butOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butOk.Click
        On Error GoTo ErrorCatch

        If Me.ddCatalog.SelectedIndex = 0 Then

            'check for valid name
            If Me.txtCatalogName.Text.Length = 0 Then
                GoTo InfoMissing
            End If

            'check for unique name
            If Repository.ActiveRep.Database.DataView("SELECT * FROM RatCatalogs WHERE CatalogName='" + Me.txtCatalogName.Text.ToString.Replace("'", "''") + "'").Count > 0 Then
                MsgBox(Translate("Error.CatalogName.Unique", "", False), MsgBoxStyle.OkOnly, Translate("Title.Invalid", "", False))
                Exit Sub
            End If

            'Add to new catalog to the database
            Repository.ActiveRep.Database.Execute("INSERT INTO RatCatalogs (LogUser,CatalogName,CatalogComment) VALUES ('" + Authorization.User.LoginUser.ToString.Replace("'", "''") + "','" _
                                                  + Me.txtCatalogName.Text.ToString.Replace("'", "''") + "','" + Me.txtCatalogComment.Text.ToString.Replace("'", "''") + "')")
            ' The new row's ID is found by name, which the uniqueness check above makes
            ' unambiguous; zero is the fallback when no row comes back.
            SelCatID = CInt(Repository.ActiveRep.Database.DataValue("SELECT CatalogID FROM RatCatalogs WHERE CatalogName='" + Me.txtCatalogName.Text.ToString.Replace("'", "''") + "'", 0))
            SelCatName = Me.txtCatalogName.Text

            'non-admins need to be assigned to the new catalog
            If Authorization.User.LoginUser <> "admin" And Authorization.User.LoginUser <> "author" Then
                Repository.ActiveRep.Database.Execute("INSERT INTO RatCatalogsUsers (CatalogID,UserName,IsEnabled,IsDefault) VALUES (" & SelCatID & ",'" & Authorization.User.LoginUser.ToString.Replace("'", "''") & "',1,0)")
            End If

            ' The shared catalog list is refreshed before CatalogChanged is raised, so handlers
            ' see the new catalog.
            CatalogObj.Catalogs.Update("", eLoginLevel.User)
            RaiseEvent CatalogChanged()
        Else
            ' SelectedValue comes from the CatalogID column set as ValueMember in LoadCatalogs.
            SelCatID = CInt(Me.ddCatalog.SelectedValue)
            SelCatName = Me.ddCatalog.GetItemText(Me.ddCatalog.SelectedItem)
        End If

        ' Setting DialogResult before Close lets FormClosing see OK and apply its check.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

        Exit Sub
' Reached by GoTo when the new-catalog name is empty; the form stays open.
InfoMissing:
        MsgBox(Translate("Error.Info.Missing", "", False), MsgBoxStyle.Exclamation, Translate("Title.Invalid", "", False))
        Exit Sub
ErrorCatch:
        LogError("frmCatalogSelect.butOk.Click Line " & Err.Erl, Err.Number, Err.Description, False)
    End Sub

    Private Sub butClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClose.Click
        On Error GoTo ErrorCatch

        ' Clears the choice so CatalogID reports zero after Close.
        SelCatID = 0
        SelCatName = ""
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

        Exit Sub
ErrorCatch:
        LogError("frmCatalogSelect.butClose.Click Line " & Err.Erl, Err.Number, Err.Description, False)
    End Sub

    Private Sub LoadCatalogs()
        On Error GoTo ErrorCatch

        'Add catalogs from database
        Me.ddCatalog.DataSource = CatalogObj.Catalogs.DataTable(True, False, True)
        ' Names shown come from CatalogName, values from CatalogID.
        Me.ddCatalog.DisplayMember = "CatalogName"
        Me.ddCatalog.ValueMember = "CatalogID"

        ' The catalog passed to New is selected when it is in the list.
        If SelCatID > 0 Then Me.ddCatalog.SelectedValue = SelCatID

        ' With nothing selected, index 1 is picked when the list has more than one item, else
        ' index 0; for example four items gives index 1, one item gives index 0.
        If Me.ddCatalog.SelectedIndex < 0 Then
            If Me.ddCatalog.Items.Count > 1 Then
                Me.ddCatalog.SelectedIndex = 1
            Else
                Me.ddCatalog.SelectedIndex = 0
            End If
        End If

        Exit Sub
ErrorCatch:
        LogError("frmCatalogSelect.LoadCatalogs Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class

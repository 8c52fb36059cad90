''' <summary>
''' Lets the user name a custom field and pick its unit of measure from a dropdown. The constructor
''' stores the starting name, unit and a unit-conversion filter. Load fills the dropdown using that
''' filter, then copies the stored values into the controls. OK copies the controls back and returns
''' DialogResult.OK; Close blanks both values and returns Cancel, so the caller reads CustomName and
''' CustomUOM after the dialog closes.
''' </summary>
Friend Class frmCustomDef

#Region "Private Variables"

    Private sCustomName As String
    Private sCustomUOM As String
    Private sUOMConv As eUOMConv

#End Region

#Region "Form Events"

    Friend Sub New(Optional ByVal FieldName As String = "Custom Field", _
    Optional ByVal FieldUOM As String = "pctdm", _
    Optional ByVal UOMConv As eUOMConv = eUOMConv.All)

        On Error GoTo ErrHandler

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        sCustomName = FieldName
        sCustomUOM = FieldUOM
        sUOMConv = UOMConv

        On Error GoTo 0
        Exit Sub
ErrHandler:    ' Error-handling routine.
        LogError("frmCustomDef.New Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

    Private Sub frmCustomDef_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrHandler

        EnableForm(Me, "")
        TranslateForm(Me)

        LoadUOMs()

        ' LoadUOMs must run first, because the CustomUOM setter selects by value and only matches
        ' an entry once the dropdown is bound with UOMName as its value column.
        Me.CustomName = sCustomName
        Me.CustomUOM = sCustomUOM


        On Error GoTo 0
        Exit Sub
ErrHandler:    ' Error-handling routine.
        LogError("frmCustomDef.Load Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

#End Region

#Region "Friend Properties"

    ''' <summary>
    ''' Setting writes only to the text box, while getting returns the stored field, which changes
    ''' only on OK or Close.
    ''' </summary>
    Friend Property CustomName() As String
        Get
            Return (sCustomName)
        End Get
        Set(ByVal value As String)
            txtName.Text = value
        End Set
    End Property

    Friend Property CustomUOM() As String
        Get
            Return (sCustomUOM)
        End Get
        Set(ByVal value As String)
            ddUOM.SelectedValue = value
        End Set
    End Property

#End Region

#Region "Buttons Click"

    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click

        On Error GoTo ErrHandler

        sCustomName = txtName.Text
        sCustomUOM = CStr(ddUOM.SelectedValue)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

        On Error GoTo 0
        Exit Sub
ErrHandler:    ' Error-handling routine.
        LogError("frmCustomDef.butOk.Click Line " & Err.Erl, Err.Number, Err.Description, False)

    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click

        On Error GoTo ErrHandler

        ' Blanked so a caller reading the properties after Cancel gets empty strings, not the
        ' starting values.
        sCustomName = ""
        sCustomUOM = ""

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

        On Error GoTo 0
        Exit Sub
ErrHandler:    ' Error-handling routine.
        LogError("frmCustomDef.butClose.Click Line " & Err.Erl, Err.Number, Err.Description, False)

    End Sub

#End Region

    Friend Sub LoadUOMs()

        On Error GoTo ErrHandler

        ' sUOMConv, set in the constructor, limits which units are listed; UOMName is the selected
        ' value and UOMTrans the visible text.
        ddUOM.DataSource = UOMs.DataTable(eUOMType.All, sUOMConv, False)
        ddUOM.ValueMember = "UOMName"
        ddUOM.DisplayMember = "UOMTrans"

        On Error GoTo 0
        Exit Sub
ErrHandler:    ' Error-handling routine.
        LogError("frmCustomDef.LoadUOMs Line " & Err.Erl, Err.Number, Err.Description, True)

    End Sub

End Class

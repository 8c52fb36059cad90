' Fills the ration form's breed drop-downs from the SetBreeds table and copies breed defaults into
' the animal input boxes. Breed types are loaded first. A chosen type loads its breed names and
' sets which inputs are enabled, and a chosen type and name load the lactation numbers.
' LoadBreedData reads those selections to look up default body weight, milk production and milk
' composition. Each loader builds a local DataTable from a sorted query, binds it to a combo box,
' and sends any error to Logging.LogError with the routine name and Err.Erl.
Partial Friend Class frmRation
    Inherits System.Windows.Forms.Form

    ''***
    ''*** Form Specific Routines
    ''***

    'This just gets called once each time a new RatInt is created for this form
    'all controls that are filled in here do not need to be loaded elsewhere.
    Private Sub LoadBreedTypes()
        ' Any runtime error jumps to the handler at the end, which logs it and leaves the
        ' drop-down as far as it got.
        On Error GoTo ERR_LoadBreedTypes

        Dim prvBT As String
        Dim dt As New DataTable
        dt.Columns.Add("BreedType", GetType(String))
        dt.Columns.Add("BreedTrans", GetType(String))
        ' prvBT holds the last type added. Because the query is sorted, duplicates sit next to
        ' each other, so adding a row only when the value changes gives one row per type; for
        ' example Heifer, Heifer, Lactating becomes two rows.
        prvBT = ""
        Dim objBreed As DataRowView
        Dim rowBreed As DataRow
        For Each objBreed In Repository.ActiveRep.Database.DataView("SELECT BreedType, '' AS BreedTrans FROM SetBreeds ORDER BY BreedType")
            If prvBT <> objBreed("BreedType") Then
                rowBreed = dt.Rows.Add()
                rowBreed("BreedType") = objBreed("BreedType")
                ' The display text is looked up under the key "Title." plus the raw type, with the
                ' raw type passed as the fallback text; the raw type stays the value member.
                rowBreed("BreedTrans") = Translation.Translate("Title." & objBreed("BreedType"), objBreed("BreedType"), False)
                prvBT = objBreed("BreedType")
            End If
        Next
        ' DataSource is bound before ValueMember is set, so SelectedValue can briefly be a whole
        ' DataRowView; that is why the other routines test for DataRowView before reading a
        ' selection.
        ddBreedType.DataSource = dt
        ddBreedType.ValueMember = "BreedType"
        ddBreedType.DisplayMember = "BreedTrans"
        ' An empty table leaves the combo disabled, so no type can be chosen until SetBreeds has
        ' rows.
        If ddBreedType.Items.Count > 0 Then
            ddBreedType.Enabled = True
        Else
            ddBreedType.Enabled = False
        End If

        Exit Sub

ERR_LoadBreedTypes:
        Call Logging.LogError("frmRation.LoadBreedTypes Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadBreedNames(ByVal BreedType As String)
        On Error GoTo ERR_LoadBreedNames

        ' An empty type returns before any list or field is touched.
        If BreedType.Length = 0 Then
            Exit Sub
        End If

        Dim prvBN As String
        Dim dt As New DataTable
        dt.Columns.Add("BreedName", GetType(String))
        dt.Columns.Add("BreedTrans", GetType(String))
        prvBN = ""
        Dim objBreed As DataRowView
        Dim rowBreed As DataRow
        ' Single quotes in the type are doubled so a name containing an apostrophe stays inside
        ' the SQL string literal.
        For Each objBreed In Repository.ActiveRep.Database.DataView("SELECT BreedName, '' AS " & _
            "BreedTrans FROM SetBreeds " & _
            "WHERE BreedType='" & BreedType.ToString.Replace("'", "''") & "' " & _
            "ORDER BY BreedName")
            ' Same de-duplication as in LoadBreedTypes, relying on ORDER BY BreedName.
            If prvBN <> objBreed("BreedName") Then
                rowBreed = dt.Rows.Add()
                rowBreed("BreedName") = objBreed("BreedName")
                rowBreed("BreedTrans") = Translation.Translate("Title." & objBreed("BreedName"), objBreed("BreedName"), False)
                prvBN = objBreed("BreedName")
            End If
        Next
        ddBreedName.DataSource = dt
        ddBreedName.ValueMember = "BreedName"
        ddBreedName.DisplayMember = "BreedTrans"
        If ddBreedName.Items.Count > 0 Then
            ddBreedName.Enabled = True
        Else
            ddBreedName.Enabled = False
        End If
        ' Every animal input is enabled first, then the Select Case disables the ones that do not
        ' apply. The match is upper-cased, so it ignores case, and a type not listed keeps every
        ' input enabled; for example "Dry Cow" leaves only lactation number and days to calf
        ' enabled.
        With Me
            .ddLactationNo.Enabled = True
            .txtDaysToCalf.Enabled = True
            .txtDaysInMilk.Enabled = True
            .txtAgeInMonths.Enabled = True
            .txtAgeAtFresh.Enabled = True
            .txtMilkProduction.Enabled = True
            .txtMilkFatPct.Enabled = True
            .txtMilkProteinPct.Enabled = True
            Select Case BreedType.ToString.ToUpper
                Case "LACTATING"
                    .txtDaysToCalf.Enabled = False
                    .txtAgeInMonths.Enabled = False
                    .txtAgeAtFresh.Enabled = False
                Case "DRY COW"
                    .txtDaysInMilk.Enabled = False
                    .txtAgeInMonths.Enabled = False
                    .txtAgeAtFresh.Enabled = False
                    .txtMilkProduction.Enabled = False
                    .txtMilkFatPct.Enabled = False
                    .txtMilkProteinPct.Enabled = False
                Case "HEIFER"
                    .ddLactationNo.Enabled = False
                    .txtDaysToCalf.Enabled = False
                    .txtDaysInMilk.Enabled = False
                    .txtMilkProduction.Enabled = False
                    .txtMilkFatPct.Enabled = False
                    .txtMilkProteinPct.Enabled = False
            End Select
            ' After rebinding, the breed name and lactation selections are cleared so a new name
            ' must be picked before lactation numbers or defaults load.
            .ddBreedName.SelectedIndex = -1
            .ddLactationNo.SelectedValue = -1
        End With

        Exit Sub

ERR_LoadBreedNames:
        Call Logging.LogError("frmRation.LoadBreedNames Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    Private Sub LoadLactationNo()
        On Error GoTo ERR_LoadLactationNo

        ' If either list has no selection, the current lactation list is left unchanged.
        If ddBreedType.SelectedValue Is Nothing Or ddBreedName.SelectedValue Is Nothing Then
            'Do nothing at this time
            Exit Sub
        End If

        'Get the value of the breed type; can be from a datatable or a single field datatable
        Dim bt As String
        Dim bn As String
        Dim prvLN As Integer

        bt = ""
        ' The value may be a DataRowView while binding is in progress; in that case the first
        ' column holds the type.
        If TypeOf ddBreedType.SelectedValue Is DataRowView Then
            bt = CType(ddBreedType.SelectedValue, DataRowView)(0)
        Else
            bt = ddBreedType.SelectedValue.ToString
        End If

        bn = ""
        If TypeOf ddBreedName.SelectedValue Is DataRowView Then
            bn = CType(ddBreedName.SelectedValue, DataRowView)(0)
        Else
            bn = ddBreedName.SelectedValue.ToString
        End If
        ' Starting at -1 makes the first lactation number always differ from prvLN, so it is
        ' added.
        prvLN = -1

        Dim dt As New DataTable
        dt.Columns.Add("LactationNo", GetType(String))
        Dim objBreed As DataRowView
        Dim rowBreed As DataRow
        For Each objBreed In Repository.ActiveRep.Database.DataView("SELECT LactationNo FROM SetBreeds " & _
            "WHERE BreedType='" & bt.ToString.Replace("'", "''") & "' AND BreedName='" & bn.ToString.Replace("'", "''") & "' " & _
            "ORDER BY LactationNo")
            If prvLN <> objBreed("LactationNo") Then
                rowBreed = dt.Rows.Add()
                rowBreed("LactationNo") = objBreed("LactationNo").ToString()
                prvLN = objBreed("LactationNo").ToString()
            End If
        Next
        ' The numbers are stored as text, and the same column serves as both display and value.
        ddLactationNo.DataSource = dt
        ddLactationNo.DisplayMember = "LactationNo"
        ddLactationNo.ValueMember = "LactationNo"

        Exit Sub

ERR_LoadLactationNo:
        Call Logging.LogError("frmRation.LoadLactationNo Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' GetDefaults enables the SetBreeds lookup, and PromptChange asks before replacing a body
    ''' weight already typed that differs from the default.
    ''' </summary>
    Private Sub LoadBreedData(ByVal GetDefaults As Boolean, ByVal PromptChange As Boolean)
        On Error GoTo ERR_LoadBreedData

        ' A blank, non-numeric or zero score is reset to 2.75; non-numeric text becomes 0 through
        ' IIf, so "abc" is reset too. Form_TextLeave is then called as if the user had left the
        ' box.
        If txtBodyCondScore.TextLength = 0 Or CDec(IIf(IsNumeric(txtBodyCondScore.Text), txtBodyCondScore.Text, 0)) = 0 Then txtBodyCondScore.Text = CStr(2.75) : Form_TextLeave(txtBodyCondScore, Nothing)
        ' The same reset gives 60 days in milk, 60 days to calf, 6 months of age and 24 months at
        ' freshening. The nonzero age at freshening keeps the heifer formula from dividing by
        ' zero.
        If txtDaysInMilk.TextLength = 0 Or CDec(IIf(IsNumeric(txtDaysInMilk.Text), txtDaysInMilk.Text, 0)) = 0 Then txtDaysInMilk.Text = "60" : Form_TextLeave(txtDaysInMilk, Nothing)
        If txtDaysToCalf.TextLength = 0 Or CDec(IIf(IsNumeric(txtDaysToCalf.Text), txtDaysToCalf.Text, 0)) = 0 Then txtDaysToCalf.Text = "60" : Form_TextLeave(txtDaysToCalf, Nothing)
        If txtAgeInMonths.TextLength = 0 Or CDec(IIf(IsNumeric(txtAgeInMonths.Text), txtAgeInMonths.Text, 0)) = 0 Then txtAgeInMonths.Text = "6" : Form_TextLeave(txtAgeInMonths, Nothing)
        If txtAgeAtFresh.TextLength = 0 Or CDec(IIf(IsNumeric(txtAgeAtFresh.Text), txtAgeAtFresh.Text, 0)) = 0 Then txtAgeAtFresh.Text = "24" : Form_TextLeave(txtAgeAtFresh, Nothing)

        Dim bt As String
        bt = ""
        If TypeOf ddBreedType.SelectedValue Is DataRowView Then
            bt = CType(ddBreedType.SelectedValue, DataRowView)(0)
        Else
            If ddBreedType.SelectedValue IsNot Nothing Then
                bt = ddBreedType.SelectedValue.ToString
            End If
        End If

        Dim bn As String
        bn = ""
        If TypeOf ddBreedName.SelectedValue Is DataRowView Then
            bn = CType(ddBreedName.SelectedValue, DataRowView)(0)
        Else
            If ddBreedName.SelectedValue IsNot Nothing Then
                bn = ddBreedName.SelectedValue.ToString
            End If
        End If

        ' Defaults start from the record's current display values and the text boxes, so any field
        ' the lookup cannot supply keeps its present value.
        Dim newBW As Decimal = _RatInt._RatRec("BodyWeight").DispValue
        Dim newMP As Decimal = _RatInt._RatRec("MilkProduction").DispValue
        Dim newMF As Decimal = 0
        If txtMilkFatPct.Text.Length > 0 Then newMF = txtMilkFatPct.Text
        Dim newMPR As Decimal = 0
        If txtMilkProteinPct.Text.Length > 0 Then newMPR = txtMilkProteinPct.Text
        If GetDefaults And bt.Length > 0 And bn.Length > 0 Then
            ' Heifers take the exact text "Heifer"; every other type goes through the lactation
            ' lookup.
            If bt = "Heifer" Then
                Dim dvHeifer As DataView
                Dim mBW As Decimal = 0
                Dim mCW As Decimal = 0
                ' A heifer row is matched by type and name only, and the first row returned
                ' supplies the mature weight, calf weight and milk values.
                dvHeifer = Repository.ActiveRep.Database.DataView("SELECT * FROM SetBreeds " & _
                    "WHERE BreedType='" & bt.ToString.Replace("'", "''") & "' AND BreedName='" & _
                    bn.ToString.Replace("'", "''") & "'")
                If dvHeifer.Count > 0 Then
                    If Not IsDBNull(dvHeifer(0)("mBodyWeight")) Then mBW = CDec(dvHeifer(0)("mBodyWeight"))
                    If Not IsDBNull(dvHeifer(0)("mCalfWeight")) Then mCW = CDec(dvHeifer(0)("mCalfWeight"))
                    If Not IsDBNull(dvHeifer(0)("MilkProduction")) Then _
                        newMP = Conversion.ConvertUOMValue(CDec(dvHeifer(0)("MilkProduction")), Conversion.UOMs(eUOMType.Amount).UOMName, _RatInt._UOMInt.AmountUOM, 0) : Form_TextLeave(txtMilkProduction, Nothing)
                    If Not IsDBNull(dvHeifer(0)("MilkFatPct")) Then newMF = CDec(dvHeifer(0)("MilkFatPct")) : Form_TextLeave(txtMilkFatPct, Nothing)
                    If Not IsDBNull(dvHeifer(0)("MilkProteinPct")) Then newMPR = CDec(dvHeifer(0)("MilkProteinPct")) : Form_TextLeave(txtMilkProteinPct, Nothing)
                End If
                dvHeifer.Dispose()
                dvHeifer = Nothing
                Dim pABW As Decimal = 0
                ' The mature body weight is scaled down for the listed breeds; any other name uses
                ' it unchanged.
                Select Case bn
                    Case "Ayrshire", "Australian Red", "Guernsey", "Jersey"
                        pABW = mBW * 0.84
                    Case "Brown Swiss", "Holstein", "M. Shorthorn", "Simmental"
                        pABW = mBW * 0.93
                    Case Else
                        pABW = mBW
                End Select
                Dim pAM As Decimal = CDec(txtAgeInMonths.Text)
                Dim pAF As Decimal = CDec(txtAgeAtFresh.Text)
                ' Weight grows in a straight line from calf weight at birth to the scaled weight
                ' at freshening. Example: Holstein, mBW 650 gives pABW 604.5; with mCW 40, 24
                ' months at fresh and 6 months of age, ((604.5 - 40) / 24) * 6 + 40 = 181.125.
                newBW = ((((pABW - mCW) / pAF) * pAM) + mCW)
                ' The result is converted from the base amount unit to the user's amount unit
                ' before it is compared or shown.
                newBW = Conversion.ConvertUOMValue(newBW, Conversion.UOMs(eUOMType.Amount).UOMName, _RatInt._UOMInt.AmountUOM, 0)
            Else
                ' Without a lactation number above zero, no lookup happens and the current values
                ' are kept.
                Dim ln As Integer = 0
                If Not ddLactationNo.SelectedValue Is Nothing Then
                    If TypeOf ddLactationNo.SelectedValue Is DataRowView Then
                        ln = CType(ddLactationNo.SelectedValue, DataRowView)(0)
                    Else
                        ln = CInt(ddLactationNo.SelectedValue.ToString)
                    End If
                End If
                If ln > 0 Then
                    Dim dvResult As DataView
                    ' LactationNo is numeric, so it is appended without quotes.
                    dvResult = Repository.ActiveRep.Database.DataView("SELECT * FROM SetBreeds " & _
                        "WHERE BreedType='" & bt.ToString.Replace("'", "''") & _
                        "' AND BreedName='" & bn.ToString.Replace("'", "''") & _
                        "' AND LactationNo=" & ln.ToString.Replace("'", "''"))
                    If dvResult.Count > 0 Then
                        If Not IsDBNull(dvResult(0)("BodyWeight")) Then _
                            newBW = Conversion.ConvertUOMValue(CDec(dvResult(0)("BodyWeight")), Conversion.UOMs(eUOMType.Amount).UOMName, _RatInt._UOMInt.AmountUOM, 0)
                        If Not IsDBNull(dvResult(0)("MilkProduction")) Then _
                            newMP = Conversion.ConvertUOMValue(CDec(dvResult(0)("MilkProduction")), Conversion.UOMs(eUOMType.Amount).UOMName, _RatInt._UOMInt.AmountUOM, 0) : Form_TextLeave(txtMilkProduction, Nothing)
                        If Not IsDBNull(dvResult(0)("MilkFatPct")) Then newMF = CDec(dvResult(0)("MilkFatPct")) : Form_TextLeave(txtMilkFatPct, Nothing)
                        If Not IsDBNull(dvResult(0)("MilkProteinPct")) Then newMPR = CDec(dvResult(0)("MilkProteinPct")) : Form_TextLeave(txtMilkProteinPct, Nothing)
                    End If
                    dvResult.Dispose()
                    dvResult = Nothing
                End If
            End If
        End If
        ' A body weight is written only when positive. With PromptChange and a value already
        ' typed, the user is asked only when the two differ, and answering No keeps the typed
        ' value; otherwise the default is written directly.
        If newBW > 0 Then
            If PromptChange And txtBodyWeight.Text.Length > 0 Then
                Dim UseCalDef As Boolean = True
                If CDec(txtBodyWeight.Text) <> newBW Then
                    Dim UDMsg As String = Translation.Translate("Message.CalcDefaultBW", _
                        "The calculated default body weight is", True) & " " & newBW & ".  " & _
                        Translation.Translate("Message.UseDefault", _
                        "Do you want to use the default value?", True)
                    If MsgBox(UDMsg, MsgBoxStyle.YesNo, _
                        Translation.Translate("Title.Default", "Default", False)) = MsgBoxResult.No Then _
                        UseCalDef = False
                End If
                If UseCalDef Then txtBodyWeight.Text = newBW : Form_TextLeave(txtBodyWeight, Nothing)
            Else
                txtBodyWeight.Text = newBW : Form_TextLeave(txtBodyWeight, Nothing)
            End If
        End If
        ' Milk production, fat and protein are written only when positive, each followed by the
        ' same leave handling so the form processes the new text.
        If newMP > 0 Then txtMilkProduction.Text = newMP : Form_TextLeave(txtMilkProduction, Nothing)
        If newMF > 0 Then txtMilkFatPct.Text = newMF : Form_TextLeave(txtMilkFatPct, Nothing)
        If newMPR > 0 Then txtMilkProteinPct.Text = newMPR : Form_TextLeave(txtMilkProteinPct, Nothing)

        Exit Sub

ERR_LoadBreedData:
        ' The log entry names the routine and includes Err.Erl with the error number and
        ' description.
        Call Logging.LogError("frmRation.LoadBreedData Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
End Class

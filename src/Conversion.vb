' Defines a fixed catalogue of units of measure, each tagged with a kind (amount, liquid, bulk,
' energy, ratio, number and so on) and a measurement system, and offers lookups over it. UOMDefs
' searches the shared array by name or by default-for-kind, and builds name/label DataTables
' filtered by kind, system and hidden flag. ConvertUOM maps a unit to its counterpart under chosen
' amount, energy and bulk preferences, falling back to the Repository settings. UOMInt stores one
' such set of preferences and forwards to the module-level UOMs instance. ConvertUOMValue then
' rescales a number between two unit names using hard-coded factors.
Option Strict On
Option Explicit On

''' <summary>
''' One catalogue entry; the constructor arguments run name, kind, system, hidden, default, so
''' hidden comes before default in every call below.
''' </summary>
Friend Class iUOMDef
  Friend UOMName As String = ""
  Friend UOMTrans As String = ""
  Friend UOMType As eUOMType
  Friend UOMConv As eUOMConv
  Friend IsDefault As Boolean = False
  Friend IsHidden As Boolean = False
  Friend Sub New(ByVal iUOMName As String, ByVal iUOMType As eUOMType, ByVal iUOMConv As eUOMConv, Optional ByVal iIsHidden As Boolean = False, Optional ByVal iIsDefault As Boolean = False)
    UOMName = iUOMName
    ' The label is fetched once, when the entry is built, using the key "UOM." plus the name, with
    ' the name itself passed as the second argument.
    UOMTrans = Translate("UOM." & UOMName, UOMName, False)
    UOMType = iUOMType
    UOMConv = iUOMConv
    IsHidden = iIsHidden
    IsDefault = iIsDefault
  End Sub
End Class

''' <summary>
''' All lookups scan the shared eUOMDefs array in declaration order and return the first match, so
''' every instance behaves the same and holds no state of its own.
''' </summary>
Friend Class UOMDefs : Implements IEnumerable
  Private Shared UOMType As eUOMType
  ''' <summary>
  ''' Order matters: "mcal" is listed twice, first as eME (the default for that kind) and later as a
  ''' hidden Number, so Item("mcal") always yields the eME entry and the Number entry surfaces only
  ''' through enumeration or DataTable. The defaults are kg for Amount, liter for Liquid, tonne for
  ''' Bulk, mcal/kg for Energy and mcal for eME.
  ''' </summary>
  Private Shared eUOMDefs() As iUOMDef = New iUOMDef() {New iUOMDef("kg", eUOMType.Amount, eUOMConv.Metric, True, True), _
                                                      New iUOMDef("lb", eUOMType.Amount, eUOMConv.Standard, True, False), _
                                                      New iUOMDef("liter", eUOMType.Liquid, eUOMConv.Metric, True, True), _
                                                      New iUOMDef("gallon", eUOMType.Liquid, eUOMConv.Standard, True, False), _
                                                      New iUOMDef("ton", eUOMType.Bulk, eUOMConv.Standard, True, False), _
                                                      New iUOMDef("tonne", eUOMType.Bulk, eUOMConv.Metric, True, True), _
                                                      New iUOMDef("mcal/kg", eUOMType.Energy, eUOMConv.Metric, , True), _
                                                      New iUOMDef("mcal/lb", eUOMType.Energy, eUOMConv.Standard), _
                                                      New iUOMDef("mj/kg", eUOMType.Energy, eUOMConv.Metric), _
                                                      New iUOMDef("mcal", eUOMType.eME, eUOMConv.Metric, , True), _
                                                      New iUOMDef("mj", eUOMType.eME, eUOMConv.Metric), _
                                                      New iUOMDef("$", eUOMType.Number, eUOMConv.All, True), _
                                                      New iUOMDef("$/kg", eUOMType.Ratio, eUOMConv.Metric), _
                                                      New iUOMDef("$/lb", eUOMType.Ratio, eUOMConv.Standard), _
                                                      New iUOMDef("g", eUOMType.Number, eUOMConv.All, True), _
                                                      New iUOMDef("g/d", eUOMType.Ratio, eUOMConv.All), _
                                                      New iUOMDef("g/kg", eUOMType.Ratio, eUOMConv.Metric), _
                                                      New iUOMDef("g/lb", eUOMType.Ratio, eUOMConv.Standard), _
                                                      New iUOMDef("g/gallon", eUOMType.Ratio, eUOMConv.Standard), _
                                                      New iUOMDef("g/liter", eUOMType.Ratio, eUOMConv.Metric), _
                                                      New iUOMDef("g/ton", eUOMType.Ratio, eUOMConv.Standard), _
                                                      New iUOMDef("g/tonne", eUOMType.Ratio, eUOMConv.Metric), _
                                                      New iUOMDef("kiu", eUOMType.Number, eUOMConv.All, True), _
                                                      New iUOMDef("kiu/kg", eUOMType.Ratio, eUOMConv.Metric), _
                                                      New iUOMDef("kiu/lb", eUOMType.Ratio, eUOMConv.Standard), _
                                                      New iUOMDef("kg/gallon", eUOMType.Ratio, eUOMConv.All, True), _
                                                      New iUOMDef("kg/liter", eUOMType.Ratio, eUOMConv.Metric), _
                                                      New iUOMDef("lb/gallon", eUOMType.Ratio, eUOMConv.Standard), _
                                                      New iUOMDef("lb/liter", eUOMType.Ratio, eUOMConv.All, True), _
                                                      New iUOMDef("iu", eUOMType.Number, eUOMConv.All, True), _
                                                      New iUOMDef("iu/kg", eUOMType.Ratio, eUOMConv.Metric), _
                                                      New iUOMDef("iu/lb", eUOMType.Ratio, eUOMConv.Standard), _
                                                      New iUOMDef("mg/kg", eUOMType.Ratio, eUOMConv.Metric), _
                                                      New iUOMDef("mg/lb", eUOMType.Ratio, eUOMConv.Standard), _
                                                      New iUOMDef("mg/gallon", eUOMType.Ratio, eUOMConv.Standard), _
                                                      New iUOMDef("mg/liter", eUOMType.Ratio, eUOMConv.Metric), _
                                                      New iUOMDef("mcal", eUOMType.Number, eUOMConv.All, True), _
                                                      New iUOMDef("mg", eUOMType.Number, eUOMConv.All, True), _
                                                      New iUOMDef("molar", eUOMType.Number, eUOMConv.All, True), _
                                                      New iUOMDef("oz", eUOMType.Number, eUOMConv.Standard, True), _
                                                      New iUOMDef("oz/kg", eUOMType.Ratio, eUOMConv.All, True), _
                                                      New iUOMDef("oz/lb", eUOMType.Ratio, eUOMConv.Standard), _
                                                      New iUOMDef("oz/liter", eUOMType.Ratio, eUOMConv.All, True), _
                                                      New iUOMDef("oz/gallon", eUOMType.Ratio, eUOMConv.Standard), _
                                                      New iUOMDef("pct", eUOMType.Number, eUOMConv.All, True), _
                                                      New iUOMDef("pctasfed", eUOMType.Number, eUOMConv.All), _
                                                      New iUOMDef("pctcp", eUOMType.Number, eUOMConv.All), _
                                                      New iUOMDef("pctdm", eUOMType.Number, eUOMConv.All), _
                                                      New iUOMDef("pctfat", eUOMType.Number, eUOMConv.All), _
                                                      New iUOMDef("pctfattyacid", eUOMType.Number, eUOMConv.All), _
                                                      New iUOMDef("pctmolar", eUOMType.Number, eUOMConv.All, True), _
                                                      New iUOMDef("pctmp", eUOMType.Number, eUOMConv.All, True), _
                                                      New iUOMDef("pctndf", eUOMType.Number, eUOMConv.All), _
                                                      New iUOMDef("pctnfc", eUOMType.Number, eUOMConv.All), _
                                                      New iUOMDef("pctstarch", eUOMType.Number, eUOMConv.All, True), _
                                                      New iUOMDef("ppb", eUOMType.Number, eUOMConv.All), _
                                                      New iUOMDef("ppm", eUOMType.Number, eUOMConv.All), _
                                                      New iUOMDef("µg", eUOMType.Number, eUOMConv.All)}

  ''' <summary>
  ''' Hands out the shared array's own enumerator, so For Each over any UOMDefs walks the whole
  ''' catalogue in declaration order.
  ''' </summary>
  Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
    Return eUOMDefs.GetEnumerator
  End Function

  ''' <summary>
  ''' As the Default property, UOMs(eUOMType.Amount) returns the kg entry; kinds with no entry
  ''' flagged default, such as Ratio or Number, give Nothing.
  ''' </summary>
  Default Friend ReadOnly Property GetDefault(ByVal UOMType As eUOMType) As iUOMDef
    Get
      Dim rtnValue As iUOMDef = Nothing
      For Each eUOMDef As iUOMDef In eUOMDefs
        If eUOMDef.IsDefault And eUOMDef.UOMType = UOMType Then
          rtnValue = eUOMDef
          Exit For
        End If
      Next
      Return rtnValue
    End Get
  End Property

  ''' <summary>
  ''' Matches the whole name with string equality and gives Nothing for an unknown name, which
  ''' ConvertType and ConvertUOM use to tell catalogue units from free-text ones.
  ''' </summary>
  Friend ReadOnly Property Item(ByVal UOMName As String) As iUOMDef
    Get
      Dim rtnValue As iUOMDef = Nothing
      For Each eUOMDef As iUOMDef In eUOMDefs
        If eUOMDef.UOMName = UOMName Then
          rtnValue = eUOMDef
          Exit For
        End If
      Next
      Return rtnValue
    End Get
  End Property

  Friend ReadOnly Property Type(ByVal UOMName As String) As eUOMType
    Get
      ' Empty, "-" and unknown names all report All; a Nothing name throws on Length, because Or
      ' evaluates every operand and nothing guards it.
      If UOMName.Length = 0 Or UOMName = "-" Or Item(UOMName) Is Nothing Then
        Return eUOMType.All
      Else
        Return Item(UOMName).UOMType
      End If
    End Get
  End Property

  Friend ReadOnly Property Conv(ByVal UOMName As String) As eUOMConv
    Get
      ' Same fallback rules as Type, returning the entry's measurement system instead of its kind.
      If UOMName.Length = 0 Or UOMName = "-" Or Item(UOMName) Is Nothing Then
        Return eUOMConv.All
      Else
        Return Item(UOMName).UOMConv
      End If
    End Get
  End Property

  Friend ReadOnly Property DataTable(Optional ByVal UOMType As eUOMType = eUOMType.All, Optional ByVal UOMConv As eUOMConv = eUOMConv.All, Optional ByVal IncludeHidden As Boolean = True) As DataTable
    Get
      Dim rtnValue As New DataTable
      rtnValue.Columns.Add("UOMName", GetType(String))
      rtnValue.Columns.Add("UOMTrans", GetType(String))
      For Each eUOMDef In eUOMDefs
        ' An entry passes when its kind matches or either side is All, likewise for the system,
        ' and hidden entries only when IncludeHidden is True; for example Energy with Metric gives
        ' mcal/kg and mj/kg, while Standard gives only mcal/lb.
        If (eUOMDef.UOMType = UOMType Or UOMType = eUOMType.All Or eUOMDef.UOMType = eUOMType.All) And (eUOMDef.UOMConv = UOMConv Or UOMConv = eUOMConv.All Or eUOMDef.UOMConv = eUOMConv.All) And (Not eUOMDef.IsHidden Or IncludeHidden) Then
          ' Adds a blank row and then fills the last row, so rows follow catalogue order.
          rtnValue.Rows.Add()
          rtnValue.Rows(rtnValue.Rows.Count - 1).Item("UOMName") = eUOMDef.UOMName
          rtnValue.Rows(rtnValue.Rows.Count - 1).Item("UOMTrans") = eUOMDef.UOMTrans
        End If
      Next
      Return rtnValue
    End Get
  End Property

  Friend ReadOnly Property DataTable(ByVal UOMTypes As List(Of eUOMType), Optional ByVal UOMConv As eUOMConv = eUOMConv.All, Optional ByVal IncludeHidden As Boolean = True) As DataTable
    Get
      Dim rtnValue As New DataTable
      rtnValue.Columns.Add("UOMName", GetType(String))
      rtnValue.Columns.Add("UOMTrans", GetType(String))
      For Each eUOMDef In eUOMDefs
        ' Each entry is tested once per list item, so an entry matching two items (for example a
        ' Ratio unit with both Ratio and All in the list) is added twice; an empty list yields an
        ' empty table.
        For Each eUOMType As eUOMType In UOMTypes
          ' UOMType.All here is reached through the shared UOMType field, so it reads as
          ' eUOMType.All.
          If (eUOMDef.UOMType = eUOMType Or eUOMType = UOMType.All Or eUOMDef.UOMType = UOMType.All) And (eUOMDef.UOMConv = UOMConv Or UOMConv = eUOMConv.All Or eUOMDef.UOMConv = eUOMConv.All) And (Not eUOMDef.IsHidden Or IncludeHidden) Then
            rtnValue.Rows.Add()
            rtnValue.Rows(rtnValue.Rows.Count - 1).Item("UOMName") = eUOMDef.UOMName
            rtnValue.Rows(rtnValue.Rows.Count - 1).Item("UOMTrans") = eUOMDef.UOMTrans
          End If
        Next
      Next
      Return rtnValue
    End Get
  End Property

  Private Function ConvertType(ByVal iSourceUOM As String, Optional ByVal iAmountUOM As String = Nothing, Optional ByVal iEnergyUOM As String = Nothing, Optional ByVal iBulkUOM As String = Nothing) As String
    'enhancement 5.3.1 add parameters for conversions
    On Error GoTo ErrorHandler
    ' VB string equality treats Nothing and "" alike, so an empty preference also falls back to
    ' the Repository value.
    If iAmountUOM = Nothing Then iAmountUOM = Repository.AmountUOM
    If iEnergyUOM = Nothing Then iEnergyUOM = Repository.EnergyUOM
    If iBulkUOM = Nothing Then iBulkUOM = Repository.BulkUOM
    ' The first matching branch wins, and each branch returns, so ErrorHandler is reached only
    ' through a raised error.
    If Item(iSourceUOM) Is Nothing Then
      'non-measurement UOM pass through
      Return iSourceUOM
    ElseIf Item(iSourceUOM).UOMType = eUOMType.Amount Then
      Return iAmountUOM
    ElseIf Item(iSourceUOM).UOMType = eUOMType.Energy Then
      Return iEnergyUOM
    ElseIf Item(iSourceUOM).UOMType = eUOMType.eME Then
      ' Keeps the part before the slash of the energy preference, so "mj/kg" gives "mj" and
      ' "mcal/kg" gives "mcal".
      Return iEnergyUOM.Split("/"c)(0)
    ElseIf Item(iSourceUOM).UOMType = eUOMType.Bulk Then
      Return iBulkUOM
    ElseIf Item(iSourceUOM).UOMType = eUOMType.Liquid Then
      ' Only an amount preference of exactly "lb" selects "gallon"; any other value gives "liter".
      Return CStr(IIf(iAmountUOM = "lb", "gallon", "liter"))
    ElseIf Item(iSourceUOM).UOMType = eUOMType.Ratio Then
      ' Replaces every occurrence of the default amount name ("kg") with the preference, so "$/kg"
      ' with "lb" gives "$/lb" and "kg/liter" gives "lb/liter"; names without "kg", such as "$/lb"
      ' or "g/liter", come back unchanged.
      Return iSourceUOM.Replace(Me.GetDefault(eUOMType.Amount).UOMName, iAmountUOM)
    Else
      Return iSourceUOM
    End If
ErrorHandler:
    LogError("UOMDefs.ConvertType Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    Return iSourceUOM
  End Function

  ''' <summary>
  ''' Filters ConvertType's candidate through Item, so only catalogue names come back; a candidate
  ''' missing from the catalogue falls back to the source name. On error this returns Nothing,
  ''' whereas ConvertType returns the source.
  ''' </summary>
  Friend Function ConvertUOM(ByVal iSourceUOM As String, Optional ByVal iAmountUOM As String = Nothing, Optional ByVal iEnergyUOM As String = Nothing, Optional ByVal iBulkUOM As String = Nothing) As String
    'enhancement 5.3.1 add parameters for conversions
    On Error GoTo ErrorHandler
    Dim t As iUOMDef = Item(ConvertType(iSourceUOM, iAmountUOM, iEnergyUOM, iBulkUOM))
    If t IsNot Nothing Then
      Return t.UOMName
    Else
      Return iSourceUOM
    End If
ErrorHandler:
    LogError("UOMDefs.ConvertUOM Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    Return Nothing
  End Function

End Class

''' <summary>
''' Copies the preferences when constructed, so later Repository changes do not reach an existing
''' instance.
''' </summary>
Friend Class UOMInt
  Friend AmountUOM As String
  Friend EnergyUOM As String
  Friend BulkUOM As String
  Friend Sub New(Optional ByVal iAmountUOM As String = Nothing, Optional ByVal iEnergyUOM As String = Nothing, Optional ByVal iBulkUOM As String = Nothing)
    ' Only Nothing triggers the Repository fallback here; an empty string is kept, and
    ' ConvertType's "= Nothing" test then replaces it with the Repository value on each call.
    If iAmountUOM IsNot Nothing Then AmountUOM = iAmountUOM Else AmountUOM = Repository.AmountUOM
    If iEnergyUOM IsNot Nothing Then EnergyUOM = iEnergyUOM Else EnergyUOM = Repository.EnergyUOM
    If iBulkUOM IsNot Nothing Then BulkUOM = iBulkUOM Else BulkUOM = Repository.BulkUOM
  End Sub
  Friend Function Convert(ByVal SourceUOM As String) As String
    On Error GoTo ErrorHandler
    Return UOMs.ConvertUOM(SourceUOM, AmountUOM, EnergyUOM, BulkUOM)
ErrorHandler:
    LogError("UOMInt.Convert Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    Return Nothing
  End Function
End Class

Friend Module Conversion

  ''' <summary>
  ''' Single shared entry point used by UOMInt and ConvertUOMValue; it needs no setup because the
  ''' catalogue lives in shared fields.
  ''' </summary>
  Friend UOMs As New UOMDefs

  ''' <summary>
  ''' Converts by exact pair of names, compared after ToLower, walking an ElseIf chain where the
  ''' first match wins. Factors are applied in Double and converted back with CDec, except the exact
  ''' whole-number factors, which stay in Decimal.
  ''' </summary>
  Friend Function ConvertUOMValue(ByVal Amount As Decimal, ByVal SourceUOM As String, Optional ByVal TargetUOM As String = "", Optional ByVal Precision As Integer = 15) As Decimal
    On Error GoTo ErrorHandler
    ' An empty target means "convert to the current preference", for example "kg" with a
    ' Repository amount of "lb" targets "lb". A Nothing target or source throws and lands in
    ' ErrorHandler.
    If TargetUOM.Length = 0 Then TargetUOM = UOMs.ConvertUOM(SourceUOM)
    ' Math.Round on Double accepts at most 15 digits, hence the default of 15; a larger Precision
    ' throws in the Double branches and the handler returns Amount unrounded.
    If SourceUOM.ToLower = TargetUOM.ToLower Then
      'no change
      Return Math.Round(Amount, Precision)
    ElseIf SourceUOM.ToLower = "kg" And TargetUOM.ToLower = "lb" Then
      Return CDec(Math.Round(CDbl(Amount) * 2.20462262, Precision))
    ElseIf SourceUOM.ToLower = "lb" And TargetUOM.ToLower = "kg" Then
      Return CDec(Math.Round(CDbl(Amount) * 0.45359237, Precision))
    ElseIf (SourceUOM.ToLower = "mcal" Or SourceUOM.ToLower = "mcal/kg") And (TargetUOM.ToLower = "mj" Or TargetUOM.ToLower = "mj/kg") Then
      ' 2 mcal/kg becomes 8.368 mj/kg; the source and target tests are independent, so mcal to
      ' mj/kg uses the same factor.
      Return CDec(Math.Round(CDbl(Amount) * 4.184, Precision))
    ElseIf (SourceUOM.ToLower = "mj" Or SourceUOM.ToLower = "mj/kg") And (TargetUOM.ToLower = "mcal" Or TargetUOM.ToLower = "mcal/kg") Then
      ' 0.239 is roughly the reciprocal of 4.184, so a round trip is close to, but not exactly,
      ' the starting value.
      Return CDec(Math.Round(CDbl(Amount) * 0.239, Precision))
    ElseIf SourceUOM.ToLower = "mj/kg" And TargetUOM.ToLower = "mcal/lb" Then
      ' Combines the two steps: 0.239 mcal per mj times 0.45359237 kg per lb gives about 0.1084,
      ' and 4.184 times 2.20462262 gives the 9.224 used below.
      Return CDec(Math.Round(CDbl(Amount) * 0.1084, Precision))
    ElseIf SourceUOM.ToLower = "mcal/lb" And TargetUOM.ToLower = "mj/kg" Then
      Return CDec(Math.Round(CDbl(Amount) * 9.224, Precision))
    ElseIf SourceUOM.ToLower = "g/kg" And TargetUOM.ToLower = "mg/lb" Then
      ' Listed before the general per-kg branch so the g-to-mg step is included: 1 g/kg is 1000 mg
      ' per kg, or 453.59237 mg/lb.
      Return CDec(Math.Round(CDbl(Amount) * 453.59237, Precision))
    ElseIf SourceUOM.ToLower = "mg/lb" And TargetUOM.ToLower = "g/kg" Then
      Return CDec(Math.Round(CDbl(Amount) * 0.00220462262, Precision))
    ElseIf (SourceUOM.ToLower = "$/kg" Or SourceUOM.ToLower = "iu/kg" Or SourceUOM.ToLower = "kiu/kg" Or SourceUOM.ToLower = "mcal/kg" Or SourceUOM.ToLower = "g/kg" Or SourceUOM.ToLower = "mg/kg" Or SourceUOM.ToLower = "oz/kg") And (TargetUOM.ToLower = "$/lb" Or TargetUOM.ToLower = "iu/lb" Or TargetUOM.ToLower = "kiu/lb" Or TargetUOM.ToLower = "mcal/lb" Or TargetUOM.ToLower = "g/lb" Or TargetUOM.ToLower = "mg/lb" Or TargetUOM.ToLower = "oz/lb") Then
      Return CDec(Math.Round(CDbl(Amount) * 0.45359237, Precision))
    ElseIf (SourceUOM.ToLower = "$/lb" Or SourceUOM.ToLower = "iu/lb" Or SourceUOM.ToLower = "kiu/lb" Or SourceUOM.ToLower = "mcal/lb" Or SourceUOM.ToLower = "g/lb" Or SourceUOM.ToLower = "mg/lb" Or SourceUOM.ToLower = "oz/lb") And (TargetUOM.ToLower = "$/kg" Or TargetUOM.ToLower = "iu/kg" Or TargetUOM.ToLower = "kiu/kg" Or TargetUOM.ToLower = "mcal/kg" Or TargetUOM.ToLower = "g/kg" Or TargetUOM.ToLower = "mg/kg" Or TargetUOM.ToLower = "oz/kg") Then
      Return CDec(Math.Round(CDbl(Amount) * 2.20462262, Precision))
    ElseIf SourceUOM.ToLower = "kg" And TargetUOM.ToLower = "ton" Then
      ' 0.00110231 is about 1/907.18474, and 0.0005 in the next branch is 1/2000 because a ton is
      ' 2000 lb.
      Return CDec(Math.Round(CDbl(Amount) * 0.00110231, Precision))
    ElseIf SourceUOM.ToLower = "lb" And TargetUOM.ToLower = "ton" Then
      Return CDec(Math.Round(CDbl(Amount) * 0.0005, Precision))
    ElseIf SourceUOM.ToLower = "kg" And TargetUOM.ToLower = "tonne" Then
      Return CDec(Math.Round(CDbl(Amount) * 0.001, Precision))
    ElseIf SourceUOM.ToLower = "ton" And TargetUOM.ToLower = "kg" Then
      Return CDec(Math.Round(CDbl(Amount) * 907.18474, Precision))
    ElseIf SourceUOM.ToLower = "ton" And TargetUOM.ToLower = "lb" Then
      Return Math.Round(Amount * CDec(2000), Precision)
    ElseIf SourceUOM.ToLower = "tonne" And TargetUOM.ToLower = "kg" Then
      Return Math.Round(Amount * CDec(1000), Precision)
    ElseIf SourceUOM.ToLower = "ton" And TargetUOM.ToLower = "tonne" Then
      Return CDec(Math.Round(CDbl(Amount) * 0.90718474, Precision))
    ElseIf SourceUOM.ToLower = "tonne" And TargetUOM.ToLower = "ton" Then
      Return CDec(Math.Round(CDbl(Amount) * 1.10231131, Precision))
    ElseIf SourceUOM.ToLower = "g" And TargetUOM.ToLower = "kg" Then
      Return CDec(Math.Round(CDbl(Amount) * 0.001, Precision))
    ElseIf SourceUOM.ToLower = "kg" And TargetUOM.ToLower = "g" Then
      Return Math.Round(Amount * CDec(1000), Precision)
    ElseIf SourceUOM.ToLower = "mg" And TargetUOM.ToLower = "kg" Then
      Return CDec(Math.Round(CDbl(Amount) * 0.000001, Precision))
    ElseIf SourceUOM.ToLower = "kg" And TargetUOM.ToLower = "mg" Then
      Return Math.Round(Amount * CDec(1000000), Precision)
    ElseIf SourceUOM.ToLower = "liter" And TargetUOM.ToLower = "gallon" Then
      Return CDec(Math.Round(CDbl(Amount) * 0.26417205, Precision))
    ElseIf SourceUOM.ToLower = "gallon" And TargetUOM.ToLower = "liter" Then
      Return CDec(Math.Round(CDbl(Amount) * 3.78541178, Precision))
    ElseIf (SourceUOM.ToLower = "g/liter" Or SourceUOM.ToLower = "mg/liter") And (TargetUOM.ToLower = "g/gallon" Or TargetUOM.ToLower = "mg/gallon") Then
      ' Per-liter to per-gallon uses the gallon-to-liter factor, so 1 g/liter gives 3.78541178
      ' g/gallon.
      Return CDec(Math.Round(CDbl(Amount) * 3.78541178, Precision))
    ElseIf (SourceUOM.ToLower = "g/gallon" Or SourceUOM.ToLower = "mg/gallon") And (TargetUOM.ToLower = "g/liter" Or TargetUOM.ToLower = "mg/liter") Then
      ' The reverse of the branch above: 1 g/gallon gives 0.26417205 g/liter.
      Return CDec(Math.Round(CDbl(Amount) * 0.26417205, Precision))
    ElseIf SourceUOM.ToLower = "kg/gallon" And TargetUOM.ToLower = "lb/gallon" Then
      Return CDec(Math.Round(CDbl(Amount) * 2.20462262, Precision))
    ElseIf SourceUOM.ToLower = "lb/gallon" And TargetUOM.ToLower = "kg/gallon" Then
      Return CDec(Math.Round(CDbl(Amount) * 0.45359237, Precision))
    ElseIf SourceUOM.ToLower = "kg/liter" And TargetUOM.ToLower = "lb/liter" Then
      Return CDec(Math.Round(CDbl(Amount) * 2.20462262, Precision))
    ElseIf SourceUOM.ToLower = "lb/liter" And TargetUOM.ToLower = "kg/liter" Then
      Return CDec(Math.Round(CDbl(Amount) * 0.45359237, Precision))
    Else
      ' Pairs absent from the chain, such as lb to tonne or g to lb, fall through here and return
      ' the number unchanged apart from rounding.
      Return Math.Round(Amount, Precision)
    End If
ErrorHandler:
    ' Any failure returns the original Amount, unconverted and unrounded.
    LogError("Conversion.ConvertValue Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    Return Amount
  End Function

  ''' <summary>
  ''' Turns every character that is not an ASCII letter or digit into a space.
  ''' </summary>
  Friend Function StripSpecialCharacters(ByVal InputString As String, Optional ByVal RemoveSpaces As Boolean = False) As String
    On Error GoTo ErrorHandler
    Dim rtnValue As String = InputString
    ' Spaces are removed before the scan, but other special characters still become spaces, so "a
    ' -b" with RemoveSpaces gives "a b".
    If RemoveSpaces Then
      rtnValue = rtnValue.Replace(" ", "")
    End If
    ' For Each reads the string once at the start, so reassigning rtnValue inside the loop does
    ' not change the characters visited; each Replace clears every occurrence at once, and later
    ' repeats are no-ops.
    For Each sChar As String In rtnValue
      If Not sChar Like "[A-Z]" And Not sChar Like "[a-z]" And Not sChar Like "[0-9]" Then
        rtnValue = rtnValue.Replace(sChar, " ")
      End If
    Next
    Return rtnValue
ErrorHandler:
    LogError("Conversion.StripSpecialCharacters Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
    ' On failure the caller gets the input back unchanged.
    Return InputString
  End Function

End Module

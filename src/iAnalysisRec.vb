''' <summary>
''' Wraps one AnalysisRec and exposes each named analysis cell as a typed property. The choice
''' between display and raw value is made once in the constructor and applies to every getter and
''' setter. To read both forms of the same cell, create two instances over the same record.
''' </summary>
Friend Class iAnalysisRec

    ''' <summary>
    ''' This field is Nothing only after Dispose. Any property read or write after that throws
    ''' NullReferenceException.
    ''' </summary>
    Private _AnalysisRec As AnalysisRec = Nothing
    ''' <summary>
    ''' The constructor always overwrites this default.
    ''' </summary>
    Private _PropertyName As ePropertyName = ePropertyName.DataValue

#Region "Constructors"

    ''' <summary>
    ''' iAnalysisRec is declared ByRef but is never reassigned here, so the caller's variable is
    ''' left unchanged.
    ''' </summary>
    Friend Sub New(ByRef iAnalysisRec As AnalysisRec, ByVal iPropertyName As ePropertyName)
        MyBase.New()
        ' No check is made on the record here, so a record that cannot be indexed by name fails
        ' only at the first property read or write, not at construction.
        _AnalysisRec = iAnalysisRec
        ' Nothing else in the class writes _PropertyName, so the mode chosen here holds for the
        ' life of the instance and cannot be switched later.
        _PropertyName = iPropertyName
    End Sub
#End Region

#Region "Cleanup Code"

    ''' <summary>
    ''' This only drops the reference to the record; no method is called on the record itself. The
    ''' class does not implement IDisposable, so nothing calls this automatically.
    ''' </summary>
    Friend Sub Dispose()
        ' Only this wrapper loses its reference; other variables holding the same record keep
        ' working through it. Calling this a second time just assigns Nothing again and does not
        ' throw.
        _AnalysisRec = Nothing
    End Sub
#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Every property repeats this pattern, keyed by its own name string. The key appears three
    ''' times per property: once in the getter and once in each setter branch. All three must change
    ''' together, or reads and writes will reach different cells.
    ''' </summary>
    Public Property AcetatePropionate() As Decimal
        Get
            ' The cell is held as Object, so DispValue, DataValue and Precision are bound by name
            ' at run time. A misspelled member only fails when the property is used. The key
            ' string must match the cell name in the record; the compiler cannot check it.
            Dim oAnalysisCell As Object = _AnalysisRec("AcetatePropionate")
            ' Only DispValue is tested here, so every other ePropertyName value falls through to
            ' the raw DataValue.
            If _PropertyName = ePropertyName.DispValue Then
                ' Math.Round on a Decimal rounds half to even by default. With Precision 2, a
                ' display value of 2.345 reads back as 2.34 and 2.355 as 2.36. Precision must lie
                ' between 0 and 28, or Math.Round throws ArgumentOutOfRangeException. CDec turns a
                ' DispValue of Nothing into 0, and parses text with the current culture. Every
                ' Decimal getter below rounds the same way.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                ' The raw value is returned without rounding and converted to Decimal on return. A
                ' cell holding Nothing reads as 0, and one holding text that is not a number
                ' throws InvalidCastException.
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            ' This branch writes only DispValue and sets no DataValue; the other branch writes
            ' only DataValue.
            If _PropertyName = ePropertyName.DispValue Then
                ' The setter stores Value unrounded, so the getter can return fewer digits than
                ' were written. Writing 1.2345 with Precision 2 and reading back gives 1.23.
                _AnalysisRec("AcetatePropionate").DispValue = Value
            Else
                ' Value is written to the raw member as given, with no rounding or range check.
                _AnalysisRec("AcetatePropionate").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The rounding and conversion rules described for AcetatePropionate apply to every Decimal
    ''' property from here down to USFA.
    ''' </summary>
    Public Property ADFForTot() As Decimal
        Get
            ' The getter looks the cell up once and reads both DispValue and Precision from that
            ' same object; each setter branch below does its own lookup by the key string.
            Dim oAnalysisCell As Object = _AnalysisRec("ADFForTot")
            If _PropertyName = ePropertyName.DispValue Then
                ' Because Precision is typed Object here, the Math.Round overload is chosen at run
                ' time from the actual type of Precision rather than at compile time.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                ' A Double DataValue larger than the Decimal range, such as 1E30, throws
                ' OverflowException on this conversion instead of returning a value.
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' The lookup runs again on every assignment. With Precision 1, writing 2.25 here
                ' and reading back in display mode gives 2.2, since 2 is the even neighbour of the
                ' half-way point.
                _AnalysisRec("ADFForTot").DispValue = Value
            Else
                ' Reading back in data mode returns exactly what was written, 2.25 in and 2.25
                ' out, because nothing on the data side rounds.
                _AnalysisRec("ADFForTot").DataValue = Value
            End If
        End Set
    End Property

    Public Property AmmoniaLoss() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("AmmoniaLoss")
            If _PropertyName = ePropertyName.DispValue Then
                ' With Precision 0, half-way values go to the even integer: 2.5 reads as 2, 3.5 as
                ' 4, and -2.5 as -2.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                ' A Double DataValue is converted to Decimal with at most 15 significant digits,
                ' so a stored 1/3 reads back as 0.333333333333333.
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' A caller passing a Double has it converted to Decimal before this line runs, so
                ' 0.1 arrives as exactly 0.1 rather than as its binary approximation.
                _AnalysisRec("AmmoniaLoss").DispValue = Value
            Else
                _AnalysisRec("AmmoniaLoss").DataValue = Value
            End If
        End Set
    End Property

    Public Property AnionCation() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("AnionCation")
            If _PropertyName = ePropertyName.DispValue Then
                ' Negative values round like positive ones with the sign kept: -1.235 with
                ' Precision 2 reads as -1.24, just as 1.235 reads as 1.24.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                ' A Boolean DataValue converts by Visual Basic rules, so True reads as -1 and
                ' False as 0.
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' Writing through a display-mode instance leaves DataValue as it was, so a second
                ' instance over the same record in data mode still returns the earlier raw number
                ' after this assignment.
                _AnalysisRec("AnionCation").DispValue = Value
            Else
                _AnalysisRec("AnionCation").DataValue = Value
            End If
        End Set
    End Property

    Public Property CaMgRatio() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("CaMgRatio")
            If _PropertyName = ePropertyName.DispValue Then
                ' Rounding never adds digits: a display value of 1.5 with Precision 3 reads back
                ' as 1.5, not 1.500.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                ' A DBNull DataValue is not treated like Nothing; converting it to Decimal throws
                ' InvalidCastException.
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("CaMgRatio").DispValue = Value
            Else
                _AnalysisRec("CaMgRatio").DataValue = Value
            End If
        End Set
    End Property

    Public Property CaPRatio() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("CaPRatio")
            If _PropertyName = ePropertyName.DispValue Then
                ' CDec applies Visual Basic conversion rules to non-text values too, so a
                ' DispValue of True becomes -1 and reads as -1 at any valid Precision.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                ' A Date DataValue has no conversion to Decimal and throws InvalidCastException
                ' when returned.
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("CaPRatio").DispValue = Value
            Else
                _AnalysisRec("CaPRatio").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Declared String, unlike the rest, so a number assigned by a caller is converted to text
    ''' before it reaches the cell.
    ''' </summary>
    Public Property ForCon() As String
        Get
            ' Display mode never reads Precision for this cell, so a Precision outside 0 to 28,
            ' which would make the Decimal getters throw, does no harm here.
            Dim oAnalysisCell As Object = _AnalysisRec("ForCon")
            ' A numeric DispValue comes back as its full text, so 1.23456 in a cell with Precision
            ' 2 is returned with all five decimals, unlike the Decimal properties.
            If _PropertyName = ePropertyName.DispValue Then
                ' ForCon and ForConAdj are the only String properties. Their display value is
                ' returned as stored, with no CDec and no rounding, so Precision is never read for
                ' these cells.
                Return oAnalysisCell.DispValue
            Else
                ' A DataValue that is not a string is converted to its string form on return, and
                ' Nothing comes back as Nothing.
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As String)
            If _PropertyName = ePropertyName.DispValue Then
                ' Nothing assigned through the property reaches DispValue as Nothing, while a
                ' Decimal assigned by a caller arrives already turned into text by the current
                ' culture, so 1.5 can arrive as 1,5 in some cultures.
                _AnalysisRec("ForCon").DispValue = Value
            Else
                ' The data branch likewise stores text; writing and then reading in data mode
                ' returns the same string unchanged.
                _AnalysisRec("ForCon").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Like ForCon, this returns text in both modes and never rounds.
    ''' </summary>
    Public Property ForConAdj() As String
        Get
            ' ForCon and ForConAdj address separate cells even though one key extends the other,
            ' and each of the three key strings in this property must read ForConAdj.
            Dim oAnalysisCell As Object = _AnalysisRec("ForConAdj")
            If _PropertyName = ePropertyName.DispValue Then
                ' A Boolean DispValue is converted to String on return, so True comes back as the
                ' text True.
                Return oAnalysisCell.DispValue
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As String)
            If _PropertyName = ePropertyName.DispValue Then
                ' Setting this cell leaves ForCon untouched; the two properties are read and
                ' written independently.
                _AnalysisRec("ForConAdj").DispValue = Value
            Else
                _AnalysisRec("ForConAdj").DataValue = Value
            End If
        End Set
    End Property

    Public Property FusIndex() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("FusIndex")
            If _PropertyName = ePropertyName.DispValue Then
                ' Carry can cross the decimal point: 9.995 with Precision 2 reads as 10, because
                ' 10.00 ends in the even digit and 9.99 does not.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("FusIndex").DispValue = Value
            Else
                _AnalysisRec("FusIndex").DataValue = Value
            End If
        End Set
    End Property

    Public Property FusProb() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("FusProb")
            If _PropertyName = ePropertyName.DispValue Then
                ' At Precision 2, 0.005 reads as 0 and 0.015 as 0.02; both are exact half-way
                ' cases settled toward the even last digit.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' With Precision 2, a display write of 0.005 reads back as 0 in this mode, though
                ' DispValue itself still holds 0.005.
                _AnalysisRec("FusProb").DispValue = Value
            Else
                _AnalysisRec("FusProb").DataValue = Value
            End If
        End Set
    End Property

    Public Property HisMP() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("HisMP")
            If _PropertyName = ePropertyName.DispValue Then
                ' A Double DispValue is first cut to 15 significant digits by CDec, which removes
                ' the binary error before rounding: 2.675 becomes exactly 2.675 and then reads as
                ' 2.68 at Precision 2.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                ' In data mode the same cell holding 2.675 reads as 2.675, so the two modes can
                ' differ in the last digits for one cell.
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("HisMP").DispValue = Value
            Else
                _AnalysisRec("HisMP").DataValue = Value
            End If
        End Set
    End Property

    Public Property KCaRatio() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("KCaRatio")
            If _PropertyName = ePropertyName.DispValue Then
                ' An Integer DispValue such as 7 converts to 7, and rounding leaves a whole number
                ' unchanged at any valid Precision.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' A display write does not look at Precision, so an out-of-range Precision
                ' surfaces only on the next display-mode read.
                _AnalysisRec("KCaRatio").DispValue = Value
            Else
                _AnalysisRec("KCaRatio").DataValue = Value
            End If
        End Set
    End Property

    Public Property KExcreted() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("KExcreted")
            If _PropertyName = ePropertyName.DispValue Then
                ' At Precision 1, 0.25 reads as 0.2 and 0.35 as 0.4.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                ' Data mode never reads Precision, so a cell whose Precision is 29 still reads
                ' normally here while the display branch above throws for it.
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("KExcreted").DispValue = Value
            Else
                _AnalysisRec("KExcreted").DataValue = Value
            End If
        End Set
    End Property

    Public Property LinoleicAcid() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("LinoleicAcid")
            If _PropertyName = ePropertyName.DispValue Then
                ' Precision 28 keeps every fractional digit a Decimal can hold, so the value comes
                ' back as CDec produced it.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("LinoleicAcid").DispValue = Value
            Else
                _AnalysisRec("LinoleicAcid").DataValue = Value
            End If
        End Set
    End Property

    Public Property LysMet() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("LysMet")
            If _PropertyName = ePropertyName.DispValue Then
                ' At Precision 3, 1.0005 reads as 1.000 and 1.0015 as 1.002.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("LysMet").DispValue = Value
            Else
                _AnalysisRec("LysMet").DataValue = Value
            End If
        End Set
    End Property

    Public Property LysMP() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("LysMP")
            If _PropertyName = ePropertyName.DispValue Then
                ' A DispValue of Nothing and one holding 0 both read as 0 here, so a blank cell
                ' and a true zero look alike in display mode.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("LysMP").DispValue = Value
            Else
                _AnalysisRec("LysMP").DataValue = Value
            End If
        End Set
    End Property

    Public Property ManureDM() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("ManureDM")
            If _PropertyName = ePropertyName.DispValue Then
                ' A Single DispValue is converted with at most 7 significant digits, so 0.1 stored
                ' as Single arrives as exactly 0.1 before rounding.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("ManureDM").DispValue = Value
            Else
                _AnalysisRec("ManureDM").DataValue = Value
            End If
        End Set
    End Property

    Public Property ManureWet() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("ManureWet")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("ManureWet").DispValue = Value
            Else
                _AnalysisRec("ManureWet").DataValue = Value
            End If
        End Set
    End Property

    Public Property MetMP() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("MetMP")
            If _PropertyName = ePropertyName.DispValue Then
                ' Precision is read on every call, so a change to the cell's Precision alters the
                ' next display read of the same stored value: 3.14159 reads as 3.14 at Precision 2
                ' and 3.1416 at Precision 4.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("MetMP").DispValue = Value
            Else
                _AnalysisRec("MetMP").DataValue = Value
            End If
        End Set
    End Property

    Public Property MilkNEfficiency() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("MilkNEfficiency")
            If _PropertyName = ePropertyName.DispValue Then
                ' The rounded figure is only returned; the cell is not changed, and DispValue
                ' still holds every digit after the read.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' Writing back a figure read from this property stores the rounded value: reading
                ' 1.23 from 1.2345 at Precision 2 and assigning it here leaves DispValue at 1.23.
                _AnalysisRec("MilkNEfficiency").DispValue = Value
            Else
                _AnalysisRec("MilkNEfficiency").DataValue = Value
            End If
        End Set
    End Property

    Public Property MycoIndex() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("MycoIndex")
            If _PropertyName = ePropertyName.DispValue Then
                ' DispValue and Precision are both reached by late binding on each call, so a cell
                ' object lacking either member throws MissingMemberException at this point.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("MycoIndex").DispValue = Value
            Else
                _AnalysisRec("MycoIndex").DataValue = Value
            End If
        End Set
    End Property

    Public Property MycoProb() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("MycoProb")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("MycoProb").DispValue = Value
            Else
                _AnalysisRec("MycoProb").DataValue = Value
            End If
        End Set
    End Property

    Public Property NAccretion() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("NAccretion")
            If _PropertyName = ePropertyName.DispValue Then
                ' Only an exact half goes to the even digit: at Precision 2, 12.345 reads as 12.34
                ' but 12.3451 reads as 12.35.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("NAccretion").DispValue = Value
            Else
                _AnalysisRec("NAccretion").DataValue = Value
            End If
        End Set
    End Property

    Public Property NConceptus() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("NConceptus")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("NConceptus").DispValue = Value
            Else
                _AnalysisRec("NConceptus").DataValue = Value
            End If
        End Set
    End Property

    Public Property NConsumed() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("NConsumed")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                ' A String DataValue holding numeric text converts on return, so the text 12.5
                ' reads as 12.5 where the current culture uses a point as decimal separator.
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("NConsumed").DispValue = Value
            Else
                _AnalysisRec("NConsumed").DataValue = Value
            End If
        End Set
    End Property

    Public Property NEfficiency() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("NEfficiency")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("NEfficiency").DispValue = Value
            Else
                _AnalysisRec("NEfficiency").DataValue = Value
            End If
        End Set
    End Property

    Public Property NENitCow() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("NENitCow")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("NENitCow").DispValue = Value
            Else
                _AnalysisRec("NENitCow").DataValue = Value
            End If
        End Set
    End Property

    Public Property NExcreted() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("NExcreted")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("NExcreted").DispValue = Value
            Else
                _AnalysisRec("NExcreted").DataValue = Value
            End If
        End Set
    End Property

    Public Property NManure() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("NManure")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("NManure").DispValue = Value
            Else
                _AnalysisRec("NManure").DataValue = Value
            End If
        End Set
    End Property

    Public Property NMilk() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("NMilk")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("NMilk").DispValue = Value
            Else
                _AnalysisRec("NMilk").DataValue = Value
            End If
        End Set
    End Property

    Public Property NMobilized() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("NMobilized")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("NMobilized").DispValue = Value
            Else
                _AnalysisRec("NMobilized").DataValue = Value
            End If
        End Set
    End Property

    Public Property NMUN() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("NMUN")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("NMUN").DispValue = Value
            Else
                _AnalysisRec("NMUN").DataValue = Value
            End If
        End Set
    End Property

    Public Property NSRatio() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("NSRatio")
            If _PropertyName = ePropertyName.DispValue Then
                ' Large values keep their integer part exactly: 12345678.987 at Precision 1 reads
                ' as 12345679.0.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("NSRatio").DispValue = Value
            Else
                _AnalysisRec("NSRatio").DataValue = Value
            End If
        End Set
    End Property

    Public Property NUrine() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("NUrine")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("NUrine").DispValue = Value
            Else
                _AnalysisRec("NUrine").DataValue = Value
            End If
        End Set
    End Property

    Public Property NDFPctBwt() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("NDFPctBwt")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("NDFPctBwt").DispValue = Value
            Else
                _AnalysisRec("NDFPctBwt").DataValue = Value
            End If
        End Set
    End Property

    Public Property NDFForPctBwt() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("NDFForPctBwt")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("NDFForPctBwt").DispValue = Value
            Else
                _AnalysisRec("NDFForPctBwt").DataValue = Value
            End If
        End Set
    End Property

    Public Property NDFForPctDM() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("NDFForPctDM")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("NDFForPctDM").DispValue = Value
            Else
                _AnalysisRec("NDFForPctDM").DataValue = Value
            End If
        End Set
    End Property

    Public Property NDFForPctNDF() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("NDFForPctNDF")
            If _PropertyName = ePropertyName.DispValue Then
                ' The even rule can round up across a whole number: 99.5 at Precision 0 reads as
                ' 100, since 100 is even and 99 is not.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("NDFForPctNDF").DispValue = Value
            Else
                _AnalysisRec("NDFForPctNDF").DataValue = Value
            End If
        End Set
    End Property

    Public Property pCLA() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("pCLA")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                ' A Double DataValue of NaN or infinity cannot become a Decimal and throws
                ' OverflowException on return.
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("pCLA").DispValue = Value
            Else
                _AnalysisRec("pCLA").DataValue = Value
            End If
        End Set
    End Property

    Public Property PExcreted() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("PExcreted")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                ' A Double DataValue too small for Decimal, such as 1E-30, converts to 0 rather
                ' than throwing.
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("PExcreted").DispValue = Value
            Else
                _AnalysisRec("PExcreted").DataValue = Value
            End If
        End Set
    End Property

    Public Property PMUN() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("PMUN")
            If _PropertyName = ePropertyName.DispValue Then
                ' A Double DispValue of 0.1 + 0.2 is first reduced by CDec to 0.3, so it reads as
                ' 0.3 at any Precision of 1 or more.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("PMUN").DispValue = Value
            Else
                _AnalysisRec("PMUN").DataValue = Value
            End If
        End Set
    End Property

    Public Property pMilk() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("pMilk")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("pMilk").DispValue = Value
            Else
                _AnalysisRec("pMilk").DataValue = Value
            End If
        End Set
    End Property

    Public Property pMilkFat() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("pMilkFat")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("pMilkFat").DispValue = Value
            Else
                _AnalysisRec("pMilkFat").DataValue = Value
            End If
        End Set
    End Property

    Public Property pMilkCP() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("pMilkCP")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("pMilkCP").DispValue = Value
            Else
                _AnalysisRec("pMilkCP").DataValue = Value
            End If
        End Set
    End Property

    Public Property pMilkTP() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("pMilkTP")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("pMilkTP").DispValue = Value
            Else
                _AnalysisRec("pMilkTP").DataValue = Value
            End If
        End Set
    End Property

    Public Property pRumenpH() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("pRumenpH")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("pRumenpH").DispValue = Value
            Else
                _AnalysisRec("pRumenpH").DataValue = Value
            End If
        End Set
    End Property

    Public Property PUFA() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("PUFA")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("PUFA").DispValue = Value
            Else
                _AnalysisRec("PUFA").DataValue = Value
            End If
        End Set
    End Property

    Public Property SFA() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("SFA")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                ' A Long DataValue converts exactly, since every Long fits within the Decimal
                ' range.
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("SFA").DispValue = Value
            Else
                _AnalysisRec("SFA").DataValue = Value
            End If
        End Set
    End Property

    Public Property UrineVol() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("UrineVol")
            If _PropertyName = ePropertyName.DispValue Then
                ' A Decimal DispValue passes through CDec unchanged, so only Math.Round alters it:
                ' 0.125 at Precision 2 reads as 0.12.
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("UrineVol").DispValue = Value
            Else
                _AnalysisRec("UrineVol").DataValue = Value
            End If
        End Set
    End Property

    Public Property USFA() As Decimal
        Get
            Dim oAnalysisCell As Object = _AnalysisRec("USFA")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(oAnalysisCell.DispValue), oAnalysisCell.Precision)
            Else
                Return oAnalysisCell.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _AnalysisRec("USFA").DispValue = Value
            Else
                ' This write leaves DispValue alone, so a display-mode wrapper over the same
                ' record keeps showing the earlier display figure afterwards.
                _AnalysisRec("USFA").DataValue = Value
            End If
        End Set
    End Property

#End Region

End Class

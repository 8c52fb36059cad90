Option Strict Off
Option Explicit On

Partial Friend Class iFeedRec
    ''' <summary>
    ''' Every property here follows the same pattern. The string key must match the field name in
    ''' FeedRec exactly, because a misspelt key only fails at run time.
    ''' </summary>
    Public Property FolicAcidRat() As Decimal
        Get
            ' The With block evaluates _FeedRec("FolicAcidRat") once, so every branch below reads
            ' from the field object returned by that single lookup.
            With _FeedRec("FolicAcidRat")
                ' _PropertyName is instance state shared by every property in this class, so the
                ' caller sets it before reading, and the same property returns DispValue,
                ' BalnValue or DataValue depending on the mode at the moment of the call.
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' Math.Round on a Decimal rounds half to even, so 2.345 at Precision 2
                        ' gives 2.34 and 2.355 gives 2.36. Precision outside 0 to 28 throws
                        ' ArgumentOutOfRangeException.
                        Return System.Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        ' BalnValue and DataValue are returned unrounded. With Option Strict Off
                        ' they are converted to Decimal implicitly.
                        Return .BalnValue
                    ' Case Else sends every mode other than DispValue and BalnValue to DataValue,
                    ' which makes DataValue the default slot for any other ePropertyName value.
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' The setter stores the value as given, without rounding. Writing 1.23456 in display
            ' mode and reading it back returns the value rounded to Precision, not 1.23456.
            Select Case _PropertyName
                ' The setter branches on the same _PropertyName as the getter, so a write and a
                ' later read in the same mode use the same slot, while changing the mode between
                ' them reads a different slot.
                Case ePropertyName.DispValue
                    ' Looking the field up again rather than using With keeps each branch
                    ' independent. Every write still targets the same key as the getter.
                    _FeedRec("FolicAcidRat").DispValue = Value
                Case ePropertyName.BalnValue
                    _FeedRec("FolicAcidRat").BalnValue = Value
                ' As in the getter, any mode other than DispValue or BalnValue writes DataValue.
                Case Else
                    _FeedRec("FolicAcidRat").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' FumRat repeats the FolicAcidRat pattern, and only the key differs, so a copy of this block
    ''' must change all four occurrences of the key string together.
    ''' </summary>
    Public Property FumRat() As Decimal
        Get
            With _FeedRec("FumRat")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' Same rounding rule as FolicAcidRat. Keep Precision within 0 to 28 for
                        ' this field.
                        Return System.Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' Only the slot chosen by _PropertyName is assigned here, and the other two slots of
            ' FumRat are left as they were.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _FeedRec("FumRat").DispValue = Value
                Case ePropertyName.BalnValue
                    _FeedRec("FumRat").BalnValue = Value
                Case Else
                    _FeedRec("FumRat").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' GlucoseAmt uses the same three-slot access under the key "GlucoseAmt".
    ''' </summary>
    Public Property GlucoseAmt() As Decimal
        Get
            With _FeedRec("GlucoseAmt")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' CDec makes the argument Decimal, so the Decimal overload of Math.Round
                        ' is used; with Precision 1, a DispValue of 0.0749 reads back as 0.1.
                        Return System.Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _FeedRec("GlucoseAmt").DispValue = Value
                Case ePropertyName.BalnValue
                    _FeedRec("GlucoseAmt").BalnValue = Value
                Case Else
                    _FeedRec("GlucoseAmt").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' HisF1, HisF2 and HisPct are separate fields with separate keys. Changing one never updates
    ''' the others.
    ''' </summary>
    Public Property HisF1() As Decimal
        Get
            With _FeedRec("HisF1")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' With Precision 0 the result is a whole number, so a DispValue of 12.6
                        ' reads back as 13.
                        Return System.Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' A write in BalnValue mode assigns only BalnValue, so a later read in DispValue or
            ' DataValue mode shows whatever those slots held before.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _FeedRec("HisF1").DispValue = Value
                Case ePropertyName.BalnValue
                    _FeedRec("HisF1").BalnValue = Value
                Case Else
                    _FeedRec("HisF1").DataValue = Value
            End Select
        End Set
    End Property
    Public Property HisF2() As Decimal
        Get
            With _FeedRec("HisF2")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' Precision is read from the same field object as DispValue, so each field
                        ' carries its own number of decimal places, and under Option Strict Off it
                        ' is converted implicitly for the digits argument.
                        Return System.Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _FeedRec("HisF2").DispValue = Value
                Case ePropertyName.BalnValue
                    _FeedRec("HisF2").BalnValue = Value
                Case Else
                    _FeedRec("HisF2").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' The HisPct getter and setter differ from those of HisF1 and HisF2 only in the key string.
    ''' </summary>
    Public Property HisPct() As Decimal
        Get
            With _FeedRec("HisPct")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return System.Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _FeedRec("HisPct").DispValue = Value
                Case ePropertyName.BalnValue
                    _FeedRec("HisPct").BalnValue = Value
                Case Else
                    _FeedRec("HisPct").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' IRat follows the same pattern, and each read or write looks up "IRat" afresh in _FeedRec.
    ''' </summary>
    Public Property IRat() As Decimal
        Get
            With _FeedRec("IRat")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return System.Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' The setter has no With block, so each branch makes its own _FeedRec("IRat") lookup
            ' and assigns one slot.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _FeedRec("IRat").DispValue = Value
                Case ePropertyName.BalnValue
                    _FeedRec("IRat").BalnValue = Value
                Case Else
                    _FeedRec("IRat").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Like the others, IleF1 rounds its DispValue read but returns its BalnValue and DataValue
    ''' reads unrounded.
    ''' </summary>
    Public Property IleF1() As Decimal
        Get
            With _FeedRec("IleF1")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' Rounding happens on every read and never writes back, so the stored
                        ' DispValue keeps all its digits, and a larger Precision later shows them
                        ' again.
                        Return System.Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' The mode active when the setter runs decides the slot, so writing IleF1 in DispValue
            ' mode assigns only DispValue and leaves DataValue as it was.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _FeedRec("IleF1").DispValue = Value
                Case ePropertyName.BalnValue
                    _FeedRec("IleF1").BalnValue = Value
                Case Else
                    _FeedRec("IleF1").DataValue = Value
            End Select
        End Set
    End Property
End Class

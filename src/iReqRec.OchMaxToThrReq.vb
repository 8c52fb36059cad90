' Exposes eight decimal figures, each backed by the _TotRec entry whose string key matches the
' property name. Every getter and setter branches on the shared _PropertyName field: the DispValue
' mode targets the entry's DispValue, the BalnValue mode targets BalnValue, and any other mode
' falls through to DataValue. Because one mode field steers all eight properties, a caller must
' set it before reading or writing, and it then governs every access until changed. Only display
' reads round; writes store the value as given.
Partial Friend Class iReqRec
    '---- here are the items that the code refers directly.

    Public Property OchMax() As Decimal
        Get
            ' With evaluates the _TotRec("OchMax") lookup once, so each branch below reads the
            ' same entry.
            With _TotRec("OchMax")
                ' Display reads round to the entry's Precision; Math.Round on Decimal rounds half
                ' to even by default, so a DispValue of 2.345 with Precision 2 returns 2.34, while
                ' 2.355 returns 2.36. CDec raises an error if the stored value cannot be
                ' converted.
                If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(.DispValue), .Precision)
                If _PropertyName = ePropertyName.BalnValue Then Return CDec(.BalnValue)
                ' Any mode other than the two checked above lands here.
                Return CDec(.DataValue)
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' Exit Property stops a display write from also reaching DataValue below. The value is
            ' stored unrounded, and rounding happens again on each display read.
            If _PropertyName = ePropertyName.DispValue Then _TotRec("OchMax").DispValue = Value : Exit Property
            If _PropertyName = ePropertyName.BalnValue Then _TotRec("OchMax").BalnValue = Value : Exit Property
            ' Reached only when neither earlier mode matched, so each write updates exactly one of
            ' the three values.
            _TotRec("OchMax").DataValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Same three-way dispatch as OchMax, bound to the "PReq" entry.
    ''' </summary>
    Public Property PReq() As Decimal
        Get
            With _TotRec("PReq")
                ' As with OchMax, only this display branch rounds, so DataValue and BalnValue
                ' reads return full precision.
                If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(.DispValue), .Precision)
                If _PropertyName = ePropertyName.BalnValue Then Return CDec(.BalnValue)
                Return CDec(.DataValue)
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then _TotRec("PReq").DispValue = Value : Exit Property
            If _PropertyName = ePropertyName.BalnValue Then _TotRec("PReq").BalnValue = Value : Exit Property
            _TotRec("PReq").DataValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Uses the "PheReq" entry with the same mode rules.
    ''' </summary>
    Public Property PheReq() As Decimal
        Get
            With _TotRec("PheReq")
                If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(.DispValue), .Precision)
                If _PropertyName = ePropertyName.BalnValue Then Return CDec(.BalnValue)
                Return CDec(.DataValue)
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' The setter checks modes in the same order as the getter, so a value written in one
            ' mode is read back from the same slot under that mode.
            If _PropertyName = ePropertyName.DispValue Then _TotRec("PheReq").DispValue = Value : Exit Property
            If _PropertyName = ePropertyName.BalnValue Then _TotRec("PheReq").BalnValue = Value : Exit Property
            _TotRec("PheReq").DataValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Uses the "RDPReq" entry with the same mode rules.
    ''' </summary>
    Public Property RDPReq() As Decimal
        Get
            With _TotRec("RDPReq")
                If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(.DispValue), .Precision)
                If _PropertyName = ePropertyName.BalnValue Then Return CDec(.BalnValue)
                Return CDec(.DataValue)
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then _TotRec("RDPReq").DispValue = Value : Exit Property
            If _PropertyName = ePropertyName.BalnValue Then _TotRec("RDPReq").BalnValue = Value : Exit Property
            _TotRec("RDPReq").DataValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Uses the "SReq" entry with the same mode rules.
    ''' </summary>
    Public Property SReq() As Decimal
        Get
            With _TotRec("SReq")
                If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(.DispValue), .Precision)
                If _PropertyName = ePropertyName.BalnValue Then Return CDec(.BalnValue)
                Return CDec(.DataValue)
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then _TotRec("SReq").DispValue = Value : Exit Property
            If _PropertyName = ePropertyName.BalnValue Then _TotRec("SReq").BalnValue = Value : Exit Property
            _TotRec("SReq").DataValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Uses the "SeReq" entry with the same mode rules.
    ''' </summary>
    Public Property SeReq() As Decimal
        Get
            With _TotRec("SeReq")
                If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(.DispValue), .Precision)
                If _PropertyName = ePropertyName.BalnValue Then Return CDec(.BalnValue)
                Return CDec(.DataValue)
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then _TotRec("SeReq").DispValue = Value : Exit Property
            If _PropertyName = ePropertyName.BalnValue Then _TotRec("SeReq").BalnValue = Value : Exit Property
            _TotRec("SeReq").DataValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Uses the "T2Max" entry with the same mode rules.
    ''' </summary>
    Public Property T2Max() As Decimal
        Get
            With _TotRec("T2Max")
                If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(.DispValue), .Precision)
                If _PropertyName = ePropertyName.BalnValue Then Return CDec(.BalnValue)
                Return CDec(.DataValue)
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then _TotRec("T2Max").DispValue = Value : Exit Property
            If _PropertyName = ePropertyName.BalnValue Then _TotRec("T2Max").BalnValue = Value : Exit Property
            _TotRec("T2Max").DataValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Uses the "ThrReq" entry with the same mode rules.
    ''' </summary>
    Public Property ThrReq() As Decimal
        Get
            With _TotRec("ThrReq")
                If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(.DispValue), .Precision)
                If _PropertyName = ePropertyName.BalnValue Then Return CDec(.BalnValue)
                Return CDec(.DataValue)
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then _TotRec("ThrReq").DispValue = Value : Exit Property
            If _PropertyName = ePropertyName.BalnValue Then _TotRec("ThrReq").BalnValue = Value : Exit Property
            ' Like every setter here, this writes to DataValue only when _PropertyName is neither
            ' DispValue nor BalnValue.
            _TotRec("ThrReq").DataValue = Value
        End Set
    End Property
End Class

' Exposes eight decimal feed values on iFeedRec by forwarding each property to the matching keyed
' item in _FeedRec, so callers read and write a single underlying field store. Every getter and
' setter checks the shared _PropertyName field to choose the display, balance or data slot of that
' item. Whatever sets _PropertyName before an access therefore decides which view every later
' access reaches. Display reads are rounded to the item's own precision, while writes pass the
' value through unchanged. Option Strict Off is required because the items are handled as Object
' and their members are resolved late.
Option Strict Off
Option Explicit On

Partial Class iFeedRec

    '***********************************************************************
    '* Dynamic Properties
    '* Because these iFeedRec properties are in effect surrogate properties
    '* for their _FeedRec counterparts, they must "know" whether to get or
    '* set the value for the DataValue, BalnValue or DispValue property on
    '* the FeedRec data item
    '***********************************************************************

    '0 RDPAmt
    Public Property RDPAmt() As Decimal
        Get
            ' fld is late bound under Option Strict Off. DispValue, BalnValue, DataValue and
            ' Precision are resolved at run time, so a misspelt member or wrong key fails only
            ' when this line runs.
            Dim fld As Object = _FeedRec.Item("RDPAmt")
            ' _PropertyName is read on every access rather than captured, so changing it between
            ' two reads of RDPAmt returns different slots of the same item.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    ' Math.Round on a Decimal uses banker's rounding, so with Precision 2 a
                    ' display value of 2.345 returns 2.34 and 2.355 returns 2.36; a Precision
                    ' outside 0 to 28 throws ArgumentOutOfRangeException.
                    Return System.Math.Round(CDec(fld.DispValue), fld.Precision)
                Case ePropertyName.BalnValue
                    ' The Object result is converted to Decimal implicitly on return, so a value
                    ' that cannot be converted throws InvalidCastException here rather than where
                    ' it was stored.
                    Return fld.BalnValue
                Case Else
                    ' Any _PropertyName other than DispValue or BalnValue falls through to the
                    ' data slot, so a new enum member reads DataValue until a case is added for
                    ' it.
                    Return fld.DataValue
            End Select
        End Get
        Set(ByVal Value As Decimal)
            ' Writes are routed by the same _PropertyName rule as reads, which keeps get and set
            ' pointed at the same slot.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    ' The display value is stored unrounded, so setting 1.23456 with Precision 2
                    ' and then reading in DispValue mode returns 1.23.
                    _FeedRec.Item("RDPAmt").DispValue() = Value
                Case ePropertyName.BalnValue
                    _FeedRec.Item("RDPAmt").BalnValue() = Value
                Case Else
                    ' This matches the getter's Case Else, so unknown modes write the data slot.
                    _FeedRec.Item("RDPAmt").DataValue() = Value
            End Select
        End Set
    End Property

    '1 RUPPct
    Public Property RUPPct() As Decimal
        Get
            Dim fld As Object = _FeedRec.Item("RUPPct")
            ' The key "RUPPct" must match the key the _FeedRec collection holds; renaming the
            ' property does not change the key.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    ' Rounding happens only on this display path, and BalnValue and DataValue
                    ' reads keep full precision.
                    Return System.Math.Round(CDec(fld.DispValue), fld.Precision)
                Case ePropertyName.BalnValue
                    Return fld.BalnValue
                Case Else
                    Return fld.DataValue
            End Select
        End Get
        Set(ByVal Value As Decimal)
            ' Each branch looks the item up again by key, so one lookup is made per write, as in
            ' the getter.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _FeedRec.Item("RUPPct").DispValue() = Value
                Case ePropertyName.BalnValue
                    _FeedRec.Item("RUPPct").BalnValue() = Value
                Case Else
                    _FeedRec.Item("RUPPct").DataValue() = Value
            End Select
        End Set
    End Property

    '2 RUPDigPct
    Public Property RUPDigPct() As Decimal
        Get
            Dim fld As Object = _FeedRec.Item("RUPDigPct")
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    ' CDec runs before rounding, so a display value held as a string is parsed
                    ' with the current culture's number format first.
                    Return System.Math.Round(CDec(fld.DispValue), fld.Precision)
                Case ePropertyName.BalnValue
                    Return fld.BalnValue
                Case Else
                    Return fld.DataValue
            End Select
        End Get
        Set(ByVal Value As Decimal)
            ' Values reach the item as Decimal, so any type conversion happens inside the item's
            ' late-bound setter.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _FeedRec.Item("RUPDigPct").DispValue() = Value
                Case ePropertyName.BalnValue
                    _FeedRec.Item("RUPDigPct").BalnValue() = Value
                Case Else
                    _FeedRec.Item("RUPDigPct").DataValue() = Value
            End Select
        End Set
    End Property

    '3 SPct
    Public Property SPct() As Decimal
        Get
            Dim fld As Object = _FeedRec.Item("SPct")
            ' Only the key string differs from the RDPAmt block, so a change to the routing logic
            ' must be repeated in every property.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    Return System.Math.Round(CDec(fld.DispValue), fld.Precision)
                Case ePropertyName.BalnValue
                    Return fld.BalnValue
                Case Else
                    Return fld.DataValue
            End Select
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _FeedRec.Item("SPct").DispValue() = Value
                Case ePropertyName.BalnValue
                    _FeedRec.Item("SPct").BalnValue() = Value
                Case Else
                    _FeedRec.Item("SPct").DataValue() = Value
            End Select
        End Set
    End Property

    '4 SeRat
    Public Property SeRat() As Decimal
        Get
            ' A missing "SeRat" key fails when this lookup runs, before any slot is chosen.
            Dim fld As Object = _FeedRec.Item("SeRat")
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    Return System.Math.Round(CDec(fld.DispValue), fld.Precision)
                Case ePropertyName.BalnValue
                    Return fld.BalnValue
                Case Else
                    Return fld.DataValue
            End Select
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _FeedRec.Item("SeRat").DispValue() = Value
                Case ePropertyName.BalnValue
                    _FeedRec.Item("SeRat").BalnValue() = Value
                Case Else
                    _FeedRec.Item("SeRat").DataValue() = Value
            End Select
        End Set
    End Property

    '5 SIPPct
    Public Property SIPPct() As Decimal
        Get
            ' Reading in BalnValue or DataValue mode never touches Precision, so only display
            ' reads depend on it being set.
            Dim fld As Object = _FeedRec.Item("SIPPct")
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    Return System.Math.Round(CDec(fld.DispValue), fld.Precision)
                Case ePropertyName.BalnValue
                    Return fld.BalnValue
                Case Else
                    Return fld.DataValue
            End Select
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _FeedRec.Item("SIPPct").DispValue() = Value
                Case ePropertyName.BalnValue
                    _FeedRec.Item("SIPPct").BalnValue() = Value
                Case Else
                    _FeedRec.Item("SIPPct").DataValue() = Value
            End Select
        End Set
    End Property

    '6 SolNDPct
    Public Property SolNDPct() As Decimal
        Get
            Dim fld As Object = _FeedRec.Item("SolNDPct")
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    Return System.Math.Round(CDec(fld.DispValue), fld.Precision)
                Case ePropertyName.BalnValue
                    Return fld.BalnValue
                Case Else
                    Return fld.DataValue
            End Select
        End Get
        Set(ByVal Value As Decimal)
            ' Setting DispValue here does not update DataValue or BalnValue within this code, so
            ' the three slots can hold different numbers.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _FeedRec.Item("SolNDPct").DispValue() = Value
                Case ePropertyName.BalnValue
                    _FeedRec.Item("SolNDPct").BalnValue() = Value
                Case Else
                    _FeedRec.Item("SolNDPct").DataValue() = Value
            End Select
        End Set
    End Property

    '7 StarchAmt
    Public Property StarchAmt() As Decimal
        Get
            Dim fld As Object = _FeedRec.Item("StarchAmt")
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    Return System.Math.Round(CDec(fld.DispValue), fld.Precision)
                Case ePropertyName.BalnValue
                    Return fld.BalnValue
                Case Else
                    Return fld.DataValue
            End Select
        End Get
        Set(ByVal Value As Decimal)
            ' Adding another property means copying a whole block and changing the key in four
            ' places: once in the getter and three times in the setter.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _FeedRec.Item("StarchAmt").DispValue() = Value
                Case ePropertyName.BalnValue
                    _FeedRec.Item("StarchAmt").BalnValue() = Value
                Case Else
                    _FeedRec.Item("StarchAmt").DataValue() = Value
            End Select
        End Set
    End Property

End Class

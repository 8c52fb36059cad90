Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient


Partial Friend Class iFeedRec

#Region "   Public Declarations"
#End Region

#Region "   Property Procedures"

    ''' <summary>
    ''' Each property in this region follows the same pattern. Adding a mode means editing every
    ''' getter and setter, since any mode other than DispValue or BalnValue falls through to
    ''' DataValue.
    ''' </summary>
    Public Property IleF2() As Decimal
        Get
            ' The element is fetched once by the string key "IleF2" and reused in every branch.
            ' The key is typed separately from the property name, so copying this block for a new
            ' field means changing both.
            With _FeedRec("IleF2")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Only this getter rounds. Math.Round on a Decimal rounds halves to even, so
                    ' 2.345 at precision 2 gives 2.34, not 2.35. Precision must be within 0 to 28,
                    ' or Math.Round throws.
                    IleF2 = Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    ' Balance mode returns the stored value unrounded. With Option Strict Off,
                    ' whatever type BalnValue holds is implicitly converted to Decimal on return.
                    IleF2 = .BalnValue
                Else
                    ' Any mode that is neither DispValue nor BalnValue, including values added
                    ' later, reads the stored data value.
                    IleF2 = .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' The setter stores the value unrounded, so in DispValue mode a later get can return
            ' something different, such as 1.2345 read back as 1.23 at precision 2.
            If _PropertyName = ePropertyName.DispValue Then
                ' Which slot is written depends on _PropertyName at the moment of assignment, so
                ' callers must set the mode first. Only one of the three slots changes; the other
                ' two keep their values.
                _FeedRec("IleF2").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("IleF2").BalnValue = Value
            Else
                ' This fall-through matches the getter's, so a value written in any unlisted mode
                ' reads back from DataValue in that same mode.
                _FeedRec("IleF2").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' IlePct repeats the IleF2 pattern against the "IlePct" element. The rounding, fall-through
    ''' and unrounded-setter behaviour described for IleF2 hold here unchanged.
    ''' </summary>
    Public Property IlePct() As Decimal
        Get
            With _FeedRec("IlePct")
                If _PropertyName = ePropertyName.DispValue Then
                    ' CDec converts DispValue to Decimal before it reaches Math.Round. A value
                    ' CDec cannot convert throws here, on read, not when it was stored.
                    IlePct = Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    IlePct = .BalnValue
                Else
                    IlePct = .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' The mode is read again on every set and every get. If it changes between the two,
            ' the get reads a different slot: setting 4 in BalnValue mode and then getting in
            ' DataValue mode returns the older DataValue.
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("IlePct").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("IlePct").BalnValue = Value
            Else
                _FeedRec("IlePct").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' ISOAmt follows the same pattern, keyed by "ISOAmt".
    ''' </summary>
    Public Property ISOAmt() As Decimal
        Get
            With _FeedRec("ISOAmt")
                If _PropertyName = ePropertyName.DispValue Then
                    ' With DispValue 12.5 and Precision 0 this returns 12, while 13.5 returns 14,
                    ' because halves go to the even neighbour.
                    ISOAmt = Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    ISOAmt = .BalnValue
                Else
                    ISOAmt = .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("ISOAmt").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("ISOAmt").BalnValue = Value
            Else
                _FeedRec("ISOAmt").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' KPct follows the same pattern, keyed by "KPct".
    ''' </summary>
    Public Property KPct() As Decimal
        Get
            With _FeedRec("KPct")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Precision comes from each element, so fields can round to different places.
                    ' KPct at precision 1 turns 3.25 into 3.2 and 3.35 into 3.4.
                    KPct = Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    KPct = .BalnValue
                Else
                    KPct = .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("KPct").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("KPct").BalnValue = Value
            Else
                _FeedRec("KPct").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' LeuF1, LeuF2 and LeuPct each map to their own element key. They share no stored values, only
    ''' the mode held in _PropertyName.
    ''' </summary>
    Public Property LeuF1() As Decimal
        Get
            With _FeedRec("LeuF1")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Precision 0 drops all decimals, so 7.5 becomes 8 and 6.5 becomes 6.
                    LeuF1 = Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    LeuF1 = .BalnValue
                Else
                    LeuF1 = .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("LeuF1").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("LeuF1").BalnValue = Value
            Else
                _FeedRec("LeuF1").DataValue = Value
            End If
        End Set
    End Property

    Public Property LeuF2() As Decimal
        Get
            With _FeedRec("LeuF2")
                If _PropertyName = ePropertyName.DispValue Then
                    ' LeuF2 rounds with its own element's Precision, which may differ from LeuF1's
                    ' even though the names are paired.
                    LeuF2 = Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    LeuF2 = .BalnValue
                Else
                    LeuF2 = .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("LeuF2").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("LeuF2").BalnValue = Value
            Else
                _FeedRec("LeuF2").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' LeuPct follows the same pattern, keyed by "LeuPct".
    ''' </summary>
    Public Property LeuPct() As Decimal
        Get
            With _FeedRec("LeuPct")
                If _PropertyName = ePropertyName.DispValue Then
                    LeuPct = Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    LeuPct = .BalnValue
                Else
                    LeuPct = .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("LeuPct").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("LeuPct").BalnValue = Value
            Else
                _FeedRec("LeuPct").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' LigninPct is the last property in this file, with the same three-way mode dispatch keyed by
    ''' "LigninPct".
    ''' </summary>
    Public Property LigninPct() As Decimal
        Get
            With _FeedRec("LigninPct")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Rounding here affects only the returned copy; the element's DispValue keeps
                    ' its full precision for later reads.
                    LigninPct = Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    LigninPct = .BalnValue
                Else
                    LigninPct = .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' Value is stored as given. Any display rounding happens only on the next get in
                ' DispValue mode.
                _FeedRec("LigninPct").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("LigninPct").BalnValue = Value
            Else
                ' DataValue is the default slot for both reads and writes, so code that never sets
                ' _PropertyName to DispValue or BalnValue works only with this slot.
                _FeedRec("LigninPct").DataValue = Value
            End If
        End Set
    End Property

#End Region

End Class

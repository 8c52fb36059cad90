' Exposes feed-sheet nutrient fields of a feed record as typed properties that read and write
' named entries of _FeedRec. Each property picks one of three slots on the looked-up entry
' (DispValue, BalnValue or DataValue) based on the shared _PropertyName setting. Callers must
' therefore set that mode before reading or writing, and the same property yields different values
' under different modes. Option Strict Off is needed because entries are held as Object and their
' members are resolved at run time. Display reads are rounded to the entry's own Precision, while
' the other slots pass through unrounded.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class iFeedRec
#Region "clsFeedSheet "

    ''' <summary>
    ''' The key string must match the entry name in _FeedRec exactly, and renaming the property does
    ''' not change the key.
    ''' </summary>
    Public Property MgPct() As Decimal'Mg2Pct  from FeedSheet 
        Get
            Dim Temp As Object
            Temp = _FeedRec("MgPct")
            If (_PropertyName = ePropertyName.DispValue) Then
                ' Math.Round on Decimal uses banker's rounding, so with Precision 2 a display
                ' value of 2.345 reads as 2.34 and 2.355 as 2.36. Precision must be 0 to 28, and a
                ' DispValue that CDec cannot convert raises InvalidCastException.
                MgPct = Math.Round(CDec(Temp.DispValue), Temp.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                ' The balance slot is converted straight to Decimal with no rounding, and a
                ' Nothing value comes back as 0.
                MgPct = Temp.BalnValue
            Else
                ' Any mode other than display or balance lands here, so DataValue is the default
                ' slot.
                MgPct = Temp.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            ' Writes are not rounded, since rounding happens only when display values are read
            ' back, so the stored value keeps full precision.
            If (_PropertyName = ePropertyName.DispValue) Then
                _FeedRec("MgPct").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _FeedRec("MgPct").BalnValue = Value
            Else
                _FeedRec("MgPct").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Uses the same three-slot pattern as MgPct, keyed on the MnRat entry.
    ''' </summary>
    Public Property MnRat() As Decimal'MnRat  from FeedSheet 
        Get
            Dim Temp As Object
            Temp = _FeedRec("MnRat")
            If (_PropertyName = ePropertyName.DispValue) Then
                MnRat = Math.Round(CDec(Temp.DispValue), Temp.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                MnRat = Temp.BalnValue
            Else
                MnRat = Temp.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _FeedRec("MnRat").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _FeedRec("MnRat").BalnValue = Value
            Else
                _FeedRec("MnRat").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Unlike the numeric properties, MPAmt is a String, so its display read is not rounded.
    ''' </summary>
    Public Property MPAmt() As String'Mpadjc  from FeedSheet 
        Get
            Dim Temp As Object = _FeedRec("MPAmt")
            If (_PropertyName = ePropertyName.DispValue) Then
                MPAmt = Temp.DispValue
            Else
                ' The getter has only two cases, so balance mode reads DataValue here even though
                ' the setter has a separate balance branch.
                MPAmt = Temp.DataValue
            End If
        End Get
        Set(ByVal Value As String)
            If (_PropertyName = ePropertyName.DispValue) Then
                ' The Value string is stored as given, with no conversion.
                _FeedRec("MPAmt").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _FeedRec("MPAmt").BalnValue = Value
            Else
                _FeedRec("MPAmt").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Follows the same mode rules as MgPct, for the NaPct entry.
    ''' </summary>
    Public Property NaPct() As Decimal'NaPct  from FeedSheet 
        Get
            Dim Temp As Object
            Temp = _FeedRec("NaPct")
            If (_PropertyName = ePropertyName.DispValue) Then
                NaPct = Math.Round(CDec(Temp.DispValue), Temp.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                NaPct = Temp.BalnValue
            Else
                NaPct = Temp.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _FeedRec("NaPct").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _FeedRec("NaPct").BalnValue = Value
            Else
                _FeedRec("NaPct").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' NDFAmt and NDFPct are separate entries, and neither property derives one from the other, so
    ''' each must be set on its own.
    ''' </summary>
    Public Property NDFAmt() As Decimal'Total NDF  from FeedSheet 
        Get
            Dim Temp As Object
            Temp = _FeedRec("NDFAmt")
            If (_PropertyName = ePropertyName.DispValue) Then
                NDFAmt = Math.Round(CDec(Temp.DispValue), Temp.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                NDFAmt = Temp.BalnValue
            Else
                NDFAmt = Temp.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _FeedRec("NDFAmt").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _FeedRec("NDFAmt").BalnValue = Value
            Else
                _FeedRec("NDFAmt").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes only the NDFPct entry, and nothing here recomputes it from NDFAmt.
    ''' </summary>
    Public Property NDFPct() As Decimal'Total NDF  from FeedSheet 
        Get
            Dim Temp As Object
            Temp = _FeedRec("NDFPct")
            If (_PropertyName = ePropertyName.DispValue) Then
                NDFPct = Math.Round(CDec(Temp.DispValue), Temp.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                NDFPct = Temp.BalnValue
            Else
                NDFPct = Temp.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _FeedRec("NDFPct").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _FeedRec("NDFPct").BalnValue = Value
            Else
                _FeedRec("NDFPct").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' NDFDigAmt and NDFDigPct also stand alone, and the digestible percent is not calculated from
    ''' the amounts in this class.
    ''' </summary>
    Public Property NDFDigAmt() As Decimal'Digestable NDF  from FeedSheet 
        Get
            Dim Temp As Object
            Temp = _FeedRec("NDFDigAmt")
            If (_PropertyName = ePropertyName.DispValue) Then
                NDFDigAmt = Math.Round(CDec(Temp.DispValue), Temp.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                NDFDigAmt = Temp.BalnValue
            Else
                NDFDigAmt = Temp.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _FeedRec("NDFDigAmt").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _FeedRec("NDFDigAmt").BalnValue = Value
            Else
                _FeedRec("NDFDigAmt").DataValue = Value
            End If
        End Set
    End Property
    Public Property NDFDigPct() As Decimal'NDF Dig%  from FeedSheet 
        Get
            Dim Temp As Object
            Temp = _FeedRec("NDFDigPct")
            If (_PropertyName = ePropertyName.DispValue) Then
                NDFDigPct = Math.Round(CDec(Temp.DispValue), Temp.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                NDFDigPct = Temp.BalnValue
            Else
                NDFDigPct = Temp.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _FeedRec("NDFDigPct").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _FeedRec("NDFDigPct").BalnValue = Value
            Else
                _FeedRec("NDFDigPct").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' As with the other fields, the mode in _PropertyName at the moment of the call decides which
    ''' slot is touched.
    ''' </summary>
    Public Property NDFEffPct() As Decimal'NDF Eff.%  from FeedSheet 
        Get
            Dim Temp As Object
            Temp = _FeedRec("NDFEffPct")
            If (_PropertyName = ePropertyName.DispValue) Then
                NDFEffPct = Math.Round(CDec(Temp.DispValue), Temp.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                NDFEffPct = Temp.BalnValue
            Else
                NDFEffPct = Temp.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            ' A set in display mode changes only DispValue, and DataValue and BalnValue keep their
            ' earlier values.
            If (_PropertyName = ePropertyName.DispValue) Then
                _FeedRec("NDFEffPct").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _FeedRec("NDFEffPct").BalnValue = Value
            Else
                _FeedRec("NDFEffPct").DataValue = Value
            End If
        End Set
    End Property
#End Region
End Class

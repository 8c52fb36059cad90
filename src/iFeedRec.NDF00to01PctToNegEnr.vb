Option Explicit On
Option Strict Off
Option Infer Off

Partial Friend Class iFeedRec

    ''' <summary>
    ''' Reads and writes go to one of three slots of the record stored under this key in _FeedRec,
    ''' chosen by the class-wide _PropertyName field, so the same property returns different numbers
    ''' depending on what that field holds at the moment of the call.
    ''' </summary>
    Public Property NDF00to01Pct() As Decimal
        Get
            ' The key string must match the property name. Each property below repeats this
            ' pattern with its own key in four places, so renaming a property means changing its
            ' key in all of them.
            With _FeedRec("NDF00to01Pct")
                ' CDec makes Math.Round take its Decimal overload, so the rounding is done in
                ' decimal digits rather than on a binary Double.
                If (_PropertyName = ePropertyName.DispValue) Then
                    ' Only the displayed figure is rounded, and only on read. Math.Round on
                    ' Decimal rounds halves to even, so 2.345 at precision 2 gives 2.34, not 2.35.
                    ' A precision outside 0 to 28 throws.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                    ' BalnValue and DataValue are returned as stored, without rounding, so they
                    ' can carry more digits than the displayed figure.
                    Return .BalnValue
                Else
                    ' Any _PropertyName other than DispValue or BalnValue falls through to
                    ' DataValue, which makes it the default slot. With Option Strict Off, this
                    ' Return converts the stored member to Decimal at run time if it is of another
                    ' type.
                    Return .DataValue
                End If
            End With
        End Get
        Set(value As Decimal)
            ' The setter tests _PropertyName at the moment of writing, so a value written in one
            ' mode is not seen by a later read in another mode. Setting in BalnValue mode and then
            ' reading in DispValue mode returns the untouched display figure.
            If (_PropertyName = ePropertyName.DispValue) Then
                ' The value is stored unrounded, so reading it back can differ from what was set.
                ' For example, 1.236 with precision 2 reads back as 1.24.
                _FeedRec("NDF00to01Pct").DispValue = value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                ' No rounding or range check happens on this path either, so BalnValue keeps every
                ' digit it is given.
                _FeedRec("NDF00to01Pct").BalnValue = value
            Else
                ' DataValue is again the fallback, matching the getter, so a write and a read in
                ' the same mode use the same slot.
                _FeedRec("NDF00to01Pct").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as NDF00to01Pct, keyed by its own name. Each key must be distinct, because two
    ''' properties sharing one would read and write the same record.
    ''' </summary>
    Public Property NDF01to08Pct() As Decimal
        Get
            ' The With block looks the record up once for the whole getter, whereas the setter
            ' below indexes _FeedRec again in each branch.
            With _FeedRec("NDF01to08Pct")
                If (_PropertyName = ePropertyName.DispValue) Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _FeedRec("NDF01to08Pct").DispValue = value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _FeedRec("NDF01to08Pct").BalnValue = value
            Else
                _FeedRec("NDF01to08Pct").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same three-slot pattern with only the key changed, so the rounding and fallback rules of
    ''' NDF00to01Pct apply unchanged.
    ''' </summary>
    Public Property NDF08to19Pct() As Decimal
        Get
            With _FeedRec("NDF08to19Pct")
                If (_PropertyName = ePropertyName.DispValue) Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _FeedRec("NDF08to19Pct").DispValue = value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _FeedRec("NDF08to19Pct").BalnValue = value
            Else
                _FeedRec("NDF08to19Pct").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' As with the others, the displayed read rounds to this record's own Precision, so each
    ''' property can show a different number of decimal places.
    ''' </summary>
    Public Property NDF19to99Pct() As Decimal
        Get
            With _FeedRec("NDF19to99Pct")
                If (_PropertyName = ePropertyName.DispValue) Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _FeedRec("NDF19to99Pct").DispValue = value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _FeedRec("NDF19to99Pct").BalnValue = value
            Else
                _FeedRec("NDF19to99Pct").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same rules, keyed by NDICPPct. The setter's value is a Decimal, so with Option Strict Off a
    ''' caller's other numeric type is converted before it reaches the record.
    ''' </summary>
    Public Property NDICPPct() As Decimal
        Get
            With _FeedRec("NDICPPct")
                If (_PropertyName = ePropertyName.DispValue) Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _FeedRec("NDICPPct").DispValue = value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _FeedRec("NDICPPct").BalnValue = value
            Else
                _FeedRec("NDICPPct").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NelEnr, NemEnr and NegEnr repeat the pattern unchanged, and only their keys differ.
    ''' </summary>
    Public Property NelEnr() As Decimal
        Get
            With _FeedRec("NelEnr")
                If (_PropertyName = ePropertyName.DispValue) Then
                    ' Precision here comes from the NelEnr record. A precision of 0 shows a whole
                    ' number, so 3.5 reads as 4 and 2.5 reads as 2 under halves-to-even.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _FeedRec("NelEnr").DispValue = value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _FeedRec("NelEnr").BalnValue = value
            Else
                _FeedRec("NelEnr").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' In DataValue mode a read returns exactly what the last DataValue-mode write stored, with no
    ''' rounding.
    ''' </summary>
    Public Property NemEnr() As Decimal
        Get
            With _FeedRec("NemEnr")
                If (_PropertyName = ePropertyName.DispValue) Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _FeedRec("NemEnr").DispValue = value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _FeedRec("NemEnr").BalnValue = value
            Else
                _FeedRec("NemEnr").DataValue = value
            End If
        End Set
    End Property

    Public Property NegEnr() As Decimal
        Get
            With _FeedRec("NegEnr")
                If (_PropertyName = ePropertyName.DispValue) Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(value As Decimal)
            ' As in every setter here, the value is written as given. In DispValue mode with
            ' precision 2, setting 0.125 stores 0.125, and it reads back as 0.12 under
            ' halves-to-even.
            If (_PropertyName = ePropertyName.DispValue) Then
                _FeedRec("NegEnr").DispValue = value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _FeedRec("NegEnr").BalnValue = value
            Else
                _FeedRec("NegEnr").DataValue = value
            End If
        End Set
    End Property

End Class

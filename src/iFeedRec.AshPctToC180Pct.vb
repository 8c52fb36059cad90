Imports NittanyCow.General
Imports System.Math

Partial Friend Class iFeedRec

    ''' <summary>
    ''' Each nutrient property follows this same pattern. Only the key string differs.
    ''' </summary>
    Public Property AshPct() As Decimal
        Get
            ' The key must match the nutrient's entry name in the record exactly. A renamed
            ' property must keep its key in step in the getter and in all three setter branches.
            With _FeedRec("AshPct")
                ' _PropertyName is one field for the whole instance, so whichever mode it holds
                ' decides which slot every nutrient property of this object reads. A caller must
                ' set the mode before reading.
                If _PropertyName = ePropertyName.DispValue Then
                    ' Rounding happens only on read, with Math.Round's default banker's rounding.
                    ' At Precision 2, 1.225 gives 1.22 and 1.235 gives 1.24. A Precision outside 0
                    ' to 28 makes Round throw.
                    Return Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    ' In balance mode the value comes back unrounded. A reader here sees full
                    ' precision even where display mode would round, for example 1.225 rather than
                    ' 1.22.
                    Return .BalnValue
                Else
                    ' Any mode other than DispValue or BalnValue falls through to the stored data
                    ' value.
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            ' The setter stores the value unrounded. In display mode, writing 1.225 reads back as
            ' 1.22 at Precision 2, while the record keeps 1.225.
            If _PropertyName = ePropertyName.DispValue Then
                ' Each branch writes only its own slot. Writing in display mode leaves BalnValue
                ' and DataValue exactly as they were, so the three slots can hold different
                ' numbers for the same nutrient.
                _FeedRec("AshPct").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("AshPct").BalnValue = value
            Else
                _FeedRec("AshPct").DataValue = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' BiotinRat repeats the three-slot pattern with the key "BiotinRat". Its getter and setter
    ''' pick the slot from the same mode field.
    ''' </summary>
    Public Property BiotinRat() As Decimal
        Get
            ' With looks up the record entry once per read. All later member accesses in the block
            ' use that single lookup.
            With _FeedRec("BiotinRat")
                If _PropertyName = ePropertyName.DispValue Then
                    ' At Precision 0 the default midpoint rounding goes to the even neighbour. A
                    ' DispValue of 2.5 reads as 2 and 3.5 reads as 4.
                    Return Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' The setter indexes the record directly instead of using With. Only one branch
                ' runs, so there is still just one lookup per write.
                _FeedRec("BiotinRat").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("BiotinRat").BalnValue = value
            Else
                _FeedRec("BiotinRat").DataValue = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' The key is the property name itself, "ButyrateAmt", whatever its suffix. The getter and all
    ''' three setter branches must use that same string.
    ''' </summary>
    Public Property ButyrateAmt() As Decimal
        Get
            With _FeedRec("ButyrateAmt")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Negative values round the same way. -1.225 at Precision 2 reads as -1.22.
                    Return Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("ButyrateAmt").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("ButyrateAmt").BalnValue = value
            Else
                _FeedRec("ButyrateAmt").DataValue = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' C120Pct follows the same mode-dependent read and write under the key "C120Pct".
    ''' </summary>
    Public Property C120Pct() As Decimal
        Get
            With _FeedRec("C120Pct")
                If _PropertyName = ePropertyName.DispValue Then
                    ' At Precision 1 a DispValue of 0.05 sits midway between 0.0 and 0.1. It reads
                    ' as 0.0 because 0 is the even digit.
                    Return Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("C120Pct").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("C120Pct").BalnValue = value
            Else
                _FeedRec("C120Pct").DataValue = value
            End If
        End Set
    End Property


    Public Property C140Pct() As Decimal
        Get
            With _FeedRec("C140Pct")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Reading in display mode and writing the result back stores the rounded
                    ' number. Such a round trip turns a stored 1.225 into 1.22 at Precision 2.
                    Return Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' Only display mode sees that loss of precision. Data and balance slots are never
                ' written by a display-mode assignment.
                _FeedRec("C140Pct").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("C140Pct").BalnValue = value
            Else
                _FeedRec("C140Pct").DataValue = value
            End If
        End Set
    End Property


    Public Property C160Pct() As Decimal
        Get
            With _FeedRec("C160Pct")
                If _PropertyName = ePropertyName.DispValue Then
                    ' At Precision 3 a DispValue of 1.2345 reads as 1.234, since the kept digit 4
                    ' is already even.
                    Return Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("C160Pct").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("C160Pct").BalnValue = value
            Else
                _FeedRec("C160Pct").DataValue = value
            End If
        End Set
    End Property


    Public Property C161Pct() As Decimal
        Get
            ' The entry for "C161Pct" supplies both the value and its own Precision. Two nutrients
            ' can therefore display at different numbers of decimals.
            With _FeedRec("C161Pct")
                If _PropertyName = ePropertyName.DispValue Then
                    Return Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' The write goes through unchanged, with no check against Precision or any range.
                _FeedRec("C161Pct").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("C161Pct").BalnValue = value
            Else
                _FeedRec("C161Pct").DataValue = value
            End If
        End Set
    End Property


    Public Property C180Pct() As Decimal
        Get
            With _FeedRec("C180Pct")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Precision is read from the same entry at each call. A change to it takes
                    ' effect on the next display-mode read without touching the stored DispValue.
                    Return Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("C180Pct").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("C180Pct").BalnValue = value
            Else
                ' Any mode other than the two named ones lands here and overwrites DataValue.
                _FeedRec("C180Pct").DataValue = value
            End If
        End Set
    End Property

End Class

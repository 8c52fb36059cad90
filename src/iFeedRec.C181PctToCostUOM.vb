Partial Friend Class iFeedRec

    ''' <summary>
    ''' The string key passed to _FeedRec must match the property name exactly, because each
    ''' property repeats it by hand.
    ''' </summary>
    Public Property C181Pct() As Decimal
        Get
            ' The With block looks up the entry for this key once, and every field read below
            ' comes from that same entry.
            With _FeedRec("C181Pct")
                ' _PropertyName is a single selector on the instance, shared by every property in
                ' this class. Whatever it holds decides which of the three stored values all of
                ' these properties return until it is changed.
                If _PropertyName = ePropertyName.DispValue Then
                    ' Rounding is applied only on read, so the stored display value keeps full
                    ' precision. Decimal Math.Round defaults to banker's rounding: 0.125 at
                    ' Precision 2 gives 0.12, and 0.135 gives 0.14. A Precision outside 0 to 28
                    ' throws.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    ' The balanced value is returned exactly as stored, with no Precision
                    ' rounding. Only the display branch rounds.
                    Return .BalnValue
                Else
                    ' Any selector other than DispValue and BalnValue ends here, so DataValue is
                    ' the fallback for every other enum value.
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            ' The setter tests the same selector as the getter, so a value can be read back only
            ' under the selector it was written with. For example, writing 5 under DispValue and
            ' then reading under DataValue returns the old DataValue, not 5.
            If _PropertyName = ePropertyName.DispValue Then
                ' The display value is stored unrounded. Writing 1.2345 and reading back at
                ' Precision 2 returns 1.23.
                _FeedRec("C181Pct").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Only the balanced value of this entry changes. Its display and data values are
                ' left as they were.
                _FeedRec("C181Pct").BalnValue = value
            Else
                ' As in the getter's last branch, every selector other than the two named ones
                ' writes DataValue.
                _FeedRec("C181Pct").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same selector and rounding rules as C181Pct, using the key C182Pct.
    ''' </summary>
    Public Property C182Pct() As Decimal
        Get
            ' This key and the three in the setter must all read C182Pct. A mismatch would make
            ' the getter and setter work on different entries.
            With _FeedRec("C182Pct")
                If _PropertyName = ePropertyName.DispValue Then
                    ' CDec turns the stored display value into a Decimal, so Math.Round uses its
                    ' Decimal overload with .Precision as the number of decimal places.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("C182Pct").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("C182Pct").BalnValue = value
            Else
                _FeedRec("C182Pct").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same selector and rounding rules as C181Pct, using the key C183Pct.
    ''' </summary>
    Public Property C183Pct() As Decimal
        Get
            With _FeedRec("C183Pct")
                If _PropertyName = ePropertyName.DispValue Then
                    ' A worked case with Precision 0: a stored display value of 2.5 reads as 2,
                    ' and 3.5 reads as 4, because ties go to the even digit.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("C183Pct").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("C183Pct").BalnValue = value
            Else
                _FeedRec("C183Pct").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' CaPct keeps the same three-way selector as C181Pct under its own key. Only a DispValue read
    ''' is rounded.
    ''' </summary>
    Public Property CaPct() As Decimal
        Get
            With _FeedRec("CaPct")
                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("CaPct").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("CaPct").BalnValue = value
            Else
                _FeedRec("CaPct").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The Rat suffix changes nothing in the handling. The value is still a Decimal, chosen by the
    ''' selector and rounded only on a display read.
    ''' </summary>
    Public Property CaroteneRat() As Decimal
        Get
            With _FeedRec("CaroteneRat")
                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("CaroteneRat").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("CaroteneRat").BalnValue = value
            Else
                _FeedRec("CaroteneRat").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' CholineRat has the same selector branches and read-only rounding as the properties above,
    ''' keyed by CholineRat in all four lookups.
    ''' </summary>
    Public Property CholineRat() As Decimal
        Get
            With _FeedRec("CholineRat")
                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("CholineRat").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("CholineRat").BalnValue = value
            Else
                _FeedRec("CholineRat").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' ClPct repeats the pattern. A display write stores full precision, and the entry's Precision
    ''' trims it only when read.
    ''' </summary>
    Public Property ClPct() As Decimal
        Get
            With _FeedRec("ClPct")
                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("ClPct").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("ClPct").BalnValue = value
            Else
                _FeedRec("ClPct").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' CoRat is the last Decimal property here. Its branches match C181Pct one for one, so a change
    ''' to that pattern has to be made in every property.
    ''' </summary>
    Public Property CoRat() As Decimal
        Get
            With _FeedRec("CoRat")
                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("CoRat").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("CoRat").BalnValue = value
            Else
                _FeedRec("CoRat").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' This text property has no balanced value, so a BalnValue selector reads and writes DataValue
    ''' here.
    ''' </summary>
    Public Property CostUOM() As String
        Get
            ' Unlike the Decimal properties, this getter never reads the entry's Precision.
            With _FeedRec("CostUOM")
                If _PropertyName = ePropertyName.DispValue Then
                    ' Being a string, the display value is returned as is, with no Precision
                    ' rounding.
                    Return .DispValue
                Else
                    ' Both the DataValue and BalnValue selectors return from here, so they always
                    ' show the same text for this property.
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As String)
            ' Any selector except DispValue, including BalnValue, writes to DataValue.
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("CostUOM").DispValue = value
            Else
                ' Writing under BalnValue therefore overwrites DataValue. Reading back under
                ' DataValue or BalnValue then returns the text just written.
                _FeedRec("CostUOM").DataValue = value
            End If
        End Set
    End Property

End Class

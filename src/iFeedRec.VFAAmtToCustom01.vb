Partial Friend Class iFeedRec

    ''' <summary>
    ''' The string key, not the property name, selects the record entry, so renaming a property
    ''' leaves its entry unchanged; every property below follows this same pattern.
    ''' </summary>
    Public Property VFAAmt() As Decimal
        Get
            ' The entry is looked up once here, so the value and its Precision come from the same
            ' entry.
            With _FeedRec("VFAAmt")
                ' _PropertyName is read on every access rather than fixed per property, so the
                ' same call returns a different form depending on the mode set beforehand; callers
                ' must set the mode before reading, and it stays in effect for every property on
                ' this record until changed.
                If _PropertyName = ePropertyName.DispValue Then
                    ' Math.Round on a Decimal rounds midpoints to even: with Precision 2, 2.345
                    ' gives 2.34 and 2.355 gives 2.36. A Precision outside 0 to 28 throws, and
                    ' CDec throws if DispValue cannot convert to Decimal.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    ' The balancing and raw forms come back unrounded.
                    Return .BalnValue
                Else
                    ' Every mode other than DispValue and BalnValue falls through to the raw
                    ' DataValue, not only an explicit data mode.
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal value As Decimal)
            ' The setter checks the same mode as the getter, so a value written in one mode is
            ' read back only in that mode; this setter assigns only the field that matches the
            ' mode.
            If _PropertyName = ePropertyName.DispValue Then
                ' Stored as given, without rounding; a later read in display mode rounds it, so
                ' writing 1.236 with Precision 2 reads back 1.24.
                _FeedRec("VFAAmt").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Balancing writes go straight to BalnValue, with no rounding or range check here.
                _FeedRec("VFAAmt").BalnValue = value
            Else
                ' As in the getter, any mode not matched above writes the raw DataValue, so a mode
                ' outside the two named ones still updates the stored data.
                _FeedRec("VFAAmt").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' VFAPct follows the VFAAmt pattern against its own "VFAPct" entry; its display rounding uses
    ''' that entry's Precision, which need not equal the Precision of VFAAmt.
    ''' </summary>
    Public Property VFAPct() As Decimal
        Get
            ' The key is a string literal, so the compiler cannot catch a key that names no entry
            ' in _FeedRec.
            With _FeedRec("VFAPct")
                If _PropertyName = ePropertyName.DispValue Then
                    ' With Precision 1, a DispValue of 0.25 reads as 0.2 and 0.35 reads as 0.4,
                    ' because midpoints go to the even digit.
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
                _FeedRec("VFAPct").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("VFAPct").BalnValue = value
            Else
                _FeedRec("VFAPct").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' VitARat, VitDRat and VitERat each bind to an entry named exactly like the property; when a
    ''' block is copied to add a field, the key appears in four places (once in the getter and three
    ''' times in the setter), and all four must change together.
    ''' </summary>
    Public Property VitARat() As Decimal
        Get
            With _FeedRec("VitARat")
                If _PropertyName = ePropertyName.DispValue Then
                    ' With Precision 0 the display form is a whole number: 2.5 reads as 2 and 3.5
                    ' reads as 4.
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
                _FeedRec("VitARat").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("VitARat").BalnValue = value
            Else
                _FeedRec("VitARat").DataValue = value
            End If
        End Set
    End Property
    Public Property VitDRat() As Decimal
        Get
            With _FeedRec("VitDRat")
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
                _FeedRec("VitDRat").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("VitDRat").BalnValue = value
            Else
                _FeedRec("VitDRat").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' VitERat reads and writes only its own entry, so changing its Precision affects the display
    ''' form of no other property.
    ''' </summary>
    Public Property VitERat() As Decimal
        Get
            With _FeedRec("VitERat")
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
                _FeedRec("VitERat").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("VitERat").BalnValue = value
            Else
                _FeedRec("VitERat").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' ZarRat and ZnRat keep the same three-way selection; their balancing and raw forms come back
    ''' exactly as stored.
    ''' </summary>
    Public Property ZarRat() As Decimal
        Get
            With _FeedRec("ZarRat")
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
                _FeedRec("ZarRat").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("ZarRat").BalnValue = value
            Else
                _FeedRec("ZarRat").DataValue = value
            End If
        End Set
    End Property
    Public Property ZnRat() As Decimal
        Get
            With _FeedRec("ZnRat")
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
            ' Each setter branch indexes _FeedRec itself, so each write runs exactly one lookup,
            ' the one that matches the mode.
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("ZnRat").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("ZnRat").BalnValue = value
            Else
                _FeedRec("ZnRat").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Uses the same three-way selection as the nutrient fields, so its display form is rounded to
    ''' the precision held by the Custom01 entry.
    ''' </summary>
    Public Property Custom01() As Decimal
        Get
            ' Custom01 is typed as Decimal like the nutrient fields, so on a display read the
            ' entry's DispValue must convert to Decimal or CDec throws.
            With _FeedRec("Custom01")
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
            ' A display-mode write stores the value unrounded, as in the other fields; rounding
            ' happens only when DispValue is read.
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("Custom01").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("Custom01").BalnValue = value
            Else
                _FeedRec("Custom01").DataValue = value
            End If
        End Set
    End Property

End Class

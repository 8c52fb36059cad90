' Exposes a fixed set of decimal fields of a TotRec as typed properties, such as ADFDif, AftMax
' and CaDif. Each property looks up its field by a string key on every access. The selector given
' to the constructor picks which of three values every getter reads and every setter writes: the
' display value, the balance value or the data value. Display reads are rounded to the field's own
' Precision, while balance and data values pass through unchanged. Several instances can wrap one
' record with different selectors to give separate views of it.
Friend Partial Class iDifRec
    ''' <summary>
    ''' Set only by the constructor; every property reads and writes through this record's default
    ''' indexer and caches nothing itself.
    ''' </summary>
    Private _TotRec As TotRec = Nothing
    ''' <summary>
    ''' Any selector other than DispValue or BalnValue falls into the final Else branch of each
    ''' accessor, so DataValue acts as the catch-all.
    ''' </summary>
    Private _PropertyName As ePropertyName = ePropertyName.DataValue

    ''' <summary>
    ''' Assigning the ByRef argument to a field does not change the caller's variable; only the
    ''' reference is kept for later lookups.
    ''' </summary>
    Friend Sub New(ByRef iTotRec As TotRec, ByVal iPropertyName As ePropertyName)
        Me._TotRec = iTotRec
        Me._PropertyName = iPropertyName
    End Sub
    Public ReadOnly Property Label() As String
        Get
            ' Recomputed on each read, so it follows whatever translation is active at that
            ' moment.
            Return Translation.Translate("Title.Difference", "Difference", False)
        End Get
    End Property
    Public Property ADFDif() As Decimal
        Get
            ' A single lookup feeds whichever branch runs, so the getter touches the record only
            ' once.
            Dim fld = _TotRec("ADFDif")
            If _PropertyName = ePropertyName.DispValue Then
                ' CDec converts the stored display value before rounding. Math.Round on a Decimal
                ' uses banker's rounding, so 2.345 at Precision 2 gives 2.34, while 12.3456 gives
                ' 12.35. Precision must lie between 0 and 28, or Math.Round throws.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Returned unrounded, so a balance value can carry more places than the display
                ' view of the same field.
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            ' Writes are stored as given; rounding happens only when the display value is read
            ' back.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ADFDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ADFDif").BalnValue = Value
            Else
                _TotRec("ADFDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Repeats the ADFDif pattern under the key "AftMax". The compiler does not check key strings,
    ''' so a renamed field must be changed in all six places where the key appears.
    ''' </summary>
    Public Property AftMax() As Decimal
        Get
            Dim fld = _TotRec("AftMax")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("AftMax").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("AftMax").BalnValue = Value
            Else
                _TotRec("AftMax").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same selector dispatch under the key "ArgDif"; the getter and setter must use the same key,
    ''' or reads and writes go to different fields.
    ''' </summary>
    Public Property ArgDif() As Decimal
        Get
            Dim fld = _TotRec("ArgDif")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ArgDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ArgDif").BalnValue = Value
            Else
                _TotRec("ArgDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern under the key "CaDif", with display reads rounded to the CaDif field's own
    ''' Precision.
    ''' </summary>
    Public Property CaDif() As Decimal
        Get
            Dim fld = _TotRec("CaDif")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("CaDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("CaDif").BalnValue = Value
            Else
                _TotRec("CaDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern under the key "ClDif"; a balance-view write leaves the data and display values
    ''' of ClDif untouched.
    ''' </summary>
    Public Property ClDif() As Decimal
        Get
            Dim fld = _TotRec("ClDif")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ClDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ClDif").BalnValue = Value
            Else
                _TotRec("ClDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern under the key "CoDif".
    ''' </summary>
    Public Property CoDif() As Decimal
        Get
            Dim fld = _TotRec("CoDif")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("CoDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("CoDif").BalnValue = Value
            Else
                _TotRec("CoDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern under the key "CPDif"; the key differs from CoDif only by one letter, so check
    ''' it when editing.
    ''' </summary>
    Public Property CPDif() As Decimal
        Get
            Dim fld = _TotRec("CPDif")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("CPDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("CPDif").BalnValue = Value
            Else
                _TotRec("CPDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern under the key "CuDif". Any new field added to this view needs all three
    ''' branches in both its getter and its setter.
    ''' </summary>
    Public Property CuDif() As Decimal
        Get
            Dim fld = _TotRec("CuDif")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("CuDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("CuDif").BalnValue = Value
            Else
                _TotRec("CuDif").DataValue = Value
            End If
        End Set
    End Property

End Class

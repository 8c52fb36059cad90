Partial Friend Class iDifRec

    ''' <summary>
    ''' Each property below follows the same pattern under its own key. Any mode other than
    ''' DispValue or BalnValue reads and writes DataValue.
    ''' </summary>
    Public Property IleDif() As Decimal
        Get
            ' The entry is held as Object, so DispValue, Precision and the other members are
            ' resolved at run time. A misspelled member fails only when that line runs.
            Dim o As Object = _TotRec("IleDif")
            ' Every property in this class branches on the same _PropertyName mode, so one change
            ' of mode switches which member all of them read and write. Set the mode before the
            ' access it is meant to affect.
            If (_PropertyName = ePropertyName.DispValue) Then
                ' Math.Round on a Decimal rounds midpoints to even. For example, 2.345 at
                ' precision 2 gives 2.34 and 2.355 gives 2.36. Precision must lie from 0 to 28,
                ' otherwise this throws.
                Return Math.Round(CDec(o.DispValue), o.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                ' A late-bound value of Nothing converts to 0 here.
                Return o.BalnValue
            Else : Return o.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            ' Only reads are rounded. A display value is stored exactly as given, so reading it
            ' back can differ from what was written.
            If (_PropertyName = ePropertyName.DispValue) Then
                ' This branch writes only the DispValue member, so the DataValue and BalnValue
                ' members under the same key keep their earlier values.
                _TotRec("IleDif").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _TotRec("IleDif").BalnValue = Value
            Else : _TotRec("IleDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes follow the IleDif pattern under the KDif key.
    ''' </summary>
    Public Property KDif() As Decimal
        Get
            ' A worked read under the KDif key: with DispValue 1.25 and Precision 1 the getter
            ' gives 1.2, and with 1.35 it gives 1.4, because both midpoints go to the even digit.
            Dim o As Object = _TotRec("KDif")
            If (_PropertyName = ePropertyName.DispValue) Then
                ' CDec turns a DispValue of Nothing into 0 before rounding. A string that is not a
                ' number throws InvalidCastException here instead.
                Return Math.Round(CDec(o.DispValue), o.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                ' BalnValue and DataValue are returned without rounding, so they can carry more
                ' decimal places than the display read of the same key.
                Return o.BalnValue
            Else : Return o.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                ' A value written in this mode comes back rounded only while the mode is still
                ' DispValue. Under any other mode, the read returns a different member of the same
                ' entry.
                _TotRec("KDif").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _TotRec("KDif").BalnValue = Value
            Else : _TotRec("KDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' LeuDif follows the IleDif pattern under the LeuDif key. The key string is a literal that
    ''' matches the property name, so renaming the property leaves the key unchanged.
    ''' </summary>
    Public Property LeuDif() As Decimal
        Get
            ' The getter fetches the entry once into o. The setter indexes _TotRec inside
            ' whichever branch runs, so each read or write performs one lookup.
            Dim o As Object = _TotRec("LeuDif")
            If (_PropertyName = ePropertyName.DispValue) Then
                Return Math.Round(CDec(o.DispValue), o.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                Return o.BalnValue
            Else : Return o.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _TotRec("LeuDif").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _TotRec("LeuDif").BalnValue = Value
            Else : _TotRec("LeuDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' LysDif follows the IleDif pattern under the LysDif key, with the same three modes and
    ''' rounding only on a display read.
    ''' </summary>
    Public Property LysDif() As Decimal
        Get
            Dim o As Object = _TotRec("LysDif")
            If (_PropertyName = ePropertyName.DispValue) Then
                Return Math.Round(CDec(o.DispValue), o.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                Return o.BalnValue
            Else : Return o.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _TotRec("LysDif").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _TotRec("LysDif").BalnValue = Value
            Else : _TotRec("LysDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' MEDif follows the IleDif pattern under the MEDif key. Like the others, it shares the
    ''' instance's single mode with every sibling property.
    ''' </summary>
    Public Property MEDif() As Decimal
        Get
            Dim o As Object = _TotRec("MEDif")
            If (_PropertyName = ePropertyName.DispValue) Then
                Return Math.Round(CDec(o.DispValue), o.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                Return o.BalnValue
            Else : Return o.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _TotRec("MEDif").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _TotRec("MEDif").BalnValue = Value
            Else : _TotRec("MEDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' MetDif follows the IleDif pattern under the MetDif key, with DataValue as the fallback for
    ''' any mode that is not DispValue or BalnValue.
    ''' </summary>
    Public Property MetDif() As Decimal
        Get
            Dim o As Object = _TotRec("MetDif")
            If (_PropertyName = ePropertyName.DispValue) Then
                Return Math.Round(CDec(o.DispValue), o.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                Return o.BalnValue
            Else : Return o.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _TotRec("MetDif").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _TotRec("MetDif").BalnValue = Value
            Else : _TotRec("MetDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' MgDif follows the IleDif pattern under the MgDif key. Only its display read depends on the
    ''' entry's Precision.
    ''' </summary>
    Public Property MgDif() As Decimal
        Get
            Dim o As Object = _TotRec("MgDif")
            If (_PropertyName = ePropertyName.DispValue) Then
                Return Math.Round(CDec(o.DispValue), o.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                Return o.BalnValue
            Else : Return o.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _TotRec("MgDif").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                _TotRec("MgDif").BalnValue = Value
            Else : _TotRec("MgDif").DataValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' MnDif follows the IleDif pattern under the MnDif key.
    ''' </summary>
    Public Property MnDif() As Decimal
        Get
            Dim o As Object = _TotRec("MnDif")
            If (_PropertyName = ePropertyName.DispValue) Then
                ' At precision 0 this rounds to a whole number. For example, 2.5 gives 2, 3.5
                ' gives 4, and -2.5 gives -2.
                Return Math.Round(CDec(o.DispValue), o.Precision)
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                Return o.BalnValue
            Else : Return o.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If (_PropertyName = ePropertyName.DispValue) Then
                _TotRec("MnDif").DispValue = Value
            ElseIf (_PropertyName = ePropertyName.BalnValue) Then
                ' As with every key, writing BalnValue leaves the DispValue and DataValue of the
                ' MnDif entry unchanged.
                _TotRec("MnDif").BalnValue = Value
            Else : _TotRec("MnDif").DataValue = Value
            End If
        End Set
    End Property
End Class

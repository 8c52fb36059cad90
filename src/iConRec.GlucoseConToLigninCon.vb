' Exposes eight decimal fields of a total record, each read from and written to the _TotRec entry
' whose key is the field's own name string. A shared mode field, _PropertyName, decides which of
' three stored slots every getter and setter touches: DispValue, BalnValue, or DataValue for any
' other mode. Callers set that mode before reading or writing, so one instance can serve display,
' balance and data views of the same record. Only the display read applies rounding, using the
' entry's own Precision.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Data.SqlClient

Partial Friend Class iConRec

#Region "TOTAL RECORDING Fields"

    ''' <summary>
    ''' The same slot selection is repeated in each property below, so a change to it must be made
    ''' in all eight to keep them consistent.
    ''' </summary>
    Public Property GlucoseCon() As Decimal
        Get
            ' The entry is fetched once so the value and its Precision come from the same object.
            Dim x = _TotRec("GlucoseCon")
            If _PropertyName = ePropertyName.DispValue Then
                ' Math.Round on a Decimal uses banker's rounding by default, so a stored 2.345
                ' with Precision 2 reads as 2.34, while 2.355 reads as 2.36. Precision must lie
                ' between 0 and 28, or the call throws.
                Return Math.Round(CDec(x.DispValue), x.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Balance and data reads return the stored value unrounded after CDec conversion,
                ' so a stored Nothing reads as 0.
                Return CDec(x.BalnValue)
            Else
                ' Any mode other than DispValue or BalnValue falls through to the data slot, so a
                ' new ePropertyName member would read and write DataValue here.
                Return CDec(x.DataValue)
            End If
        End Get
        Set(value As Decimal)
            ' Writes store the value exactly as given, without rounding, and touch only the slot
            ' chosen by the current mode. For example, setting 1.237 in display mode with
            ' Precision 2 stores 1.237, which reads back as 1.24.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("GlucoseCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("GlucoseCon").BalnValue = value
            Else
                _TotRec("GlucoseCon").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the "HisCon" entry with the same three-way slot choice. Its display
    ''' rounding uses that entry's Precision, so it can differ from GlucoseCon's.
    ''' </summary>
    Public Property HisCon() As Decimal
        Get
            Dim x = _TotRec("HisCon")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(x.DispValue), x.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return CDec(x.BalnValue)
            Else
                Return CDec(x.DataValue)
            End If
        End Get
        Set(value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("HisCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("HisCon").BalnValue = value
            Else
                _TotRec("HisCon").DataValue = value
            End If
        End Set
    End Property

    Public Property ICon() As Decimal
        Get
            Dim x = _TotRec("ICon")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(x.DispValue), x.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return CDec(x.BalnValue)
            Else
                Return CDec(x.DataValue)
            End If
        End Get
        Set(value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ICon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ICon").BalnValue = value
            Else
                _TotRec("ICon").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Keyed by "IleCon", so it and ICon use separate entries even though their names share a
    ''' prefix.
    ''' </summary>
    Public Property IleCon() As Decimal
        Get
            Dim x = _TotRec("IleCon")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(x.DispValue), x.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return CDec(x.BalnValue)
            Else
                Return CDec(x.DataValue)
            End If
        End Get
        Set(value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("IleCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("IleCon").BalnValue = value
            Else
                _TotRec("IleCon").DataValue = value
            End If
        End Set
    End Property

    Public Property ISOCon() As Decimal
        Get
            Dim x = _TotRec("ISOCon")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(x.DispValue), x.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return CDec(x.BalnValue)
            Else
                Return CDec(x.DataValue)
            End If
        End Get
        Set(value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ISOCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ISOCon").BalnValue = value
            Else
                _TotRec("ISOCon").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' As above, only the display read rounds, and a write in display mode leaves BalnValue and
    ''' DataValue unchanged.
    ''' </summary>
    Public Property KCon() As Decimal
        Get
            Dim x = _TotRec("KCon")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(x.DispValue), x.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return CDec(x.BalnValue)
            Else
                Return CDec(x.DataValue)
            End If
        End Get
        Set(value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("KCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("KCon").BalnValue = value
            Else
                _TotRec("KCon").DataValue = value
            End If
        End Set
    End Property

    Public Property LeuCon() As Decimal
        Get
            Dim x = _TotRec("LeuCon")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(x.DispValue), x.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return CDec(x.BalnValue)
            Else
                Return CDec(x.DataValue)
            End If
        End Get
        Set(value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("LeuCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("LeuCon").BalnValue = value
            Else
                _TotRec("LeuCon").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Last field of the region. It reads and writes the "LigninCon" entry and rounds display reads
    ''' to that entry's own Precision.
    ''' </summary>
    Public Property LigninCon() As Decimal
        Get
            Dim x = _TotRec("LigninCon")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(x.DispValue), x.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return CDec(x.BalnValue)
            Else
                Return CDec(x.DataValue)
            End If
        End Get
        Set(value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("LigninCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("LigninCon").BalnValue = value
            Else
                _TotRec("LigninCon").DataValue = value
            End If
        End Set
    End Property

#End Region

End Class

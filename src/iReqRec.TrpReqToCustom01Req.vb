Imports NittanyCow.NCData
Imports LorneTra

Partial Class iReqRec
    ''' <summary>
    ''' Each property in this class part reads and writes one entry of _TotRec by a fixed string
    ''' key. The shared _PropertyName field picks, at the moment of each call, which of the entry's
    ''' values is touched, so callers must set that mode before reading or writing. The same
    ''' property can return different numbers under different modes.
    ''' </summary>
    Public Property TrpReq() As Decimal
        Get
            ' Looked up once so the mode test and the rounding use the same entry.
            Dim val = _TotRec("TrpReq")
            ' The branches are tested in order: DispValue first, then BalnValue, and every other
            ' _PropertyName value falls through to the DataValue branch.
            If _PropertyName = ePropertyName.DispValue Then
                ' Only reads are rounded. Math.Round on a Decimal rounds midpoints to even, so
                ' with Precision 2 a stored 1.245 reads as 1.24, not 1.25. Precision outside 0 to
                ' 28 makes Math.Round throw.
                Return Math.Round(CDec(val.DispValue), val.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Balance values are returned as stored, with no rounding to Precision.
                Return val.BalnValue
            Else
                ' Raw stored value, returned without rounding.
                Return val.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            ' Writes in display mode are stored unrounded, so reading back may differ from what
            ' was set, e.g. set 3.14159 with Precision 2 and read 3.14.
            If _PropertyName = ePropertyName.DispValue Then
                ' Unlike the getter, each setter branch looks the key up again instead of reusing
                ' one lookup, and it assigns only to the member that the mode names.
                _TotRec("TrpReq").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("TrpReq").BalnValue = value
            Else
                ' As in the getter, any mode other than DispValue or BalnValue writes to
                ' DataValue.
                _TotRec("TrpReq").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same mode dispatch as TrpReq; only the key differs.
    ''' </summary>
    Public Property ValReq() As Decimal
        Get
            Dim val = _TotRec("ValReq")
            If _PropertyName = ePropertyName.DispValue Then
                ' With Precision 0, a stored 2.5 reads as 2 and 3.5 reads as 4, because Decimal
                ' midpoints go to the even digit.
                Return Math.Round(CDec(val.DispValue), val.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return val.BalnValue
            Else
                Return val.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ValReq").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ValReq").BalnValue = value
            Else
                _TotRec("ValReq").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same mode dispatch as TrpReq; only the key differs.
    ''' </summary>
    Public Property VitAReq() As Decimal
        Get
            Dim val = _TotRec("VitAReq")
            If _PropertyName = ePropertyName.DispValue Then
                ' CDec converts DispValue to Decimal before rounding, and a value it cannot
                ' convert throws instead of reading.
                Return Math.Round(CDec(val.DispValue), val.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return val.BalnValue
            Else
                Return val.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("VitAReq").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("VitAReq").BalnValue = value
            Else
                _TotRec("VitAReq").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VitDReq follows the TrpReq pattern under the key "VitDReq". As in every property here, the
    ''' key string is repeated in the getter and in all three setter branches, so renaming the key
    ''' means changing four literals.
    ''' </summary>
    Public Property VitDReq() As Decimal
        Get
            Dim val = _TotRec("VitDReq")
            If _PropertyName = ePropertyName.DispValue Then
                ' Precision comes from the same entry as the value, so equal display values can
                ' read differently: 1.256 reads as 1.3 with Precision 1 and as 1.26 with Precision
                ' 2.
                Return Math.Round(CDec(val.DispValue), val.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return val.BalnValue
            Else
                Return val.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("VitDReq").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("VitDReq").BalnValue = value
            Else
                _TotRec("VitDReq").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VitEReq uses the same mode dispatch under the key "VitEReq". Only the display branch
    ''' converts explicitly with CDec; the other branches return the stored member through the
    ''' property's Decimal return type.
    ''' </summary>
    Public Property VitEReq() As Decimal
        Get
            Dim val = _TotRec("VitEReq")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(val.DispValue), val.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return val.BalnValue
            Else
                Return val.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("VitEReq").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("VitEReq").BalnValue = value
            Else
                _TotRec("VitEReq").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same mode dispatch as TrpReq, keyed "ZarMax". It is a maximum, not a requirement, but it is
    ''' read and written the same way.
    ''' </summary>
    Public Property ZarMax() As Decimal
        Get
            Dim val = _TotRec("ZarMax")
            If _PropertyName = ePropertyName.DispValue Then
                ' Rounding a maximum with midpoint-to-even can lower it: 40.5 with Precision 0
                ' reads as 40.
                Return Math.Round(CDec(val.DispValue), val.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return val.BalnValue
            Else
                Return val.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ZarMax").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ZarMax").BalnValue = value
            Else
                _TotRec("ZarMax").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' ZnReq uses the same mode dispatch as TrpReq under the key "ZnReq", with the same rounding
    ''' only on display reads.
    ''' </summary>
    Public Property ZnReq() As Decimal
        Get
            Dim val = _TotRec("ZnReq")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(val.DispValue), val.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return val.BalnValue
            Else
                Return val.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ZnReq").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ZnReq").BalnValue = value
            Else
                _TotRec("ZnReq").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same mode dispatch as TrpReq; only the key differs.
    ''' </summary>
    Public Property Custom01Req() As Decimal
        Get
            Dim val = _TotRec("Custom01Req")
            If _PropertyName = ePropertyName.DispValue Then
                ' A Precision of 0 turns the display read into a whole number, so 7.5 reads as 8
                ' and 6.5 reads as 6.
                Return Math.Round(CDec(val.DispValue), val.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return val.BalnValue
            Else
                Return val.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' The display write stores the value as given, and rounding to Precision happens
                ' only on the next display read.
                _TotRec("Custom01Req").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom01Req").BalnValue = value
            Else
                _TotRec("Custom01Req").DataValue = value
            End If
        End Set
    End Property

End Class

' Exposes nutrient concentrations from the shared _TotRec collection as Decimal properties, one
' per nutrient, each keyed by a fixed string matching its property name. Every getter and setter
' checks _PropertyName when it is called to pick one of three stored values on the entry: the
' display value, the balance value, or, for any other mode, the data value. Callers must set
' _PropertyName before reading or writing, and the same property returns different numbers under
' different modes. Only display reads are rounded; writes store the value as given.
Friend Partial Class iConRec

#Region "Nutrient values as Concentration"
    Public Property ValCon As Decimal
        Get
            ' The key string appears in the getter and in each setter branch, so renaming a
            ' nutrient means changing all four places, or reads and writes will use different
            ' entries.
            Dim nutCon = _TotRec("ValCon")
            If _PropertyName = ePropertyName.DispValue Then
                ' CDec converts the stored display value, then Math.Round rounds to the entry's
                ' Precision digits with the default midpoint-to-even rule, so 3.25 at Precision 1
                ' gives 3.2 and 3.35 gives 3.4; a Precision outside 0 to 28 makes Math.Round throw
                ' ArgumentOutOfRangeException.
                Return Math.Round(CDec(nutCon.DispValue), nutCon.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return nutCon.BalnValue
            Else
                ' Any mode other than DispValue or BalnValue ends here, so a new enum member reads
                ' the data value.
                Return nutCon.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' The display value is stored unrounded, so writing 3.25 and reading back in the
                ' same mode with Precision 1 returns 3.2, not the written number.
                _TotRec("ValCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ValCon").BalnValue = value
            Else
                ' As in the getter, any unmatched mode writes the data value and leaves the
                ' entry's display and balance values as they were.
                _TotRec("ValCon").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' VitACon and each property below repeat the ValCon pattern; only the key string differs.
    ''' </summary>
    Public Property VitACon As Decimal
        Get
            Dim nutCon = _TotRec("VitACon")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(nutCon.DispValue), nutCon.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return nutCon.BalnValue
            Else
                Return nutCon.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("VitACon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("VitACon").BalnValue = value
            Else
                _TotRec("VitACon").DataValue = value
            End If
        End Set
    End Property
    Public Property VitDCon As Decimal
        Get
            Dim nutCon = _TotRec("VitDCon")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(nutCon.DispValue), nutCon.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return nutCon.BalnValue
            Else
                Return nutCon.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("VitDCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("VitDCon").BalnValue = value
            Else
                _TotRec("VitDCon").DataValue = value
            End If
        End Set
    End Property
    Public Property VitECon As Decimal
        Get
            Dim nutCon = _TotRec("VitECon")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(nutCon.DispValue), nutCon.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return nutCon.BalnValue
            Else
                Return nutCon.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("VitECon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("VitECon").BalnValue = value
            Else
                _TotRec("VitECon").DataValue = value
            End If
        End Set
    End Property
    Public Property ZarCon As Decimal
        Get
            Dim nutCon = _TotRec("ZarCon")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(nutCon.DispValue), nutCon.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return nutCon.BalnValue
            Else
                Return nutCon.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ZarCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ZarCon").BalnValue = value
            Else
                _TotRec("ZarCon").DataValue = value
            End If
        End Set
    End Property
    Public Property ZnCon As Decimal
        Get
            Dim nutCon = _TotRec("ZnCon")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(nutCon.DispValue), nutCon.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return nutCon.BalnValue
            Else
                Return nutCon.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ZnCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ZnCon").BalnValue = value
            Else
                _TotRec("ZnCon").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The custom slots follow the same mode rules as the named nutrients and are keyed by the
    ''' strings Custom01Con and Custom02Con.
    ''' </summary>
    Public Property Custom01Con As Decimal
        Get
            Dim nutCon = _TotRec("Custom01Con")
            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(nutCon.DispValue), nutCon.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return nutCon.BalnValue
            Else
                Return nutCon.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom01Con").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom01Con").BalnValue = value
            Else
                _TotRec("Custom01Con").DataValue = value
            End If
        End Set
    End Property
    Public Property Custom02Con As Decimal
        Get
            Dim nutCon = _TotRec("Custom02Con")
            If _PropertyName = ePropertyName.DispValue Then
                ' Rounding uses this entry's own Precision, so two properties holding the same
                ' number can display it differently.
                Return Math.Round(CDec(nutCon.DispValue), nutCon.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return nutCon.BalnValue
            Else
                Return nutCon.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            ' The target field is chosen by the mode at the moment of assignment, so switching
            ' _PropertyName between a read and a write copies a value from one field into another.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom02Con").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom02Con").BalnValue = value
            Else
                _TotRec("Custom02Con").DataValue = value
            End If
        End Set
    End Property
#End Region

End Class

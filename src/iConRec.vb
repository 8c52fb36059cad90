' Exposes the concentration figures of a TotRec as Decimal properties, with one fixed choice of
' which stored value to use. The constructor stores the record and an ePropertyName mode. Each
' property then looks up the record entry whose key matches its own name, and reads or writes that
' entry's DispValue, BalnValue or DataValue according to the mode. Nothing is cached, so every
' access goes back to the record. To view two values of one record at once, the caller needs two
' instances with different modes.
Partial Friend Class iConRec

    Private _TotRec As TotRec = Nothing
    ''' <summary>
    ''' Every getter and setter branches on this field. Any mode other than DispValue or BalnValue
    ''' falls through to DataValue.
    ''' </summary>
    Private _PropertyName As ePropertyName = ePropertyName.DataValue

    ''' <summary>
    ''' Neither argument is checked, so a record of Nothing only fails when a property is first read
    ''' or written.
    ''' </summary>
    Friend Sub New(ByRef iTotRec As TotRec, ByVal iPropertyName As ePropertyName)
        _TotRec = iTotRec
        _PropertyName = iPropertyName
    End Sub
    ''' <summary>
    ''' The label is the same in every mode. If the translation gives nothing better, the fallback
    ''' text "Concentration" is shown.
    ''' </summary>
    Public ReadOnly Property Label As String
        Get
            Return Translation.Translate("Title.Concentration", "Concentration", False)
        End Get
    End Property

    ''' <summary>
    ''' Each figure below follows the same pattern, keyed by the property's own name. Because fld
    ''' is Object, the members are resolved at run time, so a missing key or member fails only when
    ''' the property is used.
    ''' </summary>
    Public Property AcetateCon As Decimal
        Get
            Dim fld As Object = _TotRec("AcetateCon")
            ' Only display reads are rounded, and Math.Round on a Decimal rounds half to even by
            ' default. For example, a DispValue of 2.125 with Precision 2 reads as 2.12, and 2.135
            ' reads as 2.14. Precision must be between 0 and 28, or Math.Round throws.
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ' Baseline and data reads come back unrounded, with their full stored digits.
            If _PropertyName = ePropertyName.BalnValue Then Return fld.BalnValue
            Return fld.DataValue
        End Get
        Set(value As Decimal)
            ' Writes are never rounded. Writing 2.125 in display mode and reading it back with
            ' Precision 2 therefore gives 2.12, while the record still holds 2.125.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("AcetateCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("AcetateCon").BalnValue = value
            Else
                _TotRec("AcetateCon").DataValue = value
            End If
        End Set
    End Property

    Public Property ADFCon As Decimal
        Get
            ' The key is a literal string, separate from the property name. Renaming the property
            ' alone keeps the old lookup, and a misspelt key fails only at run time.
            Dim fld As Object = _TotRec("ADFCon")
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(fld.DispValue), fld.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return fld.BalnValue
            Return fld.DataValue
        End Get
        Set(value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ADFCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ADFCon").BalnValue = value
            Else
                _TotRec("ADFCon").DataValue = value
            End If
        End Set
    End Property

    Public Property ADICPCon As Decimal
        Get
            Dim fld As Object = _TotRec("ADICPCon")
            ' The rounding happens on every read and does not change the stored DispValue, so a
            ' later change to Precision shows more or fewer digits of the same number.
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(fld.DispValue), fld.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return fld.BalnValue
            Return fld.DataValue
        End Get
        Set(value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ADICPCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ADICPCon").BalnValue = value
            Else
                _TotRec("ADICPCon").DataValue = value
            End If
        End Set
    End Property

    Public Property AftCon As Decimal
        Get
            Dim fld As Object = _TotRec("AftCon")
            ' With Precision 0, a DispValue of 3.5 reads as 4 and 4.5 also reads as 4, because
            ' halves go to the even neighbour.
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(fld.DispValue), fld.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return fld.BalnValue
            Return fld.DataValue
        End Get
        Set(value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("AftCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("AftCon").BalnValue = value
            Else
                _TotRec("AftCon").DataValue = value
            End If
        End Set
    End Property

    Public Property ArgCon As Decimal
        Get
            Dim fld As Object = _TotRec("ArgCon")
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(fld.DispValue), fld.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return fld.BalnValue
            Return fld.DataValue
        End Get
        Set(value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' A display-mode write changes only DispValue. DataValue and BalnValue on the same
                ' entry keep their old contents.
                _TotRec("ArgCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("ArgCon").BalnValue = value
            Else
                _TotRec("ArgCon").DataValue = value
            End If
        End Set
    End Property

    Public Property AshCon As Decimal
        Get
            Dim fld As Object = _TotRec("AshCon")
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(fld.DispValue), fld.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return fld.BalnValue
            Return fld.DataValue
        End Get
        Set(value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("AshCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("AshCon").BalnValue = value
            Else
                _TotRec("AshCon").DataValue = value
            End If
        End Set
    End Property

    Public Property BiotinCon As Decimal
        Get
            Dim fld As Object = _TotRec("BiotinCon")
            ' The stored value is converted with CDec before rounding, so a DispValue that cannot
            ' convert to Decimal throws here rather than in the setter.
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(fld.DispValue), fld.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return fld.BalnValue
            Return fld.DataValue
        End Get
        Set(value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("BiotinCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("BiotinCon").BalnValue = value
            Else
                _TotRec("BiotinCon").DataValue = value
            End If
        End Set
    End Property

    Public Property ButyrateCon As Decimal
        Get
            ' The getter reads the entry once into fld. The setter instead looks up the key again
            ' in each branch, but it only ever takes one branch.
            Dim fld As Object = _TotRec("ButyrateCon")
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(fld.DispValue), fld.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return fld.BalnValue
            Return fld.DataValue
        End Get
        Set(value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("ButyrateCon").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Baseline writes go straight to BalnValue, and a display-mode instance reading
                ' afterwards is unaffected.
                _TotRec("ButyrateCon").BalnValue = value
            Else
                _TotRec("ButyrateCon").DataValue = value
            End If
        End Set
    End Property

End Class

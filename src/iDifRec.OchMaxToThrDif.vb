' Exposes eight decimal values kept in the shared _TotRec collection, each looked up by a string
' key equal to the property's name. The field _PropertyName picks, at the moment of each get or
' set, which of an entry's three values is used: the display value, the balance value or the data
' value. The same property can therefore return different numbers on consecutive reads if
' _PropertyName changes in between, so callers must set the mode before touching these properties.
' Display reads are rounded to the entry's own Precision, while every write stores the given value
' unrounded.
Partial Friend Class iDifRec

#Region "   Data Properties"

    ''' <summary>
    ''' The key string passed to _TotRec.Item must match the stored entry's key exactly, so renaming
    ''' this property does not rename its entry.
    ''' </summary>
    Public Property OchMax() As Decimal
        Get
            With _TotRec.Item("OchMax")
                ' Math.Round on a Decimal uses round-half-to-even by default, so with Precision 2
                ' a display value of 2.345 reads as 2.34 and 2.355 reads as 2.36; Precision must
                ' lie between 0 and 28 or Math.Round throws.
                If _PropertyName = ePropertyName.DispValue Then
                    Return System.Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    ' Any mode other than display or balance, including the data mode, falls
                    ' through to the raw data value.
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' The display value is stored as given, so writing 1.2345 and reading back in display
            ' mode with Precision 2 returns 1.23, not the written number.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("OchMax").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("OchMax").BalnValue = Value
            Else
                _TotRec.Item("OchMax").DataValue = Value
            End If
        End Set
    End Property 'OchMax
    ''' <summary>
    ''' Uses the same three-mode lookup as OchMax, against the entry keyed "PDif".
    ''' </summary>
    Public Property PDif() As Decimal
        Get
            With _TotRec.Item("PDif")
                If _PropertyName = ePropertyName.DispValue Then
                    Return System.Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' Only one of the entry's three values changes per write; the other two keep whatever
            ' they held before.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("PDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("PDif").BalnValue = Value
            Else
                _TotRec.Item("PDif").DataValue = Value
            End If
        End Set
    End Property 'PDif
    ''' <summary>
    ''' Reads and writes the entry keyed "PheDif"; its rounding depends on that entry's Precision,
    ''' which may differ from the other entries'.
    ''' </summary>
    Public Property PheDif() As Decimal
        Get
            With _TotRec.Item("PheDif")
                If _PropertyName = ePropertyName.DispValue Then
                    Return System.Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("PheDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("PheDif").BalnValue = Value
            Else
                _TotRec.Item("PheDif").DataValue = Value
            End If
        End Set
    End Property 'PheDif
    ''' <summary>
    ''' Reads and writes the entry keyed "RDPDif" under the mode chosen by _PropertyName.
    ''' </summary>
    Public Property RDPDif() As Decimal
        Get
            With _TotRec.Item("RDPDif")
                If _PropertyName = ePropertyName.DispValue Then
                    Return System.Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' A balance or data write here does not update the display value, so a later
            ' display-mode read still returns the earlier display value, rounded.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("RDPDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("RDPDif").BalnValue = Value
            Else
                _TotRec.Item("RDPDif").DataValue = Value
            End If
        End Set
    End Property 'RDPDif
    ''' <summary>
    ''' Reads and writes the entry keyed "SDif"; a Precision of 0 there makes display reads whole
    ''' numbers, for example 7.5 reads as 8 and 6.5 as 6.
    ''' </summary>
    Public Property SDif() As Decimal
        Get
            With _TotRec.Item("SDif")
                If _PropertyName = ePropertyName.DispValue Then
                    Return System.Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("SDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("SDif").BalnValue = Value
            Else
                _TotRec.Item("SDif").DataValue = Value
            End If
        End Set
    End Property 'SDif
    ''' <summary>
    ''' Reads and writes the entry keyed "SeDif", following the same branch order: display first,
    ''' then balance, then data as the default.
    ''' </summary>
    Public Property SeDif() As Decimal
        Get
            With _TotRec.Item("SeDif")
                If _PropertyName = ePropertyName.DispValue Then
                    Return System.Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("SeDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("SeDif").BalnValue = Value
            Else
                _TotRec.Item("SeDif").DataValue = Value
            End If
        End Set
    End Property 'SeDif
    ''' <summary>
    ''' Reads and writes the entry keyed "T2Max"; balance and data reads return the stored values
    ''' without rounding.
    ''' </summary>
    Public Property T2Max() As Decimal
        Get
            With _TotRec.Item("T2Max")
                If _PropertyName = ePropertyName.DispValue Then
                    Return System.Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("T2Max").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("T2Max").BalnValue = Value
            Else
                _TotRec.Item("T2Max").DataValue = Value
            End If
        End Set
    End Property 'T2Max
    ''' <summary>
    ''' Reads and writes the entry keyed "ThrDif", the last of the eight values grouped in this part
    ''' of the class.
    ''' </summary>
    Public Property ThrDif() As Decimal
        Get
            With _TotRec.Item("ThrDif")
                If _PropertyName = ePropertyName.DispValue Then
                    Return System.Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' As in the other setters, the mode is checked again on write, so a value meant for
            ' one slot lands in whichever slot _PropertyName names at call time.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec.Item("ThrDif").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec.Item("ThrDif").BalnValue = Value
            Else
                _TotRec.Item("ThrDif").DataValue = Value
            End If
        End Set
    End Property 'ThrDif
#End Region
End Class

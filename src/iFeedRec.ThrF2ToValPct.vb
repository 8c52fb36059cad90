Partial Friend Class iFeedRec


    ''' <summary>
    ''' The key string must match the property name. When copying this block for a new field, change
    ''' all four keys, or reads and writes will reach the old field.
    ''' </summary>
    Public Property ThrF2() As Decimal
        ' Gets this Property value in the parent. 
        Get
            ' In display mode the value is rounded to the field's Precision using Decimal banker's
            ' rounding. At precision 2, 0.125 gives 0.12 and 0.135 gives 0.14. A Precision outside
            ' 0 to 28 throws.
            Dim p = _FeedRec("ThrF2")
            ' Gets this Property value in the parent. 

            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(p.DispValue), p.Precision)
            ' Balance and data values are returned without rounding.
            If _PropertyName = ePropertyName.BalnValue Then Return p.BalnValue
            Return p.DataValue

        End Get
        Set(ByVal Value As Decimal)
            ' Sets this Property value in the parent. 
            If _PropertyName = ePropertyName.DispValue Then
                ' The display value is stored exactly as given and is rounded only when read. A
                ' read right after a write can therefore return a different number.
                _FeedRec("ThrF2").DispValue = Value
                Return
            End If
            If _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("ThrF2").BalnValue = Value
                Return
            End If

            ' Reached for DataValue and for any unrecognised mode, matching the getter's fallback.
            _FeedRec("ThrF2").DataValue = Value

        End Set
    End Property
    ''' <summary>
    ''' Same pattern as ThrF2, keyed on "ThrPct". All four keys must stay in step.
    ''' </summary>
    Public Property ThrPct() As Decimal
        ' Gets this Property value in the parent. 
        Get
            Dim p = _FeedRec("ThrPct")
            ' Gets this Property value in the parent. 

            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(p.DispValue), p.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return p.BalnValue
            Return p.DataValue

        End Get
        Set(ByVal Value As Decimal)
            ' Sets this Property value in the parent. 
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("ThrPct").DispValue = Value
                Return
            End If
            If _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("ThrPct").BalnValue = Value
                Return
            End If

            _FeedRec("ThrPct").DataValue = Value

        End Set
    End Property
    ''' <summary>
    ''' Same pattern as ThrF2, keyed on "TrpF1".
    ''' </summary>
    Public Property TrpF1() As Decimal
        ' Gets this Property value in the parent. 
        Get
            Dim p = _FeedRec("TrpF1")
            ' Gets this Property value in the parent. 

            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(p.DispValue), p.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return p.BalnValue
            Return p.DataValue

        End Get
        Set(ByVal Value As Decimal)
            ' Sets this Property value in the parent. 
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("TrpF1").DispValue = Value
                Return
            End If
            If _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("TrpF1").BalnValue = Value
                Return
            End If

            _FeedRec("TrpF1").DataValue = Value

        End Set
    End Property
    Public Property TrpF2() As Decimal
        ' Gets this Property value in the parent. 
        Get
            Dim p = _FeedRec("TrpF2")
            ' Gets this Property value in the parent. 

            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(p.DispValue), p.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return p.BalnValue
            Return p.DataValue

        End Get
        Set(ByVal Value As Decimal)
            ' Sets this Property value in the parent. 
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("TrpF2").DispValue = Value
                Return
            End If
            If _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("TrpF2").BalnValue = Value
                Return
            End If

            _FeedRec("TrpF2").DataValue = Value

        End Set
    End Property
    Public Property TrpPct() As Decimal
        ' Gets this Property value in the parent. 
        Get
            Dim p = _FeedRec("TrpPct")
            ' Gets this Property value in the parent. 

            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(p.DispValue), p.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return p.BalnValue
            Return p.DataValue

        End Get
        Set(ByVal Value As Decimal)
            ' Sets this Property value in the parent. 
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("TrpPct").DispValue = Value
                Return
            End If
            If _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("TrpPct").BalnValue = Value
                Return
            End If

            _FeedRec("TrpPct").DataValue = Value

        End Set
    End Property
    ''' <summary>
    ''' Same pattern as ThrF2, keyed on "ValF1".
    ''' </summary>
    Public Property ValF1() As Decimal
        ' Gets this Property value in the parent. 
        Get
            Dim p = _FeedRec("ValF1")
            ' Gets this Property value in the parent. 

            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(p.DispValue), p.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return p.BalnValue
            Return p.DataValue

        End Get
        Set(ByVal Value As Decimal)
            ' Sets this Property value in the parent. 
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("ValF1").DispValue = Value
                Return
            End If
            If _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("ValF1").BalnValue = Value
                Return
            End If

            _FeedRec("ValF1").DataValue = Value

        End Set
    End Property
    Public Property ValF2() As Decimal
        ' Gets this Property value in the parent. 
        Get
            Dim p = _FeedRec("ValF2")
            ' Gets this Property value in the parent. 

            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(p.DispValue), p.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return p.BalnValue
            Return p.DataValue

        End Get
        Set(ByVal Value As Decimal)
            ' Sets this Property value in the parent. 
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("ValF2").DispValue = Value
                Return
            End If
            If _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("ValF2").BalnValue = Value
                Return
            End If

            _FeedRec("ValF2").DataValue = Value

        End Set
    End Property
    Public Property ValPct() As Decimal
        ' Gets this Property value in the parent. 
        Get
            Dim p = _FeedRec("ValPct")
            ' Gets this Property value in the parent. 

            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(p.DispValue), p.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return p.BalnValue
            Return p.DataValue

        End Get
        Set(ByVal Value As Decimal)
            ' Sets this Property value in the parent. 
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("ValPct").DispValue = Value
                Return
            End If
            If _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("ValPct").BalnValue = Value
                Return
            End If

            _FeedRec("ValPct").DataValue = Value

        End Set
    End Property

End Class

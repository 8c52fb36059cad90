Partial Class iConRec

    ''' <summary>
    ''' Every nutrient property below follows this same pattern and differs only in its key.
    ''' </summary>
    Public Property FatCon() As Decimal
        Get
            ' The record is fetched from _TotRec by its string key once, and With lets the three
            ' branches below share that single lookup; the key must match the one used in the
            ' setter, or reads and writes would reach different records.
            With _TotRec("FatCon")
                ' The branch is chosen by the instance-wide _PropertyName rather than by anything
                ' passed in, so the same property read twice can return different numbers if the
                ' mode changes between reads, and every property of the instance switches mode
                ' together.
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' Math.Round on a Decimal rounds midpoints to even, so with Precision 2 a
                        ' stored 1.245 reads back as 1.24 and 1.255 reads back as 1.26. Precision
                        ' must lie between 0 and 28 or the call throws.
                        Return Math.Round(CDec(.DispValue), .Precision)
                    ' Balance values come back exactly as stored, with no rounding to Precision;
                    ' with a Precision of 2, a stored 0.3333 reads as 0.3333 here, while a display
                    ' value of 0.3333 would read as 0.33.
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    ' Any mode other than DispValue or BalnValue falls through to DataValue, so an
                    ' unrecognised mode reads raw data rather than failing.
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' The setter branches on the same mode as the getter, so a value written in one mode
            ' is read back from the same field.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    ' The value is stored unrounded and rounding happens only on read. A display
                    ' value written and then read back can therefore differ from what was set.
                    _TotRec("FatCon").DispValue = Value
                ' Each branch writes to exactly one of the three fields and leaves the other two
                ' as they were, so setting a balance value never changes the data or display value
                ' of the same record.
                Case ePropertyName.BalnValue
                    _TotRec("FatCon").BalnValue = Value
                Case Else
                    _TotRec("FatCon").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' The key "FatOCon" appears four times in this property, once in the getter and once per
    ''' setter branch, so changing it means changing all four together.
    ''' </summary>
    Public Property FatOCon() As Decimal
        Get
            With _TotRec("FatOCon")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' CDec turns DispValue into a Decimal so that the Decimal overload of
                        ' Math.Round is chosen, and the result is rounded to this record's own
                        ' Precision rather than to one value shared by all nutrients.
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("FatOCon").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("FatOCon").BalnValue = Value
                Case Else
                    _TotRec("FatOCon").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' FatSCon reads and writes only its own keyed record and does not derive its value from other
    ''' fat entries such as FatCon.
    ''' </summary>
    Public Property FatSCon() As Decimal
        Get
            With _TotRec("FatSCon")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("FatSCon").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("FatSCon").BalnValue = Value
                Case Else
                    _TotRec("FatSCon").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' In display mode, writing 2.346 and then reading it back with a Precision of 2 returns 2.35.
    ''' </summary>
    Public Property FatUCon() As Decimal
        Get
            With _TotRec("FatUCon")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("FatUCon").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("FatUCon").BalnValue = Value
                Case Else
                    _TotRec("FatUCon").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' FattyAcidCon is keyed separately from the FatSCon, FatOCon and FatUCon records, so nothing
    ''' here keeps it equal to any combination of them.
    ''' </summary>
    Public Property FattyAcidCon() As Decimal
        Get
            With _TotRec("FattyAcidCon")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("FattyAcidCon").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("FattyAcidCon").BalnValue = Value
                Case Else
                    _TotRec("FattyAcidCon").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Nothing in these properties resets _PropertyName after a read or write, so a caller that
    ''' switches to display mode for one property leaves every property, this one included, in that
    ''' mode.
    ''' </summary>
    Public Property FeCon() As Decimal
        Get
            With _TotRec("FeCon")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("FeCon").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("FeCon").BalnValue = Value
                Case Else
                    _TotRec("FeCon").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' When Precision is 0, the display read returns whole numbers, so a stored 2.5 reads as 2 and
    ''' 3.5 reads as 4 under rounding to even.
    ''' </summary>
    Public Property FolicAcidCon() As Decimal
        Get
            With _TotRec("FolicAcidCon")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("FolicAcidCon").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("FolicAcidCon").BalnValue = Value
                Case Else
                    _TotRec("FolicAcidCon").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' A value given to this setter goes only into the field that the current mode selects, so a
    ''' value stored in BalnValue mode is not seen by a later read in DataValue mode.
    ''' </summary>
    Public Property FumCon() As Decimal
        Get
            With _TotRec("FumCon")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' The mode is read at the moment of the write, so a value assigned before a mode
            ' change stays in the field chosen at that time.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("FumCon").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("FumCon").BalnValue = Value
                Case Else
                    _TotRec("FumCon").DataValue = Value
            End Select
        End Set
    End Property
End Class

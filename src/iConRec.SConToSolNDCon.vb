Option Strict Off

Partial Class iConRec

#Region "    Public Concentration Properties"

    ''' <summary>
    ''' Each property repeats its key string in both getter and setter, and the key matches the
    ''' property name, so a rename must change both strings.
    ''' </summary>
    Public Property SCon() As Decimal
        Get
            ' The getter reads the shared _PropertyName at call time, so the same SCon read
            ' returns a different field depending on the mode last set. A caller must set the mode
            ' before reading. The With block looks up _TotRec("SCon") once, so every branch below
            ' reads from that one record.
            With _TotRec("SCon")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' Only the display read is rounded, and the setter stores the value
                        ' unrounded, so reading back can differ from what was set. Math.Round
                        ' rounds half to even, so with Precision 2 a stored 0.125 reads as 0.12. A
                        ' Precision outside 0 to 28 makes Math.Round throw.
                        Return Math.Round(.DispValue, .Precision)
                    ' Balance reads skip rounding and return the stored value at full Decimal
                    ' precision. Only the display mode applies Precision.
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    ' Any mode other than DispValue or BalnValue falls here, so DataValue is the
                    ' default field for unlisted or new enum members.
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' Each branch indexes _TotRec again by key rather than reusing one lookup. Only the
            ' field chosen by the mode is assigned, and the other two fields of the record stay as
            ' they were.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("SCon").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("SCon").BalnValue = Value
                ' This uses the same fallback as the getter, so a read and a write in one mode
                ' always touch the same field.
                Case Else
                    _TotRec("SCon").DataValue = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' SeCon follows the SCon pattern exactly and differs only in the key "SeCon". A copy-paste
    ''' edit must change all four key strings together, or reads and writes will hit another record.
    ''' </summary>
    Public Property SeCon() As Decimal
        Get
            With _TotRec("SeCon")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' With Precision 0, a stored 2.5 reads as 2 and a stored 3.5 reads as 4,
                        ' because midpoints round to the even digit.
                        Return Math.Round(.DispValue, .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' For example, with the mode at BalnValue, setting SeCon to 3.456 stores 3.456 in
            ' BalnValue only. A later read in the default mode still returns the earlier
            ' DataValue.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("SeCon").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("SeCon").BalnValue = Value
                Case Else
                    _TotRec("SeCon").DataValue = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' RUPCon keeps the same three-way mode switch over its own "RUPCon" record. Its values are
    ''' independent of every other concentration property here.
    ''' </summary>
    Public Property RUPCon() As Decimal
        Get
            With _TotRec("RUPCon")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(.DispValue, .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' Writes go to the record keyed "RUPCon" and never to a derived or related record.
            ' Nothing in this setter recalculates other concentrations.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("RUPCon").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("RUPCon").BalnValue = Value
                Case Else
                    _TotRec("RUPCon").DataValue = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' SIPCon reads and writes the "SIPCon" record under the same mode rules as the properties
    ''' above.
    ''' </summary>
    Public Property SIPCon() As Decimal
        Get
            With _TotRec("SIPCon")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(.DispValue, .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' Setting SIPCon in display mode stores the unrounded value. A stored 1.005 with
            ' Precision 2 therefore reads back as 1.00, while BalnValue and DataValue are
            ' untouched.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("SIPCon").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("SIPCon").BalnValue = Value
                Case Else
                    _TotRec("SIPCon").DataValue = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' RDPCon uses the "RDPCon" record with the identical getter and setter pattern.
    ''' </summary>
    Public Property RDPCon() As Decimal
        Get
            With _TotRec("RDPCon")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(.DispValue, .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' The write target depends only on _PropertyName at the moment of assignment. Changing
            ' the mode between a write and a read makes the read come from a different field.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("RDPCon").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("RDPCon").BalnValue = Value
                Case Else
                    _TotRec("RDPCon").DataValue = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' PropionateCon is keyed "PropionateCon", and that key must match the record name used
    ''' wherever _TotRec is filled.
    ''' </summary>
    Public Property PropionateCon() As Decimal
        Get
            With _TotRec("PropionateCon")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(.DispValue, .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' As in the other setters, no rounding or validation happens on write, so any Decimal
            ' is stored as given.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("PropionateCon").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("PropionateCon").BalnValue = Value
                Case Else
                    _TotRec("PropionateCon").DataValue = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' RDPUreaCon applies the same mode dispatch to the "RDPUreaCon" record.
    ''' </summary>
    Public Property RDPUreaCon() As Decimal
        Get
            With _TotRec("RDPUreaCon")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(.DispValue, .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' Only one of the three fields changes per assignment. Keeping display, balance and
            ' data values consistent is left to callers that switch modes and assign each in turn.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("RDPUreaCon").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("RDPUreaCon").BalnValue = Value
                Case Else
                    _TotRec("RDPUreaCon").DataValue = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' SolNDCon closes the set with the "SolNDCon" record and the same rounding-on-display-read
    ''' rule.
    ''' </summary>
    Public Property SolNDCon() As Decimal
        Get
            With _TotRec("SolNDCon")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(.DispValue, .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' The mode chosen here must match the mode used when reading back. Otherwise a value
            ' written as display data reads back from DataValue or BalnValue instead.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("SolNDCon").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("SolNDCon").BalnValue = Value
                Case Else
                    ' The default branch mirrors the getter's fallback, so unlisted modes both
                    ' read and write DataValue.
                    _TotRec("SolNDCon").DataValue = Value
            End Select
        End Set
    End Property

#End Region

End Class

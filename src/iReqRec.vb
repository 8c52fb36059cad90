' Exposes a fixed set of entries of a TotRec as Decimal properties, each reading or writing the
' entry stored under the key that matches the property's name. The constructor fixes which of
' three per-entry values every property addresses: DispValue, BalnValue or DataValue, the last
' also serving any other mode. Reads in DispValue mode are rounded to the entry's Precision, while
' writes store the given value unrounded. No entry value is held in this object; each property
' goes through _TotRec on every get and set.
Partial Friend Class iReqRec
    ''' <summary>
    ''' Every entry property indexes this record, so it must hold one before any of them is used.
    ''' </summary>
    Friend _TotRec As TotRec = Nothing
    ''' <summary>
    ''' The DataValue default is replaced by the constructor's argument and is not changed again
    ''' anywhere in the code shown.
    ''' </summary>
    Private _PropertyName As ePropertyName = ePropertyName.DataValue
    ''' <summary>
    ''' Starts as the text Translation.Translate returns for the "Title.Requirement" key; the Label
    ''' setter can replace it per instance without affecting others.
    ''' </summary>
    Private strLabel As String = Translation.Translate("Title.Requirement", "Requirement", False)

    ''' <summary>
    ''' The ByRef parameter is only copied into the field and never reassigned here, so the caller's
    ''' variable is left as it was.
    ''' </summary>
    Friend Sub New(ByRef iTotRec As TotRec, ByVal iPropertyName As ePropertyName)
        _TotRec = iTotRec
        _PropertyName = iPropertyName
    End Sub

    Property Label() As String
        Get
            Return strLabel
        End Get
        Set(ByVal Value As String)
            strLabel = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter and setter each spell the key "ADFReq" separately, so a typo in one would make
    ''' the pair address different entries.
    ''' </summary>
    Property ADFReq() As Decimal
        Get
            ' With looks the entry up once and reuses it for whichever branch is taken.
            With _TotRec("ADFReq")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' CDec converts DispValue first, and a value it cannot convert raises
                        ' InvalidCastException. Math.Round on a Decimal rounds midpoints to even:
                        ' with Precision 2, 2.345 reads as 2.34 and 2.355 as 2.36. A Precision
                        ' outside 0 to 28 raises ArgumentOutOfRangeException.
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    ' DataValue mode and any other mode value both land here.
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' No rounding happens on write: setting 1.005 in DispValue mode stores 1.005, and a
            ' later read in the same mode with Precision 2 returns 1.00.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("ADFReq").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("ADFReq").BalnValue = Value
                Case Else
                    _TotRec("ADFReq").DataValue = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Repeats the ADFReq pattern over "AftMax"; no helper is shared, so a change to the read or
    ''' write rules must be made in every property.
    ''' </summary>
    Property AftMax() As Decimal
        Get
            With _TotRec("AftMax")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        ' BalnValue and DataValue reads return the stored value as is, even when
                        ' Precision is set.
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("AftMax").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("AftMax").BalnValue = Value
                Case Else
                    _TotRec("AftMax").DataValue = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Uses the same three-way mode switch as the properties above, over the "ArgReq" entry.
    ''' </summary>
    Property ArgReq() As Decimal
        Get
            With _TotRec("ArgReq")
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
                    _TotRec("ArgReq").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("ArgReq").BalnValue = Value
                Case Else
                    _TotRec("ArgReq").DataValue = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' In DispValue mode, writing a value and reading it back can give a different number whenever
    ''' that value has more decimals than the entry's Precision.
    ''' </summary>
    Property CaReq() As Decimal
        Get
            With _TotRec("CaReq")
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
                    _TotRec("CaReq").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("CaReq").BalnValue = Value
                Case Else
                    _TotRec("CaReq").DataValue = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The key "ClReq" must exist in _TotRec for both the getter and the setter to reach an entry.
    ''' </summary>
    Property ClReq() As Decimal
        Get
            With _TotRec("ClReq")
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
                    _TotRec("ClReq").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("ClReq").BalnValue = Value
                Case Else
                    _TotRec("ClReq").DataValue = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' An instance built in BalnValue mode reads and writes only BalnValue here; it never touches
    ''' DataValue or DispValue.
    ''' </summary>
    Property CoReq() As Decimal
        Get
            With _TotRec("CoReq")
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
                    _TotRec("CoReq").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("CoReq").BalnValue = Value
                Case Else
                    _TotRec("CoReq").DataValue = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The getter looks the entry up once through With, while the setter indexes _TotRec again in
    ''' whichever branch it takes.
    ''' </summary>
    Property CPReq() As Decimal
        Get
            With _TotRec("CPReq")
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
                    _TotRec("CPReq").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("CPReq").BalnValue = Value
                Case Else
                    _TotRec("CPReq").DataValue = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Last of the eight entry properties in this class; a new entry follows the same shape with
    ''' its own key in both accessors.
    ''' </summary>
    Property CuReq() As Decimal
        Get
            With _TotRec("CuReq")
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
                    _TotRec("CuReq").DispValue = Value
                Case ePropertyName.BalnValue
                    _TotRec("CuReq").BalnValue = Value
                Case Else
                    _TotRec("CuReq").DataValue = Value
            End Select
        End Set
    End Property

End Class

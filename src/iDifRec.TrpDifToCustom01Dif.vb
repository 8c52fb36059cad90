Option Explicit On

Partial Friend Class iDifRec

    ''' <summary>
    ''' Each property repeats the same three-way switch. A new total copies this pattern, with its
    ''' own key in all four places.
    ''' </summary>
    Public Property TrpDif() As Decimal
        Get
            ' The With block looks up the "TrpDif" entry once, so whichever branch runs reads from
            ' that single entry. The mode held in _PropertyName decides which of its three figures
            ' comes back, so a caller sets that mode before reading any of these totals.
            With _TotRec("TrpDif")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' Only the display figure is rounded, to the entry's own precision.
                        ' Math.Round on a Decimal rounds halves to even, so 2.345 at precision 2
                        ' gives 2.34 and 2.355 gives 2.36. A precision outside 0 to 28 throws.
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    ' Any mode other than display or balancing falls through to the data figure,
                    ' including enum values added later.
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            ' The setter looks the entry up again in each branch instead of using a With block, so
            ' the key string appears three times here and once in the getter. If any copy
            ' differed, reads and writes would go to different entries.
            Select Case _PropertyName
                ' Writes are stored as given, without rounding. Reading back in display mode can
                ' therefore return a different number than was written, for example 1.237 read as
                ' 1.24 at precision 2.
                Case ePropertyName.DispValue
                    _TotRec("TrpDif").DispValue = value
                Case ePropertyName.BalnValue
                    _TotRec("TrpDif").BalnValue = value
                ' This matches the getter's fall-through, so a mode that reads the data figure
                ' also writes it.
                Case Else
                    _TotRec("TrpDif").DataValue = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Same pattern, keyed on "ValDif". In display mode a stored 2.5 at precision 0 reads back as 2
    ''' and 3.5 as 4, because halves go to the even neighbour.
    ''' </summary>
    Public Property ValDif() As Decimal
        Get
            With _TotRec("ValDif")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' CDec converts the stored display figure before rounding. The balancing
                        ' and data figures are returned without any rounding, so they keep every
                        ' decimal place that was written.
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("ValDif").DispValue = value
                Case ePropertyName.BalnValue
                    _TotRec("ValDif").BalnValue = value
                Case Else
                    _TotRec("ValDif").DataValue = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Keyed on "VitADif". The display, balancing and data figures are independent slots of one
    ''' entry, so a write in display mode leaves the balancing and data figures unchanged.
    ''' </summary>
    Public Property VitADif() As Decimal
        Get
            With _TotRec("VitADif")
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
        Set(ByVal value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("VitADif").DispValue = value
                Case ePropertyName.BalnValue
                    _TotRec("VitADif").BalnValue = value
                Case Else
                    _TotRec("VitADif").DataValue = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Keyed on "VitDDif". For example, writing 5 in display mode and then reading in data mode
    ''' returns whatever data figure was stored before, not 5.
    ''' </summary>
    Public Property VitDDif() As Decimal
        Get
            With _TotRec("VitDDif")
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
        Set(ByVal value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("VitDDif").DispValue = value
                Case ePropertyName.BalnValue
                    _TotRec("VitDDif").BalnValue = value
                Case Else
                    _TotRec("VitDDif").DataValue = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Keyed on "VitEDif". At precision 3, a display figure of 1.2345 reads as 1.234 and 1.2355
    ''' reads as 1.236.
    ''' </summary>
    Public Property VitEDif() As Decimal
        Get
            With _TotRec("VitEDif")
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
        Set(ByVal value As Decimal)
            ' The mode is read at the moment of each write. Changing _PropertyName between a write
            ' and a later read therefore sends the same property to a different slot.
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("VitEDif").DispValue = value
                Case ePropertyName.BalnValue
                    _TotRec("VitEDif").BalnValue = value
                Case Else
                    _TotRec("VitEDif").DataValue = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Keyed on "ZarMax" and handled exactly like the other totals. Nothing in this code treats it
    ''' differently, so its readings depend only on its entry's stored figures and precision.
    ''' </summary>
    Public Property ZarMax() As Decimal
        Get
            With _TotRec("ZarMax")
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
        Set(ByVal value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("ZarMax").DispValue = value
                Case ePropertyName.BalnValue
                    _TotRec("ZarMax").BalnValue = value
                Case Else
                    _TotRec("ZarMax").DataValue = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Keyed on "ZnDif". At precision 0 a display figure of -2.5 reads as -2, since rounding to
    ''' even applies to negative halves as well.
    ''' </summary>
    Public Property ZnDif() As Decimal
        Get
            With _TotRec("ZnDif")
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
        Set(ByVal value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("ZnDif").DispValue = value
                Case ePropertyName.BalnValue
                    _TotRec("ZnDif").BalnValue = value
                Case Else
                    _TotRec("ZnDif").DataValue = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Keyed on "Custom01Dif" and following the same three-way switch. Its getter and setter keys
    ''' must stay identical for a write to be visible to a later read.
    ''' </summary>
    Public Property Custom01Dif() As Decimal
        Get
            With _TotRec("Custom01Dif")
                Select Case _PropertyName
                    Case ePropertyName.DispValue
                        ' An out-of-range precision only throws when the total is read in display
                        ' mode. Writes and reads in the other modes never touch .Precision, so a
                        ' bad precision can go unnoticed until a display read.
                        Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue
                        Return .BalnValue
                    Case Else
                        Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue
                    _TotRec("Custom01Dif").DispValue = value
                Case ePropertyName.BalnValue
                    _TotRec("Custom01Dif").BalnValue = value
                Case Else
                    _TotRec("Custom01Dif").DataValue = value
            End Select
        End Set
    End Property

End Class

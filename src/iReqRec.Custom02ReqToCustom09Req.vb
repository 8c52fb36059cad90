Option Strict Off
Option Explicit On

Partial Friend Class iReqRec
	
#Region "Newly formatted properties"


#Region "Custum02Req"

    ''' <summary>
    ''' Custom03Req to Custom09Req repeat this pattern with their own keys, so a change here belongs
    ''' in each of them.
    ''' </summary>
    Public Property Custom02Req() As Decimal
        Get
            ' The key string must match this property's name, so renaming the property means
            ' changing the key too.
            With _TotRec("Custom02Req")
                ' _PropertyName is not passed in but read from the class on every get, so whatever
                ' mode was set last decides which of the three figures every CustomNNReq property
                ' returns; callers must set it before reading.
                Select Case _PropertyName
                    ' Math.Round on a Decimal rounds halves to even, so with Precision 2 a
                    ' DispValue of 2.345 reads as 2.34 and 2.355 as 2.36; Precision outside 0 to
                    ' 28 makes the call throw.
                    Case ePropertyName.DispValue : Return System.Math.Round(CDec(.DispValue), .Precision)
                    ' Balancing figures come back exactly as stored; only the display branch
                    ' rounds.
                    Case ePropertyName.BalnValue : Return .BalnValue
                    ' Any ePropertyName member other than display or balancing reads the stored
                    ' data figure.
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' The setter repeats the key lookup on its own instead of sharing it with the getter,
            ' so a change to the key has to be made in both places.
            With _TotRec("Custom02Req")
                ' Writes follow the same mode as reads, so one assignment updates just one of the
                ' three figures while the other two keep their old values.
                Select Case _PropertyName
                    ' The value is stored unrounded, so in display mode 2.345 written here reads
                    ' back as 2.34.
                    Case ePropertyName.DispValue : .DispValue = Value
                    Case ePropertyName.BalnValue : .BalnValue = Value
                    ' Matches the getter: any mode other than display or balancing writes the data
                    ' figure.
                    Case Else : .DataValue = Value
                End Select
            End With
        End Set
    End Property

#End Region

#Region "Custum03Req"

    ''' <summary>
    ''' Same three-way switch as Custom02Req, keyed "Custom03Req"; each property reads and writes
    ''' only its own _TotRec entry, so changing one total never alters another.
    ''' </summary>
    Public Property Custom03Req() As Decimal
        Get
            With _TotRec("Custom03Req")
                Select Case _PropertyName
                    Case ePropertyName.DispValue : Return System.Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' Because the mode picks the slot, a value written in data mode and then read in
            ' display mode is not the value just written but whatever DispValue holds, rounded.
            With _TotRec("Custom03Req")
                Select Case _PropertyName
                    Case ePropertyName.DispValue : .DispValue = Value
                    Case ePropertyName.BalnValue : .BalnValue = Value
                    Case Else : .DataValue = Value
                End Select
            End With
        End Set
    End Property

#End Region

#Region "Custum04Req"

    Public Property Custom04Req() As Decimal
        Get
            With _TotRec("Custom04Req")
                Select Case _PropertyName
                    Case ePropertyName.DispValue : Return System.Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            With _TotRec("Custom04Req")
                Select Case _PropertyName
                    Case ePropertyName.DispValue : .DispValue = Value
                    Case ePropertyName.BalnValue : .BalnValue = Value
                    Case Else : .DataValue = Value
                End Select
            End With
        End Set
    End Property

#End Region

#Region "Custum05Req"

    Public Property Custom05Req() As Decimal
        Get
            With _TotRec("Custom05Req")
                Select Case _PropertyName
                    ' CDec converts DispValue to Decimal before rounding, and halves go to the
                    ' even neighbour, so with Precision 0 a DispValue of 7.5 reads as 8 and 6.5
                    ' reads as 6.
                    Case ePropertyName.DispValue : Return System.Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            With _TotRec("Custom05Req")
                Select Case _PropertyName
                    ' With evaluates the _TotRec lookup once, so the Select and its assignment
                    ' both act on that single entry.
                    Case ePropertyName.DispValue : .DispValue = Value
                    Case ePropertyName.BalnValue : .BalnValue = Value
                    Case Else : .DataValue = Value
                End Select
            End With
        End Set
    End Property

#End Region

#Region "Custum06Req"

    Public Property Custom06Req() As Decimal
        Get
            With _TotRec("Custom06Req")
                Select Case _PropertyName
                    ' A Precision of 0 drops every fraction, so a stored 12.5 shows as 12 while
                    ' DataValue can still hold the full figure.
                    Case ePropertyName.DispValue : Return System.Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            With _TotRec("Custom06Req")
                Select Case _PropertyName
                    Case ePropertyName.DispValue : .DispValue = Value
                    Case ePropertyName.BalnValue : .BalnValue = Value
                    ' Nothing here keeps DataValue, DispValue and BalnValue in step; copying
                    ' between them has to happen outside these properties.
                    Case Else : .DataValue = Value
                End Select
            End With
        End Set
    End Property

#End Region

#Region "Custum07Req"

    Public Property Custom07Req() As Decimal
        Get
            With _TotRec("Custom07Req")
                Select Case _PropertyName
                    Case ePropertyName.DispValue : Return System.Math.Round(CDec(.DispValue), .Precision)
                    ' As in the other properties, the balancing branch skips Precision entirely,
                    ' so a balancing read can show more decimal places than a display read of the
                    ' same total.
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            With _TotRec("Custom07Req")
                Select Case _PropertyName
                    Case ePropertyName.DispValue : .DispValue = Value
                    Case ePropertyName.BalnValue : .BalnValue = Value
                    Case Else : .DataValue = Value
                End Select
            End With
        End Set
    End Property

#End Region

#Region "Custum08Req"

    Public Property Custom08Req() As Decimal
        Get
            With _TotRec("Custom08Req")
                Select Case _PropertyName
                    Case ePropertyName.DispValue : Return System.Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue : Return .BalnValue
                    ' Case Else means an ePropertyName value other than display or balancing never
                    ' throws here; it falls through to DataValue.
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            With _TotRec("Custom08Req")
                Select Case _PropertyName
                    Case ePropertyName.DispValue : .DispValue = Value
                    Case ePropertyName.BalnValue : .BalnValue = Value
                    Case Else : .DataValue = Value
                End Select
            End With
        End Set
    End Property

#End Region

#Region "Custum09Req"

    Public Property Custom09Req() As Decimal
        Get
            With _TotRec("Custom09Req")
                Select Case _PropertyName
                    ' With Precision 3, a DispValue of 1.2345 reads as 1.234 and 1.2355 as 1.236,
                    ' since the even last digit decides which way the half goes.
                    Case ePropertyName.DispValue : Return System.Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            With _TotRec("Custom09Req")
                Select Case _PropertyName
                    Case ePropertyName.DispValue : .DispValue = Value
                    Case ePropertyName.BalnValue : .BalnValue = Value
                    ' Any new CustomNNReq property added after this one needs the same getter and
                    ' setter pair with its own key string.
                    Case Else : .DataValue = Value
                End Select
            End With
        End Set
    End Property

#End Region

#End Region

End Class

Option Strict Off
Option Explicit On

Partial Public Class Reporting
    Inherits Global.System.Data.DataSet

    Partial Public Class RationDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewRationRow() As RationRow
            Return CType(Me.NewRow, RationRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RationRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RationRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent RationRowChanged(Me, New RationRowChangeEvent(CType(e.Row, RationRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent RationRowChanging(Me, New RationRowChangeEvent(CType(e.Row, RationRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent RationRowDeleted(Me, New RationRowChangeEvent(CType(e.Row, RationRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent RationRowDeleting(Me, New RationRowChangeEvent(CType(e.Row, RationRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveRationRow(ByVal row As RationRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As Reporting = New Reporting
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "RationDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function

    End Class


    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Partial Public Class RationRow
        Inherits Global.System.Data.DataRow

        Private tableRation As RationDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRation = CType(Me.Table, RationDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CatalogID() As Integer
            Get
                Return CType(Me(Me.tableRation.CatalogIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableRation.CatalogIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CatalogName() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.CatalogNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CatalogName' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.CatalogNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property RationID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableRation.RationIDColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RationID' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableRation.RationIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property RationDate() As Date
            Get
                Return CType(Me(Me.tableRation.RationDateColumn), Date)
            End Get
            Set(ByVal value As Date)
                Me(Me.tableRation.RationDateColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property RationName() As String
            Get
                Return CType(Me(Me.tableRation.RationNameColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.RationNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property RationComment() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.RationCommentColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RationComment' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.RationCommentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ClientRef() As String
            Get
                Return CType(Me(Me.tableRation.ClientRefColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.ClientRefColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ClientName() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.ClientNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClientName' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.ClientNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MillRef() As String
            Get
                Return CType(Me(Me.tableRation.MillRefColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.MillRefColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MillName() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.MillNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MillName' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.MillNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PreparedBy() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.PreparedByColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PreparedBy' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.PreparedByColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PreparedFor() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.PreparedForColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PreparedFor' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.PreparedForColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CurrencySymbol() As String
            Get
                Return CType(Me(Me.tableRation.CurrencySymbolColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.CurrencySymbolColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Requirement() As String
            Get
                Return CType(Me(Me.tableRation.RequirementColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.RequirementColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AmountUOM() As String
            Get
                Return CType(Me(Me.tableRation.AmountUOMColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.AmountUOMColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property EnergyUOM() As String
            Get
                Return CType(Me(Me.tableRation.EnergyUOMColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.EnergyUOMColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CalculateNel() As Boolean
            Get
                Return CType(Me(Me.tableRation.CalculateNelColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableRation.CalculateNelColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AdjustMP() As Boolean
            Get
                Return CType(Me(Me.tableRation.AdjustMPColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableRation.AdjustMPColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AdjustRDP() As Boolean
            Get
                Return CType(Me(Me.tableRation.AdjustRDPColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableRation.AdjustRDPColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BreedType() As String
            Get
                Return CType(Me(Me.tableRation.BreedTypeColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.BreedTypeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BreedName() As String
            Get
                Return CType(Me(Me.tableRation.BreedNameColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.BreedNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BodyWeight() As Decimal
            Get
                Return CType(Me(Me.tableRation.BodyWeightColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.BodyWeightColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BodyCondScore() As Decimal
            Get
                Return CType(Me(Me.tableRation.BodyCondScoreColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.BodyCondScoreColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LactationNo() As Integer
            Get
                Return CType(Me(Me.tableRation.LactationNoColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableRation.LactationNoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MilkPrice() As Decimal
            Get
                Return CType(Me(Me.tableRation.MilkPriceColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MilkPriceColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MilkProduction() As Decimal
            Get
                Return CType(Me(Me.tableRation.MilkProductionColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MilkProductionColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MilkFatPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.MilkFatPctColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MilkFatPctColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MilkProteinPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.MilkProteinPctColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MilkProteinPctColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DaysInMilk() As Integer
            Get
                Return CType(Me(Me.tableRation.DaysInMilkColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableRation.DaysInMilkColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DaysToCalf() As Integer
            Get
                Return CType(Me(Me.tableRation.DaysToCalfColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableRation.DaysToCalfColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AgeInMonths() As Integer
            Get
                Return CType(Me(Me.tableRation.AgeInMonthsColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableRation.AgeInMonthsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AgeAtFresh() As Integer
            Get
                Return CType(Me(Me.tableRation.AgeAtFreshColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableRation.AgeAtFreshColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom01_Name() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom01_NameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom01_Name' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom01_NameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom01_UOM() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom01_UOMColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom01_UOM' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom01_UOMColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom02_Name() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom02_NameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom02_Name' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom02_NameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom02_UOM() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom02_UOMColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom02_UOM' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom02_UOMColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom03_Name() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom03_NameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom03_Name' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom03_NameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom03_UOM() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom03_UOMColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom03_UOM' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom03_UOMColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom04_Name() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom04_NameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom04_Name' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom04_NameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom04_UOM() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom04_UOMColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom04_UOM' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom04_UOMColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom05_Name() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom05_NameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom05_Name' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom05_NameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom05_UOM() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom05_UOMColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom05_UOM' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom05_UOMColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom06_Name() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom06_NameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom06_Name' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom06_NameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom06_UOM() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom06_UOMColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom06_UOM' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom06_UOMColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom07_Name() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom07_NameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom07_Name' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom07_NameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom07_UOM() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom07_UOMColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom07_UOM' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom07_UOMColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom08_Name() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom08_NameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom08_Name' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom08_NameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom08_UOM() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom08_UOMColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom08_UOM' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom08_UOMColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Custom09_Name() As String
            Get
                Try
                    Return CType(Me(Me.tableRation.Custom09_NameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom09_Name' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRation.Custom09_NameColumn) = value
            End Set
        End Property


    End Class

End Class

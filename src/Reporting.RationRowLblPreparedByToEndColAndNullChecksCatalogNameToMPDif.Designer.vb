Partial Public Class Reporting
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RationRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblPreparedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblPreparedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblPreparedBy' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblPreparedByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblUnits() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblUnitsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblUnits' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblUnitsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblCost() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblCostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblCost' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblMargin() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblMarginColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblMargin' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblMarginColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblFeed() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblFeedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblFeed' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblFeedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblFeedName() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblFeedNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblFeedName' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblFeedNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblFeedSeparately() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblFeedSeparatelyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblFeedSeparately' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblFeedSeparatelyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblNutrient() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblNutrientColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblNutrient' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblNutrientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblValue() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblValue' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblRecommended() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblRecommendedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblRecommended' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblRecommendedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property rptFontSize() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.rptFontSizeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rptFontSize' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.rptFontSizeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EndCol() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.EndColColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EndCol' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.EndColColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCatalogNameNull() As Boolean
            Return Me.IsNull(Me.tableRation.CatalogNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCatalogNameNull()
            Me(Me.tableRation.CatalogNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRationIDNull() As Boolean
            Return Me.IsNull(Me.tableRation.RationIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRationIDNull()
            Me(Me.tableRation.RationIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRationCommentNull() As Boolean
            Return Me.IsNull(Me.tableRation.RationCommentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRationCommentNull()
            Me(Me.tableRation.RationCommentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClientNameNull() As Boolean
            Return Me.IsNull(Me.tableRation.ClientNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClientNameNull()
            Me(Me.tableRation.ClientNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMillNameNull() As Boolean
            Return Me.IsNull(Me.tableRation.MillNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMillNameNull()
            Me(Me.tableRation.MillNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPreparedByNull() As Boolean
            Return Me.IsNull(Me.tableRation.PreparedByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPreparedByNull()
            Me(Me.tableRation.PreparedByColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPreparedForNull() As Boolean
            Return Me.IsNull(Me.tableRation.PreparedForColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPreparedForNull()
            Me(Me.tableRation.PreparedForColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom01_NameNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom01_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom01_NameNull()
            Me(Me.tableRation.Custom01_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom01_UOMNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom01_UOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom01_UOMNull()
            Me(Me.tableRation.Custom01_UOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom02_NameNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom02_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom02_NameNull()
            Me(Me.tableRation.Custom02_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom02_UOMNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom02_UOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom02_UOMNull()
            Me(Me.tableRation.Custom02_UOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom03_NameNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom03_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom03_NameNull()
            Me(Me.tableRation.Custom03_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom03_UOMNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom03_UOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom03_UOMNull()
            Me(Me.tableRation.Custom03_UOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom04_NameNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom04_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom04_NameNull()
            Me(Me.tableRation.Custom04_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom04_UOMNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom04_UOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom04_UOMNull()
            Me(Me.tableRation.Custom04_UOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom05_NameNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom05_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom05_NameNull()
            Me(Me.tableRation.Custom05_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom05_UOMNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom05_UOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom05_UOMNull()
            Me(Me.tableRation.Custom05_UOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom06_NameNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom06_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom06_NameNull()
            Me(Me.tableRation.Custom06_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom06_UOMNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom06_UOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom06_UOMNull()
            Me(Me.tableRation.Custom06_UOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom07_NameNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom07_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom07_NameNull()
            Me(Me.tableRation.Custom07_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom07_UOMNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom07_UOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom07_UOMNull()
            Me(Me.tableRation.Custom07_UOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom08_NameNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom08_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom08_NameNull()
            Me(Me.tableRation.Custom08_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom08_UOMNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom08_UOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom08_UOMNull()
            Me(Me.tableRation.Custom08_UOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom09_NameNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom09_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom09_NameNull()
            Me(Me.tableRation.Custom09_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom09_UOMNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom09_UOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom09_UOMNull()
            Me(Me.tableRation.Custom09_UOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom10_NameNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom10_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom10_NameNull()
            Me(Me.tableRation.Custom10_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom10_UOMNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom10_UOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom10_UOMNull()
            Me(Me.tableRation.Custom10_UOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFeedIDNull() As Boolean
            Return Me.IsNull(Me.tableRation.FeedIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFeedIDNull()
            Me(Me.tableRation.FeedIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMixRefNull() As Boolean
            Return Me.IsNull(Me.tableRation.MixRefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMixRefNull()
            Me(Me.tableRation.MixRefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMixDateNull() As Boolean
            Return Me.IsNull(Me.tableRation.MixDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMixDateNull()
            Me(Me.tableRation.MixDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMixNameNull() As Boolean
            Return Me.IsNull(Me.tableRation.MixNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMixNameNull()
            Me(Me.tableRation.MixNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostAsFedNull() As Boolean
            Return Me.IsNull(Me.tableRation.CostAsFedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostAsFedNull()
            Me(Me.tableRation.CostAsFedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostTonNull() As Boolean
            Return Me.IsNull(Me.tableRation.CostTonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostTonNull()
            Me(Me.tableRation.CostTonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsADFDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.ADFDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetADFDifNull()
            Me(Me.tableRation.ADFDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsArgDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.ArgDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetArgDifNull()
            Me(Me.tableRation.ArgDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCaDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.CaDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCaDifNull()
            Me(Me.tableRation.CaDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsClDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.ClDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetClDifNull()
            Me(Me.tableRation.ClDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCoDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.CoDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCoDifNull()
            Me(Me.tableRation.CoDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCostPurchaseTotNull() As Boolean
            Return Me.IsNull(Me.tableRation.CostPurchaseTotColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCostPurchaseTotNull()
            Me(Me.tableRation.CostPurchaseTotColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCPDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.CPDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCPDifNull()
            Me(Me.tableRation.CPDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCuDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.CuDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCuDifNull()
            Me(Me.tableRation.CuDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDMDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.DMDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDMDifNull()
            Me(Me.tableRation.DMDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDonDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.DonDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDonDifNull()
            Me(Me.tableRation.DonDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFatDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.FatDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFatDifNull()
            Me(Me.tableRation.FatDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFeDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.FeDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFeDifNull()
            Me(Me.tableRation.FeDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFumDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.FumDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFumDifNull()
            Me(Me.tableRation.FumDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGlucoseDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.GlucoseDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGlucoseDifNull()
            Me(Me.tableRation.GlucoseDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHisDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.HisDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHisDifNull()
            Me(Me.tableRation.HisDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.IDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDifNull()
            Me(Me.tableRation.IDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIleDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.IleDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIleDifNull()
            Me(Me.tableRation.IleDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.KDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKDifNull()
            Me(Me.tableRation.KDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLeuDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.LeuDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLeuDifNull()
            Me(Me.tableRation.LeuDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLysDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.LysDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLysDifNull()
            Me(Me.tableRation.LysDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMetDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.MetDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMetDifNull()
            Me(Me.tableRation.MetDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMgDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.MgDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMgDifNull()
            Me(Me.tableRation.MgDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMnDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.MnDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMnDifNull()
            Me(Me.tableRation.MnDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMPDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.MPDifColumn)
        End Function
        
    End Class
    
End Class

Partial Public Class Reporting
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RationRow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDif() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRation.IDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.IDifColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IleCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.IleConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.IleConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IleReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.IleReqColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.IleReqColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IleTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.IleTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.IleTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IleDif() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRation.IleDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IleDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.IleDifColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ISOCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.ISOConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.ISOConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ISOTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.ISOTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.ISOTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property KCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.KConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.KConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property KReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.KReqColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.KReqColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property KTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.KTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.KTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property KDif() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRation.KDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'KDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.KDifColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LeuCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.LeuConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.LeuConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LeuReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.LeuReqColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.LeuReqColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LeuTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.LeuTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.LeuTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LeuDif() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRation.LeuDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LeuDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.LeuDifColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LigninCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.LigninConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.LigninConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LigninTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.LigninTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.LigninTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LysCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.LysConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.LysConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LysReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.LysReqColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.LysReqColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LysTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.LysTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.LysTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LysDif() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRation.LysDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LysDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.LysDifColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property McrbCPTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.McrbCPTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.McrbCPTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MetCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.MetConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MetConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MetReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.MetReqColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MetReqColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MetTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.MetTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MetTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MetDif() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRation.MetDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MetDifColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MgCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.MgConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MgConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MgReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.MgReqColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MgReqColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MgTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.MgTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MgTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MgDif() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRation.MgDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MgDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MgDifColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MnCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.MnConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MnConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MnReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.MnReqColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MnReqColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MnTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.MnTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MnTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MnDif() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRation.MnDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MnDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MnDifColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MPReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.MPReqColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MPReqColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MPTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.MPTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MPTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MPDif() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRation.MPDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MPDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.MPDifColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NaCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.NaConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NaConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NaReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.NaReqColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NaReqColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NaTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.NaTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NaTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NaDif() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRation.NaDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NaDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NaDifColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDFCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDFConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDFConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDFReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDFReqColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDFReqColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDFTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDFTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDFTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDFDif() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRation.NDFDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NDFDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDFDifColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDFDigCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDFDigConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDFDigConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDFDigTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDFDigTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDFDigTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDFEffCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDFEffConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDFEffConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDFEffReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDFEffReqColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDFEffReqColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDFEffTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDFEffTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDFEffTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDFEffDif() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRation.NDFEffDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NDFEffDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDFEffDifColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDFForTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDFForTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDFForTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDF00to01Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDF00to01ConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDF00to01ConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDF00to01Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDF00to01TotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDF00to01TotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDF01to08Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDF01to08ConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDF01to08ConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDF01to08Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDF01to08TotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDF01to08TotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDF08to19Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDF08to19ConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDF08to19ConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDF08to19Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDF08to19TotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDF08to19TotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDF19to99Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDF19to99ConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDF19to99ConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDF19to99Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDF19to99TotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDF19to99TotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDICPCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDICPConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDICPConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NDICPTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDICPTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NDICPTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NegCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.NegConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NegConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NegReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.NegReqColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NegReqColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NegTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.NegTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NegTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NegDif() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRation.NegDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NegDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NegDifColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NelCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.NelConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NelConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NelReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.NelReqColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NelReqColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NelTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.NelTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NelTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NelDif() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRation.NelDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NelDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NelDifColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NemCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.NemConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NemConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NemReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.NemReqColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NemReqColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NemTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.NemTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NemTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NemDif() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRation.NemDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NemDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NemDifColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NFCCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.NFCConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NFCConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NFCReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.NFCReqColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NFCReqColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NFCTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.NFCTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NFCTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NFCDif() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRation.NFCDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NFCDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NFCDifColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NFCDigCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.NFCDigConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NFCDigConColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NFCDigTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.NFCDigTotColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NFCDigTotColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NiacinCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.NiacinConColumn),Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRation.NiacinConColumn) = value
            End Set
        End Property

    End Class

End Class

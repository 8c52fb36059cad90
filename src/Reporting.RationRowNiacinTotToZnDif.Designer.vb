Partial Public Class Reporting
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RationRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NiacinTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.NiacinTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NiacinTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OchCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.OchConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.OchConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OchMax() As Decimal
            Get
                Return CType(Me(Me.tableRation.OchMaxColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.OchMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OchTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.OchTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.OchTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OchDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.OchDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OchDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.OchDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OmegaCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.OmegaConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.OmegaConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OmegaTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.OmegaTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.OmegaTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.PConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.PConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.PReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.PReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.PTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.PTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.PDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.PDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PheCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.PheConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.PheConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PheReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.PheReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.PheReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PheTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.PheTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.PheTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PheDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.PheDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PheDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.PheDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PropionateCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.PropionateConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.PropionateConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PropionateTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.PropionateTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.PropionateTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RDPCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.RDPConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.RDPConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RDPReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.RDPReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.RDPReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RDPTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.RDPTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.RDPTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RDPDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.RDPDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RDPDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.RDPDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RDPDigTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.RDPDigTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.RDPDigTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RDPUreaCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.RDPUreaConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.RDPUreaConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RDPUreaTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.RDPUreaTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.RDPUreaTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RUPCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.RUPConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.RUPConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RUPTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.RUPTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.RUPTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RUPDigTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.RUPDigTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.RUPDigTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.SConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.SConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.SReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.SReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property STot() As Decimal
            Get
                Return CType(Me(Me.tableRation.STotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.STotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.SDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.SDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.SeConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.SeConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.SeReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.SeReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.SeTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.SeTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.SeDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SeDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.SeDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SIPCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.SIPConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.SIPConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SIPTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.SIPTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.SIPTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SolNDCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.SolNDConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.SolNDConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SolNDTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.SolNDTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.SolNDTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StarchCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.StarchConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.StarchConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StarchTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.StarchTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.StarchTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StarchDegCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.StarchDegConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.StarchDegConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StarchDegTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.StarchDegTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.StarchDegTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StarchDigCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.StarchDigConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.StarchDigConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StarchDigTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.StarchDigTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.StarchDigTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SugarCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.SugarConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.SugarConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SugarTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.SugarTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.SugarTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T2Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.T2ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.T2ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T2Max() As Decimal
            Get
                Return CType(Me(Me.tableRation.T2MaxColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.T2MaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T2Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.T2TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.T2TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TDNCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.TDNConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.TDNConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TDNTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.TDNTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.TDNTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ThrCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.ThrConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ThrConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ThrReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.ThrReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ThrReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ThrTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.ThrTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ThrTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ThrDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.ThrDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThrDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.ThrDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrpCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.TrpConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.TrpConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrpReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.TrpReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.TrpReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrpTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.TrpTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.TrpTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrpDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.TrpDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TrpDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.TrpDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.ValConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ValConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.ValReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ValReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.ValTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ValTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.ValDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.ValDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VitACon() As Decimal
            Get
                Return CType(Me(Me.tableRation.VitAConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.VitAConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VitAReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.VitAReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.VitAReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VitATot() As Decimal
            Get
                Return CType(Me(Me.tableRation.VitATotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.VitATotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VitADif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.VitADifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VitADif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.VitADifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VitDCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.VitDConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.VitDConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VitDReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.VitDReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.VitDReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VitDTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.VitDTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.VitDTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VitDDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.VitDDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VitDDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.VitDDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VitECon() As Decimal
            Get
                Return CType(Me(Me.tableRation.VitEConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.VitEConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VitEReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.VitEReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.VitEReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VitETot() As Decimal
            Get
                Return CType(Me(Me.tableRation.VitETotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.VitETotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VitEDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.VitEDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VitEDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.VitEDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ZarCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.ZarConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ZarConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ZarMax() As Decimal
            Get
                Return CType(Me(Me.tableRation.ZarMaxColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ZarMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ZarTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.ZarTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ZarTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ZarDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.ZarDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ZarDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.ZarDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ZnCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.ZnConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ZnConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ZnReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.ZnReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ZnReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ZnTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.ZnTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ZnTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ZnDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.ZnDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ZnDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.ZnDifColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

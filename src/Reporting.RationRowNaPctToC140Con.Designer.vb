Option Strict Off
Option Explicit On

Partial Public Class Reporting
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RationRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NaPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.NaPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NaPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NDFPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDFPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NDFPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NDFAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDFAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NDFAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NDFDigPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDFDigPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NDFDigPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NDFDigAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDFDigAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NDFDigAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NDFEffPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDFEffPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NDFEffPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NDF00to01Pct() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDF00to01PctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NDF00to01PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NDF01to08Pct() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDF01to08PctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NDF01to08PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NDF08to19Pct() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDF08to19PctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NDF08to19PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NDF19to99Pct() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDF19to99PctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NDF19to99PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NDICPPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.NDICPPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NDICPPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NegEnr() As Decimal
            Get
                Return CType(Me(Me.tableRation.NegEnrColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NegEnrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NelEnr() As Decimal
            Get
                Return CType(Me(Me.tableRation.NelEnrColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NelEnrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NemEnr() As Decimal
            Get
                Return CType(Me(Me.tableRation.NemEnrColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NemEnrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NFCAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.NFCAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NFCAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NFCPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.NFCPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NFCPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NFCDigPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.NFCDigPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NFCDigPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NiacinRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.NiacinRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.NiacinRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OchRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.OchRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.OchRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OmegaPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.OmegaPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.OmegaPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrFact() As Decimal
            Get
                Return CType(Me(Me.tableRation.PrFactColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.PrFactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PheF1() As Decimal
            Get
                Return CType(Me(Me.tableRation.PheF1Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.PheF1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PheF2() As Decimal
            Get
                Return CType(Me(Me.tableRation.PheF2Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.PheF2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PhePct() As Decimal
            Get
                Return CType(Me(Me.tableRation.PhePctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.PhePctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.PPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.PPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PropionateAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.PropionateAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.PropionateAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProteinDigPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.ProteinDigPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ProteinDigPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RDPPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.RDPPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.RDPPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RDPAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.RDPAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.RDPAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RDPUreaPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.RDPUreaPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.RDPUreaPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RDPUreaAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.RDPUreaAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.RDPUreaAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RUPPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.RUPPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.RUPPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RUPDigPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.RUPDigPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.RUPDigPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.SPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.SPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SeRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.SeRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.SeRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SIPPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.SIPPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.SIPPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SolNDPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.SolNDPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.SolNDPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StarchPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.StarchPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.StarchPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StarchAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.StarchAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.StarchAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StarchDegPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.StarchDegPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.StarchDegPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StarchDegAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.StarchDegAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.StarchDegAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StarchDigPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.StarchDigPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.StarchDigPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SugarPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.SugarPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.SugarPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T2Rat() As Decimal
            Get
                Return CType(Me(Me.tableRation.T2RatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.T2RatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TDNPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.TDNPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.TDNPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ThrF1() As Decimal
            Get
                Return CType(Me(Me.tableRation.ThrF1Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.ThrF1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ThrF2() As Decimal
            Get
                Return CType(Me(Me.tableRation.ThrF2Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.ThrF2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ThrPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.ThrPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ThrPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrpF1() As Decimal
            Get
                Return CType(Me(Me.tableRation.TrpF1Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.TrpF1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrpF2() As Decimal
            Get
                Return CType(Me(Me.tableRation.TrpF2Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.TrpF2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TrpPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.TrpPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.TrpPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValF1() As Decimal
            Get
                Return CType(Me(Me.tableRation.ValF1Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.ValF1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValF2() As Decimal
            Get
                Return CType(Me(Me.tableRation.ValF2Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.ValF2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.ValPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ValPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VFAPct() As Decimal
            Get
                Return CType(Me(Me.tableRation.VFAPctColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.VFAPctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VFAAmt() As Decimal
            Get
                Return CType(Me(Me.tableRation.VFAAmtColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.VFAAmtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VitARat() As Decimal
            Get
                Return CType(Me(Me.tableRation.VitARatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.VitARatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VitDRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.VitDRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.VitDRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VitERat() As Decimal
            Get
                Return CType(Me(Me.tableRation.VitERatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.VitERatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ZarRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.ZarRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ZarRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ZnRat() As Decimal
            Get
                Return CType(Me(Me.tableRation.ZnRatColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ZnRatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom01() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom01Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom02() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom02Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom03() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom03Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom04() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom04Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom05() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom05Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom06() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom06Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom06Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom07() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom07Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom08() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom08Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom09() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom09Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom09Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom10() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom10Column),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AcetateCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.AcetateConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.AcetateConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AcetateTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.AcetateTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.AcetateTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADFCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.ADFConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ADFConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADFReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.ADFReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ADFReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADFTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.ADFTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ADFTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADFDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.ADFDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ADFDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.ADFDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADICPCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.ADICPConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ADICPConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADICPTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.ADICPTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ADICPTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AftCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.AftConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.AftConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AftMax() As Decimal
            Get
                Return CType(Me(Me.tableRation.AftMaxColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.AftMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AftTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.AftTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.AftTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ArgCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.ArgConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ArgConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ArgReq() As Decimal
            Get
                Return CType(Me(Me.tableRation.ArgReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ArgReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ArgTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.ArgTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ArgTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ArgDif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.ArgDifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ArgDif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.ArgDifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AsFedTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.AsFedTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.AsFedTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AshCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.AshConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.AshConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AshTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.AshTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.AshTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BiotinCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.BiotinConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.BiotinConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BiotinTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.BiotinTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.BiotinTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ButyrateCon() As Decimal
            Get
                Return CType(Me(Me.tableRation.ButyrateConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ButyrateConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ButyrateTot() As Decimal
            Get
                Return CType(Me(Me.tableRation.ButyrateTotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.ButyrateTotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C120Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.C120ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C120ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C120Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.C120TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C120TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C140Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.C140ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.C140ConColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

Partial Public Class Reporting
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RationRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMPDifNull()
            Me(Me.tableRation.MPDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNaDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.NaDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNaDifNull()
            Me(Me.tableRation.NaDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNDFDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.NDFDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNDFDifNull()
            Me(Me.tableRation.NDFDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNDFEffDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.NDFEffDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNDFEffDifNull()
            Me(Me.tableRation.NDFEffDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNegDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.NegDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNegDifNull()
            Me(Me.tableRation.NegDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNelDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.NelDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNelDifNull()
            Me(Me.tableRation.NelDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNemDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.NemDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNemDifNull()
            Me(Me.tableRation.NemDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNFCDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.NFCDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNFCDifNull()
            Me(Me.tableRation.NFCDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOchDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.OchDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOchDifNull()
            Me(Me.tableRation.OchDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.PDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPDifNull()
            Me(Me.tableRation.PDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPheDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.PheDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPheDifNull()
            Me(Me.tableRation.PheDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRDPDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.RDPDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRDPDifNull()
            Me(Me.tableRation.RDPDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.SDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSDifNull()
            Me(Me.tableRation.SDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSeDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.SeDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSeDifNull()
            Me(Me.tableRation.SeDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsThrDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.ThrDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetThrDifNull()
            Me(Me.tableRation.ThrDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrpDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.TrpDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrpDifNull()
            Me(Me.tableRation.TrpDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.ValDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValDifNull()
            Me(Me.tableRation.ValDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVitADifNull() As Boolean
            Return Me.IsNull(Me.tableRation.VitADifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVitADifNull()
            Me(Me.tableRation.VitADifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVitDDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.VitDDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVitDDifNull()
            Me(Me.tableRation.VitDDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVitEDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.VitEDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVitEDifNull()
            Me(Me.tableRation.VitEDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsZarDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.ZarDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetZarDifNull()
            Me(Me.tableRation.ZarDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsZnDifNull() As Boolean
            Return Me.IsNull(Me.tableRation.ZnDifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetZnDifNull()
            Me(Me.tableRation.ZnDifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom01DifNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom01DifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom01DifNull()
            Me(Me.tableRation.Custom01DifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom02DifNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom02DifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom02DifNull()
            Me(Me.tableRation.Custom02DifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom03DifNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom03DifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom03DifNull()
            Me(Me.tableRation.Custom03DifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom04DifNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom04DifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom04DifNull()
            Me(Me.tableRation.Custom04DifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom05DifNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom05DifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom05DifNull()
            Me(Me.tableRation.Custom05DifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom06DifNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom06DifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom06DifNull()
            Me(Me.tableRation.Custom06DifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom07DifNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom07DifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom07DifNull()
            Me(Me.tableRation.Custom07DifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom08DifNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom08DifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom08DifNull()
            Me(Me.tableRation.Custom08DifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom09DifNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom09DifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom09DifNull()
            Me(Me.tableRation.Custom09DifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustom10DifNull() As Boolean
            Return Me.IsNull(Me.tableRation.Custom10DifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustom10DifNull()
            Me(Me.tableRation.Custom10DifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRationHeaderNull() As Boolean
            Return Me.IsNull(Me.tableRation.RationHeaderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRationHeaderNull()
            Me(Me.tableRation.RationHeaderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFeedFlagNull() As Boolean
            Return Me.IsNull(Me.tableRation.FeedFlagColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFeedFlagNull()
            Me(Me.tableRation.FeedFlagColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNutNameNull() As Boolean
            Return Me.IsNull(Me.tableRation.NutNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNutNameNull()
            Me(Me.tableRation.NutNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNutValNull() As Boolean
            Return Me.IsNull(Me.tableRation.NutValColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNutValNull()
            Me(Me.tableRation.NutValColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNutRecNull() As Boolean
            Return Me.IsNull(Me.tableRation.NutRecColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNutRecNull()
            Me(Me.tableRation.NutRecColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeader1Null() As Boolean
            Return Me.IsNull(Me.tableRation.Header1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeader1Null()
            Me(Me.tableRation.Header1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeader2Null() As Boolean
            Return Me.IsNull(Me.tableRation.Header2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeader2Null()
            Me(Me.tableRation.Header2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeader3Null() As Boolean
            Return Me.IsNull(Me.tableRation.Header3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeader3Null()
            Me(Me.tableRation.Header3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeader4Null() As Boolean
            Return Me.IsNull(Me.tableRation.Header4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeader4Null()
            Me(Me.tableRation.Header4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeader5Null() As Boolean
            Return Me.IsNull(Me.tableRation.Header5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeader5Null()
            Me(Me.tableRation.Header5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeader6Null() As Boolean
            Return Me.IsNull(Me.tableRation.Header6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeader6Null()
            Me(Me.tableRation.Header6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeader7Null() As Boolean
            Return Me.IsNull(Me.tableRation.Header7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeader7Null()
            Me(Me.tableRation.Header7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeader8Null() As Boolean
            Return Me.IsNull(Me.tableRation.Header8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeader8Null()
            Me(Me.tableRation.Header8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName01Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName01Null()
            Me(Me.tableRation.CustomName01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM01Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM01Null()
            Me(Me.tableRation.CustomUOM01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed01Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed01Null()
            Me(Me.tableRation.CustomFeed01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon01Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon01Null()
            Me(Me.tableRation.CustomCon01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq01Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq01Null()
            Me(Me.tableRation.CustomReq01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot01Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot01Null()
            Me(Me.tableRation.CustomTot01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif01Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif01Null()
            Me(Me.tableRation.CustomDif01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName02Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName02Null()
            Me(Me.tableRation.CustomName02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM02Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM02Null()
            Me(Me.tableRation.CustomUOM02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed02Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed02Null()
            Me(Me.tableRation.CustomFeed02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon02Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon02Null()
            Me(Me.tableRation.CustomCon02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq02Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq02Null()
            Me(Me.tableRation.CustomReq02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot02Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot02Null()
            Me(Me.tableRation.CustomTot02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif02Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif02Null()
            Me(Me.tableRation.CustomDif02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName03Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName03Null()
            Me(Me.tableRation.CustomName03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM03Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM03Null()
            Me(Me.tableRation.CustomUOM03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed03Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed03Null()
            Me(Me.tableRation.CustomFeed03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon03Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon03Null()
            Me(Me.tableRation.CustomCon03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq03Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq03Null()
            Me(Me.tableRation.CustomReq03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot03Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot03Null()
            Me(Me.tableRation.CustomTot03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif03Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif03Null()
            Me(Me.tableRation.CustomDif03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName04Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName04Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName04Null()
            Me(Me.tableRation.CustomName04Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM04Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM04Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM04Null()
            Me(Me.tableRation.CustomUOM04Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed04Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed04Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed04Null()
            Me(Me.tableRation.CustomFeed04Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon04Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon04Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon04Null()
            Me(Me.tableRation.CustomCon04Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq04Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq04Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq04Null()
            Me(Me.tableRation.CustomReq04Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot04Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot04Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot04Null()
            Me(Me.tableRation.CustomTot04Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif04Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif04Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif04Null()
            Me(Me.tableRation.CustomDif04Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName05Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName05Null()
            Me(Me.tableRation.CustomName05Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM05Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM05Null()
            Me(Me.tableRation.CustomUOM05Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed05Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed05Null()
            Me(Me.tableRation.CustomFeed05Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon05Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon05Null()
            Me(Me.tableRation.CustomCon05Column) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class

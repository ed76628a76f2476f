Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_LMCRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT10Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.T10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT10Null()
            Me(Me.tableGDFE_LMC.T10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT11Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.T11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT11Null()
            Me(Me.tableGDFE_LMC.T11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT12Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.T12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT12Null()
            Me(Me.tableGDFE_LMC.T12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT13Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.T13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT13Null()
            Me(Me.tableGDFE_LMC.T13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT14Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.T14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT14Null()
            Me(Me.tableGDFE_LMC.T14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT15Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.T15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT15Null()
            Me(Me.tableGDFE_LMC.T15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT16Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.T16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT16Null()
            Me(Me.tableGDFE_LMC.T16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBICO01Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.BICO01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBICO01Null()
            Me(Me.tableGDFE_LMC.BICO01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBICO02Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.BICO02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBICO02Null()
            Me(Me.tableGDFE_LMC.BICO02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBICO03Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.BICO03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBICO03Null()
            Me(Me.tableGDFE_LMC.BICO03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBICO04Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.BICO04Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBICO04Null()
            Me(Me.tableGDFE_LMC.BICO04Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBICO05Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.BICO05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBICO05Null()
            Me(Me.tableGDFE_LMC.BICO05Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBICO06Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.BICO06Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBICO06Null()
            Me(Me.tableGDFE_LMC.BICO06Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBICO07Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.BICO07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBICO07Null()
            Me(Me.tableGDFE_LMC.BICO07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBICO08Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.BICO08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBICO08Null()
            Me(Me.tableGDFE_LMC.BICO08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBICO09Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.BICO09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBICO09Null()
            Me(Me.tableGDFE_LMC.BICO09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBICO10Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.BICO10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBICO10Null()
            Me(Me.tableGDFE_LMC.BICO10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBICO11Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.BICO11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBICO11Null()
            Me(Me.tableGDFE_LMC.BICO11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBICO12Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.BICO12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBICO12Null()
            Me(Me.tableGDFE_LMC.BICO12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBICO13Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.BICO13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBICO13Null()
            Me(Me.tableGDFE_LMC.BICO13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBICO14Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.BICO14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBICO14Null()
            Me(Me.tableGDFE_LMC.BICO14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBICO15Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.BICO15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBICO15Null()
            Me(Me.tableGDFE_LMC.BICO15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBICO16Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.BICO16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBICO16Null()
            Me(Me.tableGDFE_LMC.BICO16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFECHAMENTO01Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FECHAMENTO01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFECHAMENTO01Null()
            Me(Me.tableGDFE_LMC.FECHAMENTO01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFECHAMENTO02Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FECHAMENTO02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFECHAMENTO02Null()
            Me(Me.tableGDFE_LMC.FECHAMENTO02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFECHAMENTO03Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FECHAMENTO03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFECHAMENTO03Null()
            Me(Me.tableGDFE_LMC.FECHAMENTO03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFECHAMENTO04Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FECHAMENTO04Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFECHAMENTO04Null()
            Me(Me.tableGDFE_LMC.FECHAMENTO04Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFECHAMENTO05Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FECHAMENTO05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFECHAMENTO05Null()
            Me(Me.tableGDFE_LMC.FECHAMENTO05Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFECHAMENTO06Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FECHAMENTO06Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFECHAMENTO06Null()
            Me(Me.tableGDFE_LMC.FECHAMENTO06Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFECHAMENTO07Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FECHAMENTO07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFECHAMENTO07Null()
            Me(Me.tableGDFE_LMC.FECHAMENTO07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFECHAMENTO08Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FECHAMENTO08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFECHAMENTO08Null()
            Me(Me.tableGDFE_LMC.FECHAMENTO08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFECHAMENTO09Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FECHAMENTO09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFECHAMENTO09Null()
            Me(Me.tableGDFE_LMC.FECHAMENTO09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFECHAMENTO10Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FECHAMENTO10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFECHAMENTO10Null()
            Me(Me.tableGDFE_LMC.FECHAMENTO10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFECHAMENTO11Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FECHAMENTO11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFECHAMENTO11Null()
            Me(Me.tableGDFE_LMC.FECHAMENTO11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFECHAMENTO12Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FECHAMENTO12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFECHAMENTO12Null()
            Me(Me.tableGDFE_LMC.FECHAMENTO12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFECHAMENTO13Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FECHAMENTO13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFECHAMENTO13Null()
            Me(Me.tableGDFE_LMC.FECHAMENTO13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFECHAMENTO14Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FECHAMENTO14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFECHAMENTO14Null()
            Me(Me.tableGDFE_LMC.FECHAMENTO14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFECHAMENTO15Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FECHAMENTO15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFECHAMENTO15Null()
            Me(Me.tableGDFE_LMC.FECHAMENTO15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFECHAMENTO16Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FECHAMENTO16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFECHAMENTO16Null()
            Me(Me.tableGDFE_LMC.FECHAMENTO16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABERTURA01Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ABERTURA01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABERTURA01Null()
            Me(Me.tableGDFE_LMC.ABERTURA01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABERTURA02Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ABERTURA02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABERTURA02Null()
            Me(Me.tableGDFE_LMC.ABERTURA02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABERTURA03Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ABERTURA03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABERTURA03Null()
            Me(Me.tableGDFE_LMC.ABERTURA03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABERTURA04Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ABERTURA04Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABERTURA04Null()
            Me(Me.tableGDFE_LMC.ABERTURA04Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABERTURA05Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ABERTURA05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABERTURA05Null()
            Me(Me.tableGDFE_LMC.ABERTURA05Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABERTURA06Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ABERTURA06Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABERTURA06Null()
            Me(Me.tableGDFE_LMC.ABERTURA06Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABERTURA07Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ABERTURA07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABERTURA07Null()
            Me(Me.tableGDFE_LMC.ABERTURA07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABERTURA08Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ABERTURA08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABERTURA08Null()
            Me(Me.tableGDFE_LMC.ABERTURA08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABERTURA09Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ABERTURA09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABERTURA09Null()
            Me(Me.tableGDFE_LMC.ABERTURA09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABERTURA10Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ABERTURA10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABERTURA10Null()
            Me(Me.tableGDFE_LMC.ABERTURA10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABERTURA11Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ABERTURA11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABERTURA11Null()
            Me(Me.tableGDFE_LMC.ABERTURA11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABERTURA12Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ABERTURA12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABERTURA12Null()
            Me(Me.tableGDFE_LMC.ABERTURA12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABERTURA13Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ABERTURA13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABERTURA13Null()
            Me(Me.tableGDFE_LMC.ABERTURA13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABERTURA14Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ABERTURA14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABERTURA14Null()
            Me(Me.tableGDFE_LMC.ABERTURA14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABERTURA15Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ABERTURA15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABERTURA15Null()
            Me(Me.tableGDFE_LMC.ABERTURA15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABERTURA16Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ABERTURA16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABERTURA16Null()
            Me(Me.tableGDFE_LMC.ABERTURA16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAFERICAO01Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.AFERICAO01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAFERICAO01Null()
            Me(Me.tableGDFE_LMC.AFERICAO01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAFERICAO02Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.AFERICAO02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAFERICAO02Null()
            Me(Me.tableGDFE_LMC.AFERICAO02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAFERICAO03Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.AFERICAO03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAFERICAO03Null()
            Me(Me.tableGDFE_LMC.AFERICAO03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAFERICAO04Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.AFERICAO04Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAFERICAO04Null()
            Me(Me.tableGDFE_LMC.AFERICAO04Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAFERICAO05Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.AFERICAO05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAFERICAO05Null()
            Me(Me.tableGDFE_LMC.AFERICAO05Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAFERICAO06Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.AFERICAO06Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAFERICAO06Null()
            Me(Me.tableGDFE_LMC.AFERICAO06Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAFERICAO07Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.AFERICAO07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAFERICAO07Null()
            Me(Me.tableGDFE_LMC.AFERICAO07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAFERICAO08Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.AFERICAO08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAFERICAO08Null()
            Me(Me.tableGDFE_LMC.AFERICAO08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAFERICAO09Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.AFERICAO09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAFERICAO09Null()
            Me(Me.tableGDFE_LMC.AFERICAO09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAFERICAO10Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.AFERICAO10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAFERICAO10Null()
            Me(Me.tableGDFE_LMC.AFERICAO10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAFERICAO11Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.AFERICAO11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAFERICAO11Null()
            Me(Me.tableGDFE_LMC.AFERICAO11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAFERICAO12Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.AFERICAO12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAFERICAO12Null()
            Me(Me.tableGDFE_LMC.AFERICAO12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAFERICAO13Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.AFERICAO13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAFERICAO13Null()
            Me(Me.tableGDFE_LMC.AFERICAO13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAFERICAO14Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.AFERICAO14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAFERICAO14Null()
            Me(Me.tableGDFE_LMC.AFERICAO14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAFERICAO15Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.AFERICAO15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAFERICAO15Null()
            Me(Me.tableGDFE_LMC.AFERICAO15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAFERICAO16Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.AFERICAO16Column)
        End Function
        
    End Class
    
End Class

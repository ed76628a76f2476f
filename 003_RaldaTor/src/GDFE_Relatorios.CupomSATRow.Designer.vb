Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_CupomSATRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VAL_ITEM() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CupomSAT.VAL_ITEMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VAL_ITEM' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CupomSAT.VAL_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VAL_TR() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CupomSAT.VAL_TRColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VAL_TR' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CupomSAT.VAL_TRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VAL_TOTAL_ITEM() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CupomSAT.VAL_TOTAL_ITEMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VAL_TOTAL_ITEM' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CupomSAT.VAL_TOTAL_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VAL_TOTAL_NF() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CupomSAT.VAL_TOTAL_NFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VAL_TOTAL_NF' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CupomSAT.VAL_TOTAL_NFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VAL_DESCONTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CupomSAT.VAL_DESCONTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VAL_DESCONTO' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CupomSAT.VAL_DESCONTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VAL_ACRESCIMO() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CupomSAT.VAL_ACRESCIMOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VAL_ACRESCIMO' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CupomSAT.VAL_ACRESCIMOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VAL_TRIBUTOS() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CupomSAT.VAL_TRIBUTOSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VAL_TRIBUTOS' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CupomSAT.VAL_TRIBUTOSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OBS_CONTRIBUINTE() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CupomSAT.OBS_CONTRIBUINTEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OBS_CONTRIBUINTE' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CupomSAT.OBS_CONTRIBUINTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VAL_DINHEIRO() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CupomSAT.VAL_DINHEIROColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VAL_DINHEIRO' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CupomSAT.VAL_DINHEIROColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VAL_TROCO() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CupomSAT.VAL_TROCOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VAL_TROCO' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CupomSAT.VAL_TROCOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SERIE() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CupomSAT.SERIEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SERIE' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CupomSAT.SERIEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATAHORA() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CupomSAT.DATAHORAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATAHORA' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CupomSAT.DATAHORAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CHAVE() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_CupomSAT.CHAVEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CHAVE' in table 'GDFE_CupomSAT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_CupomSAT.CHAVEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTIPODOCUMENTONull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.TIPODOCUMENTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTIPODOCUMENTONull()
            Me(Me.tableGDFE_CupomSAT.TIPODOCUMENTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEXTRATONull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.EXTRATOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEXTRATONull()
            Me(Me.tableGDFE_CupomSAT.EXTRATOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOME_RAZAOSOCIALNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.NOME_RAZAOSOCIALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOME_RAZAOSOCIALNull()
            Me(Me.tableGDFE_CupomSAT.NOME_RAZAOSOCIALColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOME_FANTASIANull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.NOME_FANTASIAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOME_FANTASIANull()
            Me(Me.tableGDFE_CupomSAT.NOME_FANTASIAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsENDERECONull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.ENDERECOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetENDERECONull()
            Me(Me.tableGDFE_CupomSAT.ENDERECOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNPJCPFNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.CNPJCPFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNPJCPFNull()
            Me(Me.tableGDFE_CupomSAT.CNPJCPFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIENull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.IEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIENull()
            Me(Me.tableGDFE_CupomSAT.IEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.IMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMNull()
            Me(Me.tableGDFE_CupomSAT.IMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNPJ_CONSUMIDORNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.CNPJ_CONSUMIDORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNPJ_CONSUMIDORNull()
            Me(Me.tableGDFE_CupomSAT.CNPJ_CONSUMIDORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOME_CONSUMIDORNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.NOME_CONSUMIDORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOME_CONSUMIDORNull()
            Me(Me.tableGDFE_CupomSAT.NOME_CONSUMIDORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSEQ_ITEMNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.SEQ_ITEMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSEQ_ITEMNull()
            Me(Me.tableGDFE_CupomSAT.SEQ_ITEMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODIGONull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.CODIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODIGONull()
            Me(Me.tableGDFE_CupomSAT.CODIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRICAONull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.DESCRICAOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRICAONull()
            Me(Me.tableGDFE_CupomSAT.DESCRICAOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTDENull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.QTDEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTDENull()
            Me(Me.tableGDFE_CupomSAT.QTDEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNIDADENull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.UNIDADEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNIDADENull()
            Me(Me.tableGDFE_CupomSAT.UNIDADEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVAL_ITEMNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.VAL_ITEMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVAL_ITEMNull()
            Me(Me.tableGDFE_CupomSAT.VAL_ITEMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVAL_TRNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.VAL_TRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVAL_TRNull()
            Me(Me.tableGDFE_CupomSAT.VAL_TRColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVAL_TOTAL_ITEMNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.VAL_TOTAL_ITEMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVAL_TOTAL_ITEMNull()
            Me(Me.tableGDFE_CupomSAT.VAL_TOTAL_ITEMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVAL_TOTAL_NFNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.VAL_TOTAL_NFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVAL_TOTAL_NFNull()
            Me(Me.tableGDFE_CupomSAT.VAL_TOTAL_NFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVAL_DESCONTONull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.VAL_DESCONTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVAL_DESCONTONull()
            Me(Me.tableGDFE_CupomSAT.VAL_DESCONTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVAL_ACRESCIMONull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.VAL_ACRESCIMOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVAL_ACRESCIMONull()
            Me(Me.tableGDFE_CupomSAT.VAL_ACRESCIMOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVAL_TRIBUTOSNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.VAL_TRIBUTOSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVAL_TRIBUTOSNull()
            Me(Me.tableGDFE_CupomSAT.VAL_TRIBUTOSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOBS_CONTRIBUINTENull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.OBS_CONTRIBUINTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOBS_CONTRIBUINTENull()
            Me(Me.tableGDFE_CupomSAT.OBS_CONTRIBUINTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVAL_DINHEIRONull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.VAL_DINHEIROColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVAL_DINHEIRONull()
            Me(Me.tableGDFE_CupomSAT.VAL_DINHEIROColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVAL_TROCONull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.VAL_TROCOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVAL_TROCONull()
            Me(Me.tableGDFE_CupomSAT.VAL_TROCOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSERIENull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.SERIEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSERIENull()
            Me(Me.tableGDFE_CupomSAT.SERIEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATAHORANull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.DATAHORAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATAHORANull()
            Me(Me.tableGDFE_CupomSAT.DATAHORAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCHAVENull() As Boolean
            Return Me.IsNull(Me.tableGDFE_CupomSAT.CHAVEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCHAVENull()
            Me(Me.tableGDFE_CupomSAT.CHAVEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_relatorioRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GDFE_relatorioRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GDFE_relatorioRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GDFE_relatorioRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_RelNFRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GDFE_RelNFRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GDFE_RelNFRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GDFE_RelNFRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_RelNFeRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GDFE_RelNFeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GDFE_RelNFeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GDFE_RelNFeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_LMCRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GDFE_LMCRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GDFE_LMCRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GDFE_LMCRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_ItensVendidosRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GDFE_ItensVendidosRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GDFE_ItensVendidosRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GDFE_ItensVendidosRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_OperacoesNaoFiscaisRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GDFE_OperacoesNaoFiscaisRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GDFE_OperacoesNaoFiscaisRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GDFE_OperacoesNaoFiscaisRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_OperacoesNaoFiscaisSUBRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GDFE_OperacoesNaoFiscaisSUBRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GDFE_OperacoesNaoFiscaisSUBRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GDFE_OperacoesNaoFiscaisSUBRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GDFE_RelArqAuditoriaECFRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GDFE_RelArqAuditoriaECFRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GDFE_RelArqAuditoriaECFRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GDFE_RelArqAuditoriaECFRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class GDFE_CuponsComCPFRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GDFE_CuponsComCPFRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
    End Class
    
End Class

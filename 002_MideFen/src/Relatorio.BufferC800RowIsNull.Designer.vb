Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Buffer_C800Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EditadoDadosCadastroFederais() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.EditadoDadosCadastroFederaisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EditadoDadosCadastroFederais' in table 'Buffer_C800' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.EditadoDadosCadastroFederaisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataHoraImportacao() As Date
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.DataHoraImportacaoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataHoraImportacao' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.DataHoraImportacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Status() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.StatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.StatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ColecaoErros() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.ColecaoErrosColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ColecaoErros' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.ColecaoErrosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UsuarioIMPSped() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.UsuarioIMPSpedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UsuarioIMPSped' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.UsuarioIMPSpedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCHV_CFENull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.CHV_CFEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCHV_CFENull()
            Me(Me.tableBuffer_C800.CHV_CFEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_SITNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.COD_SITColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_SITNull()
            Me(Me.tableBuffer_C800.COD_SITColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNR_SATNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.NR_SATColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNR_SATNull()
            Me(Me.tableBuffer_C800.NR_SATColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUM_CFENull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.NUM_CFEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUM_CFENull()
            Me(Me.tableBuffer_C800.NUM_CFEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDT_DOCNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.DT_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDT_DOCNull()
            Me(Me.tableBuffer_C800.DT_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroCaixaNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.NumeroCaixaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroCaixaNull()
            Me(Me.tableBuffer_C800.NumeroCaixaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNPJ_CPFNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.CNPJ_CPFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNPJ_CPFNull()
            Me(Me.tableBuffer_C800.CNPJ_CPFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_CFENull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.VL_CFEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_CFENull()
            Me(Me.tableBuffer_C800.VL_CFEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC800_VL_PISNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.C800_VL_PISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC800_VL_PISNull()
            Me(Me.tableBuffer_C800.C800_VL_PISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC800_VL_COFINSNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.C800_VL_COFINSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC800_VL_COFINSNull()
            Me(Me.tableBuffer_C800.C800_VL_COFINSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC800_VL_DESCNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.C800_VL_DESCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC800_VL_DESCNull()
            Me(Me.tableBuffer_C800.C800_VL_DESCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC800_VL_MERCNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.C800_VL_MERCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC800_VL_MERCNull()
            Me(Me.tableBuffer_C800.C800_VL_MERCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC800_VL_OUT_DANull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.C800_VL_OUT_DAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC800_VL_OUT_DANull()
            Me(Me.tableBuffer_C800.C800_VL_OUT_DAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC800_VL_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.C800_VL_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC800_VL_ICMSNull()
            Me(Me.tableBuffer_C800.C800_VL_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC800_VL_PIS_STNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.C800_VL_PIS_STColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC800_VL_PIS_STNull()
            Me(Me.tableBuffer_C800.C800_VL_PIS_STColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC800_VL_COFINS_STNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.C800_VL_COFINS_STColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC800_VL_COFINS_STNull()
            Me(Me.tableBuffer_C800.C800_VL_COFINS_STColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCST_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.CST_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCST_ICMSNull()
            Me(Me.tableBuffer_C800.CST_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCFOPNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.CFOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCFOPNull()
            Me(Me.tableBuffer_C800.CFOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALIQ_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.ALIQ_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALIQ_ICMSNull()
            Me(Me.tableBuffer_C800.ALIQ_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ITEMNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.VL_ITEMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ITEMNull()
            Me(Me.tableBuffer_C800.VL_ITEMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_BC_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.VL_BC_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_BC_ICMSNull()
            Me(Me.tableBuffer_C800.VL_BC_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.VL_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ICMSNull()
            Me(Me.tableBuffer_C800.VL_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_OBSNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.COD_OBSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_OBSNull()
            Me(Me.tableBuffer_C800.COD_OBSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_ITEM_REF_SPEDNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.COD_ITEM_REF_SPEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_ITEM_REF_SPEDNull()
            Me(Me.tableBuffer_C800.COD_ITEM_REF_SPEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_ITEMNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.COD_ITEMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_ITEMNull()
            Me(Me.tableBuffer_C800.COD_ITEMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNCMNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.NCMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNCMNull()
            Me(Me.tableBuffer_C800.NCMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescricaoNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.DescricaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescricaoNull()
            Me(Me.tableBuffer_C800.DescricaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEANNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.EANColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEANNull()
            Me(Me.tableBuffer_C800.EANColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNIDNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.UNIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNIDNull()
            Me(Me.tableBuffer_C800.UNIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNatRecNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.NatRecColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNatRecNull()
            Me(Me.tableBuffer_C800.NatRecColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodContribuicaoNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.CodContribuicaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodContribuicaoNull()
            Me(Me.tableBuffer_C800.CodContribuicaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCST_PISNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.CST_PISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCST_PISNull()
            Me(Me.tableBuffer_C800.CST_PISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_BC_PISNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.VL_BC_PISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_BC_PISNull()
            Me(Me.tableBuffer_C800.VL_BC_PISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANT_BC_PISNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.QUANT_BC_PISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANT_BC_PISNull()
            Me(Me.tableBuffer_C800.QUANT_BC_PISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALIQ_PISNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.ALIQ_PISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALIQ_PISNull()
            Me(Me.tableBuffer_C800.ALIQ_PISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALIQ_PIS_QUANTNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.ALIQ_PIS_QUANTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALIQ_PIS_QUANTNull()
            Me(Me.tableBuffer_C800.ALIQ_PIS_QUANTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_PISNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.VL_PISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_PISNull()
            Me(Me.tableBuffer_C800.VL_PISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCST_COFINSNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.CST_COFINSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCST_COFINSNull()
            Me(Me.tableBuffer_C800.CST_COFINSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_BC_COFINSNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.VL_BC_COFINSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_BC_COFINSNull()
            Me(Me.tableBuffer_C800.VL_BC_COFINSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANT_BC_COFINSNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.QUANT_BC_COFINSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANT_BC_COFINSNull()
            Me(Me.tableBuffer_C800.QUANT_BC_COFINSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALIQ_COFINSNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.ALIQ_COFINSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALIQ_COFINSNull()
            Me(Me.tableBuffer_C800.ALIQ_COFINSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALIQ_COFINS_QUANTNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.ALIQ_COFINS_QUANTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALIQ_COFINS_QUANTNull()
            Me(Me.tableBuffer_C800.ALIQ_COFINS_QUANTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_COFINSNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.VL_COFINSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_COFINSNull()
            Me(Me.tableBuffer_C800.VL_COFINSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_CTANull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.COD_CTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_CTANull()
            Me(Me.tableBuffer_C800.COD_CTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP100_COD_ATIV_ECONNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.P100_COD_ATIV_ECONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP100_COD_ATIV_ECONNull()
            Me(Me.tableBuffer_C800.P100_COD_ATIV_ECONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOKNaoConverteDeParaNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.OKNaoConverteDeParaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOKNaoConverteDeParaNull()
            Me(Me.tableBuffer_C800.OKNaoConverteDeParaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEditadoDadosCadastroFederaisNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.EditadoDadosCadastroFederaisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEditadoDadosCadastroFederaisNull()
            Me(Me.tableBuffer_C800.EditadoDadosCadastroFederaisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataHoraImportacaoNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.DataHoraImportacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataHoraImportacaoNull()
            Me(Me.tableBuffer_C800.DataHoraImportacaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStatusNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.StatusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStatusNull()
            Me(Me.tableBuffer_C800.StatusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColecaoErrosNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.ColecaoErrosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColecaoErrosNull()
            Me(Me.tableBuffer_C800.ColecaoErrosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUsuarioIMPSpedNull() As Boolean
            Return Me.IsNull(Me.tableBuffer_C800.UsuarioIMPSpedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUsuarioIMPSpedNull()
            Me(Me.tableBuffer_C800.UsuarioIMPSpedColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DIVERGENCIAS_IPIRow
        Inherits Global.System.Data.DataRow
        
        Private tableDIVERGENCIAS_IPI As DIVERGENCIAS_IPIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDIVERGENCIAS_IPI = CType(Me.Table,DIVERGENCIAS_IPIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUM_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.NUM_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_DOC' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.NUM_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ATIVIDADE() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.ATIVIDADEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ATIVIDADE' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.ATIVIDADEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_COD_ITEM() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.C170_COD_ITEMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_COD_ITEM' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.C170_COD_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_DESCR_COMPL() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS_IPI.C170_DESCR_COMPLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_DESCR_COMPL' in table 'DIVERGENCIAS_IPI' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS_IPI.C170_DESCR_COMPLColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

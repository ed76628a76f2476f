Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class R1400Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MUN() As String
            Get
                Try 
                    Return CType(Me(Me.tableR1400.MUNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MUN' in table 'R1400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableR1400.MUNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescricaoMunicipio() As String
            Get
                Try 
                    Return CType(Me(Me.tableR1400.DescricaoMunicipioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DescricaoMunicipio' in table 'R1400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableR1400.DescricaoMunicipioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Valor() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableR1400.ValorColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Valor' in table 'R1400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableR1400.ValorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ENTRADA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableR1400.VL_ENTRADAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ENTRADA' in table 'R1400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableR1400.VL_ENTRADAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_DEVOLUCAO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableR1400.VL_DEVOLUCAOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_DEVOLUCAO' in table 'R1400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableR1400.VL_DEVOLUCAOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_SLD_PERIODO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableR1400.VL_SLD_PERIODOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_SLD_PERIODO' in table 'R1400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableR1400.VL_SLD_PERIODOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_SLD_ANTERIOR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableR1400.VL_SLD_ANTERIORColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_SLD_ANTERIOR' in table 'R1400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableR1400.VL_SLD_ANTERIORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_CALCULADO() As String
            Get
                Try 
                    Return CType(Me(Me.tableR1400.VL_CALCULADOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_CALCULADO' in table 'R1400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableR1400.VL_CALCULADOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALIQ() As String
            Get
                Try 
                    Return CType(Me(Me.tableR1400.ALIQColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ALIQ' in table 'R1400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableR1400.ALIQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VALOR_ITEM() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableR1400.VALOR_ITEMColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VALOR_ITEM' in table 'R1400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableR1400.VALOR_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUM_DOCNull() As Boolean
            Return Me.IsNull(Me.tableR1400.NUM_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUM_DOCNull()
            Me(Me.tableR1400.NUM_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_PARTNull() As Boolean
            Return Me.IsNull(Me.tableR1400.COD_PARTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_PARTNull()
            Me(Me.tableR1400.COD_PARTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMUNNull() As Boolean
            Return Me.IsNull(Me.tableR1400.MUNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMUNNull()
            Me(Me.tableR1400.MUNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescricaoMunicipioNull() As Boolean
            Return Me.IsNull(Me.tableR1400.DescricaoMunicipioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescricaoMunicipioNull()
            Me(Me.tableR1400.DescricaoMunicipioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorNull() As Boolean
            Return Me.IsNull(Me.tableR1400.ValorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorNull()
            Me(Me.tableR1400.ValorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ENTRADANull() As Boolean
            Return Me.IsNull(Me.tableR1400.VL_ENTRADAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ENTRADANull()
            Me(Me.tableR1400.VL_ENTRADAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_DEVOLUCAONull() As Boolean
            Return Me.IsNull(Me.tableR1400.VL_DEVOLUCAOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_DEVOLUCAONull()
            Me(Me.tableR1400.VL_DEVOLUCAOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_SLD_PERIODONull() As Boolean
            Return Me.IsNull(Me.tableR1400.VL_SLD_PERIODOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_SLD_PERIODONull()
            Me(Me.tableR1400.VL_SLD_PERIODOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_SLD_ANTERIORNull() As Boolean
            Return Me.IsNull(Me.tableR1400.VL_SLD_ANTERIORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_SLD_ANTERIORNull()
            Me(Me.tableR1400.VL_SLD_ANTERIORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_CALCULADONull() As Boolean
            Return Me.IsNull(Me.tableR1400.VL_CALCULADOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_CALCULADONull()
            Me(Me.tableR1400.VL_CALCULADOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALIQNull() As Boolean
            Return Me.IsNull(Me.tableR1400.ALIQColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALIQNull()
            Me(Me.tableR1400.ALIQColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class BUFFER_C400Row
        Inherits Global.System.Data.DataRow
        
        Private tableBUFFER_C400 As BUFFER_C400DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableBUFFER_C400 = CType(Me.Table,BUFFER_C400DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ECF_FAB() As String
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.ECF_FABColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ECF_FAB' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.ECF_FABColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C405_DT_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.C405_DT_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C405_DT_DOC' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.C405_DT_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C470_COD_ITEM() As String
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.C470_COD_ITEMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C470_COD_ITEM' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.C470_COD_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRICAOECF() As String
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.DESCRICAOECFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DESCRICAOECF' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.DESCRICAOECFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C470_CFOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.C470_CFOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C470_CFOP' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.C470_CFOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C420_COD_TOT_PAR() As String
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.C420_COD_TOT_PARColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C420_COD_TOT_PAR' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.C420_COD_TOT_PARColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C470_CST_ICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.C470_CST_ICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C470_CST_ICMS' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.C470_CST_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C470_ALIQ_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.C470_ALIQ_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C470_ALIQ_ICMS' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.C470_ALIQ_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C470_VL_BC_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.C470_VL_BC_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C470_VL_BC_ICMS' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.C470_VL_BC_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C470_VL_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.C470_VL_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C470_VL_ICMS' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.C470_VL_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CST_ICMS_CADPROD() As String
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.CST_ICMS_CADPRODColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CST_ICMS_CADPROD' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.CST_ICMS_CADPRODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALIQ_ICMS_CADPROD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.ALIQ_ICMS_CADPRODColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ALIQ_ICMS_CADPROD' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.ALIQ_ICMS_CADPRODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_BC_ICMS_CADPROD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.VL_BC_ICMS_CADPRODColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_BC_ICMS_CADPROD' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.VL_BC_ICMS_CADPRODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ICMS_CADPROD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.VL_ICMS_CADPRODColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ICMS_CADPROD' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.VL_ICMS_CADPRODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SALDO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.SALDOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SALDO' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.SALDOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MotivoDivergencia() As String
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.MotivoDivergenciaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MotivoDivergencia' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.MotivoDivergenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DifMaior() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.DifMaiorColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DifMaior' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.DifMaiorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DifMenor() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBUFFER_C400.DifMenorColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DifMenor' in table 'BUFFER_C400' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBUFFER_C400.DifMenorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsECF_FABNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.ECF_FABColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetECF_FABNull()
            Me(Me.tableBUFFER_C400.ECF_FABColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC405_DT_DOCNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.C405_DT_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC405_DT_DOCNull()
            Me(Me.tableBUFFER_C400.C405_DT_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC470_COD_ITEMNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.C470_COD_ITEMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC470_COD_ITEMNull()
            Me(Me.tableBUFFER_C400.C470_COD_ITEMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRICAOECFNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.DESCRICAOECFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRICAOECFNull()
            Me(Me.tableBUFFER_C400.DESCRICAOECFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC470_CFOPNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.C470_CFOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC470_CFOPNull()
            Me(Me.tableBUFFER_C400.C470_CFOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC420_COD_TOT_PARNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.C420_COD_TOT_PARColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC420_COD_TOT_PARNull()
            Me(Me.tableBUFFER_C400.C420_COD_TOT_PARColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC470_CST_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.C470_CST_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC470_CST_ICMSNull()
            Me(Me.tableBUFFER_C400.C470_CST_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC470_ALIQ_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.C470_ALIQ_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC470_ALIQ_ICMSNull()
            Me(Me.tableBUFFER_C400.C470_ALIQ_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC470_VL_BC_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.C470_VL_BC_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC470_VL_BC_ICMSNull()
            Me(Me.tableBUFFER_C400.C470_VL_BC_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC470_VL_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.C470_VL_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC470_VL_ICMSNull()
            Me(Me.tableBUFFER_C400.C470_VL_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCST_ICMS_CADPRODNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.CST_ICMS_CADPRODColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCST_ICMS_CADPRODNull()
            Me(Me.tableBUFFER_C400.CST_ICMS_CADPRODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALIQ_ICMS_CADPRODNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.ALIQ_ICMS_CADPRODColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALIQ_ICMS_CADPRODNull()
            Me(Me.tableBUFFER_C400.ALIQ_ICMS_CADPRODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_BC_ICMS_CADPRODNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.VL_BC_ICMS_CADPRODColumn)
        End Function
        
    End Class
    
End Class

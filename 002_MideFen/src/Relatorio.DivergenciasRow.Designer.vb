Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class BUFFER_C400Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_BC_ICMS_CADPRODNull()
            Me(Me.tableBUFFER_C400.VL_BC_ICMS_CADPRODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ICMS_CADPRODNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.VL_ICMS_CADPRODColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ICMS_CADPRODNull()
            Me(Me.tableBUFFER_C400.VL_ICMS_CADPRODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSALDONull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.SALDOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSALDONull()
            Me(Me.tableBUFFER_C400.SALDOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMotivoDivergenciaNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.MotivoDivergenciaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMotivoDivergenciaNull()
            Me(Me.tableBUFFER_C400.MotivoDivergenciaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDifMaiorNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.DifMaiorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDifMaiorNull()
            Me(Me.tableBUFFER_C400.DifMaiorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDifMenorNull() As Boolean
            Return Me.IsNull(Me.tableBUFFER_C400.DifMenorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDifMenorNull()
            Me(Me.tableBUFFER_C400.DifMenorColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class DIVERGENCIASRow
        Inherits Global.System.Data.DataRow
        
        Private tableDIVERGENCIAS As DIVERGENCIASDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDIVERGENCIAS = CType(Me.Table,DIVERGENCIASDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_PART() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.COD_PARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_PART' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.COD_PARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SER() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.SERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SER' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.SERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUM_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.NUM_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_DOC' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.NUM_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DT_E_S() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.DT_E_SColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DT_E_S' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.DT_E_SColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_ITEM() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.COD_ITEMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_ITEM' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.COD_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property XML_CSTPis() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.XML_CSTPisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'XML_CSTPis' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.XML_CSTPisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CSTPisSaida() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.CSTPisSaidaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CSTPisSaida' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.CSTPisSaidaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property XML_CSTCofins() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.XML_CSTCofinsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'XML_CSTCofins' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.XML_CSTCofinsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CSTCofinsSaida() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.CSTCofinsSaidaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CSTCofinsSaida' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.CSTCofinsSaidaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CAIXAENTRADA() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.CAIXAENTRADAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CAIXAENTRADA' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.CAIXAENTRADAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMPETENCIA() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.COMPETENCIAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COMPETENCIA' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.COMPETENCIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_VL_BC_PIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_VL_BC_PISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_VL_BC_PIS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_VL_BC_PISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_ALIQ_PIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_ALIQ_PISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_ALIQ_PIS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_ALIQ_PISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_VL_PIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_VL_PISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_VL_PIS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_VL_PISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LRealPISAliq() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.LRealPISAliqColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LRealPISAliq' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.LRealPISAliqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CALC_PIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.CALC_PISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CALC_PIS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.CALC_PISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DIF_PIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.DIF_PISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DIF_PIS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.DIF_PISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_ALIQ_COFINS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_ALIQ_COFINSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_ALIQ_COFINS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_ALIQ_COFINSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_VL_COFINS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_VL_COFINSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_VL_COFINS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_VL_COFINSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LRealCOFINSAliq() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.LRealCOFINSAliqColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LRealCOFINSAliq' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.LRealCOFINSAliqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CALC_COFINS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.CALC_COFINSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CALC_COFINS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.CALC_COFINSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DIF_COFINS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.DIF_COFINSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DIF_COFINS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.DIF_COFINSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_DESCR_COMPL() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_DESCR_COMPLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_DESCR_COMPL' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_DESCR_COMPLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_MOD() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.COD_MODColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_MOD' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.COD_MODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R150_PART_NOME() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.R150_PART_NOMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R150_PART_NOME' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.R150_PART_NOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DT_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.DT_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DT_DOC' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.DT_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_VL_BC_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_VL_BC_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_VL_BC_ICMS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_VL_BC_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property XMLCST_ICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.XMLCST_ICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'XMLCST_ICMS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.XMLCST_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_ALIQ_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_ALIQ_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_ALIQ_ICMS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_ALIQ_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_VL_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_VL_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_VL_ICMS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_VL_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_CST_ICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_CST_ICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_CST_ICMS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_CST_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_ALIQ_ICMS_CADPROD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.C170_ALIQ_ICMS_CADPRODColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_ALIQ_ICMS_CADPROD' in table 'DIVERGENCIAS' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.C170_ALIQ_ICMS_CADPRODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ICMS_CADPROD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.VL_ICMS_CADPRODColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ICMS_CADPROD' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.VL_ICMS_CADPRODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ESTORNO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.VL_ESTORNOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ESTORNO' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.VL_ESTORNOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COBRAR_NF_COMPL() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.COBRAR_NF_COMPLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COBRAR_NF_COMPL' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.COBRAR_NF_COMPLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TIPO_E_S() As String
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.TIPO_E_SColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TIPO_E_S' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.TIPO_E_SColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property XML_REDUCAOBASEICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDIVERGENCIAS.XML_REDUCAOBASEICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'XML_REDUCAOBASEICMS' in table 'DIVERGENCIAS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDIVERGENCIAS.XML_REDUCAOBASEICMSColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

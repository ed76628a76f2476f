Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Livro_RegistroApuracaoICMSRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorICMSAtualNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.ValorICMSAtualColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorICMSAtualNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.ValorICMSAtualColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorICMS_FEEF_ANTNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.ValorICMS_FEEF_ANTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorICMS_FEEF_ANTNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.ValorICMS_FEEF_ANTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalValorICMSNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.TotalValorICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalValorICMSNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.TotalValorICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalICMSAtualNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.TotalICMSAtualColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalICMSAtualNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.TotalICMSAtualColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotalICMS_FEEF_ANTNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.TotalICMS_FEEF_ANTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotalICMS_FEEF_ANTNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.TotalICMS_FEEF_ANTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsICMSeFEEFNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.ICMSeFEEFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetICMSeFEEFNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.ICMSeFEEFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorRecolherFEEFNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.ValorRecolherFEEFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorRecolherFEEFNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.ValorRecolherFEEFColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class CRED_OUTORGADORow
        Inherits Global.System.Data.DataRow
        
        Private tableCRED_OUTORGADO As CRED_OUTORGADODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCRED_OUTORGADO = CType(Me.Table,CRED_OUTORGADODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DT_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.DT_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DT_DOC' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.DT_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _NUM_DOC_COO() As String
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO._NUM_DOC_COOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_DOC/COO' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO._NUM_DOC_COOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_PART() As String
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.COD_PARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_PART' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.COD_PARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOM_PART() As String
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.NOM_PARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NOM_PART' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.NOM_PARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_ITEM() As String
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.COD_ITEMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_ITEM' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.COD_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRI_COMPL() As String
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.DESCRI_COMPLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DESCRI_COMPL' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.DESCRI_COMPLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CFOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.CFOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CFOP' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.CFOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NroFabricacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.NroFabricacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NroFabricacao' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.NroFabricacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ECF_CX() As String
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.ECF_CXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ECF_CX' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.ECF_CXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALIQ() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.ALIQColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ALIQ' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.ALIQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.VL_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ICMS' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.VL_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CST() As String
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.CSTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CST' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.CSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_BC_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.VL_BC_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_BC_ICMS' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.VL_BC_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ICMS_Extorno() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.VL_ICMS_ExtornoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ICMS_Extorno' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.VL_ICMS_ExtornoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_MOD() As String
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.COD_MODColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_MOD' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.COD_MODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALI_ICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.ALI_ICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ALI_ICMS' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.ALI_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_BC() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.VL_BCColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_BC' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.VL_BCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL_ITEM() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.VL_ITEMColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VL_ITEM' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.VL_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_NCM() As String
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.COD_NCMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_NCM' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.COD_NCMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property XML_ReducaoBaseICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCRED_OUTORGADO.XML_ReducaoBaseICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'XML_ReducaoBaseICMS' in table 'CRED_OUTORGADO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCRED_OUTORGADO.XML_ReducaoBaseICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDT_DOCNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.DT_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDT_DOCNull()
            Me(Me.tableCRED_OUTORGADO.DT_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_NUM_DOC_COONull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO._NUM_DOC_COOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_NUM_DOC_COONull()
            Me(Me.tableCRED_OUTORGADO._NUM_DOC_COOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_PARTNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.COD_PARTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_PARTNull()
            Me(Me.tableCRED_OUTORGADO.COD_PARTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOM_PARTNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.NOM_PARTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOM_PARTNull()
            Me(Me.tableCRED_OUTORGADO.NOM_PARTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_ITEMNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.COD_ITEMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_ITEMNull()
            Me(Me.tableCRED_OUTORGADO.COD_ITEMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRI_COMPLNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.DESCRI_COMPLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRI_COMPLNull()
            Me(Me.tableCRED_OUTORGADO.DESCRI_COMPLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCFOPNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.CFOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCFOPNull()
            Me(Me.tableCRED_OUTORGADO.CFOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNroFabricacaoNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.NroFabricacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNroFabricacaoNull()
            Me(Me.tableCRED_OUTORGADO.NroFabricacaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsECF_CXNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.ECF_CXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetECF_CXNull()
            Me(Me.tableCRED_OUTORGADO.ECF_CXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALIQNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.ALIQColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALIQNull()
            Me(Me.tableCRED_OUTORGADO.ALIQColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.VL_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ICMSNull()
            Me(Me.tableCRED_OUTORGADO.VL_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCSTNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.CSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCSTNull()
            Me(Me.tableCRED_OUTORGADO.CSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_BC_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.VL_BC_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_BC_ICMSNull()
            Me(Me.tableCRED_OUTORGADO.VL_BC_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ICMS_ExtornoNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.VL_ICMS_ExtornoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ICMS_ExtornoNull()
            Me(Me.tableCRED_OUTORGADO.VL_ICMS_ExtornoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_MODNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.COD_MODColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_MODNull()
            Me(Me.tableCRED_OUTORGADO.COD_MODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALI_ICMSNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.ALI_ICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALI_ICMSNull()
            Me(Me.tableCRED_OUTORGADO.ALI_ICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_BCNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.VL_BCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_BCNull()
            Me(Me.tableCRED_OUTORGADO.VL_BCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_ITEMNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.VL_ITEMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_ITEMNull()
            Me(Me.tableCRED_OUTORGADO.VL_ITEMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOD_NCMNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.COD_NCMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOD_NCMNull()
            Me(Me.tableCRED_OUTORGADO.COD_NCMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsXML_ReducaoBaseICMSNull() As Boolean
            Return Me.IsNull(Me.tableCRED_OUTORGADO.XML_ReducaoBaseICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetXML_ReducaoBaseICMSNull()
            Me(Me.tableCRED_OUTORGADO.XML_ReducaoBaseICMSColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class Buffer_C800Row
        Inherits Global.System.Data.DataRow
        
        Private tableBuffer_C800 As Buffer_C800DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableBuffer_C800 = CType(Me.Table,Buffer_C800DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CHV_CFE() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.CHV_CFEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CHV_CFE' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.CHV_CFEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_SIT() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.COD_SITColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_SIT' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.COD_SITColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NR_SAT() As String
            Get
                Try 
                    Return CType(Me(Me.tableBuffer_C800.NR_SATColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NR_SAT' in table 'Buffer_C800' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBuffer_C800.NR_SATColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

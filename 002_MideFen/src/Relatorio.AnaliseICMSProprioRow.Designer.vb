Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MapaResumoSubRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Seq() As String
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.SeqColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Seq' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.SeqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property t11() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.t11Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 't11' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.t11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNroFabricacaoNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.NroFabricacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNroFabricacaoNull()
            Me(Me.tableMapaResumoSub.NroFabricacaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPDVNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.PDVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPDVNull()
            Me(Me.tableMapaResumoSub.PDVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstDiaNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.tDiaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettDiaNull()
            Me(Me.tableMapaResumoSub.tDiaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstCANtDESCNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.tCANtDESCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettCANtDESCNull()
            Me(Me.tableMapaResumoSub.tCANtDESCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstContabilNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.tContabilColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettContabilNull()
            Me(Me.tableMapaResumoSub.tContabilColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstSUBSTNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.tSUBSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettSUBSTNull()
            Me(Me.tableMapaResumoSub.tSUBSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGTNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.GTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGTNull()
            Me(Me.tableMapaResumoSub.GTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOOCuponsPrimeiroNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.COOCuponsPrimeiroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOOCuponsPrimeiroNull()
            Me(Me.tableMapaResumoSub.COOCuponsPrimeiroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOOCuponsUltimoNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.COOCuponsUltimoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOOCuponsUltimoNull()
            Me(Me.tableMapaResumoSub.COOCuponsUltimoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist07Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.t07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett07Null()
            Me(Me.tableMapaResumoSub.t07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist08Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.t08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett08Null()
            Me(Me.tableMapaResumoSub.t08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstOutroNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.tOutroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettOutroNull()
            Me(Me.tableMapaResumoSub.tOutroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist12Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.t12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett12Null()
            Me(Me.tableMapaResumoSub.t12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist13Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.t13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett13Null()
            Me(Me.tableMapaResumoSub.t13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist17Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.t17Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett17Null()
            Me(Me.tableMapaResumoSub.t17Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist18Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.t18Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett18Null()
            Me(Me.tableMapaResumoSub.t18Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist19Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.t19Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett19Null()
            Me(Me.tableMapaResumoSub.t19Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist25Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.t25Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett25Null()
            Me(Me.tableMapaResumoSub.t25Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist26Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.t26Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett26Null()
            Me(Me.tableMapaResumoSub.t26Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCRZNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.CRZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCRZNull()
            Me(Me.tableMapaResumoSub.CRZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstISENTONull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.tISENTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettISENTONull()
            Me(Me.tableMapaResumoSub.tISENTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstDebitadoNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.tDebitadoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettDebitadoNull()
            Me(Me.tableMapaResumoSub.tDebitadoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstISSNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.tISSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettISSNull()
            Me(Me.tableMapaResumoSub.tISSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstNTribNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.tNTribColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettNTribNull()
            Me(Me.tableMapaResumoSub.tNTribColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstDinheiroNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.tDinheiroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettDinheiroNull()
            Me(Me.tableMapaResumoSub.tDinheiroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstOutroMeioNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.tOutroMeioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettOutroMeioNull()
            Me(Me.tableMapaResumoSub.tOutroMeioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist09Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.t09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett09Null()
            Me(Me.tableMapaResumoSub.t09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist14Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.t14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett14Null()
            Me(Me.tableMapaResumoSub.t14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist20Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.t20Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett20Null()
            Me(Me.tableMapaResumoSub.t20Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist27Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.t27Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett27Null()
            Me(Me.tableMapaResumoSub.t27Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSeqNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.SeqColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSeqNull()
            Me(Me.tableMapaResumoSub.SeqColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist11Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumoSub.t11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett11Null()
            Me(Me.tableMapaResumoSub.t11Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class AnaliseICMSProprioRow
        Inherits Global.System.Data.DataRow
        
        Private tableAnaliseICMSProprio As AnaliseICMSProprioDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAnaliseICMSProprio = CType(Me.Table,AnaliseICMSProprioDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DT_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.DT_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DT_DOC' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.DT_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUM_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.NUM_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_DOC' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.NUM_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COD_PART() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.COD_PARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COD_PART' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.COD_PARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R150_PART_NOME() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.R150_PART_NOMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R150_PART_NOME' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.R150_PART_NOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UsoItem() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.UsoItemColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UsoItem' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.UsoItemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R150_PART_UF() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.R150_PART_UFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R150_PART_UF' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.R150_PART_UFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ativ39ICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.Ativ39ICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ativ39ICMS' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.Ativ39ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NCM() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.NCMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NCM' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.NCMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_NUM_ITEM() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.C170_NUM_ITEMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_NUM_ITEM' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.C170_NUM_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_COD_ITEM() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.C170_COD_ITEMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_COD_ITEM' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.C170_COD_ITEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_DESCR_COMPL() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.C170_DESCR_COMPLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_DESCR_COMPL' in table 'AnaliseICMSProprio' is DBNull" & _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.C170_DESCR_COMPLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_CFOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.C170_CFOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_CFOP' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.C170_CFOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_CST_ICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.C170_CST_ICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_CST_ICMS' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.C170_CST_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_VL_BC_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.C170_VL_BC_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_VL_BC_ICMS' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.C170_VL_BC_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_ALIQ_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.C170_ALIQ_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_ALIQ_ICMS' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.C170_ALIQ_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_ICMSReducOpeInt() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.C170_ICMSReducOpeIntColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_ICMSReducOpeInt' in table 'AnaliseICMSProprio' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.C170_ICMSReducOpeIntColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C170_VL_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.C170_VL_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C170_VL_ICMS' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.C170_VL_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CADPROD_CST_ICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.CADPROD_CST_ICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CADPROD_CST_ICMS' in table 'AnaliseICMSProprio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.CADPROD_CST_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CADPROD_VL_BC_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.CADPROD_VL_BC_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CADPROD_VL_BC_ICMS' in table 'AnaliseICMSProprio' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.CADPROD_VL_BC_ICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CADPROD_ALIQ_ICMS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAnaliseICMSProprio.CADPROD_ALIQ_ICMSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CADPROD_ALIQ_ICMS' in table 'AnaliseICMSProprio' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableAnaliseICMSProprio.CADPROD_ALIQ_ICMSColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

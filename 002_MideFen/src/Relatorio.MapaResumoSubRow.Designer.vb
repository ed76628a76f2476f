Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MapaResumoRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGTNull()
            Me(Me.tableMapaResumo.GTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOOCuponsPrimeiroNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.COOCuponsPrimeiroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOOCuponsPrimeiroNull()
            Me(Me.tableMapaResumo.COOCuponsPrimeiroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOOCuponsUltimoNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.COOCuponsUltimoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOOCuponsUltimoNull()
            Me(Me.tableMapaResumo.COOCuponsUltimoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstOutroNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.tOutroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettOutroNull()
            Me(Me.tableMapaResumo.tOutroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist12Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.t12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett12Null()
            Me(Me.tableMapaResumo.t12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist18Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.t18Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett18Null()
            Me(Me.tableMapaResumo.t18Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist25Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.t25Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett25Null()
            Me(Me.tableMapaResumo.t25Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstISENTONull() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.tISENTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettISENTONull()
            Me(Me.tableMapaResumo.tISENTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstDebitadoNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.tDebitadoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettDebitadoNull()
            Me(Me.tableMapaResumo.tDebitadoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstISSNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.tISSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettISSNull()
            Me(Me.tableMapaResumo.tISSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCRZNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.CRZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCRZNull()
            Me(Me.tableMapaResumo.CRZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstNTribNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.tNTribColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettNTribNull()
            Me(Me.tableMapaResumo.tNTribColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstDinheiroNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.tDinheiroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettDinheiroNull()
            Me(Me.tableMapaResumo.tDinheiroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstOutroMeioNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.tOutroMeioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettOutroMeioNull()
            Me(Me.tableMapaResumo.tOutroMeioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist08Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.t08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett08Null()
            Me(Me.tableMapaResumo.t08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist13Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.t13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett13Null()
            Me(Me.tableMapaResumo.t13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist19Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.t19Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett19Null()
            Me(Me.tableMapaResumo.t19Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist26Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.t26Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett26Null()
            Me(Me.tableMapaResumo.t26Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist17Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.t17Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett17Null()
            Me(Me.tableMapaResumo.t17Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist09Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.t09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett09Null()
            Me(Me.tableMapaResumo.t09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist14Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.t14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett14Null()
            Me(Me.tableMapaResumo.t14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist20Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.t20Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett20Null()
            Me(Me.tableMapaResumo.t20Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist27Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.t27Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett27Null()
            Me(Me.tableMapaResumo.t27Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSeqNull() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.SeqColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSeqNull()
            Me(Me.tableMapaResumo.SeqColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ist11Null() As Boolean
            Return Me.IsNull(Me.tableMapaResumo.t11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sett11Null()
            Me(Me.tableMapaResumo.t11Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class MapaResumoSubRow
        Inherits Global.System.Data.DataRow
        
        Private tableMapaResumoSub As MapaResumoSubDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMapaResumoSub = CType(Me.Table,MapaResumoSubDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NroFabricacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.NroFabricacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NroFabricacao' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.NroFabricacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PDV() As String
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.PDVColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PDV' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.PDVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tDia() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.tDiaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tDia' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.tDiaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tCANtDESC() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.tCANtDESCColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tCANtDESC' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.tCANtDESCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tContabil() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.tContabilColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tContabil' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.tContabilColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tSUBST() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.tSUBSTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tSUBST' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.tSUBSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.GTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GT' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.GTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COOCuponsPrimeiro() As String
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.COOCuponsPrimeiroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COOCuponsPrimeiro' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.COOCuponsPrimeiroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COOCuponsUltimo() As String
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.COOCuponsUltimoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COOCuponsUltimo' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.COOCuponsUltimoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property t07() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.t07Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 't07' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.t07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property t08() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.t08Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 't08' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.t08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tOutro() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.tOutroColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tOutro' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.tOutroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property t12() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.t12Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 't12' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.t12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property t13() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.t13Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 't13' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.t13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property t17() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.t17Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 't17' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.t17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property t18() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.t18Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 't18' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.t18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property t19() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.t19Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 't19' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.t19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property t25() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.t25Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 't25' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.t25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property t26() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.t26Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 't26' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.t26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CRZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.CRZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CRZ' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.CRZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tISENTO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.tISENTOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tISENTO' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.tISENTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tDebitado() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.tDebitadoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tDebitado' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.tDebitadoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tISS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.tISSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tISS' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.tISSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tNTrib() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.tNTribColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tNTrib' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.tNTribColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tDinheiro() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.tDinheiroColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tDinheiro' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.tDinheiroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tOutroMeio() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.tOutroMeioColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tOutroMeio' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.tOutroMeioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property t09() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.t09Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 't09' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.t09Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property t14() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.t14Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 't14' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.t14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property t20() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.t20Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 't20' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.t20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property t27() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMapaResumoSub.t27Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 't27' in table 'MapaResumoSub' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMapaResumoSub.t27Column) = value
            End Set
        End Property
        
    End Class
    
End Class

Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_relatorioRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CaminhoGeracao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.CaminhoGeracaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CaminhoGeracao' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.CaminhoGeracaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UsuarioGeração() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.UsuarioGeraçãoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UsuarioGeração' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.UsuarioGeraçãoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obs1() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.obs1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obs1' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.obs1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property obs2() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.obs2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'obs2' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.obs2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.valorColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.valorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.valor2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor2' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.valor2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.valor3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor3' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.valor3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.valor4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor4' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.valor4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valuni() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.valuniColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valuni' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.valuniColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property qtde() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.qtdeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qtde' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.qtdeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property qtde2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.qtde2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qtde2' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.qtde2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GTInicial() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.GTInicialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GTInicial' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.GTInicialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GTFinal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.GTFinalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GTFinal' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.GTFinalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Inicial() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.InicialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Inicial' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.InicialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Final() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.FinalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Final' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.FinalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.valor5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor5' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.valor5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor6() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.valor6Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor6' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.valor6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor7() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.valor7Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor7' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.valor7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor8() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.valor8Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor8' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.valor8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor9() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.valor9Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor9' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.valor9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor10() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.valor10Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor10' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.valor10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor11() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.valor11Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor11' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.valor11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ComGrandTotal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.ComGrandTotalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ComGrandTotal' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.ComGrandTotalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CRZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.CRZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CRZ' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.CRZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor12() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.valor12Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'valor12' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.valor12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Totalizador() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.TotalizadorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Totalizador' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.TotalizadorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsestacaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.estacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetestacaoNull()
            Me(Me.tableGDFE_relatorio.estacaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdentificacaoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.IdentificacaoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdentificacaoNull()
            Me(Me.tableGDFE_relatorio.IdentificacaoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomeNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.NomeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomeNull()
            Me(Me.tableGDFE_relatorio.NomeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd1Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd1Null()
            Me(Me.tableGDFE_relatorio.d1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd2Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd2Null()
            Me(Me.tableGDFE_relatorio.d2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd3Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd3Null()
            Me(Me.tableGDFE_relatorio.d3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd4Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd4Null()
            Me(Me.tableGDFE_relatorio.d4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd5Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd5Null()
            Me(Me.tableGDFE_relatorio.d5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd6Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd6Null()
            Me(Me.tableGDFE_relatorio.d6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd7Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd7Null()
            Me(Me.tableGDFE_relatorio.d7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd8Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd8Null()
            Me(Me.tableGDFE_relatorio.d8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd9Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d9Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd9Null()
            Me(Me.tableGDFE_relatorio.d9Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd10Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd10Null()
            Me(Me.tableGDFE_relatorio.d10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd11Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd11Null()
            Me(Me.tableGDFE_relatorio.d11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd12Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd12Null()
            Me(Me.tableGDFE_relatorio.d12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd13Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd13Null()
            Me(Me.tableGDFE_relatorio.d13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd14Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd14Null()
            Me(Me.tableGDFE_relatorio.d14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd15Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd15Null()
            Me(Me.tableGDFE_relatorio.d15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd16Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd16Null()
            Me(Me.tableGDFE_relatorio.d16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd17Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d17Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd17Null()
            Me(Me.tableGDFE_relatorio.d17Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd18Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d18Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd18Null()
            Me(Me.tableGDFE_relatorio.d18Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd19Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d19Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd19Null()
            Me(Me.tableGDFE_relatorio.d19Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd20Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d20Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd20Null()
            Me(Me.tableGDFE_relatorio.d20Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd21Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d21Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd21Null()
            Me(Me.tableGDFE_relatorio.d21Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd22Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d22Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd22Null()
            Me(Me.tableGDFE_relatorio.d22Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd23Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d23Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd23Null()
            Me(Me.tableGDFE_relatorio.d23Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd24Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d24Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd24Null()
            Me(Me.tableGDFE_relatorio.d24Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd25Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d25Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd25Null()
            Me(Me.tableGDFE_relatorio.d25Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd26Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d26Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd26Null()
            Me(Me.tableGDFE_relatorio.d26Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd27Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d27Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd27Null()
            Me(Me.tableGDFE_relatorio.d27Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd28Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d28Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd28Null()
            Me(Me.tableGDFE_relatorio.d28Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isd29Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_relatorio.d29Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setd29Null()
            Me(Me.tableGDFE_relatorio.d29Column) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Livro_RegistroApuracaoIPIRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescGRU01Null() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoIPI.DescGRU01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescGRU01Null()
            Me(Me.tableLivro_RegistroApuracaoIPI.DescGRU01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESC_COMPNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoIPI.DESC_COMPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESC_COMPNull()
            Me(Me.tableLivro_RegistroApuracaoIPI.DESC_COMPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_AJUSTENull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoIPI.VL_AJUSTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_AJUSTENull()
            Me(Me.tableLivro_RegistroApuracaoIPI.VL_AJUSTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVL_TOPICONull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoIPI.VL_TOPICOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVL_TOPICONull()
            Me(Me.tableLivro_RegistroApuracaoIPI.VL_TOPICOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class Livro_RegistroApuracaoICMSRow
        Inherits Global.System.Data.DataRow
        
        Private tableLivro_RegistroApuracaoICMS As Livro_RegistroApuracaoICMSDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLivro_RegistroApuracaoICMS = CType(Me.Table,Livro_RegistroApuracaoICMSDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MES() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.MESColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MES' in table 'Livro_RegistroApuracaoICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.MESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Layout() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.LayoutColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Layout' in table 'Livro_RegistroApuracaoICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.LayoutColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Folha() As Long
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.FolhaColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Folha' in table 'Livro_RegistroApuracaoICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.FolhaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GRU01() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.GRU01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GRU01' in table 'Livro_RegistroApuracaoICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.GRU01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GRU02() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.GRU02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GRU02' in table 'Livro_RegistroApuracaoICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.GRU02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COL05() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.COL05Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COL05' in table 'Livro_RegistroApuracaoICMS' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.COL05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COL10() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.COL10Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COL10' in table 'Livro_RegistroApuracaoICMS' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.COL10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COL11() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.COL11Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COL11' in table 'Livro_RegistroApuracaoICMS' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.COL11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COL12() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.COL12Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COL12' in table 'Livro_RegistroApuracaoICMS' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.COL12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COL13() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.COL13Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COL13' in table 'Livro_RegistroApuracaoICMS' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.COL13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COL14() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.COL14Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COL14' in table 'Livro_RegistroApuracaoICMS' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.COL14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COL15() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.COL15Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COL15' in table 'Livro_RegistroApuracaoICMS' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.COL15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Competencia() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.CompetenciaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Competencia' in table 'Livro_RegistroApuracaoICMS' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.CompetenciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Topico() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.TopicoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Topico' in table 'Livro_RegistroApuracaoICMS' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.TopicoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescricaoComplementar() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.DescricaoComplementarColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DescricaoComplementar' in table 'Livro_RegistroApuracao"& _ 
                            "ICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.DescricaoComplementarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UF() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.UFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UF' in table 'Livro_RegistroApuracaoICMS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.UFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Data_ANT() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.Data_ANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Data_ANT' in table 'Livro_RegistroApuracaoICMS' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.Data_ANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Data() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.DataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Data' in table 'Livro_RegistroApuracaoICMS' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.DataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.ValorICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorICMS' in table 'Livro_RegistroApuracaoICMS' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.ValorICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorICMSAtual() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.ValorICMSAtualColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorICMSAtual' in table 'Livro_RegistroApuracaoICMS' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.ValorICMSAtualColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorICMS_FEEF_ANT() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.ValorICMS_FEEF_ANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorICMS_FEEF_ANT' in table 'Livro_RegistroApuracaoICM"& _ 
                            "S' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.ValorICMS_FEEF_ANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalValorICMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.TotalValorICMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalValorICMS' in table 'Livro_RegistroApuracaoICMS' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.TotalValorICMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalICMSAtual() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.TotalICMSAtualColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalICMSAtual' in table 'Livro_RegistroApuracaoICMS' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.TotalICMSAtualColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalICMS_FEEF_ANT() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.TotalICMS_FEEF_ANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalICMS_FEEF_ANT' in table 'Livro_RegistroApuracaoICM"& _ 
                            "S' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.TotalICMS_FEEF_ANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ICMSeFEEF() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.ICMSeFEEFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ICMSeFEEF' in table 'Livro_RegistroApuracaoICMS' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.ICMSeFEEFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ValorRecolherFEEF() As String
            Get
                Try 
                    Return CType(Me(Me.tableLivro_RegistroApuracaoICMS.ValorRecolherFEEFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ValorRecolherFEEF' in table 'Livro_RegistroApuracaoICMS"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLivro_RegistroApuracaoICMS.ValorRecolherFEEFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMESNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.MESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMESNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.MESColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLayoutNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.LayoutColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLayoutNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.LayoutColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFolhaNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.FolhaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFolhaNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.FolhaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGRU01Null() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.GRU01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGRU01Null()
            Me(Me.tableLivro_RegistroApuracaoICMS.GRU01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGRU02Null() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.GRU02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGRU02Null()
            Me(Me.tableLivro_RegistroApuracaoICMS.GRU02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOL05Null() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.COL05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOL05Null()
            Me(Me.tableLivro_RegistroApuracaoICMS.COL05Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOL10Null() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.COL10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOL10Null()
            Me(Me.tableLivro_RegistroApuracaoICMS.COL10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOL11Null() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.COL11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOL11Null()
            Me(Me.tableLivro_RegistroApuracaoICMS.COL11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOL12Null() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.COL12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOL12Null()
            Me(Me.tableLivro_RegistroApuracaoICMS.COL12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOL13Null() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.COL13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOL13Null()
            Me(Me.tableLivro_RegistroApuracaoICMS.COL13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOL14Null() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.COL14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOL14Null()
            Me(Me.tableLivro_RegistroApuracaoICMS.COL14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOL15Null() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.COL15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOL15Null()
            Me(Me.tableLivro_RegistroApuracaoICMS.COL15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCompetenciaNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.CompetenciaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCompetenciaNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.CompetenciaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTopicoNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.TopicoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTopicoNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.TopicoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescricaoComplementarNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.DescricaoComplementarColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescricaoComplementarNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.DescricaoComplementarColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUFNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.UFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUFNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.UFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsData_ANTNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.Data_ANTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetData_ANTNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.Data_ANTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.DataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.DataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValorICMSNull() As Boolean
            Return Me.IsNull(Me.tableLivro_RegistroApuracaoICMS.ValorICMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValorICMSNull()
            Me(Me.tableLivro_RegistroApuracaoICMS.ValorICMSColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class

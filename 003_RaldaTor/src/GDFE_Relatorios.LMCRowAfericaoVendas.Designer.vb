Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_LMCRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABERTURA10() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ABERTURA10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABERTURA10' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ABERTURA10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABERTURA11() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ABERTURA11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABERTURA11' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ABERTURA11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABERTURA12() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ABERTURA12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABERTURA12' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ABERTURA12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABERTURA13() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ABERTURA13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABERTURA13' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ABERTURA13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABERTURA14() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ABERTURA14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABERTURA14' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ABERTURA14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABERTURA15() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ABERTURA15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABERTURA15' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ABERTURA15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABERTURA16() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ABERTURA16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABERTURA16' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ABERTURA16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AFERICAO01() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.AFERICAO01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AFERICAO01' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.AFERICAO01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AFERICAO02() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.AFERICAO02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AFERICAO02' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.AFERICAO02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AFERICAO03() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.AFERICAO03Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AFERICAO03' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.AFERICAO03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AFERICAO04() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.AFERICAO04Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AFERICAO04' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.AFERICAO04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AFERICAO05() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.AFERICAO05Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AFERICAO05' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.AFERICAO05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AFERICAO06() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.AFERICAO06Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AFERICAO06' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.AFERICAO06Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AFERICAO07() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.AFERICAO07Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AFERICAO07' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.AFERICAO07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AFERICAO08() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.AFERICAO08Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AFERICAO08' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.AFERICAO08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AFERICAO09() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.AFERICAO09Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AFERICAO09' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.AFERICAO09Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AFERICAO10() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.AFERICAO10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AFERICAO10' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.AFERICAO10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AFERICAO11() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.AFERICAO11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AFERICAO11' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.AFERICAO11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AFERICAO12() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.AFERICAO12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AFERICAO12' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.AFERICAO12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AFERICAO13() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.AFERICAO13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AFERICAO13' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.AFERICAO13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AFERICAO14() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.AFERICAO14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AFERICAO14' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.AFERICAO14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AFERICAO15() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.AFERICAO15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AFERICAO15' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.AFERICAO15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AFERICAO16() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.AFERICAO16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AFERICAO16' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.AFERICAO16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDAS01() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDAS01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDAS01' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDAS01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDAS02() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDAS02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDAS02' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDAS02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDAS03() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDAS03Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDAS03' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDAS03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDAS04() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDAS04Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDAS04' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDAS04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDAS05() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDAS05Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDAS05' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDAS05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDAS06() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDAS06Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDAS06' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDAS06Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDAS07() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDAS07Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDAS07' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDAS07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDAS08() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDAS08Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDAS08' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDAS08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDAS09() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDAS09Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDAS09' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDAS09Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDAS10() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDAS10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDAS10' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDAS10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDAS11() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDAS11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDAS11' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDAS11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDAS12() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDAS12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDAS12' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDAS12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDAS13() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDAS13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDAS13' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDAS13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDAS14() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDAS14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDAS14' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDAS14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDAS15() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDAS15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDAS15' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDAS15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDAS16() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDAS16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDAS16' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDAS16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VALUNI() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VALUNIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VALUNI' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VALUNIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NF7() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.NF7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NF7' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.NF7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATANF7() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.DATANF7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATANF7' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.DATANF7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TANQUEDESCARGA7() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.TANQUEDESCARGA7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TANQUEDESCARGA7' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.TANQUEDESCARGA7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VOLUME7() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VOLUME7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VOLUME7' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VOLUME7Column) = value
            End Set
        End Property
        
    End Class
    
End Class

Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_LMCRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T14() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.T14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T14' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.T14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T15() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.T15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T15' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.T15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T16() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.T16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T16' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.T16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BICO01() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.BICO01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BICO01' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.BICO01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BICO02() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.BICO02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BICO02' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.BICO02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BICO03() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.BICO03Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BICO03' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.BICO03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BICO04() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.BICO04Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BICO04' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.BICO04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BICO05() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.BICO05Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BICO05' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.BICO05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BICO06() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.BICO06Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BICO06' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.BICO06Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BICO07() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.BICO07Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BICO07' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.BICO07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BICO08() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.BICO08Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BICO08' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.BICO08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BICO09() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.BICO09Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BICO09' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.BICO09Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BICO10() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.BICO10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BICO10' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.BICO10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BICO11() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.BICO11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BICO11' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.BICO11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BICO12() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.BICO12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BICO12' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.BICO12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BICO13() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.BICO13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BICO13' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.BICO13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BICO14() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.BICO14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BICO14' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.BICO14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BICO15() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.BICO15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BICO15' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.BICO15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BICO16() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.BICO16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BICO16' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.BICO16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FECHAMENTO01() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FECHAMENTO01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FECHAMENTO01' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FECHAMENTO01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FECHAMENTO02() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FECHAMENTO02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FECHAMENTO02' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FECHAMENTO02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FECHAMENTO03() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FECHAMENTO03Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FECHAMENTO03' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FECHAMENTO03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FECHAMENTO04() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FECHAMENTO04Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FECHAMENTO04' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FECHAMENTO04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FECHAMENTO05() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FECHAMENTO05Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FECHAMENTO05' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FECHAMENTO05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FECHAMENTO06() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FECHAMENTO06Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FECHAMENTO06' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FECHAMENTO06Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FECHAMENTO07() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FECHAMENTO07Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FECHAMENTO07' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FECHAMENTO07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FECHAMENTO08() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FECHAMENTO08Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FECHAMENTO08' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FECHAMENTO08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FECHAMENTO09() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FECHAMENTO09Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FECHAMENTO09' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FECHAMENTO09Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FECHAMENTO10() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FECHAMENTO10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FECHAMENTO10' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FECHAMENTO10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FECHAMENTO11() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FECHAMENTO11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FECHAMENTO11' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FECHAMENTO11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FECHAMENTO12() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FECHAMENTO12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FECHAMENTO12' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FECHAMENTO12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FECHAMENTO13() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FECHAMENTO13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FECHAMENTO13' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FECHAMENTO13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FECHAMENTO14() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FECHAMENTO14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FECHAMENTO14' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FECHAMENTO14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FECHAMENTO15() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FECHAMENTO15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FECHAMENTO15' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FECHAMENTO15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FECHAMENTO16() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FECHAMENTO16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FECHAMENTO16' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FECHAMENTO16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABERTURA01() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ABERTURA01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABERTURA01' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ABERTURA01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABERTURA02() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ABERTURA02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABERTURA02' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ABERTURA02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABERTURA03() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ABERTURA03Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABERTURA03' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ABERTURA03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABERTURA04() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ABERTURA04Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABERTURA04' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ABERTURA04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABERTURA05() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ABERTURA05Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABERTURA05' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ABERTURA05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABERTURA06() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ABERTURA06Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABERTURA06' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ABERTURA06Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABERTURA07() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ABERTURA07Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABERTURA07' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ABERTURA07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABERTURA08() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ABERTURA08Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABERTURA08' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ABERTURA08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABERTURA09() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ABERTURA09Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABERTURA09' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ABERTURA09Column) = value
            End Set
        End Property
        
    End Class
    
End Class

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_LMCRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TANQUEDESCARGA4() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.TANQUEDESCARGA4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TANQUEDESCARGA4' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.TANQUEDESCARGA4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TANQUEDESCARGA5() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.TANQUEDESCARGA5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TANQUEDESCARGA5' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.TANQUEDESCARGA5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TANQUEDESCARGA6() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.TANQUEDESCARGA6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TANQUEDESCARGA6' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.TANQUEDESCARGA6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VOLUME1() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VOLUME1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VOLUME1' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VOLUME1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VOLUME2() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VOLUME2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VOLUME2' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VOLUME2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VOLUME3() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VOLUME3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VOLUME3' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VOLUME3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VOLUME4() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VOLUME4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VOLUME4' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VOLUME4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VOLUME5() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VOLUME5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VOLUME5' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VOLUME5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VOLUME6() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VOLUME6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VOLUME6' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VOLUME6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDASDIA() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VENDASDIAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VENDASDIA' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VENDASDIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VALORVENDADIA() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VALORVENDADIAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VALORVENDADIA' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VALORVENDADIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VALORVENDAMES() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VALORVENDAMESColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VALORVENDAMES' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VALORVENDAMESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALRECEBIDO() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.TOTALRECEBIDOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TOTALRECEBIDO' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.TOTALRECEBIDOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VOLUMEDISPONIVEL() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VOLUMEDISPONIVELColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VOLUMEDISPONIVEL' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VOLUMEDISPONIVELColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ESTOQUEESCRITURAL() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ESTOQUEESCRITURALColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ESTOQUEESCRITURAL' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ESTOQUEESCRITURALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PERDASSOBRAS() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.PERDASSOBRASColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PERDASSOBRAS' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.PERDASSOBRASColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FINALTANQUE1() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FINALTANQUE1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FINALTANQUE1' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FINALTANQUE1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FINALTANQUE2() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FINALTANQUE2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FINALTANQUE2' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FINALTANQUE2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FINALTANQUE3() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FINALTANQUE3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FINALTANQUE3' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FINALTANQUE3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FINALTANQUE4() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FINALTANQUE4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FINALTANQUE4' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FINALTANQUE4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FINALTANQUE5() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FINALTANQUE5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FINALTANQUE5' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FINALTANQUE5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FINALTANQUE6() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.FINALTANQUE6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FINALTANQUE6' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.FINALTANQUE6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OBSERVACAO() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.OBSERVACAOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OBSERVACAO' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.OBSERVACAOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TANQUE1() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.TANQUE1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TANQUE1' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.TANQUE1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TANQUE2() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.TANQUE2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TANQUE2' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.TANQUE2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TANQUE3() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.TANQUE3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TANQUE3' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.TANQUE3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TANQUE4() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.TANQUE4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TANQUE4' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.TANQUE4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TANQUE5() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.TANQUE5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TANQUE5' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.TANQUE5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TANQUE6() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.TANQUE6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TANQUE6' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.TANQUE6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ESTOQUEABERTURA() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ESTOQUEABERTURAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ESTOQUEABERTURA' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ESTOQUEABERTURAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ESTOQUEFECHAMENTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.ESTOQUEFECHAMENTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ESTOQUEFECHAMENTO' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.ESTOQUEFECHAMENTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T01() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.T01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T01' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.T01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T02() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.T02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T02' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.T02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T03() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.T03Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T03' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.T03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T04() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.T04Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T04' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.T04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T05() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.T05Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T05' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.T05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T06() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.T06Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T06' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.T06Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T07() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.T07Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T07' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.T07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T08() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.T08Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T08' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.T08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T09() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.T09Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T09' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.T09Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T10() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.T10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T10' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.T10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T11() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.T11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T11' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.T11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T12() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.T12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T12' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.T12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T13() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.T13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T13' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.T13Column) = value
            End Set
        End Property
        
    End Class
    
End Class

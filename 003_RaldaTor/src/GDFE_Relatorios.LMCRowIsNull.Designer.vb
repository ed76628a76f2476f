Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_LMCRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NF8() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.NF8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NF8' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.NF8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATANF8() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.DATANF8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DATANF8' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.DATANF8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TANQUEDESCARGA8() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.TANQUEDESCARGA8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TANQUEDESCARGA8' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.TANQUEDESCARGA8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VOLUME8() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_LMC.VOLUME8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VOLUME8' in table 'GDFE_LMC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_LMC.VOLUME8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFolhaNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FolhaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFolhaNull()
            Me(Me.tableGDFE_LMC.FolhaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.DataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataNull()
            Me(Me.tableGDFE_LMC.DataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProdutoNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ProdutoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProdutoNull()
            Me(Me.tableGDFE_LMC.ProdutoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNT1Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.NT1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNT1Null()
            Me(Me.tableGDFE_LMC.NT1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNT2Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.NT2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNT2Null()
            Me(Me.tableGDFE_LMC.NT2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNT3Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.NT3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNT3Null()
            Me(Me.tableGDFE_LMC.NT3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNT4Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.NT4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNT4Null()
            Me(Me.tableGDFE_LMC.NT4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNT5Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.NT5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNT5Null()
            Me(Me.tableGDFE_LMC.NT5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNT6Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.NT6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNT6Null()
            Me(Me.tableGDFE_LMC.NT6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNF1Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.NF1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNF1Null()
            Me(Me.tableGDFE_LMC.NF1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNF2Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.NF2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNF2Null()
            Me(Me.tableGDFE_LMC.NF2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNF3Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.NF3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNF3Null()
            Me(Me.tableGDFE_LMC.NF3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNF4Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.NF4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNF4Null()
            Me(Me.tableGDFE_LMC.NF4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNF5Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.NF5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNF5Null()
            Me(Me.tableGDFE_LMC.NF5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNF6Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.NF6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNF6Null()
            Me(Me.tableGDFE_LMC.NF6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANF1Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.DATANF1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANF1Null()
            Me(Me.tableGDFE_LMC.DATANF1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANF2Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.DATANF2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANF2Null()
            Me(Me.tableGDFE_LMC.DATANF2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANF3Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.DATANF3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANF3Null()
            Me(Me.tableGDFE_LMC.DATANF3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANF4Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.DATANF4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANF4Null()
            Me(Me.tableGDFE_LMC.DATANF4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANF5Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.DATANF5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANF5Null()
            Me(Me.tableGDFE_LMC.DATANF5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANF6Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.DATANF6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANF6Null()
            Me(Me.tableGDFE_LMC.DATANF6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTANQUEDESCARGA1Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.TANQUEDESCARGA1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTANQUEDESCARGA1Null()
            Me(Me.tableGDFE_LMC.TANQUEDESCARGA1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTANQUEDESCARGA2Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.TANQUEDESCARGA2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTANQUEDESCARGA2Null()
            Me(Me.tableGDFE_LMC.TANQUEDESCARGA2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTANQUEDESCARGA3Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.TANQUEDESCARGA3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTANQUEDESCARGA3Null()
            Me(Me.tableGDFE_LMC.TANQUEDESCARGA3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTANQUEDESCARGA4Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.TANQUEDESCARGA4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTANQUEDESCARGA4Null()
            Me(Me.tableGDFE_LMC.TANQUEDESCARGA4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTANQUEDESCARGA5Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.TANQUEDESCARGA5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTANQUEDESCARGA5Null()
            Me(Me.tableGDFE_LMC.TANQUEDESCARGA5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTANQUEDESCARGA6Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.TANQUEDESCARGA6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTANQUEDESCARGA6Null()
            Me(Me.tableGDFE_LMC.TANQUEDESCARGA6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVOLUME1Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VOLUME1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVOLUME1Null()
            Me(Me.tableGDFE_LMC.VOLUME1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVOLUME2Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VOLUME2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVOLUME2Null()
            Me(Me.tableGDFE_LMC.VOLUME2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVOLUME3Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VOLUME3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVOLUME3Null()
            Me(Me.tableGDFE_LMC.VOLUME3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVOLUME4Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VOLUME4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVOLUME4Null()
            Me(Me.tableGDFE_LMC.VOLUME4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVOLUME5Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VOLUME5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVOLUME5Null()
            Me(Me.tableGDFE_LMC.VOLUME5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVOLUME6Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VOLUME6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVOLUME6Null()
            Me(Me.tableGDFE_LMC.VOLUME6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDASDIANull() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VENDASDIAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDASDIANull()
            Me(Me.tableGDFE_LMC.VENDASDIAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVALORVENDADIANull() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VALORVENDADIAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVALORVENDADIANull()
            Me(Me.tableGDFE_LMC.VALORVENDADIAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVALORVENDAMESNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VALORVENDAMESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVALORVENDAMESNull()
            Me(Me.tableGDFE_LMC.VALORVENDAMESColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALRECEBIDONull() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.TOTALRECEBIDOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALRECEBIDONull()
            Me(Me.tableGDFE_LMC.TOTALRECEBIDOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVOLUMEDISPONIVELNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.VOLUMEDISPONIVELColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVOLUMEDISPONIVELNull()
            Me(Me.tableGDFE_LMC.VOLUMEDISPONIVELColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsESTOQUEESCRITURALNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ESTOQUEESCRITURALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetESTOQUEESCRITURALNull()
            Me(Me.tableGDFE_LMC.ESTOQUEESCRITURALColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPERDASSOBRASNull() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.PERDASSOBRASColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPERDASSOBRASNull()
            Me(Me.tableGDFE_LMC.PERDASSOBRASColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFINALTANQUE1Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FINALTANQUE1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFINALTANQUE1Null()
            Me(Me.tableGDFE_LMC.FINALTANQUE1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFINALTANQUE2Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FINALTANQUE2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFINALTANQUE2Null()
            Me(Me.tableGDFE_LMC.FINALTANQUE2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFINALTANQUE3Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FINALTANQUE3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFINALTANQUE3Null()
            Me(Me.tableGDFE_LMC.FINALTANQUE3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFINALTANQUE4Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FINALTANQUE4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFINALTANQUE4Null()
            Me(Me.tableGDFE_LMC.FINALTANQUE4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFINALTANQUE5Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FINALTANQUE5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFINALTANQUE5Null()
            Me(Me.tableGDFE_LMC.FINALTANQUE5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFINALTANQUE6Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.FINALTANQUE6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFINALTANQUE6Null()
            Me(Me.tableGDFE_LMC.FINALTANQUE6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOBSERVACAONull() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.OBSERVACAOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOBSERVACAONull()
            Me(Me.tableGDFE_LMC.OBSERVACAOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTANQUE1Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.TANQUE1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTANQUE1Null()
            Me(Me.tableGDFE_LMC.TANQUE1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTANQUE2Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.TANQUE2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTANQUE2Null()
            Me(Me.tableGDFE_LMC.TANQUE2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTANQUE3Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.TANQUE3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTANQUE3Null()
            Me(Me.tableGDFE_LMC.TANQUE3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTANQUE4Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.TANQUE4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTANQUE4Null()
            Me(Me.tableGDFE_LMC.TANQUE4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTANQUE5Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.TANQUE5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTANQUE5Null()
            Me(Me.tableGDFE_LMC.TANQUE5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTANQUE6Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.TANQUE6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTANQUE6Null()
            Me(Me.tableGDFE_LMC.TANQUE6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsESTOQUEABERTURANull() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ESTOQUEABERTURAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetESTOQUEABERTURANull()
            Me(Me.tableGDFE_LMC.ESTOQUEABERTURAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsESTOQUEFECHAMENTONull() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.ESTOQUEFECHAMENTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetESTOQUEFECHAMENTONull()
            Me(Me.tableGDFE_LMC.ESTOQUEFECHAMENTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT01Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.T01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT01Null()
            Me(Me.tableGDFE_LMC.T01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT02Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.T02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT02Null()
            Me(Me.tableGDFE_LMC.T02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT03Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.T03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT03Null()
            Me(Me.tableGDFE_LMC.T03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT04Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.T04Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT04Null()
            Me(Me.tableGDFE_LMC.T04Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT05Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.T05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT05Null()
            Me(Me.tableGDFE_LMC.T05Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT06Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.T06Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT06Null()
            Me(Me.tableGDFE_LMC.T06Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT07Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.T07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT07Null()
            Me(Me.tableGDFE_LMC.T07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT08Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.T08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT08Null()
            Me(Me.tableGDFE_LMC.T08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT09Null() As Boolean
            Return Me.IsNull(Me.tableGDFE_LMC.T09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT09Null()
            Me(Me.tableGDFE_LMC.T09Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
End Class

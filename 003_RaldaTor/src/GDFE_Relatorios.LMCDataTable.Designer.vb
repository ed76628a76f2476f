Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_LMCDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_LMCRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnData
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProdutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProduto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NT1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNT1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NT2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNT2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NT3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNT3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NT4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNT4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NT5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNT5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NT6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNT6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NF1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNF1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NF2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNF2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NF3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNF3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NF4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNF4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NF5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNF5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NF6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNF6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATANF1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATANF1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATANF2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATANF2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATANF3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATANF3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATANF4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATANF4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATANF5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATANF5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATANF6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATANF6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TANQUEDESCARGA1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTANQUEDESCARGA1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TANQUEDESCARGA2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTANQUEDESCARGA2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TANQUEDESCARGA3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTANQUEDESCARGA3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TANQUEDESCARGA4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTANQUEDESCARGA4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TANQUEDESCARGA5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTANQUEDESCARGA5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TANQUEDESCARGA6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTANQUEDESCARGA6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VOLUME1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVOLUME1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VOLUME2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVOLUME2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VOLUME3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVOLUME3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VOLUME4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVOLUME4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VOLUME5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVOLUME5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VOLUME6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVOLUME6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDASDIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDASDIA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VALORVENDADIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALORVENDADIA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VALORVENDAMESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALORVENDAMES
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALRECEBIDOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALRECEBIDO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VOLUMEDISPONIVELColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVOLUMEDISPONIVEL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ESTOQUEESCRITURALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnESTOQUEESCRITURAL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PERDASSOBRASColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPERDASSOBRAS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FINALTANQUE1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFINALTANQUE1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FINALTANQUE2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFINALTANQUE2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FINALTANQUE3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFINALTANQUE3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FINALTANQUE4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFINALTANQUE4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FINALTANQUE5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFINALTANQUE5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FINALTANQUE6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFINALTANQUE6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OBSERVACAOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOBSERVACAO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TANQUE1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTANQUE1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TANQUE2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTANQUE2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TANQUE3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTANQUE3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TANQUE4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTANQUE4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TANQUE5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTANQUE5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TANQUE6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTANQUE6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ESTOQUEABERTURAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnESTOQUEABERTURA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ESTOQUEFECHAMENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnESTOQUEFECHAMENTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnT01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnT02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnT03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnT04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnT05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnT06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnT07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnT08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnT09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnT10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnT11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnT12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnT13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnT14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnT15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnT16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BICO01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBICO01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BICO02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBICO02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BICO03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBICO03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BICO04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBICO04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BICO05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBICO05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BICO06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBICO06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BICO07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBICO07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BICO08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBICO08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BICO09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBICO09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BICO10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBICO10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BICO11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBICO11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BICO12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBICO12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BICO13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBICO13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BICO14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBICO14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BICO15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBICO15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BICO16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBICO16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FECHAMENTO01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHAMENTO01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FECHAMENTO02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHAMENTO02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FECHAMENTO03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHAMENTO03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FECHAMENTO04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHAMENTO04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FECHAMENTO05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHAMENTO05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FECHAMENTO06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHAMENTO06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FECHAMENTO07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHAMENTO07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FECHAMENTO08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHAMENTO08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FECHAMENTO09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHAMENTO09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FECHAMENTO10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHAMENTO10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FECHAMENTO11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHAMENTO11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FECHAMENTO12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHAMENTO12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FECHAMENTO13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHAMENTO13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FECHAMENTO14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHAMENTO14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FECHAMENTO15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHAMENTO15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FECHAMENTO16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHAMENTO16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABERTURA01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnABERTURA01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABERTURA02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnABERTURA02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABERTURA03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnABERTURA03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABERTURA04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnABERTURA04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABERTURA05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnABERTURA05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABERTURA06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnABERTURA06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABERTURA07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnABERTURA07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABERTURA08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnABERTURA08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABERTURA09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnABERTURA09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABERTURA10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnABERTURA10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABERTURA11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnABERTURA11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABERTURA12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnABERTURA12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABERTURA13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnABERTURA13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABERTURA14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnABERTURA14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABERTURA15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnABERTURA15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABERTURA16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnABERTURA16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AFERICAO01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFERICAO01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AFERICAO02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFERICAO02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AFERICAO03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFERICAO03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AFERICAO04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFERICAO04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AFERICAO05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFERICAO05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AFERICAO06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFERICAO06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AFERICAO07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFERICAO07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AFERICAO08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFERICAO08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AFERICAO09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFERICAO09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AFERICAO10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFERICAO10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AFERICAO11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFERICAO11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AFERICAO12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFERICAO12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AFERICAO13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFERICAO13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AFERICAO14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFERICAO14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AFERICAO15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFERICAO15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AFERICAO16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAFERICAO16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDAS01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDAS01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDAS02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDAS02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDAS03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDAS03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDAS04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDAS04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDAS05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDAS05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDAS06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDAS06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDAS07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDAS07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDAS08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDAS08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDAS09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDAS09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDAS10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDAS10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDAS11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDAS11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDAS12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDAS12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDAS13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDAS13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDAS14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDAS14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDAS15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDAS15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDAS16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDAS16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VALUNIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALUNI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NF7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNF7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATANF7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATANF7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TANQUEDESCARGA7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTANQUEDESCARGA7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VOLUME7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVOLUME7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NF8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNF8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATANF8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATANF8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TANQUEDESCARGA8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTANQUEDESCARGA8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VOLUME8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnVOLUME8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As GDFE_LMCRow
            Get
                Return CType(Me.Rows(index),GDFE_LMCRow)
            End Get
        End Property
        
        Public Event GDFE_LMCRowChanging As GDFE_LMCRowChangeEventHandler
        
        Public Event GDFE_LMCRowChanged As GDFE_LMCRowChangeEventHandler
        
        Public Event GDFE_LMCRowDeleting As GDFE_LMCRowChangeEventHandler
        
        Public Event GDFE_LMCRowDeleted As GDFE_LMCRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGDFE_LMCRow(ByVal row As GDFE_LMCRow)
            Me.Rows.Add(row)
        End Sub
        
    End Class
    
End Class

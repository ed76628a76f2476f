Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_LMCDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_LMCRow)
        
        Private columnFolha As Global.System.Data.DataColumn
        
        Private columnData As Global.System.Data.DataColumn

        Private columnProduto As Global.System.Data.DataColumn

        Private columnNT1 As Global.System.Data.DataColumn

        Private columnNT2 As Global.System.Data.DataColumn

        Private columnNT3 As Global.System.Data.DataColumn

        Private columnNT4 As Global.System.Data.DataColumn

        Private columnNT5 As Global.System.Data.DataColumn

        Private columnNT6 As Global.System.Data.DataColumn

        Private columnNF1 As Global.System.Data.DataColumn

        Private columnNF2 As Global.System.Data.DataColumn

        Private columnNF3 As Global.System.Data.DataColumn

        Private columnNF4 As Global.System.Data.DataColumn

        Private columnNF5 As Global.System.Data.DataColumn

        Private columnNF6 As Global.System.Data.DataColumn

        Private columnDATANF1 As Global.System.Data.DataColumn

        Private columnDATANF2 As Global.System.Data.DataColumn

        Private columnDATANF3 As Global.System.Data.DataColumn

        Private columnDATANF4 As Global.System.Data.DataColumn

        Private columnDATANF5 As Global.System.Data.DataColumn

        Private columnDATANF6 As Global.System.Data.DataColumn

        Private columnTANQUEDESCARGA1 As Global.System.Data.DataColumn

        Private columnTANQUEDESCARGA2 As Global.System.Data.DataColumn

        Private columnTANQUEDESCARGA3 As Global.System.Data.DataColumn

        Private columnTANQUEDESCARGA4 As Global.System.Data.DataColumn

        Private columnTANQUEDESCARGA5 As Global.System.Data.DataColumn

        Private columnTANQUEDESCARGA6 As Global.System.Data.DataColumn

        Private columnVOLUME1 As Global.System.Data.DataColumn

        Private columnVOLUME2 As Global.System.Data.DataColumn

        Private columnVOLUME3 As Global.System.Data.DataColumn

        Private columnVOLUME4 As Global.System.Data.DataColumn

        Private columnVOLUME5 As Global.System.Data.DataColumn

        Private columnVOLUME6 As Global.System.Data.DataColumn

        Private columnVENDASDIA As Global.System.Data.DataColumn

        Private columnVALORVENDADIA As Global.System.Data.DataColumn

        Private columnVALORVENDAMES As Global.System.Data.DataColumn

        Private columnTOTALRECEBIDO As Global.System.Data.DataColumn

        Private columnVOLUMEDISPONIVEL As Global.System.Data.DataColumn

        Private columnESTOQUEESCRITURAL As Global.System.Data.DataColumn

        Private columnPERDASSOBRAS As Global.System.Data.DataColumn

        Private columnFINALTANQUE1 As Global.System.Data.DataColumn

        Private columnFINALTANQUE2 As Global.System.Data.DataColumn

        Private columnFINALTANQUE3 As Global.System.Data.DataColumn

        Private columnFINALTANQUE4 As Global.System.Data.DataColumn

        Private columnFINALTANQUE5 As Global.System.Data.DataColumn

        Private columnFINALTANQUE6 As Global.System.Data.DataColumn

        Private columnOBSERVACAO As Global.System.Data.DataColumn

        Private columnTANQUE1 As Global.System.Data.DataColumn

        Private columnTANQUE2 As Global.System.Data.DataColumn

        Private columnTANQUE3 As Global.System.Data.DataColumn

        Private columnTANQUE4 As Global.System.Data.DataColumn

        Private columnTANQUE5 As Global.System.Data.DataColumn

        Private columnTANQUE6 As Global.System.Data.DataColumn

        Private columnESTOQUEABERTURA As Global.System.Data.DataColumn

        Private columnESTOQUEFECHAMENTO As Global.System.Data.DataColumn

        Private columnT01 As Global.System.Data.DataColumn

        Private columnT02 As Global.System.Data.DataColumn

        Private columnT03 As Global.System.Data.DataColumn

        Private columnT04 As Global.System.Data.DataColumn

        Private columnT05 As Global.System.Data.DataColumn

        Private columnT06 As Global.System.Data.DataColumn

        Private columnT07 As Global.System.Data.DataColumn

        Private columnT08 As Global.System.Data.DataColumn

        Private columnT09 As Global.System.Data.DataColumn

        Private columnT10 As Global.System.Data.DataColumn

        Private columnT11 As Global.System.Data.DataColumn

        Private columnT12 As Global.System.Data.DataColumn

        Private columnT13 As Global.System.Data.DataColumn

        Private columnT14 As Global.System.Data.DataColumn

        Private columnT15 As Global.System.Data.DataColumn

        Private columnT16 As Global.System.Data.DataColumn

        Private columnBICO01 As Global.System.Data.DataColumn

        Private columnBICO02 As Global.System.Data.DataColumn

        Private columnBICO03 As Global.System.Data.DataColumn

        Private columnBICO04 As Global.System.Data.DataColumn

        Private columnBICO05 As Global.System.Data.DataColumn

        Private columnBICO06 As Global.System.Data.DataColumn

        Private columnBICO07 As Global.System.Data.DataColumn

        Private columnBICO08 As Global.System.Data.DataColumn

        Private columnBICO09 As Global.System.Data.DataColumn

        Private columnBICO10 As Global.System.Data.DataColumn

        Private columnBICO11 As Global.System.Data.DataColumn

        Private columnBICO12 As Global.System.Data.DataColumn

        Private columnBICO13 As Global.System.Data.DataColumn

        Private columnBICO14 As Global.System.Data.DataColumn

        Private columnBICO15 As Global.System.Data.DataColumn

        Private columnBICO16 As Global.System.Data.DataColumn

        Private columnFECHAMENTO01 As Global.System.Data.DataColumn

        Private columnFECHAMENTO02 As Global.System.Data.DataColumn

        Private columnFECHAMENTO03 As Global.System.Data.DataColumn

        Private columnFECHAMENTO04 As Global.System.Data.DataColumn

        Private columnFECHAMENTO05 As Global.System.Data.DataColumn

        Private columnFECHAMENTO06 As Global.System.Data.DataColumn

        Private columnFECHAMENTO07 As Global.System.Data.DataColumn

        Private columnFECHAMENTO08 As Global.System.Data.DataColumn

        Private columnFECHAMENTO09 As Global.System.Data.DataColumn

        Private columnFECHAMENTO10 As Global.System.Data.DataColumn

        Private columnFECHAMENTO11 As Global.System.Data.DataColumn

        Private columnFECHAMENTO12 As Global.System.Data.DataColumn

        Private columnFECHAMENTO13 As Global.System.Data.DataColumn

        Private columnFECHAMENTO14 As Global.System.Data.DataColumn

        Private columnFECHAMENTO15 As Global.System.Data.DataColumn

        Private columnFECHAMENTO16 As Global.System.Data.DataColumn

        Private columnABERTURA01 As Global.System.Data.DataColumn

        Private columnABERTURA02 As Global.System.Data.DataColumn

        Private columnABERTURA03 As Global.System.Data.DataColumn

        Private columnABERTURA04 As Global.System.Data.DataColumn

        Private columnABERTURA05 As Global.System.Data.DataColumn

        Private columnABERTURA06 As Global.System.Data.DataColumn

        Private columnABERTURA07 As Global.System.Data.DataColumn

        Private columnABERTURA08 As Global.System.Data.DataColumn

        Private columnABERTURA09 As Global.System.Data.DataColumn

        Private columnABERTURA10 As Global.System.Data.DataColumn

        Private columnABERTURA11 As Global.System.Data.DataColumn

        Private columnABERTURA12 As Global.System.Data.DataColumn

        Private columnABERTURA13 As Global.System.Data.DataColumn

        Private columnABERTURA14 As Global.System.Data.DataColumn

        Private columnABERTURA15 As Global.System.Data.DataColumn

        Private columnABERTURA16 As Global.System.Data.DataColumn

        Private columnAFERICAO01 As Global.System.Data.DataColumn

        Private columnAFERICAO02 As Global.System.Data.DataColumn

        Private columnAFERICAO03 As Global.System.Data.DataColumn

        Private columnAFERICAO04 As Global.System.Data.DataColumn

        Private columnAFERICAO05 As Global.System.Data.DataColumn

        Private columnAFERICAO06 As Global.System.Data.DataColumn

        Private columnAFERICAO07 As Global.System.Data.DataColumn

        Private columnAFERICAO08 As Global.System.Data.DataColumn

        Private columnAFERICAO09 As Global.System.Data.DataColumn

        Private columnAFERICAO10 As Global.System.Data.DataColumn

        Private columnAFERICAO11 As Global.System.Data.DataColumn

        Private columnAFERICAO12 As Global.System.Data.DataColumn

        Private columnAFERICAO13 As Global.System.Data.DataColumn

        Private columnAFERICAO14 As Global.System.Data.DataColumn

        Private columnAFERICAO15 As Global.System.Data.DataColumn

        Private columnAFERICAO16 As Global.System.Data.DataColumn

        Private columnVENDAS01 As Global.System.Data.DataColumn

        Private columnVENDAS02 As Global.System.Data.DataColumn

        Private columnVENDAS03 As Global.System.Data.DataColumn

        Private columnVENDAS04 As Global.System.Data.DataColumn

        Private columnVENDAS05 As Global.System.Data.DataColumn

        Private columnVENDAS06 As Global.System.Data.DataColumn

        Private columnVENDAS07 As Global.System.Data.DataColumn

        Private columnVENDAS08 As Global.System.Data.DataColumn

        Private columnVENDAS09 As Global.System.Data.DataColumn

        Private columnVENDAS10 As Global.System.Data.DataColumn

        Private columnVENDAS11 As Global.System.Data.DataColumn

        Private columnVENDAS12 As Global.System.Data.DataColumn

        Private columnVENDAS13 As Global.System.Data.DataColumn

        Private columnVENDAS14 As Global.System.Data.DataColumn

        Private columnVENDAS15 As Global.System.Data.DataColumn

        Private columnVENDAS16 As Global.System.Data.DataColumn

        Private columnVALUNI As Global.System.Data.DataColumn

        Private columnNF7 As Global.System.Data.DataColumn

        Private columnDATANF7 As Global.System.Data.DataColumn

        Private columnTANQUEDESCARGA7 As Global.System.Data.DataColumn

        Private columnVOLUME7 As Global.System.Data.DataColumn

        Private columnNF8 As Global.System.Data.DataColumn

        Private columnDATANF8 As Global.System.Data.DataColumn

        Private columnTANQUEDESCARGA8 As Global.System.Data.DataColumn

        Private columnVOLUME8 As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddGDFE_LMCRow(ByVal Folha As String, ByVal Data As String, ByVal Produto As String, ByVal NT1 As String, ByVal NT2 As String, ByVal NT3 As String, ByVal NT4 As String, ByVal NT5 As String, ByVal NT6 As String, ByVal NF1 As String, ByVal NF2 As String, ByVal NF3 As String, ByVal NF4 As String, ByVal NF5 As String, ByVal NF6 As String, ByVal DATANF1 As String, ByVal DATANF2 As String, ByVal DATANF3 As String, ByVal DATANF4 As String, ByVal DATANF5 As String, ByVal DATANF6 As String, ByVal TANQUEDESCARGA1 As String, ByVal TANQUEDESCARGA2 As String, ByVal TANQUEDESCARGA3 As String, ByVal TANQUEDESCARGA4 As String, ByVal TANQUEDESCARGA5 As String, ByVal TANQUEDESCARGA6 As String, ByVal VOLUME1 As String, ByVal VOLUME2 As String, ByVal VOLUME3 As String, ByVal VOLUME4 As String, ByVal VOLUME5 As String, ByVal VOLUME6 As String, ByVal VENDASDIA As String, ByVal VALORVENDADIA As String, ByVal VALORVENDAMES As String, ByVal TOTALRECEBIDO As String, ByVal VOLUMEDISPONIVEL As String, ByVal ESTOQUEESCRITURAL As String, ByVal PERDASSOBRAS As String, ByVal FINALTANQUE1 As String, ByVal FINALTANQUE2 As String, ByVal FINALTANQUE3 As String, ByVal FINALTANQUE4 As String, ByVal FINALTANQUE5 As String, ByVal FINALTANQUE6 As String, ByVal OBSERVACAO As String, ByVal TANQUE1 As String, ByVal TANQUE2 As String, ByVal TANQUE3 As String, ByVal TANQUE4 As String, ByVal TANQUE5 As String, ByVal TANQUE6 As String, ByVal ESTOQUEABERTURA As String, ByVal ESTOQUEFECHAMENTO As String, ByVal T01 As String, ByVal T02 As String, ByVal T03 As String, ByVal T04 As String, ByVal T05 As String, ByVal T06 As String, ByVal T07 As String, ByVal T08 As String, ByVal T09 As String, ByVal T10 As String, ByVal T11 As String, ByVal T12 As String, ByVal T13 As String, ByVal T14 As String, ByVal T15 As String, ByVal T16 As String, ByVal BICO01 As String, ByVal BICO02 As String, ByVal BICO03 As String, ByVal BICO04 As String, ByVal BICO05 As String, ByVal BICO06 As String, ByVal BICO07 As String, ByVal BICO08 As String, ByVal BICO09 As String, ByVal BICO10 As String, ByVal BICO11 As String, ByVal BICO12 As String, ByVal BICO13 As String, ByVal BICO14 As String, ByVal BICO15 As String, ByVal BICO16 As String, ByVal FECHAMENTO01 As String, ByVal FECHAMENTO02 As String, ByVal FECHAMENTO03 As String, ByVal FECHAMENTO04 As String, ByVal FECHAMENTO05 As String, ByVal FECHAMENTO06 As String, ByVal FECHAMENTO07 As String, ByVal FECHAMENTO08 As String, ByVal FECHAMENTO09 As String, ByVal FECHAMENTO10 As String, ByVal FECHAMENTO11 As String, ByVal FECHAMENTO12 As String, ByVal FECHAMENTO13 As String, ByVal FECHAMENTO14 As String, ByVal FECHAMENTO15 As String, ByVal FECHAMENTO16 As String, ByVal ABERTURA01 As String, ByVal ABERTURA02 As String, ByVal ABERTURA03 As String, ByVal ABERTURA04 As String, ByVal ABERTURA05 As String, ByVal ABERTURA06 As String, ByVal ABERTURA07 As String, ByVal ABERTURA08 As String, ByVal ABERTURA09 As String, ByVal ABERTURA10 As String, ByVal ABERTURA11 As String, ByVal ABERTURA12 As String, ByVal ABERTURA13 As String, ByVal ABERTURA14 As String, ByVal ABERTURA15 As String, ByVal ABERTURA16 As String, ByVal AFERICAO01 As String, ByVal AFERICAO02 As String, ByVal AFERICAO03 As String, ByVal AFERICAO04 As String, ByVal AFERICAO05 As String, ByVal AFERICAO06 As String, ByVal AFERICAO07 As String, ByVal AFERICAO08 As String, ByVal AFERICAO09 As String, ByVal AFERICAO10 As String, ByVal AFERICAO11 As String, ByVal AFERICAO12 As String, ByVal AFERICAO13 As String, ByVal AFERICAO14 As String, ByVal AFERICAO15 As String, ByVal AFERICAO16 As String, ByVal VENDAS01 As String, ByVal VENDAS02 As String, ByVal VENDAS03 As String, ByVal VENDAS04 As String, ByVal VENDAS05 As String, ByVal VENDAS06 As String, ByVal VENDAS07 As String, ByVal VENDAS08 As String, ByVal VENDAS09 As String, ByVal VENDAS10 As String, ByVal VENDAS11 As String, ByVal VENDAS12 As String, ByVal VENDAS13 As String, ByVal VENDAS14 As String, ByVal VENDAS15 As String, ByVal VENDAS16 As String, ByVal VALUNI As String, ByVal NF7 As String, ByVal DATANF7 As String, ByVal TANQUEDESCARGA7 As String, ByVal VOLUME7 As String, ByVal NF8 As String, ByVal DATANF8 As String, ByVal TANQUEDESCARGA8 As String, ByVal VOLUME8 As String) As GDFE_LMCRow
            Dim rowGDFE_LMCRow As GDFE_LMCRow = CType(Me.NewRow, GDFE_LMCRow)
            Dim columnValuesArray() As Object = New Object() {Folha, Data, Produto, NT1, NT2, NT3, NT4, NT5, NT6, NF1, NF2, NF3, NF4, NF5, NF6, DATANF1, DATANF2, DATANF3, DATANF4, DATANF5, DATANF6, TANQUEDESCARGA1, TANQUEDESCARGA2, TANQUEDESCARGA3, TANQUEDESCARGA4, TANQUEDESCARGA5, TANQUEDESCARGA6, VOLUME1, VOLUME2, VOLUME3, VOLUME4, VOLUME5, VOLUME6, VENDASDIA, VALORVENDADIA, VALORVENDAMES, TOTALRECEBIDO, VOLUMEDISPONIVEL, ESTOQUEESCRITURAL, PERDASSOBRAS, FINALTANQUE1, FINALTANQUE2, FINALTANQUE3, FINALTANQUE4, FINALTANQUE5, FINALTANQUE6, OBSERVACAO, TANQUE1, TANQUE2, TANQUE3, TANQUE4, TANQUE5, TANQUE6, ESTOQUEABERTURA, ESTOQUEFECHAMENTO, T01, T02, T03, T04, T05, T06, T07, T08, T09, T10, T11, T12, T13, T14, T15, T16, BICO01, BICO02, BICO03, BICO04, BICO05, BICO06, BICO07, BICO08, BICO09, BICO10, BICO11, BICO12, BICO13, BICO14, BICO15, BICO16, FECHAMENTO01, FECHAMENTO02, FECHAMENTO03, FECHAMENTO04, FECHAMENTO05, FECHAMENTO06, FECHAMENTO07, FECHAMENTO08, FECHAMENTO09, FECHAMENTO10, FECHAMENTO11, FECHAMENTO12, FECHAMENTO13, FECHAMENTO14, FECHAMENTO15, FECHAMENTO16, ABERTURA01, ABERTURA02, ABERTURA03, ABERTURA04, ABERTURA05, ABERTURA06, ABERTURA07, ABERTURA08, ABERTURA09, ABERTURA10, ABERTURA11, ABERTURA12, ABERTURA13, ABERTURA14, ABERTURA15, ABERTURA16, AFERICAO01, AFERICAO02, AFERICAO03, AFERICAO04, AFERICAO05, AFERICAO06, AFERICAO07, AFERICAO08, AFERICAO09, AFERICAO10, AFERICAO11, AFERICAO12, AFERICAO13, AFERICAO14, AFERICAO15, AFERICAO16, VENDAS01, VENDAS02, VENDAS03, VENDAS04, VENDAS05, VENDAS06, VENDAS07, VENDAS08, VENDAS09, VENDAS10, VENDAS11, VENDAS12, VENDAS13, VENDAS14, VENDAS15, VENDAS16, VALUNI, NF7, DATANF7, TANQUEDESCARGA7, VOLUME7, NF8, DATANF8, TANQUEDESCARGA8, VOLUME8}
            rowGDFE_LMCRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGDFE_LMCRow)
            Return rowGDFE_LMCRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GDFE_LMCDataTable = CType(MyBase.Clone, GDFE_LMCDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GDFE_LMCDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnFolha = MyBase.Columns("Folha")
            Me.columnData = MyBase.Columns("Data")
            Me.columnProduto = MyBase.Columns("Produto")
            Me.columnNT1 = MyBase.Columns("NT1")
            Me.columnNT2 = MyBase.Columns("NT2")
            Me.columnNT3 = MyBase.Columns("NT3")
            Me.columnNT4 = MyBase.Columns("NT4")
            Me.columnNT5 = MyBase.Columns("NT5")
            Me.columnNT6 = MyBase.Columns("NT6")
            Me.columnNF1 = MyBase.Columns("NF1")
            Me.columnNF2 = MyBase.Columns("NF2")
            Me.columnNF3 = MyBase.Columns("NF3")
            Me.columnNF4 = MyBase.Columns("NF4")
            Me.columnNF5 = MyBase.Columns("NF5")
            Me.columnNF6 = MyBase.Columns("NF6")
            Me.columnDATANF1 = MyBase.Columns("DATANF1")
            Me.columnDATANF2 = MyBase.Columns("DATANF2")
            Me.columnDATANF3 = MyBase.Columns("DATANF3")
            Me.columnDATANF4 = MyBase.Columns("DATANF4")
            Me.columnDATANF5 = MyBase.Columns("DATANF5")
            Me.columnDATANF6 = MyBase.Columns("DATANF6")
            Me.columnTANQUEDESCARGA1 = MyBase.Columns("TANQUEDESCARGA1")
            Me.columnTANQUEDESCARGA2 = MyBase.Columns("TANQUEDESCARGA2")
            Me.columnTANQUEDESCARGA3 = MyBase.Columns("TANQUEDESCARGA3")
            Me.columnTANQUEDESCARGA4 = MyBase.Columns("TANQUEDESCARGA4")
            Me.columnTANQUEDESCARGA5 = MyBase.Columns("TANQUEDESCARGA5")
            Me.columnTANQUEDESCARGA6 = MyBase.Columns("TANQUEDESCARGA6")
            Me.columnVOLUME1 = MyBase.Columns("VOLUME1")
            Me.columnVOLUME2 = MyBase.Columns("VOLUME2")
            Me.columnVOLUME3 = MyBase.Columns("VOLUME3")
            Me.columnVOLUME4 = MyBase.Columns("VOLUME4")
            Me.columnVOLUME5 = MyBase.Columns("VOLUME5")
            Me.columnVOLUME6 = MyBase.Columns("VOLUME6")
            Me.columnVENDASDIA = MyBase.Columns("VENDASDIA")
            Me.columnVALORVENDADIA = MyBase.Columns("VALORVENDADIA")
            Me.columnVALORVENDAMES = MyBase.Columns("VALORVENDAMES")
            Me.columnTOTALRECEBIDO = MyBase.Columns("TOTALRECEBIDO")
            Me.columnVOLUMEDISPONIVEL = MyBase.Columns("VOLUMEDISPONIVEL")
            Me.columnESTOQUEESCRITURAL = MyBase.Columns("ESTOQUEESCRITURAL")
            Me.columnPERDASSOBRAS = MyBase.Columns("PERDASSOBRAS")
            Me.columnFINALTANQUE1 = MyBase.Columns("FINALTANQUE1")
            Me.columnFINALTANQUE2 = MyBase.Columns("FINALTANQUE2")
            Me.columnFINALTANQUE3 = MyBase.Columns("FINALTANQUE3")
            Me.columnFINALTANQUE4 = MyBase.Columns("FINALTANQUE4")
            Me.columnFINALTANQUE5 = MyBase.Columns("FINALTANQUE5")
            Me.columnFINALTANQUE6 = MyBase.Columns("FINALTANQUE6")
            Me.columnOBSERVACAO = MyBase.Columns("OBSERVACAO")
            Me.columnTANQUE1 = MyBase.Columns("TANQUE1")
            Me.columnTANQUE2 = MyBase.Columns("TANQUE2")
            Me.columnTANQUE3 = MyBase.Columns("TANQUE3")
            Me.columnTANQUE4 = MyBase.Columns("TANQUE4")
            Me.columnTANQUE5 = MyBase.Columns("TANQUE5")
            Me.columnTANQUE6 = MyBase.Columns("TANQUE6")
            Me.columnESTOQUEABERTURA = MyBase.Columns("ESTOQUEABERTURA")
            Me.columnESTOQUEFECHAMENTO = MyBase.Columns("ESTOQUEFECHAMENTO")
            Me.columnT01 = MyBase.Columns("T01")
            Me.columnT02 = MyBase.Columns("T02")
            Me.columnT03 = MyBase.Columns("T03")
            Me.columnT04 = MyBase.Columns("T04")
            Me.columnT05 = MyBase.Columns("T05")
            Me.columnT06 = MyBase.Columns("T06")
            Me.columnT07 = MyBase.Columns("T07")
            Me.columnT08 = MyBase.Columns("T08")
            Me.columnT09 = MyBase.Columns("T09")
            Me.columnT10 = MyBase.Columns("T10")
            Me.columnT11 = MyBase.Columns("T11")
            Me.columnT12 = MyBase.Columns("T12")
            Me.columnT13 = MyBase.Columns("T13")
            Me.columnT14 = MyBase.Columns("T14")
            Me.columnT15 = MyBase.Columns("T15")
            Me.columnT16 = MyBase.Columns("T16")
            Me.columnBICO01 = MyBase.Columns("BICO01")
            Me.columnBICO02 = MyBase.Columns("BICO02")
            Me.columnBICO03 = MyBase.Columns("BICO03")
            Me.columnBICO04 = MyBase.Columns("BICO04")
            Me.columnBICO05 = MyBase.Columns("BICO05")
            Me.columnBICO06 = MyBase.Columns("BICO06")
            Me.columnBICO07 = MyBase.Columns("BICO07")
            Me.columnBICO08 = MyBase.Columns("BICO08")
            Me.columnBICO09 = MyBase.Columns("BICO09")
            Me.columnBICO10 = MyBase.Columns("BICO10")
            Me.columnBICO11 = MyBase.Columns("BICO11")
            Me.columnBICO12 = MyBase.Columns("BICO12")
            Me.columnBICO13 = MyBase.Columns("BICO13")
            Me.columnBICO14 = MyBase.Columns("BICO14")
            Me.columnBICO15 = MyBase.Columns("BICO15")
            Me.columnBICO16 = MyBase.Columns("BICO16")
            Me.columnFECHAMENTO01 = MyBase.Columns("FECHAMENTO01")
            Me.columnFECHAMENTO02 = MyBase.Columns("FECHAMENTO02")
            Me.columnFECHAMENTO03 = MyBase.Columns("FECHAMENTO03")
            Me.columnFECHAMENTO04 = MyBase.Columns("FECHAMENTO04")
            Me.columnFECHAMENTO05 = MyBase.Columns("FECHAMENTO05")
            Me.columnFECHAMENTO06 = MyBase.Columns("FECHAMENTO06")
            Me.columnFECHAMENTO07 = MyBase.Columns("FECHAMENTO07")
            Me.columnFECHAMENTO08 = MyBase.Columns("FECHAMENTO08")
            Me.columnFECHAMENTO09 = MyBase.Columns("FECHAMENTO09")
            Me.columnFECHAMENTO10 = MyBase.Columns("FECHAMENTO10")
            Me.columnFECHAMENTO11 = MyBase.Columns("FECHAMENTO11")
            Me.columnFECHAMENTO12 = MyBase.Columns("FECHAMENTO12")
            Me.columnFECHAMENTO13 = MyBase.Columns("FECHAMENTO13")
            Me.columnFECHAMENTO14 = MyBase.Columns("FECHAMENTO14")
            Me.columnFECHAMENTO15 = MyBase.Columns("FECHAMENTO15")
            Me.columnFECHAMENTO16 = MyBase.Columns("FECHAMENTO16")
            Me.columnABERTURA01 = MyBase.Columns("ABERTURA01")
            Me.columnABERTURA02 = MyBase.Columns("ABERTURA02")
            Me.columnABERTURA03 = MyBase.Columns("ABERTURA03")
            Me.columnABERTURA04 = MyBase.Columns("ABERTURA04")
            Me.columnABERTURA05 = MyBase.Columns("ABERTURA05")
            Me.columnABERTURA06 = MyBase.Columns("ABERTURA06")
            Me.columnABERTURA07 = MyBase.Columns("ABERTURA07")
            Me.columnABERTURA08 = MyBase.Columns("ABERTURA08")
            Me.columnABERTURA09 = MyBase.Columns("ABERTURA09")
            Me.columnABERTURA10 = MyBase.Columns("ABERTURA10")
            Me.columnABERTURA11 = MyBase.Columns("ABERTURA11")
            Me.columnABERTURA12 = MyBase.Columns("ABERTURA12")
            Me.columnABERTURA13 = MyBase.Columns("ABERTURA13")
            Me.columnABERTURA14 = MyBase.Columns("ABERTURA14")
            Me.columnABERTURA15 = MyBase.Columns("ABERTURA15")
            Me.columnABERTURA16 = MyBase.Columns("ABERTURA16")
            Me.columnAFERICAO01 = MyBase.Columns("AFERICAO01")
            Me.columnAFERICAO02 = MyBase.Columns("AFERICAO02")
            Me.columnAFERICAO03 = MyBase.Columns("AFERICAO03")
            Me.columnAFERICAO04 = MyBase.Columns("AFERICAO04")
            Me.columnAFERICAO05 = MyBase.Columns("AFERICAO05")
            Me.columnAFERICAO06 = MyBase.Columns("AFERICAO06")
            Me.columnAFERICAO07 = MyBase.Columns("AFERICAO07")
            Me.columnAFERICAO08 = MyBase.Columns("AFERICAO08")
            Me.columnAFERICAO09 = MyBase.Columns("AFERICAO09")
            Me.columnAFERICAO10 = MyBase.Columns("AFERICAO10")
            Me.columnAFERICAO11 = MyBase.Columns("AFERICAO11")
            Me.columnAFERICAO12 = MyBase.Columns("AFERICAO12")
            Me.columnAFERICAO13 = MyBase.Columns("AFERICAO13")
            Me.columnAFERICAO14 = MyBase.Columns("AFERICAO14")
            Me.columnAFERICAO15 = MyBase.Columns("AFERICAO15")
            Me.columnAFERICAO16 = MyBase.Columns("AFERICAO16")
            Me.columnVENDAS01 = MyBase.Columns("VENDAS01")
            Me.columnVENDAS02 = MyBase.Columns("VENDAS02")
            Me.columnVENDAS03 = MyBase.Columns("VENDAS03")
            Me.columnVENDAS04 = MyBase.Columns("VENDAS04")
            Me.columnVENDAS05 = MyBase.Columns("VENDAS05")
            Me.columnVENDAS06 = MyBase.Columns("VENDAS06")
            Me.columnVENDAS07 = MyBase.Columns("VENDAS07")
            Me.columnVENDAS08 = MyBase.Columns("VENDAS08")
            Me.columnVENDAS09 = MyBase.Columns("VENDAS09")
            Me.columnVENDAS10 = MyBase.Columns("VENDAS10")
            Me.columnVENDAS11 = MyBase.Columns("VENDAS11")
            Me.columnVENDAS12 = MyBase.Columns("VENDAS12")
            Me.columnVENDAS13 = MyBase.Columns("VENDAS13")
            Me.columnVENDAS14 = MyBase.Columns("VENDAS14")
            Me.columnVENDAS15 = MyBase.Columns("VENDAS15")
            Me.columnVENDAS16 = MyBase.Columns("VENDAS16")
            Me.columnVALUNI = MyBase.Columns("VALUNI")
            Me.columnNF7 = MyBase.Columns("NF7")
            Me.columnDATANF7 = MyBase.Columns("DATANF7")
            Me.columnTANQUEDESCARGA7 = MyBase.Columns("TANQUEDESCARGA7")
            Me.columnVOLUME7 = MyBase.Columns("VOLUME7")
            Me.columnNF8 = MyBase.Columns("NF8")
            Me.columnDATANF8 = MyBase.Columns("DATANF8")
            Me.columnTANQUEDESCARGA8 = MyBase.Columns("TANQUEDESCARGA8")
            Me.columnVOLUME8 = MyBase.Columns("VOLUME8")
        End Sub
        
    End Class
    
End Class

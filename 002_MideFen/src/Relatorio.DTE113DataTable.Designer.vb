Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DTE113DataTable
        Inherits Global.System.Data.TypedTableBase(Of DTE113Row)
        
        Private columnCOD_PART As Global.System.Data.DataColumn
        
        Private columnCOD_MOD As Global.System.Data.DataColumn
        
        Private columnSER As Global.System.Data.DataColumn
        
        Private columnSUBE113 As Global.System.Data.DataColumn
        
        Private columnNUM_DOC As Global.System.Data.DataColumn
        
        Private columnDT_DOC As Global.System.Data.DataColumn
        
        Private columnVL_AJ_ITEM As Global.System.Data.DataColumn
        
        Private columnCOD_ITEM As Global.System.Data.DataColumn
        
        Private columnNUM_ITEM As Global.System.Data.DataColumn
        
        Private columnNOM_PART As Global.System.Data.DataColumn
        
        Private columnDESCR_COMPL As Global.System.Data.DataColumn
        
        Private columnALIQ_PART As Global.System.Data.DataColumn
        
        Private columnVL_ICMS As Global.System.Data.DataColumn
        
        Private columnCST_ICMS_ As Global.System.Data.DataColumn
        
        Private columnVL_BC_ICMS_ST As Global.System.Data.DataColumn
        
        Private columnALIQ_ST As Global.System.Data.DataColumn
        
        Private columnVL_ICMS_ST As Global.System.Data.DataColumn
        
        Private columnCFOP As Global.System.Data.DataColumn
        
        Private columnVL_OPR As Global.System.Data.DataColumn
        
        Private columnCFOP_ITEM As Global.System.Data.DataColumn
        
        Private columnCOD_SIT As Global.System.Data.DataColumn
        
        Private columnDataHoraEvento As Global.System.Data.DataColumn
        
        Private columnCSTVar As Global.System.Data.DataColumn
        
        Private columnICMSAliqFinalOpeIntVar As Global.System.Data.DataColumn
        
        Private columnVL_ICMS_CalcVar As Global.System.Data.DataColumn
        
        Private columnVL_Diferenca As Global.System.Data.DataColumn
        
        Private columnDescricaoEvento As Global.System.Data.DataColumn
        
        Private columnDataInutilizacaoNFE As Global.System.Data.DataColumn
        
        Private columnVL_BC_ICMS_Calc As Global.System.Data.DataColumn
        
        Private columnCOD_AJ_APUR As Global.System.Data.DataColumn
        
        Private columnUsoItem As Global.System.Data.DataColumn
        
        Private columnVL_Creditar As Global.System.Data.DataColumn
        
        Private columnAliquotaEfetivaReducao As Global.System.Data.DataColumn
        
        Private columnAliq_ICMS_Estorno As Global.System.Data.DataColumn
        
        Private columnVL_ICMS_Estorno As Global.System.Data.DataColumn
        
        Private columnNUM_DOCReferenciado As Global.System.Data.DataColumn
        
        Private columnConvenioProtocolo As Global.System.Data.DataColumn
        
        Private columnSAIDACSTpEstorno As Global.System.Data.DataColumn
        
        Private columnICMSReducOpeInterEst As Global.System.Data.DataColumn
        
        Private columnNumeroOrdem As Global.System.Data.DataColumn
        
        Private columnAtiv39ICMS As Global.System.Data.DataColumn
        
        Private columnAcima24 As Global.System.Data.DataColumn
        
        Private columnE113 As Global.System.Data.DataColumn
        
        Private columnAliquotaSN As Global.System.Data.DataColumn
        
        Private columnCreditoSN As Global.System.Data.DataColumn
        
        Private columnDiferencaSN As Global.System.Data.DataColumn
        
        Private columnDiferencaTotal As Global.System.Data.DataColumn
        
        Private columnValorCredICMSSimplesNac As Global.System.Data.DataColumn
        
        Private columnobs1 As Global.System.Data.DataColumn
        
        Private columnobs2 As Global.System.Data.DataColumn
        
        Private columnobs3 As Global.System.Data.DataColumn
        
        Private columnobs4 As Global.System.Data.DataColumn
        
        Private columnobs5 As Global.System.Data.DataColumn
        
        Private columnosb6 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ativ39ICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAtiv39ICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Acima24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAcima24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E113Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE113
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AliquotaSNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAliquotaSN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CreditoSNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCreditoSN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DiferencaSNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDiferencaSN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DiferencaTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDiferencaTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorCredICMSSimplesNacColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorCredICMSSimplesNac
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property obs1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnobs1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property obs2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnobs2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property obs3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnobs3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property obs4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnobs4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property obs5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnobs5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property osb6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnosb6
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As DTE113Row
            Get
                Return CType(Me.Rows(index),DTE113Row)
            End Get
        End Property
        
        Public Event DTE113RowChanging As DTE113RowChangeEventHandler
        
        Public Event DTE113RowChanged As DTE113RowChangeEventHandler
        
        Public Event DTE113RowDeleting As DTE113RowChangeEventHandler
        
        Public Event DTE113RowDeleted As DTE113RowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddDTE113Row(ByVal row As DTE113Row)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddDTE113Row( _
                    ByVal COD_PART As String,  _
                    ByVal COD_MOD As String,  _
                    ByVal SER As String,  _
                    ByVal SUBE113 As String,  _
                    ByVal NUM_DOC As String,  _
                    ByVal DT_DOC As String,  _
                    ByVal VL_AJ_ITEM As Decimal,  _
                    ByVal COD_ITEM As String,  _
                    ByVal NUM_ITEM As String,  _
                    ByVal NOM_PART As String,  _
                    ByVal DESCR_COMPL As String,  _
                    ByVal ALIQ_PART As Decimal,  _
                    ByVal VL_ICMS As Decimal,  _
                    ByVal CST_ICMS_ As String,  _
                    ByVal VL_BC_ICMS_ST As Decimal,  _
                    ByVal ALIQ_ST As Decimal,  _
                    ByVal VL_ICMS_ST As Decimal,  _
                    ByVal CFOP As String,  _
                    ByVal VL_OPR As Decimal,  _
                    ByVal CFOP_ITEM As String,  _
                    ByVal COD_SIT As String,  _
                    ByVal DataHoraEvento As String,  _
                    ByVal CSTVar As String,  _
                    ByVal ICMSAliqFinalOpeIntVar As Decimal,  _
                    ByVal VL_ICMS_CalcVar As Decimal,  _
                    ByVal VL_Diferenca As Decimal,  _
                    ByVal DescricaoEvento As String,  _
                    ByVal DataInutilizacaoNFE As String,  _
                    ByVal VL_BC_ICMS_Calc As Decimal,  _
                    ByVal COD_AJ_APUR As String,  _
                    ByVal UsoItem As String,  _
                    ByVal VL_Creditar As Decimal,  _
                    ByVal AliquotaEfetivaReducao As Decimal,  _
                    ByVal Aliq_ICMS_Estorno As Decimal,  _
                    ByVal VL_ICMS_Estorno As Decimal,  _
                    ByVal NUM_DOCReferenciado As String,  _
                    ByVal ConvenioProtocolo As String,  _
                    ByVal SAIDACSTpEstorno As String,  _
                    ByVal ICMSReducOpeInterEst As Decimal,  _
                    ByVal NumeroOrdem As String,  _
                    ByVal Ativ39ICMS As String,  _
                    ByVal Acima24 As String,  _
                    ByVal E113 As String,  _
                    ByVal AliquotaSN As Decimal,  _
                    ByVal CreditoSN As String,  _
                    ByVal DiferencaSN As Decimal,  _
                    ByVal DiferencaTotal As Decimal,  _
                    ByVal ValorCredICMSSimplesNac As String,  _
                    ByVal obs1 As String,  _
                    ByVal obs2 As String,  _
                    ByVal obs3 As String,  _
                    ByVal obs4 As String,  _
                    ByVal obs5 As String,  _
                    ByVal osb6 As String) As DTE113Row
            Dim rowDTE113Row As DTE113Row = CType(Me.NewRow,DTE113Row)
            Dim columnValuesArray() As Object = New Object() {COD_PART, COD_MOD, SER, SUBE113, NUM_DOC, DT_DOC, VL_AJ_ITEM, COD_ITEM, NUM_ITEM, NOM_PART, DESCR_COMPL, ALIQ_PART, VL_ICMS, CST_ICMS_, VL_BC_ICMS_ST, ALIQ_ST, VL_ICMS_ST, CFOP, VL_OPR, CFOP_ITEM, COD_SIT, DataHoraEvento, CSTVar, ICMSAliqFinalOpeIntVar, VL_ICMS_CalcVar, VL_Diferenca, DescricaoEvento, DataInutilizacaoNFE, VL_BC_ICMS_Calc, COD_AJ_APUR, UsoItem, VL_Creditar, AliquotaEfetivaReducao, Aliq_ICMS_Estorno, VL_ICMS_Estorno, NUM_DOCReferenciado, ConvenioProtocolo, SAIDACSTpEstorno, ICMSReducOpeInterEst, NumeroOrdem, Ativ39ICMS, Acima24, E113, AliquotaSN, CreditoSN, DiferencaSN, DiferencaTotal, ValorCredICMSSimplesNac, obs1, obs2, obs3, obs4, obs5, osb6}
            rowDTE113Row.ItemArray = columnValuesArray
            Me.Rows.Add(rowDTE113Row)
            Return rowDTE113Row
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DTE113DataTable = CType(MyBase.Clone,DTE113DataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DTE113DataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCOD_PART = MyBase.Columns("COD_PART")
            Me.columnCOD_MOD = MyBase.Columns("COD_MOD")
            Me.columnSER = MyBase.Columns("SER")
            Me.columnSUBE113 = MyBase.Columns("SUBE113")
            Me.columnNUM_DOC = MyBase.Columns("NUM_DOC")
            Me.columnDT_DOC = MyBase.Columns("DT_DOC")
            Me.columnVL_AJ_ITEM = MyBase.Columns("VL_AJ_ITEM")
            Me.columnCOD_ITEM = MyBase.Columns("COD_ITEM")
            Me.columnNUM_ITEM = MyBase.Columns("NUM_ITEM")
            Me.columnNOM_PART = MyBase.Columns("NOM_PART")
            Me.columnDESCR_COMPL = MyBase.Columns("DESCR_COMPL")
            Me.columnALIQ_PART = MyBase.Columns("ALIQ_PART")
            Me.columnVL_ICMS = MyBase.Columns("VL_ICMS")
            Me.columnCST_ICMS_ = MyBase.Columns("CST_ICMS ")
            Me.columnVL_BC_ICMS_ST = MyBase.Columns("VL_BC_ICMS_ST")
            Me.columnALIQ_ST = MyBase.Columns("ALIQ_ST")
            Me.columnVL_ICMS_ST = MyBase.Columns("VL_ICMS_ST")
            Me.columnCFOP = MyBase.Columns("CFOP")
            Me.columnVL_OPR = MyBase.Columns("VL_OPR")
            Me.columnCFOP_ITEM = MyBase.Columns("CFOP_ITEM")
            Me.columnCOD_SIT = MyBase.Columns("COD_SIT")
            Me.columnDataHoraEvento = MyBase.Columns("DataHoraEvento")
            Me.columnCSTVar = MyBase.Columns("CSTVar")
            Me.columnICMSAliqFinalOpeIntVar = MyBase.Columns("ICMSAliqFinalOpeIntVar")
            Me.columnVL_ICMS_CalcVar = MyBase.Columns("VL_ICMS_CalcVar")
            Me.columnVL_Diferenca = MyBase.Columns("VL_Diferenca")
            Me.columnDescricaoEvento = MyBase.Columns("DescricaoEvento")
            Me.columnDataInutilizacaoNFE = MyBase.Columns("DataInutilizacaoNFE")
            Me.columnVL_BC_ICMS_Calc = MyBase.Columns("VL_BC_ICMS_Calc")
            Me.columnCOD_AJ_APUR = MyBase.Columns("COD_AJ_APUR")
            Me.columnUsoItem = MyBase.Columns("UsoItem")
            Me.columnVL_Creditar = MyBase.Columns("VL_Creditar")
            Me.columnAliquotaEfetivaReducao = MyBase.Columns("AliquotaEfetivaReducao")
            Me.columnAliq_ICMS_Estorno = MyBase.Columns("ALIQ_ICMS_Estorno")
            Me.columnVL_ICMS_Estorno = MyBase.Columns("VL_ICMS_Estorno")
            Me.columnNUM_DOCReferenciado = MyBase.Columns("NUM_DOCReferenciado")
            Me.columnConvenioProtocolo = MyBase.Columns("ConvenioProtocolo")
            Me.columnSAIDACSTpEstorno = MyBase.Columns("SAIDACSTpEstorno")
            Me.columnICMSReducOpeInterEst = MyBase.Columns("ICMSReducOpeInterEst")
            Me.columnNumeroOrdem = MyBase.Columns("NumeroOrdem")
            Me.columnAtiv39ICMS = MyBase.Columns("Ativ39ICMS")
            Me.columnAcima24 = MyBase.Columns("Acima24")
            Me.columnE113 = MyBase.Columns("E113")
            Me.columnAliquotaSN = MyBase.Columns("AliquotaSN")
            Me.columnCreditoSN = MyBase.Columns("CreditoSN")
            Me.columnDiferencaSN = MyBase.Columns("DiferencaSN")
            Me.columnDiferencaTotal = MyBase.Columns("DiferencaTotal")
            Me.columnValorCredICMSSimplesNac = MyBase.Columns("ValorCredICMSSimplesNac")
            Me.columnobs1 = MyBase.Columns("obs1")
            Me.columnobs2 = MyBase.Columns("obs2")
            Me.columnobs3 = MyBase.Columns("obs3")
            Me.columnobs4 = MyBase.Columns("obs4")
            Me.columnobs5 = MyBase.Columns("obs5")
            Me.columnosb6 = MyBase.Columns("osb6")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCOD_PART = New Global.System.Data.DataColumn("COD_PART", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_PART)
            Me.columnCOD_MOD = New Global.System.Data.DataColumn("COD_MOD", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_MOD)
            Me.columnSER = New Global.System.Data.DataColumn("SER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSER)
            Me.columnSUBE113 = New Global.System.Data.DataColumn("SUBE113", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUBE113)
            Me.columnNUM_DOC = New Global.System.Data.DataColumn("NUM_DOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_DOC)
            Me.columnDT_DOC = New Global.System.Data.DataColumn("DT_DOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDT_DOC)
            Me.columnVL_AJ_ITEM = New Global.System.Data.DataColumn("VL_AJ_ITEM", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_AJ_ITEM)
            Me.columnCOD_ITEM = New Global.System.Data.DataColumn("COD_ITEM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_ITEM)
            Me.columnNUM_ITEM = New Global.System.Data.DataColumn("NUM_ITEM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_ITEM)
            Me.columnNOM_PART = New Global.System.Data.DataColumn("NOM_PART", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOM_PART)
            Me.columnDESCR_COMPL = New Global.System.Data.DataColumn("DESCR_COMPL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCR_COMPL)
            Me.columnALIQ_PART = New Global.System.Data.DataColumn("ALIQ_PART", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnALIQ_PART)
            Me.columnVL_ICMS = New Global.System.Data.DataColumn("VL_ICMS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_ICMS)
            Me.columnCST_ICMS_ = New Global.System.Data.DataColumn("CST_ICMS ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCST_ICMS_)
            Me.columnVL_BC_ICMS_ST = New Global.System.Data.DataColumn("VL_BC_ICMS_ST", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_BC_ICMS_ST)
            Me.columnALIQ_ST = New Global.System.Data.DataColumn("ALIQ_ST", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnALIQ_ST)
            Me.columnVL_ICMS_ST = New Global.System.Data.DataColumn("VL_ICMS_ST", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_ICMS_ST)
            Me.columnCFOP = New Global.System.Data.DataColumn("CFOP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFOP)
            Me.columnVL_OPR = New Global.System.Data.DataColumn("VL_OPR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_OPR)
            Me.columnCFOP_ITEM = New Global.System.Data.DataColumn("CFOP_ITEM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFOP_ITEM)
            Me.columnCOD_SIT = New Global.System.Data.DataColumn("COD_SIT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_SIT)
            Me.columnDataHoraEvento = New Global.System.Data.DataColumn("DataHoraEvento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataHoraEvento)
            Me.columnCSTVar = New Global.System.Data.DataColumn("CSTVar", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCSTVar)
            Me.columnICMSAliqFinalOpeIntVar = New Global.System.Data.DataColumn("ICMSAliqFinalOpeIntVar", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnICMSAliqFinalOpeIntVar)
            Me.columnVL_ICMS_CalcVar = New Global.System.Data.DataColumn("VL_ICMS_CalcVar", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_ICMS_CalcVar)
            Me.columnVL_Diferenca = New Global.System.Data.DataColumn("VL_Diferenca", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_Diferenca)
            Me.columnDescricaoEvento = New Global.System.Data.DataColumn("DescricaoEvento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescricaoEvento)
            Me.columnDataInutilizacaoNFE = New Global.System.Data.DataColumn("DataInutilizacaoNFE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataInutilizacaoNFE)
            Me.columnVL_BC_ICMS_Calc = New Global.System.Data.DataColumn("VL_BC_ICMS_Calc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_BC_ICMS_Calc)
            Me.columnCOD_AJ_APUR = New Global.System.Data.DataColumn("COD_AJ_APUR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_AJ_APUR)
            Me.columnUsoItem = New Global.System.Data.DataColumn("UsoItem", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUsoItem)
            Me.columnVL_Creditar = New Global.System.Data.DataColumn("VL_Creditar", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_Creditar)
            Me.columnAliquotaEfetivaReducao = New Global.System.Data.DataColumn("AliquotaEfetivaReducao", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAliquotaEfetivaReducao)
            Me.columnAliq_ICMS_Estorno = New Global.System.Data.DataColumn("ALIQ_ICMS_Estorno", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.columnAliq_ICMS_Estorno.ExtendedProperties.Add("Generator_ColumnPropNameInRow", "Aliq_ICMS_Estorno")
            Me.columnAliq_ICMS_Estorno.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "Aliq_ICMS_EstornoColumn")
            Me.columnAliq_ICMS_Estorno.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnAliq_ICMS_Estorno")
            Me.columnAliq_ICMS_Estorno.ExtendedProperties.Add("Generator_UserColumnName", "ALIQ_ICMS_Estorno")
            MyBase.Columns.Add(Me.columnAliq_ICMS_Estorno)
            Me.columnVL_ICMS_Estorno = New Global.System.Data.DataColumn("VL_ICMS_Estorno", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_ICMS_Estorno)
            Me.columnNUM_DOCReferenciado = New Global.System.Data.DataColumn("NUM_DOCReferenciado", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_DOCReferenciado)
            Me.columnConvenioProtocolo = New Global.System.Data.DataColumn("ConvenioProtocolo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConvenioProtocolo)
            Me.columnSAIDACSTpEstorno = New Global.System.Data.DataColumn("SAIDACSTpEstorno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSAIDACSTpEstorno)
            Me.columnICMSReducOpeInterEst = New Global.System.Data.DataColumn("ICMSReducOpeInterEst", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnICMSReducOpeInterEst)
            Me.columnNumeroOrdem = New Global.System.Data.DataColumn("NumeroOrdem", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumeroOrdem)
            Me.columnAtiv39ICMS = New Global.System.Data.DataColumn("Ativ39ICMS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAtiv39ICMS)
            Me.columnAcima24 = New Global.System.Data.DataColumn("Acima24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAcima24)
            Me.columnE113 = New Global.System.Data.DataColumn("E113", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE113)
            Me.columnAliquotaSN = New Global.System.Data.DataColumn("AliquotaSN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAliquotaSN)
            Me.columnCreditoSN = New Global.System.Data.DataColumn("CreditoSN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCreditoSN)
            Me.columnDiferencaSN = New Global.System.Data.DataColumn("DiferencaSN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDiferencaSN)
            Me.columnDiferencaTotal = New Global.System.Data.DataColumn("DiferencaTotal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDiferencaTotal)
            Me.columnValorCredICMSSimplesNac = New Global.System.Data.DataColumn("ValorCredICMSSimplesNac", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorCredICMSSimplesNac)
            Me.columnobs1 = New Global.System.Data.DataColumn("obs1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobs1)
            Me.columnobs2 = New Global.System.Data.DataColumn("obs2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobs2)
            Me.columnobs3 = New Global.System.Data.DataColumn("obs3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobs3)
            Me.columnobs4 = New Global.System.Data.DataColumn("obs4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobs4)
            Me.columnobs5 = New Global.System.Data.DataColumn("obs5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobs5)
            Me.columnosb6 = New Global.System.Data.DataColumn("osb6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnosb6)
            Me.columnVL_AJ_ITEM.DefaultValue = CType(0D,Decimal)
            Me.columnVL_Creditar.DefaultValue = CType(0D,Decimal)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDTE113Row() As DTE113Row
            Return CType(Me.NewRow,DTE113Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DTE113Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DTE113Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DTE113RowChanged(Me, New DTE113RowChangeEvent(CType(e.Row,DTE113Row), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DTE113RowChanging(Me, New DTE113RowChangeEvent(CType(e.Row,DTE113Row), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DTE113RowDeleted(Me, New DTE113RowChangeEvent(CType(e.Row,DTE113Row), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DTE113RowDeleting(Me, New DTE113RowChangeEvent(CType(e.Row,DTE113Row), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveDTE113Row(ByVal row As DTE113Row)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class

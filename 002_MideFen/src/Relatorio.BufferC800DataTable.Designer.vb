Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class Buffer_C800DataTable
        Inherits Global.System.Data.TypedTableBase(Of Buffer_C800Row)
        
        Private columnCHV_CFE As Global.System.Data.DataColumn
        
        Private columnCOD_SIT As Global.System.Data.DataColumn
        
        Private columnNR_SAT As Global.System.Data.DataColumn
        
        Private columnNUM_CFE As Global.System.Data.DataColumn
        
        Private columnDT_DOC As Global.System.Data.DataColumn
        
        Private columnNumeroCaixa As Global.System.Data.DataColumn
        
        Private columnCNPJ_CPF As Global.System.Data.DataColumn
        
        Private columnVL_CFE As Global.System.Data.DataColumn
        
        Private columnC800_VL_PIS As Global.System.Data.DataColumn
        
        Private columnC800_VL_COFINS As Global.System.Data.DataColumn
        
        Private columnC800_VL_DESC As Global.System.Data.DataColumn
        
        Private columnC800_VL_MERC As Global.System.Data.DataColumn
        
        Private columnC800_VL_OUT_DA As Global.System.Data.DataColumn
        
        Private columnC800_VL_ICMS As Global.System.Data.DataColumn
        
        Private columnC800_VL_PIS_ST As Global.System.Data.DataColumn
        
        Private columnC800_VL_COFINS_ST As Global.System.Data.DataColumn
        
        Private columnCST_ICMS As Global.System.Data.DataColumn
        
        Private columnCFOP As Global.System.Data.DataColumn
        
        Private columnALIQ_ICMS As Global.System.Data.DataColumn
        
        Private columnVL_ITEM As Global.System.Data.DataColumn
        
        Private columnVL_BC_ICMS As Global.System.Data.DataColumn
        
        Private columnVL_ICMS As Global.System.Data.DataColumn
        
        Private columnCOD_OBS As Global.System.Data.DataColumn
        
        Private columnCOD_ITEM_REF_SPED As Global.System.Data.DataColumn
        
        Private columnCOD_ITEM As Global.System.Data.DataColumn
        
        Private columnNCM As Global.System.Data.DataColumn
        
        Private columnDescricao As Global.System.Data.DataColumn
        
        Private columnEAN As Global.System.Data.DataColumn
        
        Private columnUNID As Global.System.Data.DataColumn
        
        Private columnNatRec As Global.System.Data.DataColumn
        
        Private columnCodContribuicao As Global.System.Data.DataColumn
        
        Private columnCST_PIS As Global.System.Data.DataColumn
        
        Private columnVL_BC_PIS As Global.System.Data.DataColumn
        
        Private columnQUANT_BC_PIS As Global.System.Data.DataColumn
        
        Private columnALIQ_PIS As Global.System.Data.DataColumn
        
        Private columnALIQ_PIS_QUANT As Global.System.Data.DataColumn
        
        Private columnVL_PIS As Global.System.Data.DataColumn
        
        Private columnCST_COFINS As Global.System.Data.DataColumn
        
        Private columnVL_BC_COFINS As Global.System.Data.DataColumn
        
        Private columnQUANT_BC_COFINS As Global.System.Data.DataColumn
        
        Private columnALIQ_COFINS As Global.System.Data.DataColumn
        
        Private columnALIQ_COFINS_QUANT As Global.System.Data.DataColumn
        
        Private columnVL_COFINS As Global.System.Data.DataColumn
        
        Private columnCOD_CTA As Global.System.Data.DataColumn
        
        Private columnP100_COD_ATIV_ECON As Global.System.Data.DataColumn
        
        Private columnOKNaoConverteDePara As Global.System.Data.DataColumn
        
        Private columnEditadoDadosCadastroFederais As Global.System.Data.DataColumn
        
        Private columnDataHoraImportacao As Global.System.Data.DataColumn
        
        Private columnStatus As Global.System.Data.DataColumn
        
        Private columnColecaoErros As Global.System.Data.DataColumn
        
        Private columnUsuarioIMPSped As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Buffer_C800"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CHV_CFEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHV_CFE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COD_SITColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_SIT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NR_SATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNR_SAT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUM_CFEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_CFE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DT_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDT_DOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NumeroCaixaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumeroCaixa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CNPJ_CPFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNPJ_CPF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_CFEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_CFE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C800_VL_PISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC800_VL_PIS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C800_VL_COFINSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC800_VL_COFINS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C800_VL_DESCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC800_VL_DESC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C800_VL_MERCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC800_VL_MERC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C800_VL_OUT_DAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC800_VL_OUT_DA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C800_VL_ICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC800_VL_ICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C800_VL_PIS_STColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC800_VL_PIS_ST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C800_VL_COFINS_STColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC800_VL_COFINS_ST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CST_ICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCST_ICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CFOPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCFOP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ALIQ_ICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALIQ_ICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_ITEMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_ITEM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_BC_ICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_BC_ICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_ICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_ICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COD_OBSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_OBS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COD_ITEM_REF_SPEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_ITEM_REF_SPED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COD_ITEMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_ITEM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NCMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNCM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescricaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescricao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UNIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUNID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NatRecColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNatRec
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodContribuicaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodContribuicao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CST_PISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCST_PIS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_BC_PISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_BC_PIS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QUANT_BC_PISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQUANT_BC_PIS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ALIQ_PISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALIQ_PIS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ALIQ_PIS_QUANTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALIQ_PIS_QUANT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_PISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_PIS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CST_COFINSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCST_COFINS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_BC_COFINSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_BC_COFINS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QUANT_BC_COFINSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQUANT_BC_COFINS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ALIQ_COFINSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALIQ_COFINS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ALIQ_COFINS_QUANTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALIQ_COFINS_QUANT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_COFINSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_COFINS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COD_CTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_CTA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P100_COD_ATIV_ECONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnP100_COD_ATIV_ECON
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OKNaoConverteDeParaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOKNaoConverteDePara
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EditadoDadosCadastroFederaisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEditadoDadosCadastroFederais
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataHoraImportacaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataHoraImportacao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ColecaoErrosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColecaoErros
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UsuarioIMPSpedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUsuarioIMPSped
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As Buffer_C800Row
            Get
                Return CType(Me.Rows(index),Buffer_C800Row)
            End Get
        End Property
        
        Public Event Buffer_C800RowChanging As Buffer_C800RowChangeEventHandler
        
        Public Event Buffer_C800RowChanged As Buffer_C800RowChangeEventHandler
        
        Public Event Buffer_C800RowDeleting As Buffer_C800RowChangeEventHandler
        
        Public Event Buffer_C800RowDeleted As Buffer_C800RowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddBuffer_C800Row(ByVal row As Buffer_C800Row)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddBuffer_C800Row( _
                    ByVal CHV_CFE As String,  _
                    ByVal COD_SIT As String,  _
                    ByVal NR_SAT As String,  _
                    ByVal NUM_CFE As String,  _
                    ByVal DT_DOC As String,  _
                    ByVal NumeroCaixa As String,  _
                    ByVal CNPJ_CPF As String,  _
                    ByVal VL_CFE As Decimal,  _
                    ByVal C800_VL_PIS As Decimal,  _
                    ByVal C800_VL_COFINS As Decimal,  _
                    ByVal C800_VL_DESC As Decimal,  _
                    ByVal C800_VL_MERC As Decimal,  _
                    ByVal C800_VL_OUT_DA As Decimal,  _
                    ByVal C800_VL_ICMS As Decimal,  _
                    ByVal C800_VL_PIS_ST As Decimal,  _
                    ByVal C800_VL_COFINS_ST As Decimal,  _
                    ByVal CST_ICMS As String,  _
                    ByVal CFOP As String,  _
                    ByVal ALIQ_ICMS As Decimal,  _
                    ByVal VL_ITEM As Decimal,  _
                    ByVal VL_BC_ICMS As Decimal,  _
                    ByVal VL_ICMS As Decimal,  _
                    ByVal COD_OBS As String,  _
                    ByVal COD_ITEM_REF_SPED As String,  _
                    ByVal COD_ITEM As String,  _
                    ByVal NCM As String,  _
                    ByVal Descricao As String,  _
                    ByVal EAN As String,  _
                    ByVal UNID As String,  _
                    ByVal NatRec As String,  _
                    ByVal CodContribuicao As String,  _
                    ByVal CST_PIS As String,  _
                    ByVal VL_BC_PIS As Decimal,  _
                    ByVal QUANT_BC_PIS As Decimal,  _
                    ByVal ALIQ_PIS As Decimal,  _
                    ByVal ALIQ_PIS_QUANT As Decimal,  _
                    ByVal VL_PIS As Decimal,  _
                    ByVal CST_COFINS As String,  _
                    ByVal VL_BC_COFINS As Decimal,  _
                    ByVal QUANT_BC_COFINS As Decimal,  _
                    ByVal ALIQ_COFINS As Decimal,  _
                    ByVal ALIQ_COFINS_QUANT As Decimal,  _
                    ByVal VL_COFINS As Decimal,  _
                    ByVal COD_CTA As String,  _
                    ByVal P100_COD_ATIV_ECON As String,  _
                    ByVal OKNaoConverteDePara As String,  _
                    ByVal EditadoDadosCadastroFederais As String,  _
                    ByVal DataHoraImportacao As Date,  _
                    ByVal Status As String,  _
                    ByVal ColecaoErros As String,  _
                    ByVal UsuarioIMPSped As String) As Buffer_C800Row
            Dim rowBuffer_C800Row As Buffer_C800Row = CType(Me.NewRow,Buffer_C800Row)
            Dim columnValuesArray() As Object = New Object() {CHV_CFE, COD_SIT, NR_SAT, NUM_CFE, DT_DOC, NumeroCaixa, CNPJ_CPF, VL_CFE, C800_VL_PIS, C800_VL_COFINS, C800_VL_DESC, C800_VL_MERC, C800_VL_OUT_DA, C800_VL_ICMS, C800_VL_PIS_ST, C800_VL_COFINS_ST, CST_ICMS, CFOP, ALIQ_ICMS, VL_ITEM, VL_BC_ICMS, VL_ICMS, COD_OBS, COD_ITEM_REF_SPED, COD_ITEM, NCM, Descricao, EAN, UNID, NatRec, CodContribuicao, CST_PIS, VL_BC_PIS, QUANT_BC_PIS, ALIQ_PIS, ALIQ_PIS_QUANT, VL_PIS, CST_COFINS, VL_BC_COFINS, QUANT_BC_COFINS, ALIQ_COFINS, ALIQ_COFINS_QUANT, VL_COFINS, COD_CTA, P100_COD_ATIV_ECON, OKNaoConverteDePara, EditadoDadosCadastroFederais, DataHoraImportacao, Status, ColecaoErros, UsuarioIMPSped}
            rowBuffer_C800Row.ItemArray = columnValuesArray
            Me.Rows.Add(rowBuffer_C800Row)
            Return rowBuffer_C800Row
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Buffer_C800DataTable = CType(MyBase.Clone,Buffer_C800DataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Buffer_C800DataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCHV_CFE = MyBase.Columns("CHV_CFE")
            Me.columnCOD_SIT = MyBase.Columns("COD_SIT")
            Me.columnNR_SAT = MyBase.Columns("NR_SAT")
            Me.columnNUM_CFE = MyBase.Columns("NUM_CFE")
            Me.columnDT_DOC = MyBase.Columns("DT_DOC")
            Me.columnNumeroCaixa = MyBase.Columns("NumeroCaixa")
            Me.columnCNPJ_CPF = MyBase.Columns("CNPJ_CPF")
            Me.columnVL_CFE = MyBase.Columns("VL_CFE")
            Me.columnC800_VL_PIS = MyBase.Columns("C800_VL_PIS")
            Me.columnC800_VL_COFINS = MyBase.Columns("C800_VL_COFINS")
            Me.columnC800_VL_DESC = MyBase.Columns("C800_VL_DESC")
            Me.columnC800_VL_MERC = MyBase.Columns("C800_VL_MERC")
            Me.columnC800_VL_OUT_DA = MyBase.Columns("C800_VL_OUT_DA")
            Me.columnC800_VL_ICMS = MyBase.Columns("C800_VL_ICMS")
            Me.columnC800_VL_PIS_ST = MyBase.Columns("C800_VL_PIS_ST")
            Me.columnC800_VL_COFINS_ST = MyBase.Columns("C800_VL_COFINS_ST")
            Me.columnCST_ICMS = MyBase.Columns("CST_ICMS")
            Me.columnCFOP = MyBase.Columns("CFOP")
            Me.columnALIQ_ICMS = MyBase.Columns("ALIQ_ICMS")
            Me.columnVL_ITEM = MyBase.Columns("VL_ITEM")
            Me.columnVL_BC_ICMS = MyBase.Columns("VL_BC_ICMS")
            Me.columnVL_ICMS = MyBase.Columns("VL_ICMS")
            Me.columnCOD_OBS = MyBase.Columns("COD_OBS")
            Me.columnCOD_ITEM_REF_SPED = MyBase.Columns("COD_ITEM_REF_SPED")
            Me.columnCOD_ITEM = MyBase.Columns("COD_ITEM")
            Me.columnNCM = MyBase.Columns("NCM")
            Me.columnDescricao = MyBase.Columns("Descricao")
            Me.columnEAN = MyBase.Columns("EAN")
            Me.columnUNID = MyBase.Columns("UNID")
            Me.columnNatRec = MyBase.Columns("NatRec")
            Me.columnCodContribuicao = MyBase.Columns("CodContribuicao")
            Me.columnCST_PIS = MyBase.Columns("CST_PIS")
            Me.columnVL_BC_PIS = MyBase.Columns("VL_BC_PIS")
            Me.columnQUANT_BC_PIS = MyBase.Columns("QUANT_BC_PIS")
            Me.columnALIQ_PIS = MyBase.Columns("ALIQ_PIS")
            Me.columnALIQ_PIS_QUANT = MyBase.Columns("ALIQ_PIS_QUANT")
            Me.columnVL_PIS = MyBase.Columns("VL_PIS")
            Me.columnCST_COFINS = MyBase.Columns("CST_COFINS")
            Me.columnVL_BC_COFINS = MyBase.Columns("VL_BC_COFINS")
            Me.columnQUANT_BC_COFINS = MyBase.Columns("QUANT_BC_COFINS")
            Me.columnALIQ_COFINS = MyBase.Columns("ALIQ_COFINS")
            Me.columnALIQ_COFINS_QUANT = MyBase.Columns("ALIQ_COFINS_QUANT")
            Me.columnVL_COFINS = MyBase.Columns("VL_COFINS")
            Me.columnCOD_CTA = MyBase.Columns("COD_CTA")
            Me.columnP100_COD_ATIV_ECON = MyBase.Columns("P100_COD_ATIV_ECON")
            Me.columnOKNaoConverteDePara = MyBase.Columns("OKNaoConverteDePara")
            Me.columnEditadoDadosCadastroFederais = MyBase.Columns("EditadoDadosCadastroFederais")
            Me.columnDataHoraImportacao = MyBase.Columns("DataHoraImportacao")
            Me.columnStatus = MyBase.Columns("Status")
            Me.columnColecaoErros = MyBase.Columns("ColecaoErros")
            Me.columnUsuarioIMPSped = MyBase.Columns("UsuarioIMPSped")
        End Sub
        
    End Class
    
End Class

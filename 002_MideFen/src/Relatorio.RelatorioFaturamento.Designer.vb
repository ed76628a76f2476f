Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RelatorioFaturamentoDataTable
        Inherits Global.System.Data.TypedTableBase(Of RelatorioFaturamentoRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnData = New Global.System.Data.DataColumn("Data", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnData)
            Me.columnVL_ReceitaVendas = New Global.System.Data.DataColumn("VL_ReceitaVendas", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_ReceitaVendas)
            Me.columnVL_Servicos = New Global.System.Data.DataColumn("VL_Servicos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_Servicos)
            Me.columnVL_Faturamento = New Global.System.Data.DataColumn("VL_Faturamento", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_Faturamento)
            Me.columnVL_ReceitaVendas.DefaultValue = CType(0,Decimal)
            Me.columnVL_Servicos.DefaultValue = CType(0,Decimal)
            Me.columnVL_Faturamento.DefaultValue = CType(0,Decimal)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRelatorioFaturamentoRow() As RelatorioFaturamentoRow
            Return CType(Me.NewRow,RelatorioFaturamentoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RelatorioFaturamentoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RelatorioFaturamentoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent RelatorioFaturamentoRowChanged(Me, New RelatorioFaturamentoRowChangeEvent(CType(e.Row,RelatorioFaturamentoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent RelatorioFaturamentoRowChanging(Me, New RelatorioFaturamentoRowChangeEvent(CType(e.Row,RelatorioFaturamentoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent RelatorioFaturamentoRowDeleted(Me, New RelatorioFaturamentoRowChangeEvent(CType(e.Row,RelatorioFaturamentoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent RelatorioFaturamentoRowDeleting(Me, New RelatorioFaturamentoRowChangeEvent(CType(e.Row,RelatorioFaturamentoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRelatorioFaturamentoRow(ByVal row As RelatorioFaturamentoRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As Relatorio = New Relatorio
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "RelatorioFaturamentoDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class GAREICMSDataTable
        Inherits Global.System.Data.TypedTableBase(Of GAREICMSRow)
        
        Private columnValorTotal As Global.System.Data.DataColumn
        
        Private columnValorHonorariosAdvocaticios As Global.System.Data.DataColumn
        
        Private columnValorAcrescFinanceiro As Global.System.Data.DataColumn
        
        Private columnValorMultaMora As Global.System.Data.DataColumn
        
        Private columnValorJuroMora As Global.System.Data.DataColumn
        
        Private columnValorReceita As Global.System.Data.DataColumn
        
        Private columnDataReferencia As Global.System.Data.DataColumn
        
        Private columnCodReceita As Global.System.Data.DataColumn
        
        Private columnDataVencimento As Global.System.Data.DataColumn
        
        Private columnObservacoes As Global.System.Data.DataColumn
        
        Private columnIE As Global.System.Data.DataColumn
        
        Private columnCNPJ As Global.System.Data.DataColumn
        
        Private columnTelefone As Global.System.Data.DataColumn
        
        Private columnUF As Global.System.Data.DataColumn
        
        Private columnMunicipio As Global.System.Data.DataColumn
        
        Private columnEndereco As Global.System.Data.DataColumn
        
        Private columnRazaoSocial As Global.System.Data.DataColumn
        
        Private columnBloco1 As Global.System.Data.DataColumn
        
        Private columnBloco2 As Global.System.Data.DataColumn
        
        Private columnBloco3 As Global.System.Data.DataColumn
        
        Private columnBloco4 As Global.System.Data.DataColumn
        
        Private columnCodigoBarraLinhaDigitavel As Global.System.Data.DataColumn
        
        Private columnCodigoBarraImprimivel As Global.System.Data.DataColumn
        
        Private columnCNAE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "GAREICMS"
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
        Public ReadOnly Property ValorTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorHonorariosAdvocaticiosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorHonorariosAdvocaticios
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorAcrescFinanceiroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorAcrescFinanceiro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorMultaMoraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorMultaMora
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorJuroMoraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorJuroMora
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorReceitaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorReceita
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataReferenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataReferencia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodReceitaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodReceita
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataVencimentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataVencimento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ObservacoesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnObservacoes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CNPJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNPJ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TelefoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTelefone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MunicipioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMunicipio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EnderecoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEndereco
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RazaoSocialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRazaoSocial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Bloco1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBloco1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Bloco2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBloco2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Bloco3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBloco3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Bloco4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBloco4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodigoBarraLinhaDigitavelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodigoBarraLinhaDigitavel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodigoBarraImprimivelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodigoBarraImprimivel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CNAEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNAE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(False)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As GAREICMSRow
            Get
                Return CType(Me.Rows(index),GAREICMSRow)
            End Get
        End Property
        
        Public Event GAREICMSRowChanging As GAREICMSRowChangeEventHandler
        
        Public Event GAREICMSRowChanged As GAREICMSRowChangeEventHandler
        
        Public Event GAREICMSRowDeleting As GAREICMSRowChangeEventHandler
        
        Public Event GAREICMSRowDeleted As GAREICMSRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGAREICMSRow(ByVal row As GAREICMSRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGAREICMSRow( _
                    ByVal ValorTotal As Decimal,  _
                    ByVal ValorHonorariosAdvocaticios As Decimal,  _
                    ByVal ValorAcrescFinanceiro As Decimal,  _
                    ByVal ValorMultaMora As Decimal,  _
                    ByVal ValorJuroMora As Decimal,  _
                    ByVal ValorReceita As Decimal,  _
                    ByVal DataReferencia As String,  _
                    ByVal CodReceita As String,  _
                    ByVal DataVencimento As String,  _
                    ByVal Observacoes As String,  _
                    ByVal IE As String,  _
                    ByVal CNPJ As String,  _
                    ByVal Telefone As String,  _
                    ByVal UF As String,  _
                    ByVal Municipio As String,  _
                    ByVal Endereco As String,  _
                    ByVal RazaoSocial As String,  _
                    ByVal Bloco1 As String,  _
                    ByVal Bloco2 As String,  _
                    ByVal Bloco3 As String,  _
                    ByVal Bloco4 As String,  _
                    ByVal CodigoBarraLinhaDigitavel As String,  _
                    ByVal CodigoBarraImprimivel As String,  _
                    ByVal CNAE As String) As GAREICMSRow
            Dim rowGAREICMSRow As GAREICMSRow = CType(Me.NewRow,GAREICMSRow)
            Dim columnValuesArray() As Object = New Object() {ValorTotal, ValorHonorariosAdvocaticios, ValorAcrescFinanceiro, ValorMultaMora, ValorJuroMora, ValorReceita, DataReferencia, CodReceita, DataVencimento, Observacoes, IE, CNPJ, Telefone, UF, Municipio, Endereco, RazaoSocial, Bloco1, Bloco2, Bloco3, Bloco4, CodigoBarraLinhaDigitavel, CodigoBarraImprimivel, CNAE}
            rowGAREICMSRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGAREICMSRow)
            Return rowGAREICMSRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GAREICMSDataTable = CType(MyBase.Clone,GAREICMSDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GAREICMSDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnValorTotal = MyBase.Columns("ValorTotal")
            Me.columnValorHonorariosAdvocaticios = MyBase.Columns("ValorHonorariosAdvocaticios")
            Me.columnValorAcrescFinanceiro = MyBase.Columns("ValorAcrescFinanceiro")
            Me.columnValorMultaMora = MyBase.Columns("ValorMultaMora")
            Me.columnValorJuroMora = MyBase.Columns("ValorJuroMora")
            Me.columnValorReceita = MyBase.Columns("ValorReceita")
            Me.columnDataReferencia = MyBase.Columns("DataReferencia")
            Me.columnCodReceita = MyBase.Columns("CodReceita")
            Me.columnDataVencimento = MyBase.Columns("DataVencimento")
            Me.columnObservacoes = MyBase.Columns("Observacoes")
            Me.columnIE = MyBase.Columns("IE")
            Me.columnCNPJ = MyBase.Columns("CNPJ")
            Me.columnTelefone = MyBase.Columns("Telefone")
            Me.columnUF = MyBase.Columns("UF")
            Me.columnMunicipio = MyBase.Columns("Municipio")
            Me.columnEndereco = MyBase.Columns("Endereco")
            Me.columnRazaoSocial = MyBase.Columns("RazaoSocial")
            Me.columnBloco1 = MyBase.Columns("Bloco1")
            Me.columnBloco2 = MyBase.Columns("Bloco2")
            Me.columnBloco3 = MyBase.Columns("Bloco3")
            Me.columnBloco4 = MyBase.Columns("Bloco4")
            Me.columnCodigoBarraLinhaDigitavel = MyBase.Columns("CodigoBarraLinhaDigitavel")
            Me.columnCodigoBarraImprimivel = MyBase.Columns("CodigoBarraImprimivel")
            Me.columnCNAE = MyBase.Columns("CNAE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnValorTotal = New Global.System.Data.DataColumn("ValorTotal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorTotal)
            Me.columnValorHonorariosAdvocaticios = New Global.System.Data.DataColumn("ValorHonorariosAdvocaticios", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorHonorariosAdvocaticios)
            Me.columnValorAcrescFinanceiro = New Global.System.Data.DataColumn("ValorAcrescFinanceiro", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorAcrescFinanceiro)
            Me.columnValorMultaMora = New Global.System.Data.DataColumn("ValorMultaMora", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorMultaMora)
            Me.columnValorJuroMora = New Global.System.Data.DataColumn("ValorJuroMora", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorJuroMora)
            Me.columnValorReceita = New Global.System.Data.DataColumn("ValorReceita", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorReceita)
            Me.columnDataReferencia = New Global.System.Data.DataColumn("DataReferencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataReferencia)
            Me.columnCodReceita = New Global.System.Data.DataColumn("CodReceita", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodReceita)
            Me.columnDataVencimento = New Global.System.Data.DataColumn("DataVencimento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataVencimento)
            Me.columnObservacoes = New Global.System.Data.DataColumn("Observacoes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObservacoes)
            Me.columnIE = New Global.System.Data.DataColumn("IE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIE)
            Me.columnCNPJ = New Global.System.Data.DataColumn("CNPJ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNPJ)
            Me.columnTelefone = New Global.System.Data.DataColumn("Telefone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTelefone)
            Me.columnUF = New Global.System.Data.DataColumn("UF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUF)
            Me.columnMunicipio = New Global.System.Data.DataColumn("Municipio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMunicipio)
            Me.columnEndereco = New Global.System.Data.DataColumn("Endereco", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEndereco)
            Me.columnRazaoSocial = New Global.System.Data.DataColumn("RazaoSocial", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRazaoSocial)
            Me.columnBloco1 = New Global.System.Data.DataColumn("Bloco1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBloco1)
            Me.columnBloco2 = New Global.System.Data.DataColumn("Bloco2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBloco2)
            Me.columnBloco3 = New Global.System.Data.DataColumn("Bloco3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBloco3)
            Me.columnBloco4 = New Global.System.Data.DataColumn("Bloco4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBloco4)
            Me.columnCodigoBarraLinhaDigitavel = New Global.System.Data.DataColumn("CodigoBarraLinhaDigitavel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodigoBarraLinhaDigitavel)
            Me.columnCodigoBarraImprimivel = New Global.System.Data.DataColumn("CodigoBarraImprimivel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodigoBarraImprimivel)
            Me.columnCNAE = New Global.System.Data.DataColumn("CNAE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNAE)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGAREICMSRow() As GAREICMSRow
            Return CType(Me.NewRow,GAREICMSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GAREICMSRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GAREICMSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent GAREICMSRowChanged(Me, New GAREICMSRowChangeEvent(CType(e.Row,GAREICMSRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent GAREICMSRowChanging(Me, New GAREICMSRowChangeEvent(CType(e.Row,GAREICMSRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent GAREICMSRowDeleted(Me, New GAREICMSRowChangeEvent(CType(e.Row,GAREICMSRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent GAREICMSRowDeleting(Me, New GAREICMSRowChangeEvent(CType(e.Row,GAREICMSRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGAREICMSRow(ByVal row As GAREICMSRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class

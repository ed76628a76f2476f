Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_RelNFDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_RelNFRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnestacao = New Global.System.Data.DataColumn("estacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnestacao)
            Me.columnSerie = New Global.System.Data.DataColumn("Serie", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSerie)
            Me.columnNumero = New Global.System.Data.DataColumn("Numero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumero)
            Me.columnDataEmissao = New Global.System.Data.DataColumn("DataEmissao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataEmissao)
            Me.columnDataEntradaSaida = New Global.System.Data.DataColumn("DataEntradaSaida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataEntradaSaida)
            Me.columnTipoEntradaSaida = New Global.System.Data.DataColumn("TipoEntradaSaida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoEntradaSaida)
            Me.columnNaturezaOperacao = New Global.System.Data.DataColumn("NaturezaOperacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaturezaOperacao)
            Me.columnCFOP = New Global.System.Data.DataColumn("CFOP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFOP)
            Me.columnIESubst = New Global.System.Data.DataColumn("IESubst", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIESubst)
            Me.columnCnpjCpf = New Global.System.Data.DataColumn("CnpjCpf", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCnpjCpf)
            Me.columnRazaoSocial = New Global.System.Data.DataColumn("RazaoSocial", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRazaoSocial)
            Me.columnEndereco = New Global.System.Data.DataColumn("Endereco", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEndereco)
            Me.columnNro = New Global.System.Data.DataColumn("Nro", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNro)
            Me.columnBairro = New Global.System.Data.DataColumn("Bairro", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBairro)
            Me.columnComplemento = New Global.System.Data.DataColumn("Complemento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComplemento)
            Me.columnCidade = New Global.System.Data.DataColumn("Cidade", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCidade)
            Me.columnUF = New Global.System.Data.DataColumn("UF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUF)
            Me.columnCEP = New Global.System.Data.DataColumn("CEP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCEP)
            Me.columnIE = New Global.System.Data.DataColumn("IE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIE)
            Me.columnBaseICMS = New Global.System.Data.DataColumn("BaseICMS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBaseICMS)
            Me.columnValorICMS = New Global.System.Data.DataColumn("ValorICMS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorICMS)
            Me.columnBaseICMSSubs = New Global.System.Data.DataColumn("BaseICMSSubs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBaseICMSSubs)
            Me.columnValorICMSSubs = New Global.System.Data.DataColumn("ValorICMSSubs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorICMSSubs)
            Me.columnTotalProduto = New Global.System.Data.DataColumn("TotalProduto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalProduto)
            Me.columnValorFrete = New Global.System.Data.DataColumn("ValorFrete", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorFrete)
            Me.columnValorSeguro = New Global.System.Data.DataColumn("ValorSeguro", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorSeguro)
            Me.columnValorOutras = New Global.System.Data.DataColumn("ValorOutras", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorOutras)
            Me.columnDesconto = New Global.System.Data.DataColumn("Desconto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDesconto)
            Me.columnTotalIPI = New Global.System.Data.DataColumn("TotalIPI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalIPI)
            Me.columnValorTotal = New Global.System.Data.DataColumn("ValorTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorTotal)
            Me.columnTotalServicos = New Global.System.Data.DataColumn("TotalServicos", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalServicos)
            Me.columnValorISS = New Global.System.Data.DataColumn("ValorISS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorISS)
            Me.columnFretePorConta = New Global.System.Data.DataColumn("FretePorConta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFretePorConta)
            Me.columnTransportador = New Global.System.Data.DataColumn("Transportador", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTransportador)
            Me.columnEnderecoTransp = New Global.System.Data.DataColumn("EnderecoTransp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEnderecoTransp)
            Me.columnCidadeTransp = New Global.System.Data.DataColumn("CidadeTransp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCidadeTransp)
            Me.columnUFTransp = New Global.System.Data.DataColumn("UFTransp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUFTransp)
            Me.columnCGCTransp = New Global.System.Data.DataColumn("CGCTransp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCGCTransp)
            Me.columnIETransp = New Global.System.Data.DataColumn("IETransp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIETransp)
            Me.columnPlacaTransp = New Global.System.Data.DataColumn("PlacaTransp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlacaTransp)
            Me.columnUFPlaca = New Global.System.Data.DataColumn("UFPlaca", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUFPlaca)
            Me.columnQtdeVolume = New Global.System.Data.DataColumn("QtdeVolume", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtdeVolume)
            Me.columnMarcaVolume = New Global.System.Data.DataColumn("MarcaVolume", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarcaVolume)
            Me.columnEspecieVolume = New Global.System.Data.DataColumn("EspecieVolume", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEspecieVolume)
            Me.columnNumeroVolume = New Global.System.Data.DataColumn("NumeroVolume", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumeroVolume)
            Me.columnPesoLiquido = New Global.System.Data.DataColumn("PesoLiquido", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPesoLiquido)
            Me.columnPesoBruto = New Global.System.Data.DataColumn("PesoBruto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPesoBruto)
            Me.columnObsFisco = New Global.System.Data.DataColumn("ObsFisco", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObsFisco)
            Me.columnObsContribuinte = New Global.System.Data.DataColumn("ObsContribuinte", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObsContribuinte)
            Me.columnChaveAcessoNFE = New Global.System.Data.DataColumn("ChaveAcessoNFE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChaveAcessoNFE)
            Me.columnSequencial = New Global.System.Data.DataColumn("Sequencial", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSequencial)
            Me.columnCodigoProduto = New Global.System.Data.DataColumn("CodigoProduto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodigoProduto)
            Me.columnDescricao = New Global.System.Data.DataColumn("Descricao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescricao)
            Me.columnCST = New Global.System.Data.DataColumn("CST", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCST)
            Me.columnCFOPItem = New Global.System.Data.DataColumn("CFOPItem", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFOPItem)
            Me.columnUnidade = New Global.System.Data.DataColumn("Unidade", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUnidade)
            Me.columnQtde = New Global.System.Data.DataColumn("Qtde", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtde)
            Me.columnValUni = New Global.System.Data.DataColumn("ValUni", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValUni)
            Me.columnValTot = New Global.System.Data.DataColumn("ValTot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValTot)
            Me.columnBaseCalculoICMSItem = New Global.System.Data.DataColumn("BaseCalculoICMSItem", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBaseCalculoICMSItem)
            Me.columnValorICMSItem = New Global.System.Data.DataColumn("ValorICMSItem", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorICMSItem)
            Me.columnValorIPI = New Global.System.Data.DataColumn("ValorIPI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorIPI)
            Me.columnICMS = New Global.System.Data.DataColumn("ICMS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnICMS)
            Me.columnIPI = New Global.System.Data.DataColumn("IPI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIPI)
            Me.columnDataEntrada = New Global.System.Data.DataColumn("DataEntrada", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataEntrada)
            Me.columnDataSaida = New Global.System.Data.DataColumn("DataSaida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataSaida)
            Me.columnChaveAcessoNFEMascara = New Global.System.Data.DataColumn("ChaveAcessoNFEMascara", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChaveAcessoNFEMascara)
            Me.columnTipoRegistro = New Global.System.Data.DataColumn("TipoRegistro", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoRegistro)
            Me.columnCodigoBarra = New Global.System.Data.DataColumn("CodigoBarra", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodigoBarra)
            Me.columnNCM = New Global.System.Data.DataColumn("NCM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNCM)
            Me.columnTelefone = New Global.System.Data.DataColumn("Telefone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTelefone)
            Me.columnFaturas = New Global.System.Data.DataColumn("Faturas", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFaturas)
            Me.columnLogoEmpresa = New Global.System.Data.DataColumn("LogoEmpresa", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLogoEmpresa)
            Me.columnCodigoBarraFS = New Global.System.Data.DataColumn("CodigoBarraFS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodigoBarraFS)
            Me.columnChaveAcessoFSMascara = New Global.System.Data.DataColumn("ChaveAcessoFSMascara", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChaveAcessoFSMascara)
            Me.columninfAdProd = New Global.System.Data.DataColumn("infAdProd", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninfAdProd)
            Me.columnestacao.MaxLength = 30
            Me.columnSerie.Caption = "Identificacao"
            Me.columnSerie.MaxLength = 14
            Me.columnNumero.Caption = "Nome"
            Me.columnNumero.MaxLength = 40
            Me.columnDataEmissao.Caption = "d1"
            Me.columnDataEntradaSaida.Caption = "d2"
            Me.columnTipoEntradaSaida.Caption = "d3"
            Me.columnNaturezaOperacao.Caption = "d4"
            Me.columnCFOP.Caption = "d5"
            Me.columnIESubst.Caption = "d6"
            Me.columnCnpjCpf.Caption = "d7"
            Me.columnRazaoSocial.Caption = "d8"
            Me.columnEndereco.Caption = "d9"
            Me.columnNro.Caption = "d10"
            Me.columnBairro.Caption = "d11"
            Me.columnComplemento.Caption = "d12"
            Me.columnCidade.Caption = "d13"
            Me.columnUF.Caption = "d14"
            Me.columnCEP.Caption = "d15"
            Me.columnIE.Caption = "d16"
            Me.columnBaseICMS.Caption = "d17"
            Me.columnValorICMS.Caption = "d18"
            Me.columnBaseICMSSubs.Caption = "d19"
            Me.columnValorICMSSubs.Caption = "d20"
            Me.columnTotalProduto.Caption = "d21"
            Me.columnValorFrete.Caption = "d22"
            Me.columnValorSeguro.Caption = "d23"
            Me.columnValorOutras.Caption = "d24"
            Me.columnDesconto.Caption = "d25"
            Me.columnTotalIPI.Caption = "d26"
            Me.columnValorTotal.Caption = "d27"
            Me.columnTotalServicos.Caption = "d28"
            Me.columnValorISS.Caption = "d30"
            Me.columnFretePorConta.Caption = "d31"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGDFE_RelNFRow() As GDFE_RelNFRow
            Return CType(Me.NewRow,GDFE_RelNFRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GDFE_RelNFRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GDFE_RelNFRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.GDFE_RelNFRowChangedEvent) Is Nothing) Then
                RaiseEvent GDFE_RelNFRowChanged(Me, New GDFE_RelNFRowChangeEvent(CType(e.Row,GDFE_RelNFRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.GDFE_RelNFRowChangingEvent) Is Nothing) Then
                RaiseEvent GDFE_RelNFRowChanging(Me, New GDFE_RelNFRowChangeEvent(CType(e.Row,GDFE_RelNFRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.GDFE_RelNFRowDeletedEvent) Is Nothing) Then
                RaiseEvent GDFE_RelNFRowDeleted(Me, New GDFE_RelNFRowChangeEvent(CType(e.Row,GDFE_RelNFRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.GDFE_RelNFRowDeletingEvent) Is Nothing) Then
                RaiseEvent GDFE_RelNFRowDeleting(Me, New GDFE_RelNFRowChangeEvent(CType(e.Row,GDFE_RelNFRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGDFE_RelNFRow(ByVal row As GDFE_RelNFRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As GDFE_Relatorios = New GDFE_Relatorios()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "GDFE_RelNFDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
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
    Partial Public Class GDFE_RelNFeDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_RelNFeRow)
        
        Private columnSerie As Global.System.Data.DataColumn
        
        Private columnNumero As Global.System.Data.DataColumn
        
        Private columnDataEmissao As Global.System.Data.DataColumn
        
        Private columnCnpjCpf As Global.System.Data.DataColumn
        
        Private columnRazaoSocial As Global.System.Data.DataColumn
        
        Private columnValorTotal As Global.System.Data.DataColumn
        
        Private columnNumeroNFe As Global.System.Data.DataColumn
        
        Private columnChaveAcessoNFe As Global.System.Data.DataColumn
        
        Private columnSeqRecepcao As Global.System.Data.DataColumn
        
        Private columnAmbienteSubmetido As Global.System.Data.DataColumn
        
        Private columnDataHoraEnvio As Global.System.Data.DataColumn
        
        Private columnUF As Global.System.Data.DataColumn
        
        Private columnEmail As Global.System.Data.DataColumn
        
        Private columnCodigoResposta As Global.System.Data.DataColumn
        
        Private columnMensagemResposta As Global.System.Data.DataColumn
        
        Private columnReciboSefaz As Global.System.Data.DataColumn
        
        Private columnDataHoraRecibo As Global.System.Data.DataColumn
        
        Private columnProtocoloSefaz As Global.System.Data.DataColumn
        
        Private columnCNPJCPFEmitente As Global.System.Data.DataColumn
        
        Private columnRazaoSocialEmitente As Global.System.Data.DataColumn
        
        Private columnStatusConsultaNFe As Global.System.Data.DataColumn
        
        Private columnDataHoraConsultaNFe As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "GDFE_RelNFe"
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
        Public ReadOnly Property SerieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSerie
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NumeroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumero
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataEmissaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataEmissao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CnpjCpfColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCnpjCpf
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RazaoSocialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRazaoSocial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NumeroNFeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumeroNFe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ChaveAcessoNFeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChaveAcessoNFe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeqRecepcaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeqRecepcao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AmbienteSubmetidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmbienteSubmetido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataHoraEnvioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataHoraEnvio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodigoRespostaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodigoResposta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MensagemRespostaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMensagemResposta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ReciboSefazColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReciboSefaz
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataHoraReciboColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataHoraRecibo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProtocoloSefazColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProtocoloSefaz
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CNPJCPFEmitenteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNPJCPFEmitente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RazaoSocialEmitenteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRazaoSocialEmitente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StatusConsultaNFeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatusConsultaNFe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataHoraConsultaNFeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataHoraConsultaNFe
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As GDFE_RelNFeRow
            Get
                Return CType(Me.Rows(index),GDFE_RelNFeRow)
            End Get
        End Property
        
        Public Event GDFE_RelNFeRowChanging As GDFE_RelNFeRowChangeEventHandler
        
        Public Event GDFE_RelNFeRowChanged As GDFE_RelNFeRowChangeEventHandler
        
        Public Event GDFE_RelNFeRowDeleting As GDFE_RelNFeRowChangeEventHandler
        
        Public Event GDFE_RelNFeRowDeleted As GDFE_RelNFeRowChangeEventHandler
        
    End Class
    
End Class

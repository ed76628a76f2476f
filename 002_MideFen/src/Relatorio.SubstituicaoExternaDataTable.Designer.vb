Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class relatorioDataTable
        Inherits Global.System.Data.TypedTableBase(Of relatorioRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnestacao = New Global.System.Data.DataColumn("estacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnestacao)
            Me.columnIdentificacao = New Global.System.Data.DataColumn("Identificacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdentificacao)
            Me.columnNome = New Global.System.Data.DataColumn("Nome", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNome)
            Me.columnd1 = New Global.System.Data.DataColumn("d1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd1)
            Me.columnd2 = New Global.System.Data.DataColumn("d2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd2)
            Me.columnd3 = New Global.System.Data.DataColumn("d3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd3)
            Me.columnd4 = New Global.System.Data.DataColumn("d4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd4)
            Me.columnd5 = New Global.System.Data.DataColumn("d5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd5)
            Me.columnd6 = New Global.System.Data.DataColumn("d6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd6)
            Me.columnd7 = New Global.System.Data.DataColumn("d7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd7)
            Me.columnd8 = New Global.System.Data.DataColumn("d8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd8)
            Me.columnd9 = New Global.System.Data.DataColumn("d9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd9)
            Me.columnd10 = New Global.System.Data.DataColumn("d10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd10)
            Me.columnd11 = New Global.System.Data.DataColumn("d11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd11)
            Me.columnd12 = New Global.System.Data.DataColumn("d12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd12)
            Me.columnd13 = New Global.System.Data.DataColumn("d13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd13)
            Me.columnd14 = New Global.System.Data.DataColumn("d14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd14)
            Me.columnd15 = New Global.System.Data.DataColumn("d15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd15)
            Me.columnd16 = New Global.System.Data.DataColumn("d16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd16)
            Me.columnd17 = New Global.System.Data.DataColumn("d17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd17)
            Me.columnd18 = New Global.System.Data.DataColumn("d18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd18)
            Me.columnd19 = New Global.System.Data.DataColumn("d19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd19)
            Me.columnd20 = New Global.System.Data.DataColumn("d20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd20)
            Me.columnd21 = New Global.System.Data.DataColumn("d21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd21)
            Me.columnd22 = New Global.System.Data.DataColumn("d22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd22)
            Me.columnd23 = New Global.System.Data.DataColumn("d23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd23)
            Me.columnd24 = New Global.System.Data.DataColumn("d24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd24)
            Me.columnd25 = New Global.System.Data.DataColumn("d25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd25)
            Me.columnd26 = New Global.System.Data.DataColumn("d26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd26)
            Me.columnd27 = New Global.System.Data.DataColumn("d27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd27)
            Me.columnd28 = New Global.System.Data.DataColumn("d28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd28)
            Me.columnd29 = New Global.System.Data.DataColumn("d29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd29)
            Me.columnd30 = New Global.System.Data.DataColumn("d30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd30)
            Me.columnd31 = New Global.System.Data.DataColumn("d31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd31)
            Me.columndata = New Global.System.Data.DataColumn("data", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata)
            Me.columnNroFabricacao = New Global.System.Data.DataColumn("NroFabricacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNroFabricacao)
            Me.columnobs = New Global.System.Data.DataColumn("obs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobs)
            Me.columncodigoacesso = New Global.System.Data.DataColumn("codigoacesso", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncodigoacesso)
            Me.columnemail = New Global.System.Data.DataColumn("email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail)
            Me.columnfone = New Global.System.Data.DataColumn("fone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfone)
            Me.columncontato = New Global.System.Data.DataColumn("contato", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncontato)
            Me.columnECF = New Global.System.Data.DataColumn("ECF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnECF)
            Me.columnNFVC = New Global.System.Data.DataColumn("NFVC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNFVC)
            Me.columnContaDebito = New Global.System.Data.DataColumn("ContaDebito", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContaDebito)
            Me.columnContaCredito = New Global.System.Data.DataColumn("ContaCredito", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContaCredito)
            Me.columnPastaRFDCli = New Global.System.Data.DataColumn("PastaRFDCli", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPastaRFDCli)
            Me.columnNotificacao = New Global.System.Data.DataColumn("Notificacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNotificacao)
            Me.columnStatus = New Global.System.Data.DataColumn("Status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus)
            Me.columnmodelo = New Global.System.Data.DataColumn("modelo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmodelo)
            Me.columnDataMovimento = New Global.System.Data.DataColumn("DataMovimento", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataMovimento)
            Me.columnDataMovimentoAte = New Global.System.Data.DataColumn("DataMovimentoAte", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataMovimentoAte)
            Me.columnSeqRecepcao = New Global.System.Data.DataColumn("SeqRecepcao", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeqRecepcao)
            Me.columnDataHoraRecepcao = New Global.System.Data.DataColumn("DataHoraRecepcao", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataHoraRecepcao)
            Me.columnMicrocomputador = New Global.System.Data.DataColumn("Microcomputador", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMicrocomputador)
            Me.columnNomeArquivo = New Global.System.Data.DataColumn("NomeArquivo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomeArquivo)
            Me.columnQtdeRegistros = New Global.System.Data.DataColumn("QtdeRegistros", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtdeRegistros)
            Me.columnDataHoraGeracao = New Global.System.Data.DataColumn("DataHoraGeracao", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataHoraGeracao)
            Me.columnCaminhoGeracao = New Global.System.Data.DataColumn("CaminhoGeracao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCaminhoGeracao)
            Me.columnUsuarioGeração = New Global.System.Data.DataColumn("UsuarioGeração", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUsuarioGeração)
            Me.columnobs1 = New Global.System.Data.DataColumn("obs1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobs1)
            Me.columnobs2 = New Global.System.Data.DataColumn("obs2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobs2)
            Me.columnvalor = New Global.System.Data.DataColumn("valor", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor)
            Me.columnvalor2 = New Global.System.Data.DataColumn("valor2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor2)
            Me.columnvalor3 = New Global.System.Data.DataColumn("valor3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor3)
            Me.columnvalor4 = New Global.System.Data.DataColumn("valor4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor4)
            Me.columnvaluni = New Global.System.Data.DataColumn("valuni", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvaluni)
            Me.columnqtde = New Global.System.Data.DataColumn("qtde", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqtde)
            Me.columnqtde2 = New Global.System.Data.DataColumn("qtde2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqtde2)
            Me.columnGTInicial = New Global.System.Data.DataColumn("GTInicial", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGTInicial)
            Me.columnGTFinal = New Global.System.Data.DataColumn("GTFinal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGTFinal)
            Me.columnInicial = New Global.System.Data.DataColumn("Inicial", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInicial)
            Me.columnFinal = New Global.System.Data.DataColumn("Final", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFinal)
            Me.columnvalor5 = New Global.System.Data.DataColumn("valor5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor5)
            Me.columnvalor6 = New Global.System.Data.DataColumn("valor6", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor6)
            Me.columnvalor7 = New Global.System.Data.DataColumn("valor7", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor7)
            Me.columnvalor8 = New Global.System.Data.DataColumn("valor8", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor8)
            Me.columnvalor9 = New Global.System.Data.DataColumn("valor9", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor9)
            Me.columnvalor10 = New Global.System.Data.DataColumn("valor10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor10)
            Me.columnvalor11 = New Global.System.Data.DataColumn("valor11", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor11)
            Me.columnComGrandTotal = New Global.System.Data.DataColumn("ComGrandTotal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComGrandTotal)
            Me.columnCRZ = New Global.System.Data.DataColumn("CRZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCRZ)
            Me.columnvalor12 = New Global.System.Data.DataColumn("valor12", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor12)
            Me.columnTotalizador = New Global.System.Data.DataColumn("Totalizador", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalizador)
            Me.columnestacao.MaxLength = 30
            Me.columnIdentificacao.MaxLength = 14
            Me.columnNome.MaxLength = 40
            Me.columnNroFabricacao.MaxLength = 20
            Me.columnobs.MaxLength = 50
            Me.columncodigoacesso.MaxLength = 4
            Me.columnemail.MaxLength = 60
            Me.columnfone.MaxLength = 15
            Me.columncontato.MaxLength = 40
            Me.columnECF.MaxLength = 1
            Me.columnNFVC.MaxLength = 1
            Me.columnContaDebito.MaxLength = 12
            Me.columnContaCredito.MaxLength = 12
            Me.columnPastaRFDCli.MaxLength = 80
            Me.columnNotificacao.MaxLength = 1
            Me.columnStatus.MaxLength = 1
            Me.columnmodelo.MaxLength = 5
            Me.columnMicrocomputador.MaxLength = 30
            Me.columnNomeArquivo.MaxLength = 60
            Me.columnCaminhoGeracao.MaxLength = 100
            Me.columnUsuarioGeração.MaxLength = 30
            Me.columnobs1.MaxLength = 150
            Me.columnobs2.MaxLength = 2048
            Me.columnGTInicial.MaxLength = 20
            Me.columnInicial.MaxLength = 15
            Me.columnFinal.MaxLength = 15
            Me.ExtendedProperties.Add("Generator_TablePropName", "_relatorio")
            Me.ExtendedProperties.Add("Generator_UserTableName", "relatorio")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewrelatorioRow() As relatorioRow
            Return CType(Me.NewRow,relatorioRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New relatorioRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(relatorioRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.relatorioRowChangedEvent) Is Nothing) Then
                RaiseEvent relatorioRowChanged(Me, New relatorioRowChangeEvent(CType(e.Row,relatorioRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.relatorioRowChangingEvent) Is Nothing) Then
                RaiseEvent relatorioRowChanging(Me, New relatorioRowChangeEvent(CType(e.Row,relatorioRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.relatorioRowDeletedEvent) Is Nothing) Then
                RaiseEvent relatorioRowDeleted(Me, New relatorioRowChangeEvent(CType(e.Row,relatorioRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.relatorioRowDeletingEvent) Is Nothing) Then
                RaiseEvent relatorioRowDeleting(Me, New relatorioRowChangeEvent(CType(e.Row,relatorioRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoverelatorioRow(ByVal row As relatorioRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Relatorio = New Relatorio()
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
            attribute2.FixedValue = "relatorioDataTable"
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
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SubstituicaoExternaDataTable
        Inherits Global.System.Data.TypedTableBase(Of SubstituicaoExternaRow)
        
        Private columnNumero As Global.System.Data.DataColumn
        
        Private columnRazaoSocial As Global.System.Data.DataColumn
        
        Private columnDataEmissao As Global.System.Data.DataColumn
        
        Private columnValorBaseICMSCalculado As Global.System.Data.DataColumn
        
        Private columnValorICMSCalculado As Global.System.Data.DataColumn
        
        Private columnValorBaseICMSSubsCalculado As Global.System.Data.DataColumn
        
        Private columnValorICMSSubsCalculado As Global.System.Data.DataColumn
        
        Private columnIVAUsadoCalculo As Global.System.Data.DataColumn
        
        Private columnC112_COD_DA As Global.System.Data.DataColumn
        
        Private columnC112_UF As Global.System.Data.DataColumn
        
        Private columnC112_NUM_DA As Global.System.Data.DataColumn
        
        Private columnC112_COD_AUT As Global.System.Data.DataColumn
        
        Private columnC112_VL_DA As Global.System.Data.DataColumn
        
        Private columnC112_DT_VCTO As Global.System.Data.DataColumn
        
        Private columnC112_DT_PGTO As Global.System.Data.DataColumn
        
        Private columnE113 As Global.System.Data.DataColumn
        
        Private columnDiffValorICMSSubsCalculado As Global.System.Data.DataColumn
        
        Private columnC112_COD_REC As Global.System.Data.DataColumn
        
        Private columnUF_Part As Global.System.Data.DataColumn
        
        Private columnC112_VL_Principal As Global.System.Data.DataColumn
        
        Private columnValorPauta As Global.System.Data.DataColumn
        
        Private columnIVAUsadoCalculo_ValorPauta As Global.System.Data.DataColumn
        
        Private columnObservavao As Global.System.Data.DataColumn
        
        Private columnDataEntradaSaidaApuracao As Global.System.Data.DataColumn
        
        Private columnDataEntradaSaida As Global.System.Data.DataColumn
        
        Private columnValor_FCPST As Global.System.Data.DataColumn
        
        Private columnValor_ST_FCPST As Global.System.Data.DataColumn
        
        Public Event SubstituicaoExternaRowChanging As SubstituicaoExternaRowChangeEventHandler
        
        Public Event SubstituicaoExternaRowChanged As SubstituicaoExternaRowChangeEventHandler
        
        Public Event SubstituicaoExternaRowDeleting As SubstituicaoExternaRowChangeEventHandler
        
        Public Event SubstituicaoExternaRowDeleted As SubstituicaoExternaRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SubstituicaoExterna"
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
        Public ReadOnly Property NumeroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumero
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RazaoSocialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRazaoSocial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataEmissaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataEmissao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorBaseICMSCalculadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorBaseICMSCalculado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorICMSCalculadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorICMSCalculado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorBaseICMSSubsCalculadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorBaseICMSSubsCalculado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorICMSSubsCalculadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorICMSSubsCalculado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IVAUsadoCalculoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIVAUsadoCalculo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C112_COD_DAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC112_COD_DA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C112_UFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC112_UF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C112_NUM_DAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC112_NUM_DA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C112_COD_AUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC112_COD_AUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C112_VL_DAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC112_VL_DA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C112_DT_VCTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC112_DT_VCTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C112_DT_PGTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC112_DT_PGTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E113Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE113
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DiffValorICMSSubsCalculadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDiffValorICMSSubsCalculado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C112_COD_RECColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC112_COD_REC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UF_PartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUF_Part
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C112_VL_PrincipalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC112_VL_Principal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorPautaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorPauta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IVAUsadoCalculo_ValorPautaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIVAUsadoCalculo_ValorPauta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ObservavaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnObservavao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataEntradaSaidaApuracaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataEntradaSaidaApuracao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataEntradaSaidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataEntradaSaida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Valor_FCPSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValor_FCPST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Valor_ST_FCPSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValor_ST_FCPST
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SubstituicaoExternaRow
            Get
                Return CType(Me.Rows(index),SubstituicaoExternaRow)
            End Get
        End Property
        
    End Class
    
End Class

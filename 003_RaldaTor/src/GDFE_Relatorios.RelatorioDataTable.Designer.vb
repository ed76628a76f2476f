Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGDFE_CupomSAT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As GDFE_Relatorios = New GDFE_Relatorios()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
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
    
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class GDFE_relatorioDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_relatorioRow)
        
        Private columnestacao As Global.System.Data.DataColumn
        
        Private columnIdentificacao As Global.System.Data.DataColumn
        
        Private columnNome As Global.System.Data.DataColumn
        
        Private columnd1 As Global.System.Data.DataColumn
        
        Private columnd2 As Global.System.Data.DataColumn
        
        Private columnd3 As Global.System.Data.DataColumn
        
        Private columnd4 As Global.System.Data.DataColumn
        
        Private columnd5 As Global.System.Data.DataColumn
        
        Private columnd6 As Global.System.Data.DataColumn
        
        Private columnd7 As Global.System.Data.DataColumn
        
        Private columnd8 As Global.System.Data.DataColumn
        
        Private columnd9 As Global.System.Data.DataColumn
        
        Private columnd10 As Global.System.Data.DataColumn
        
        Private columnd11 As Global.System.Data.DataColumn
        
        Private columnd12 As Global.System.Data.DataColumn
        
        Private columnd13 As Global.System.Data.DataColumn
        
        Private columnd14 As Global.System.Data.DataColumn
        
        Private columnd15 As Global.System.Data.DataColumn
        
        Private columnd16 As Global.System.Data.DataColumn
        
        Private columnd17 As Global.System.Data.DataColumn
        
        Private columnd18 As Global.System.Data.DataColumn
        
        Private columnd19 As Global.System.Data.DataColumn
        
        Private columnd20 As Global.System.Data.DataColumn
        
        Private columnd21 As Global.System.Data.DataColumn
        
        Private columnd22 As Global.System.Data.DataColumn
        
        Private columnd23 As Global.System.Data.DataColumn
        
        Private columnd24 As Global.System.Data.DataColumn
        
        Private columnd25 As Global.System.Data.DataColumn
        
        Private columnd26 As Global.System.Data.DataColumn
        
        Private columnd27 As Global.System.Data.DataColumn
        
        Private columnd28 As Global.System.Data.DataColumn
        
        Private columnd29 As Global.System.Data.DataColumn
        
        Private columnd30 As Global.System.Data.DataColumn
        
        Private columnd31 As Global.System.Data.DataColumn
        
        Private columndata As Global.System.Data.DataColumn
        
        Private columnNroFabricacao As Global.System.Data.DataColumn
        
        Private columnobs As Global.System.Data.DataColumn
        
        Private columncodigoacesso As Global.System.Data.DataColumn
        
        Private columnemail As Global.System.Data.DataColumn
        
        Private columnfone As Global.System.Data.DataColumn
        
        Private columncontato As Global.System.Data.DataColumn
        
        Private columnECF As Global.System.Data.DataColumn
        
        Private columnNFVC As Global.System.Data.DataColumn
        
        Private columnContaDebito As Global.System.Data.DataColumn
        
        Private columnContaCredito As Global.System.Data.DataColumn
        
        Private columnPastaRFDCli As Global.System.Data.DataColumn
        
        Private columnNotificacao As Global.System.Data.DataColumn
        
        Private columnStatus As Global.System.Data.DataColumn
        
        Private columnmodelo As Global.System.Data.DataColumn
        
        Private columnDataMovimento As Global.System.Data.DataColumn
        
        Private columnDataMovimentoAte As Global.System.Data.DataColumn
        
        Private columnSeqRecepcao As Global.System.Data.DataColumn
        
        Private columnDataHoraRecepcao As Global.System.Data.DataColumn
        
        Private columnMicrocomputador As Global.System.Data.DataColumn
        
        Private columnNomeArquivo As Global.System.Data.DataColumn
        
        Private columnQtdeRegistros As Global.System.Data.DataColumn
        
        Private columnDataHoraGeracao As Global.System.Data.DataColumn
        
        Private columnCaminhoGeracao As Global.System.Data.DataColumn
        
        Private columnUsuarioGeração As Global.System.Data.DataColumn
        
        Private columnobs1 As Global.System.Data.DataColumn
        
        Private columnobs2 As Global.System.Data.DataColumn
        
        Private columnvalor As Global.System.Data.DataColumn
        
        Private columnvalor2 As Global.System.Data.DataColumn
        
        Private columnvalor3 As Global.System.Data.DataColumn
        
        Private columnvalor4 As Global.System.Data.DataColumn
        
        Private columnvaluni As Global.System.Data.DataColumn
        
        Private columnqtde As Global.System.Data.DataColumn
        
        Private columnqtde2 As Global.System.Data.DataColumn
        
        Private columnGTInicial As Global.System.Data.DataColumn
        
        Private columnGTFinal As Global.System.Data.DataColumn
        
        Private columnInicial As Global.System.Data.DataColumn
        
        Private columnFinal As Global.System.Data.DataColumn
        
        Private columnvalor5 As Global.System.Data.DataColumn
        
        Private columnvalor6 As Global.System.Data.DataColumn
        
        Private columnvalor7 As Global.System.Data.DataColumn
        
        Private columnvalor8 As Global.System.Data.DataColumn
        
        Private columnvalor9 As Global.System.Data.DataColumn
        
        Private columnvalor10 As Global.System.Data.DataColumn
        
        Private columnvalor11 As Global.System.Data.DataColumn
        
        Private columnComGrandTotal As Global.System.Data.DataColumn
        
        Private columnCRZ As Global.System.Data.DataColumn
        
        Private columnvalor12 As Global.System.Data.DataColumn
        
        Private columnTotalizador As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "GDFE_relatorio"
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
        Public ReadOnly Property estacaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnestacao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdentificacaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdentificacao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NomeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNome
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property d31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnd31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property dataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndata
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NroFabricacaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNroFabricacao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property obsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobs
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property codigoacessoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncodigoacesso
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property emailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property foneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property contatoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncontato
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ECFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnECF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NFVCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNFVC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ContaDebitoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContaDebito
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ContaCreditoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContaCredito
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PastaRFDCliColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPastaRFDCli
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NotificacaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNotificacao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property modeloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmodelo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataMovimentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataMovimento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataMovimentoAteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataMovimentoAte
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeqRecepcaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeqRecepcao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataHoraRecepcaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataHoraRecepcao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MicrocomputadorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMicrocomputador
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NomeArquivoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomeArquivo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QtdeRegistrosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQtdeRegistros
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataHoraGeracaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataHoraGeracao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CaminhoGeracaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCaminhoGeracao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UsuarioGeraçãoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUsuarioGeração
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
        Public ReadOnly Property valorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property valor2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property valor3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property valor4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property valuniColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvaluni
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property qtdeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqtde
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property qtde2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnqtde2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GTInicialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGTInicial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GTFinalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGTFinal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property InicialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInicial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FinalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFinal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property valor5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property valor6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property valor7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property valor8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property valor9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property valor10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property valor11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ComGrandTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComGrandTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CRZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCRZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property valor12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalor12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalizadorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalizador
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As GDFE_relatorioRow
            Get
                Return CType(Me.Rows(index),GDFE_relatorioRow)
            End Get
        End Property
        
        Public Event GDFE_relatorioRowChanging As GDFE_relatorioRowChangeEventHandler
        
        Public Event GDFE_relatorioRowChanged As GDFE_relatorioRowChangeEventHandler
        
        Public Event GDFE_relatorioRowDeleting As GDFE_relatorioRowChangeEventHandler
        
        Public Event GDFE_relatorioRowDeleted As GDFE_relatorioRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGDFE_relatorioRow(ByVal row As GDFE_relatorioRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGDFE_relatorioRow( _
                    ByVal estacao As String,  _
                    ByVal Identificacao As String,  _
                    ByVal Nome As String,  _
                    ByVal d1 As String,  _
                    ByVal d2 As String,  _
                    ByVal d3 As String,  _
                    ByVal d4 As String,  _
                    ByVal d5 As String,  _
                    ByVal d6 As String,  _
                    ByVal d7 As String,  _
                    ByVal d8 As String,  _
                    ByVal d9 As String,  _
                    ByVal d10 As String,  _
                    ByVal d11 As String,  _
                    ByVal d12 As String,  _
                    ByVal d13 As String,  _
                    ByVal d14 As String,  _
                    ByVal d15 As String,  _
                    ByVal d16 As String,  _
                    ByVal d17 As String,  _
                    ByVal d18 As String,  _
                    ByVal d19 As String,  _
                    ByVal d20 As String,  _
                    ByVal d21 As String,  _
                    ByVal d22 As String,  _
                    ByVal d23 As String,  _
                    ByVal d24 As String,  _
                    ByVal d25 As String,  _
                    ByVal d26 As String,  _
                    ByVal d27 As String,  _
                    ByVal d28 As String,  _
                    ByVal d29 As String,  _
                    ByVal d30 As String,  _
                    ByVal d31 As String,  _
                    ByVal data As Date,  _
                    ByVal NroFabricacao As String,  _
                    ByVal obs As String,  _
                    ByVal codigoacesso As String,  _
                    ByVal email As String,  _
                    ByVal fone As String,  _
                    ByVal contato As String,  _
                    ByVal ECF As String,  _
                    ByVal NFVC As String,  _
                    ByVal ContaDebito As String,  _
                    ByVal ContaCredito As String,  _
                    ByVal PastaRFDCli As String,  _
                    ByVal Notificacao As String,  _
                    ByVal Status As String,  _
                    ByVal modelo As String,  _
                    ByVal DataMovimento As Date,  _
                    ByVal DataMovimentoAte As Date,  _
                    ByVal SeqRecepcao As Byte,  _
                    ByVal DataHoraRecepcao As Date,  _
                    ByVal Microcomputador As String,  _
                    ByVal NomeArquivo As String,  _
                    ByVal QtdeRegistros As Short,  _
                    ByVal DataHoraGeracao As Date,  _
                    ByVal CaminhoGeracao As String,  _
                    ByVal UsuarioGeração As String,  _
                    ByVal obs1 As String,  _
                    ByVal obs2 As String,  _
                    ByVal valor As Decimal,  _
                    ByVal valor2 As Decimal,  _
                    ByVal valor3 As Decimal,  _
                    ByVal valor4 As Decimal,  _
                    ByVal valuni As Decimal,  _
                    ByVal qtde As Decimal,  _
                    ByVal qtde2 As Decimal,  _
                    ByVal GTInicial As String,  _
                    ByVal GTFinal As Decimal,  _
                    ByVal Inicial As String,  _
                    ByVal Final As String,  _
                    ByVal valor5 As Decimal,  _
                    ByVal valor6 As Decimal,  _
                    ByVal valor7 As Decimal,  _
                    ByVal valor8 As Decimal,  _
                    ByVal valor9 As Decimal,  _
                    ByVal valor10 As Decimal,  _
                    ByVal valor11 As Decimal,  _
                    ByVal ComGrandTotal As Decimal,  _
                    ByVal CRZ As String,  _
                    ByVal valor12 As Decimal,  _
                    ByVal Totalizador As String) As GDFE_relatorioRow
            Dim rowGDFE_relatorioRow As GDFE_relatorioRow = CType(Me.NewRow,GDFE_relatorioRow)
            Dim columnValuesArray() As Object = New Object() {estacao, Identificacao, Nome, d1, d2, d3, d4, d5, d6, d7, d8, d9, d10, d11, d12, d13, d14, d15, d16, d17, d18, d19, d20, d21, d22, d23, d24, d25, d26, d27, d28, d29, d30, d31, data, NroFabricacao, obs, codigoacesso, email, fone, contato, ECF, NFVC, ContaDebito, ContaCredito, PastaRFDCli, Notificacao, Status, modelo, DataMovimento, DataMovimentoAte, SeqRecepcao, DataHoraRecepcao, Microcomputador, NomeArquivo, QtdeRegistros, DataHoraGeracao, CaminhoGeracao, UsuarioGeração, obs1, obs2, valor, valor2, valor3, valor4, valuni, qtde, qtde2, GTInicial, GTFinal, Inicial, Final, valor5, valor6, valor7, valor8, valor9, valor10, valor11, ComGrandTotal, CRZ, valor12, Totalizador}
            rowGDFE_relatorioRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGDFE_relatorioRow)
            Return rowGDFE_relatorioRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GDFE_relatorioDataTable = CType(MyBase.Clone,GDFE_relatorioDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GDFE_relatorioDataTable()
        End Function
        
    End Class
    
End Class

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class NFEReferenciadaDataTable
        Inherits Global.System.Data.TypedTableBase(Of NFEReferenciadaRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddNFEReferenciadaRow(ByVal CFOPREF As String, ByVal ChaveAcessoNFEREF As String, ByVal CNPJCPFEmitenteREF As String, ByVal DataEmissaoREF As Date, ByVal NumeroREF As String, ByVal SerieREF As String, ByVal CFOP As String, ByVal ChaveAcessoNFE As String, ByVal CNPJCPFEmitente As String, ByVal DataEmissao As Date, ByVal Numero As String, ByVal Serie As String) As NFEReferenciadaRow
            Dim rowNFEReferenciadaRow As NFEReferenciadaRow = CType(Me.NewRow,NFEReferenciadaRow)
            Dim columnValuesArray() As Object = New Object() {CFOPREF, ChaveAcessoNFEREF, CNPJCPFEmitenteREF, DataEmissaoREF, NumeroREF, SerieREF, CFOP, ChaveAcessoNFE, CNPJCPFEmitente, DataEmissao, Numero, Serie}
            rowNFEReferenciadaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowNFEReferenciadaRow)
            Return rowNFEReferenciadaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As NFEReferenciadaDataTable = CType(MyBase.Clone,NFEReferenciadaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New NFEReferenciadaDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCFOPREF = MyBase.Columns("CFOPREF")
            Me.columnChaveAcessoNFEREF = MyBase.Columns("ChaveAcessoNFEREF")
            Me.columnCNPJCPFEmitenteREF = MyBase.Columns("CNPJCPFEmitenteREF")
            Me.columnDataEmissaoREF = MyBase.Columns("DataEmissaoREF")
            Me.columnNumeroREF = MyBase.Columns("NumeroREF")
            Me.columnSerieREF = MyBase.Columns("SerieREF")
            Me.columnCFOP = MyBase.Columns("CFOP")
            Me.columnChaveAcessoNFE = MyBase.Columns("ChaveAcessoNFE")
            Me.columnCNPJCPFEmitente = MyBase.Columns("CNPJCPFEmitente")
            Me.columnDataEmissao = MyBase.Columns("DataEmissao")
            Me.columnNumero = MyBase.Columns("Numero")
            Me.columnSerie = MyBase.Columns("Serie")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCFOPREF = New Global.System.Data.DataColumn("CFOPREF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFOPREF)
            Me.columnChaveAcessoNFEREF = New Global.System.Data.DataColumn("ChaveAcessoNFEREF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChaveAcessoNFEREF)
            Me.columnCNPJCPFEmitenteREF = New Global.System.Data.DataColumn("CNPJCPFEmitenteREF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNPJCPFEmitenteREF)
            Me.columnDataEmissaoREF = New Global.System.Data.DataColumn("DataEmissaoREF", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataEmissaoREF)
            Me.columnNumeroREF = New Global.System.Data.DataColumn("NumeroREF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumeroREF)
            Me.columnSerieREF = New Global.System.Data.DataColumn("SerieREF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSerieREF)
            Me.columnCFOP = New Global.System.Data.DataColumn("CFOP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFOP)
            Me.columnChaveAcessoNFE = New Global.System.Data.DataColumn("ChaveAcessoNFE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChaveAcessoNFE)
            Me.columnCNPJCPFEmitente = New Global.System.Data.DataColumn("CNPJCPFEmitente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNPJCPFEmitente)
            Me.columnDataEmissao = New Global.System.Data.DataColumn("DataEmissao", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataEmissao)
            Me.columnNumero = New Global.System.Data.DataColumn("Numero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumero)
            Me.columnSerie = New Global.System.Data.DataColumn("Serie", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSerie)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewNFEReferenciadaRow() As NFEReferenciadaRow
            Return CType(Me.NewRow,NFEReferenciadaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New NFEReferenciadaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(NFEReferenciadaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent NFEReferenciadaRowChanged(Me, New NFEReferenciadaRowChangeEvent(CType(e.Row,NFEReferenciadaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent NFEReferenciadaRowChanging(Me, New NFEReferenciadaRowChangeEvent(CType(e.Row,NFEReferenciadaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent NFEReferenciadaRowDeleted(Me, New NFEReferenciadaRowChangeEvent(CType(e.Row,NFEReferenciadaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent NFEReferenciadaRowDeleting(Me, New NFEReferenciadaRowChangeEvent(CType(e.Row,NFEReferenciadaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveNFEReferenciadaRow(ByVal row As NFEReferenciadaRow)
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
            attribute2.FixedValue = "NFEReferenciadaDataTable"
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
    Partial Public Class ApuracaoIRPJCSLLDataTable
        Inherits Global.System.Data.TypedTableBase(Of ApuracaoIRPJCSLLRow)
        
        Private columnPresuncao16 As Global.System.Data.DataColumn
        
        Private columnPresuncao8 As Global.System.Data.DataColumn
        
        Private columnPresuncao160 As Global.System.Data.DataColumn
        
        Private columnPresuncao32 As Global.System.Data.DataColumn
        
        Private columnLucroPresumido As Global.System.Data.DataColumn
        
        Private columnOutrasReceitasGanhosCapital As Global.System.Data.DataColumn
        
        Private columnIRSobreGanhoCapital As Global.System.Data.DataColumn
        
        Private columnBaseCalculo As Global.System.Data.DataColumn
        
        Private columnImpostoRenda As Global.System.Data.DataColumn
        
        Private columnAdicoesCalculos As Global.System.Data.DataColumn
        
        Private columnAdicional As Global.System.Data.DataColumn
        
        Private columnIRAdicional As Global.System.Data.DataColumn
        
        Private columnRendimento As Global.System.Data.DataColumn
        
        Private columnIRRF As Global.System.Data.DataColumn
        
        Private columnIRDevido As Global.System.Data.DataColumn
        
        Private columnSaldoCredorPeriodoAnterior As Global.System.Data.DataColumn
        
        Private columnValorIRCompensado As Global.System.Data.DataColumn
        
        Private columnIRaPagar As Global.System.Data.DataColumn
        
        Private columnSaldoCredorPeriodoSeguinte As Global.System.Data.DataColumn
        
        Private columnPresuncao12 As Global.System.Data.DataColumn
        
        Private columnPresuncao320 As Global.System.Data.DataColumn
        
        Private columnBaseCalculoCSocial As Global.System.Data.DataColumn
        
        Private columnGanhosDevidoCapitais As Global.System.Data.DataColumn
        
        Private columnContribuicaoSocialDevida As Global.System.Data.DataColumn
        
        Private columnSaldoCredorPeriodoAnt As Global.System.Data.DataColumn
        
        Private columnValorCSocialRetido As Global.System.Data.DataColumn
        
        Private columnContribuicaoSocialPagar As Global.System.Data.DataColumn
        
        Private columnSaldoCredorPeriodoSeguinte2 As Global.System.Data.DataColumn
        
        Private columnFatAcumuladoAtePeriodo As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ApuracaoIRPJCSLL"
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
        Public ReadOnly Property Presuncao16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPresuncao16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Presuncao8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPresuncao8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Presuncao160Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPresuncao160
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Presuncao32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPresuncao32
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LucroPresumidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLucroPresumido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OutrasReceitasGanhosCapitalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutrasReceitasGanhosCapital
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IRSobreGanhoCapitalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIRSobreGanhoCapital
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BaseCalculoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBaseCalculo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImpostoRendaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImpostoRenda
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AdicoesCalculosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdicoesCalculos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AdicionalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdicional
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IRAdicionalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIRAdicional
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RendimentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRendimento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IRRFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIRRF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IRDevidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIRDevido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SaldoCredorPeriodoAnteriorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSaldoCredorPeriodoAnterior
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorIRCompensadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorIRCompensado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IRaPagarColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIRaPagar
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SaldoCredorPeriodoSeguinteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSaldoCredorPeriodoSeguinte
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Presuncao12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPresuncao12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Presuncao320Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPresuncao320
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BaseCalculoCSocialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBaseCalculoCSocial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GanhosDevidoCapitaisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGanhosDevidoCapitais
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ContribuicaoSocialDevidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContribuicaoSocialDevida
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SaldoCredorPeriodoAntColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSaldoCredorPeriodoAnt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorCSocialRetidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorCSocialRetido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ContribuicaoSocialPagarColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContribuicaoSocialPagar
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SaldoCredorPeriodoSeguinte2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSaldoCredorPeriodoSeguinte2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FatAcumuladoAtePeriodoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFatAcumuladoAtePeriodo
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ApuracaoIRPJCSLLRow
            Get
                Return CType(Me.Rows(index),ApuracaoIRPJCSLLRow)
            End Get
        End Property
        
        Public Event ApuracaoIRPJCSLLRowChanging As ApuracaoIRPJCSLLRowChangeEventHandler
        
        Public Event ApuracaoIRPJCSLLRowChanged As ApuracaoIRPJCSLLRowChangeEventHandler
        
        Public Event ApuracaoIRPJCSLLRowDeleting As ApuracaoIRPJCSLLRowChangeEventHandler
        
        Public Event ApuracaoIRPJCSLLRowDeleted As ApuracaoIRPJCSLLRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddApuracaoIRPJCSLLRow(ByVal row As ApuracaoIRPJCSLLRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddApuracaoIRPJCSLLRow(ByVal Presuncao16 As String, ByVal Presuncao8 As String, ByVal Presuncao160 As String, ByVal Presuncao32 As String, ByVal LucroPresumido As String, ByVal OutrasReceitasGanhosCapital As String, ByVal IRSobreGanhoCapital As String, ByVal BaseCalculo As String, ByVal ImpostoRenda As String, ByVal AdicoesCalculos As String, ByVal Adicional As String, ByVal IRAdicional As String, ByVal Rendimento As String, ByVal IRRF As String, ByVal IRDevido As String, ByVal SaldoCredorPeriodoAnterior As String, ByVal ValorIRCompensado As String, ByVal IRaPagar As String, ByVal SaldoCredorPeriodoSeguinte As String, ByVal Presuncao12 As String, ByVal Presuncao320 As String, ByVal BaseCalculoCSocial As String, ByVal GanhosDevidoCapitais As String, ByVal ContribuicaoSocialDevida As String, ByVal SaldoCredorPeriodoAnt As String, ByVal ValorCSocialRetido As String, ByVal ContribuicaoSocialPagar As String, ByVal SaldoCredorPeriodoSeguinte2 As String, ByVal FatAcumuladoAtePeriodo As String) As ApuracaoIRPJCSLLRow
            Dim rowApuracaoIRPJCSLLRow As ApuracaoIRPJCSLLRow = CType(Me.NewRow,ApuracaoIRPJCSLLRow)
            Dim columnValuesArray() As Object = New Object() {Presuncao16, Presuncao8, Presuncao160, Presuncao32, LucroPresumido, OutrasReceitasGanhosCapital, IRSobreGanhoCapital, BaseCalculo, ImpostoRenda, AdicoesCalculos, Adicional, IRAdicional, Rendimento, IRRF, IRDevido, SaldoCredorPeriodoAnterior, ValorIRCompensado, IRaPagar, SaldoCredorPeriodoSeguinte, Presuncao12, Presuncao320, BaseCalculoCSocial, GanhosDevidoCapitais, ContribuicaoSocialDevida, SaldoCredorPeriodoAnt, ValorCSocialRetido, ContribuicaoSocialPagar, SaldoCredorPeriodoSeguinte2, FatAcumuladoAtePeriodo}
            rowApuracaoIRPJCSLLRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowApuracaoIRPJCSLLRow)
            Return rowApuracaoIRPJCSLLRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ApuracaoIRPJCSLLDataTable = CType(MyBase.Clone,ApuracaoIRPJCSLLDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ApuracaoIRPJCSLLDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnPresuncao16 = MyBase.Columns("Presuncao16")
            Me.columnPresuncao8 = MyBase.Columns("Presuncao8")
            Me.columnPresuncao160 = MyBase.Columns("Presuncao160")
            Me.columnPresuncao32 = MyBase.Columns("Presuncao32")
            Me.columnLucroPresumido = MyBase.Columns("LucroPresumido")
            Me.columnOutrasReceitasGanhosCapital = MyBase.Columns("OutrasReceitasGanhosCapital")
            Me.columnIRSobreGanhoCapital = MyBase.Columns("IRSobreGanhoCapital")
            Me.columnBaseCalculo = MyBase.Columns("BaseCalculo")
            Me.columnImpostoRenda = MyBase.Columns("ImpostoRenda")
            Me.columnAdicoesCalculos = MyBase.Columns("AdicoesCalculos")
            Me.columnAdicional = MyBase.Columns("Adicional")
            Me.columnIRAdicional = MyBase.Columns("IRAdicional")
            Me.columnRendimento = MyBase.Columns("Rendimento")
            Me.columnIRRF = MyBase.Columns("IRRF")
            Me.columnIRDevido = MyBase.Columns("IRDevido")
            Me.columnSaldoCredorPeriodoAnterior = MyBase.Columns("SaldoCredorPeriodoAnterior")
            Me.columnValorIRCompensado = MyBase.Columns("ValorIRCompensado")
            Me.columnIRaPagar = MyBase.Columns("IRaPagar")
            Me.columnSaldoCredorPeriodoSeguinte = MyBase.Columns("SaldoCredorPeriodoSeguinte")
            Me.columnPresuncao12 = MyBase.Columns("Presuncao12")
            Me.columnPresuncao320 = MyBase.Columns("Presuncao320")
            Me.columnBaseCalculoCSocial = MyBase.Columns("BaseCalculoCSocial")
            Me.columnGanhosDevidoCapitais = MyBase.Columns("GanhosDevidoCapitais")
            Me.columnContribuicaoSocialDevida = MyBase.Columns("ContribuicaoSocialDevida")
            Me.columnSaldoCredorPeriodoAnt = MyBase.Columns("SaldoCredorPeriodoAnt")
            Me.columnValorCSocialRetido = MyBase.Columns("ValorCSocialRetido")
            Me.columnContribuicaoSocialPagar = MyBase.Columns("ContribuicaoSocialPagar")
            Me.columnSaldoCredorPeriodoSeguinte2 = MyBase.Columns("SaldoCredorPeriodoSeguinte2")
            Me.columnFatAcumuladoAtePeriodo = MyBase.Columns("FatAcumuladoAtePeriodo")
        End Sub
        
    End Class
    
End Class

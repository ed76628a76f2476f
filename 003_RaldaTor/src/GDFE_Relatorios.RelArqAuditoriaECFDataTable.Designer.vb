Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_OperacoesNaoFiscaisSUBDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_OperacoesNaoFiscaisSUBRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNroFabricacao = New Global.System.Data.DataColumn("NroFabricacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNroFabricacao)
            Me.columnPDV = New Global.System.Data.DataColumn("PDV", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDV)
            Me.columnVl_RecargaCelular = New Global.System.Data.DataColumn("Vl_RecargaCelular", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVl_RecargaCelular)
            Me.columnVl_RecargaCelularCanc = New Global.System.Data.DataColumn("Vl_RecargaCelularCanc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVl_RecargaCelularCanc)
            Me.columnVl_CupomFiscal = New Global.System.Data.DataColumn("Vl_CupomFiscal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVl_CupomFiscal)
            Me.columnVl_CupomFiscalCanc = New Global.System.Data.DataColumn("Vl_CupomFiscalCanc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVl_CupomFiscalCanc)
            Me.columnVl_Total = New Global.System.Data.DataColumn("Vl_Total", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVl_Total)
            Me.columnDataMovimento = New Global.System.Data.DataColumn("DataMovimento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataMovimento)
            Me.columnVl_RecargaCelular.DefaultValue = CType(0,Decimal)
            Me.columnVl_RecargaCelularCanc.DefaultValue = CType(0,Decimal)
            Me.columnVl_CupomFiscal.DefaultValue = CType(0,Decimal)
            Me.columnVl_CupomFiscalCanc.DefaultValue = CType(0,Decimal)
            Me.columnVl_Total.DefaultValue = CType(0,Decimal)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGDFE_OperacoesNaoFiscaisSUBRow() As GDFE_OperacoesNaoFiscaisSUBRow
            Return CType(Me.NewRow,GDFE_OperacoesNaoFiscaisSUBRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GDFE_OperacoesNaoFiscaisSUBRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GDFE_OperacoesNaoFiscaisSUBRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.GDFE_OperacoesNaoFiscaisSUBRowChangedEvent) Is Nothing) Then
                RaiseEvent GDFE_OperacoesNaoFiscaisSUBRowChanged(Me, New GDFE_OperacoesNaoFiscaisSUBRowChangeEvent(CType(e.Row,GDFE_OperacoesNaoFiscaisSUBRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.GDFE_OperacoesNaoFiscaisSUBRowChangingEvent) Is Nothing) Then
                RaiseEvent GDFE_OperacoesNaoFiscaisSUBRowChanging(Me, New GDFE_OperacoesNaoFiscaisSUBRowChangeEvent(CType(e.Row,GDFE_OperacoesNaoFiscaisSUBRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.GDFE_OperacoesNaoFiscaisSUBRowDeletedEvent) Is Nothing) Then
                RaiseEvent GDFE_OperacoesNaoFiscaisSUBRowDeleted(Me, New GDFE_OperacoesNaoFiscaisSUBRowChangeEvent(CType(e.Row,GDFE_OperacoesNaoFiscaisSUBRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.GDFE_OperacoesNaoFiscaisSUBRowDeletingEvent) Is Nothing) Then
                RaiseEvent GDFE_OperacoesNaoFiscaisSUBRowDeleting(Me, New GDFE_OperacoesNaoFiscaisSUBRowChangeEvent(CType(e.Row,GDFE_OperacoesNaoFiscaisSUBRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGDFE_OperacoesNaoFiscaisSUBRow(ByVal row As GDFE_OperacoesNaoFiscaisSUBRow)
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
            attribute2.FixedValue = "GDFE_OperacoesNaoFiscaisSUBDataTable"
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class GDFE_RelArqAuditoriaECFDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_RelArqAuditoriaECFRow)
        
        Private columnModelo As Global.System.Data.DataColumn
        
        Private columnNroFabricacao As Global.System.Data.DataColumn
        
        Private columnSeqRecepcao As Global.System.Data.DataColumn
        
        Private columnProduto As Global.System.Data.DataColumn
        
        Private columnDescricaoProduto As Global.System.Data.DataColumn
        
        Private columnConteudoAnterior As Global.System.Data.DataColumn
        
        Private columnConteudoAtual As Global.System.Data.DataColumn
        
        Private columnDataHoraAlteracao As Global.System.Data.DataColumn
        
        Private columnUsuarioAlteracao As Global.System.Data.DataColumn
        
        Private columnConteudoCadastro As Global.System.Data.DataColumn
        
        Private columnValorItem As Global.System.Data.DataColumn
        
        Private columnIdentificacao As Global.System.Data.DataColumn
        
        Private columnImpostoAtual As Global.System.Data.DataColumn
        
        Private columnImpostoAnterior As Global.System.Data.DataColumn
        
        Private columnDataMovimento As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "GDFE_RelArqAuditoriaECF"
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
        Public ReadOnly Property ModeloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnModelo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NroFabricacaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNroFabricacao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeqRecepcaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeqRecepcao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProdutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProduto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescricaoProdutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescricaoProduto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ConteudoAnteriorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConteudoAnterior
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ConteudoAtualColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConteudoAtual
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataHoraAlteracaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataHoraAlteracao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UsuarioAlteracaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUsuarioAlteracao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ConteudoCadastroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConteudoCadastro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorItemColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorItem
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdentificacaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdentificacao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImpostoAtualColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImpostoAtual
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImpostoAnteriorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImpostoAnterior
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataMovimentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataMovimento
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As GDFE_RelArqAuditoriaECFRow
            Get
                Return CType(Me.Rows(index),GDFE_RelArqAuditoriaECFRow)
            End Get
        End Property
        
        Public Event GDFE_RelArqAuditoriaECFRowChanging As GDFE_RelArqAuditoriaECFRowChangeEventHandler
        
        Public Event GDFE_RelArqAuditoriaECFRowChanged As GDFE_RelArqAuditoriaECFRowChangeEventHandler
        
        Public Event GDFE_RelArqAuditoriaECFRowDeleting As GDFE_RelArqAuditoriaECFRowChangeEventHandler
        
        Public Event GDFE_RelArqAuditoriaECFRowDeleted As GDFE_RelArqAuditoriaECFRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGDFE_RelArqAuditoriaECFRow(ByVal row As GDFE_RelArqAuditoriaECFRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGDFE_RelArqAuditoriaECFRow( _
                    ByVal Modelo As String,  _
                    ByVal NroFabricacao As String,  _
                    ByVal SeqRecepcao As String,  _
                    ByVal Produto As String,  _
                    ByVal DescricaoProduto As String,  _
                    ByVal ConteudoAnterior As String,  _
                    ByVal ConteudoAtual As String,  _
                    ByVal DataHoraAlteracao As String,  _
                    ByVal UsuarioAlteracao As String,  _
                    ByVal ConteudoCadastro As String,  _
                    ByVal ValorItem As Decimal,  _
                    ByVal Identificacao As String,  _
                    ByVal ImpostoAtual As Decimal,  _
                    ByVal ImpostoAnterior As Decimal,  _
                    ByVal DataMovimento As String) As GDFE_RelArqAuditoriaECFRow
            Dim rowGDFE_RelArqAuditoriaECFRow As GDFE_RelArqAuditoriaECFRow = CType(Me.NewRow,GDFE_RelArqAuditoriaECFRow)
            Dim columnValuesArray() As Object = New Object() {Modelo, NroFabricacao, SeqRecepcao, Produto, DescricaoProduto, ConteudoAnterior, ConteudoAtual, DataHoraAlteracao, UsuarioAlteracao, ConteudoCadastro, ValorItem, Identificacao, ImpostoAtual, ImpostoAnterior, DataMovimento}
            rowGDFE_RelArqAuditoriaECFRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGDFE_RelArqAuditoriaECFRow)
            Return rowGDFE_RelArqAuditoriaECFRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GDFE_RelArqAuditoriaECFDataTable = CType(MyBase.Clone,GDFE_RelArqAuditoriaECFDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GDFE_RelArqAuditoriaECFDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnModelo = MyBase.Columns("Modelo")
            Me.columnNroFabricacao = MyBase.Columns("NroFabricacao")
            Me.columnSeqRecepcao = MyBase.Columns("SeqRecepcao")
            Me.columnProduto = MyBase.Columns("Produto")
            Me.columnDescricaoProduto = MyBase.Columns("DescricaoProduto")
            Me.columnConteudoAnterior = MyBase.Columns("ConteudoAnterior")
            Me.columnConteudoAtual = MyBase.Columns("ConteudoAtual")
            Me.columnDataHoraAlteracao = MyBase.Columns("DataHoraAlteracao")
            Me.columnUsuarioAlteracao = MyBase.Columns("UsuarioAlteracao")
            Me.columnConteudoCadastro = MyBase.Columns("ConteudoCadastro")
            Me.columnValorItem = MyBase.Columns("ValorItem")
            Me.columnIdentificacao = MyBase.Columns("Identificacao")
            Me.columnImpostoAtual = MyBase.Columns("ImpostoAtual")
            Me.columnImpostoAnterior = MyBase.Columns("ImpostoAnterior")
            Me.columnDataMovimento = MyBase.Columns("DataMovimento")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnModelo = New Global.System.Data.DataColumn("Modelo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnModelo)
            Me.columnNroFabricacao = New Global.System.Data.DataColumn("NroFabricacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNroFabricacao)
            Me.columnSeqRecepcao = New Global.System.Data.DataColumn("SeqRecepcao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeqRecepcao)
            Me.columnProduto = New Global.System.Data.DataColumn("Produto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProduto)
            Me.columnDescricaoProduto = New Global.System.Data.DataColumn("DescricaoProduto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescricaoProduto)
            Me.columnConteudoAnterior = New Global.System.Data.DataColumn("ConteudoAnterior", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConteudoAnterior)
            Me.columnConteudoAtual = New Global.System.Data.DataColumn("ConteudoAtual", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConteudoAtual)
            Me.columnDataHoraAlteracao = New Global.System.Data.DataColumn("DataHoraAlteracao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataHoraAlteracao)
            Me.columnUsuarioAlteracao = New Global.System.Data.DataColumn("UsuarioAlteracao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUsuarioAlteracao)
            Me.columnConteudoCadastro = New Global.System.Data.DataColumn("ConteudoCadastro", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConteudoCadastro)
            Me.columnValorItem = New Global.System.Data.DataColumn("ValorItem", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorItem)
            Me.columnIdentificacao = New Global.System.Data.DataColumn("Identificacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdentificacao)
            Me.columnImpostoAtual = New Global.System.Data.DataColumn("ImpostoAtual", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImpostoAtual)
            Me.columnImpostoAnterior = New Global.System.Data.DataColumn("ImpostoAnterior", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImpostoAnterior)
            Me.columnDataMovimento = New Global.System.Data.DataColumn("DataMovimento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataMovimento)
            Me.columnValorItem.DefaultValue = CType(0,Decimal)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGDFE_RelArqAuditoriaECFRow() As GDFE_RelArqAuditoriaECFRow
            Return CType(Me.NewRow,GDFE_RelArqAuditoriaECFRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GDFE_RelArqAuditoriaECFRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GDFE_RelArqAuditoriaECFRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.GDFE_RelArqAuditoriaECFRowChangedEvent) Is Nothing) Then
                RaiseEvent GDFE_RelArqAuditoriaECFRowChanged(Me, New GDFE_RelArqAuditoriaECFRowChangeEvent(CType(e.Row,GDFE_RelArqAuditoriaECFRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.GDFE_RelArqAuditoriaECFRowChangingEvent) Is Nothing) Then
                RaiseEvent GDFE_RelArqAuditoriaECFRowChanging(Me, New GDFE_RelArqAuditoriaECFRowChangeEvent(CType(e.Row,GDFE_RelArqAuditoriaECFRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.GDFE_RelArqAuditoriaECFRowDeletedEvent) Is Nothing) Then
                RaiseEvent GDFE_RelArqAuditoriaECFRowDeleted(Me, New GDFE_RelArqAuditoriaECFRowChangeEvent(CType(e.Row,GDFE_RelArqAuditoriaECFRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.GDFE_RelArqAuditoriaECFRowDeletingEvent) Is Nothing) Then
                RaiseEvent GDFE_RelArqAuditoriaECFRowDeleting(Me, New GDFE_RelArqAuditoriaECFRowChangeEvent(CType(e.Row,GDFE_RelArqAuditoriaECFRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGDFE_RelArqAuditoriaECFRow(ByVal row As GDFE_RelArqAuditoriaECFRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class

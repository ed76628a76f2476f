Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CONTABILISTADataTable
        Inherits Global.System.Data.TypedTableBase(Of CONTABILISTARow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnRAZAOSOCIAL = MyBase.Columns("RAZAOSOCIAL")
            Me.columnENDERECO = MyBase.Columns("ENDERECO")
            Me.columnNUMERO = MyBase.Columns("NUMERO")
            Me.columnBAIRRO = MyBase.Columns("BAIRRO")
            Me.columnCIDADE = MyBase.Columns("CIDADE")
            Me.columnUF = MyBase.Columns("UF")
            Me.columnCEP = MyBase.Columns("CEP")
            Me.columnCNPJ = MyBase.Columns("CNPJ")
            Me.columnCONTATO_NOME = MyBase.Columns("CONTATO_NOME")
            Me.columnCONTATO_CRC = MyBase.Columns("CONTATO_CRC")
            Me.columnCONTATO_CPF = MyBase.Columns("CONTATO_CPF")
            Me.columnCONTATO_ENDERECO = MyBase.Columns("CONTATO_ENDERECO")
            Me.columnCONTATO_NUMERO = MyBase.Columns("CONTATO_NUMERO")
            Me.columnCONTATO_BAIRRO = MyBase.Columns("CONTATO_BAIRRO")
            Me.columnCONTATO_CIDADE = MyBase.Columns("CONTATO_CIDADE")
            Me.columnCONTATO_UF = MyBase.Columns("CONTATO_UF")
            Me.columnCONTATO_CEP = MyBase.Columns("CONTATO_CEP")
            Me.columnCONTATO_COMPLEMENTO = MyBase.Columns("CONTATO_COMPLEMENTO")
            Me.columnCONTATO_EMAIL = MyBase.Columns("CONTATO_EMAIL")
            Me.columnCOMPLEMENTO = MyBase.Columns("COMPLEMENTO")
            Me.columnINSCESTADUAL = MyBase.Columns("INSCESTADUAL")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnRAZAOSOCIAL = New Global.System.Data.DataColumn("RAZAOSOCIAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRAZAOSOCIAL)
            Me.columnENDERECO = New Global.System.Data.DataColumn("ENDERECO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnENDERECO)
            Me.columnNUMERO = New Global.System.Data.DataColumn("NUMERO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO)
            Me.columnBAIRRO = New Global.System.Data.DataColumn("BAIRRO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBAIRRO)
            Me.columnCIDADE = New Global.System.Data.DataColumn("CIDADE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIDADE)
            Me.columnUF = New Global.System.Data.DataColumn("UF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUF)
            Me.columnCEP = New Global.System.Data.DataColumn("CEP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCEP)
            Me.columnCNPJ = New Global.System.Data.DataColumn("CNPJ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNPJ)
            Me.columnCONTATO_NOME = New Global.System.Data.DataColumn("CONTATO_NOME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONTATO_NOME)
            Me.columnCONTATO_CRC = New Global.System.Data.DataColumn("CONTATO_CRC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONTATO_CRC)
            Me.columnCONTATO_CPF = New Global.System.Data.DataColumn("CONTATO_CPF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONTATO_CPF)
            Me.columnCONTATO_ENDERECO = New Global.System.Data.DataColumn("CONTATO_ENDERECO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONTATO_ENDERECO)
            Me.columnCONTATO_NUMERO = New Global.System.Data.DataColumn("CONTATO_NUMERO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONTATO_NUMERO)
            Me.columnCONTATO_BAIRRO = New Global.System.Data.DataColumn("CONTATO_BAIRRO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONTATO_BAIRRO)
            Me.columnCONTATO_CIDADE = New Global.System.Data.DataColumn("CONTATO_CIDADE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONTATO_CIDADE)
            Me.columnCONTATO_UF = New Global.System.Data.DataColumn("CONTATO_UF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONTATO_UF)
            Me.columnCONTATO_CEP = New Global.System.Data.DataColumn("CONTATO_CEP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONTATO_CEP)
            Me.columnCONTATO_COMPLEMENTO = New Global.System.Data.DataColumn("CONTATO_COMPLEMENTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONTATO_COMPLEMENTO)
            Me.columnCONTATO_EMAIL = New Global.System.Data.DataColumn("CONTATO_EMAIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONTATO_EMAIL)
            Me.columnCOMPLEMENTO = New Global.System.Data.DataColumn("COMPLEMENTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMPLEMENTO)
            Me.columnINSCESTADUAL = New Global.System.Data.DataColumn("INSCESTADUAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINSCESTADUAL)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewCONTABILISTARow() As CONTABILISTARow
            Return CType(Me.NewRow,CONTABILISTARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CONTABILISTARow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CONTABILISTARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent CONTABILISTARowChanged(Me, New CONTABILISTARowChangeEvent(CType(e.Row,CONTABILISTARow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent CONTABILISTARowChanging(Me, New CONTABILISTARowChangeEvent(CType(e.Row,CONTABILISTARow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent CONTABILISTARowDeleted(Me, New CONTABILISTARowChangeEvent(CType(e.Row,CONTABILISTARow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent CONTABILISTARowDeleting(Me, New CONTABILISTARowChangeEvent(CType(e.Row,CONTABILISTARow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveCONTABILISTARow(ByVal row As CONTABILISTARow)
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
            attribute2.FixedValue = "CONTABILISTADataTable"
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
    Partial Public Class AjusteEstornoImpostoDataTable
        Inherits Global.System.Data.TypedTableBase(Of AjusteEstornoImpostoRow)
        
        Private columnProduto As Global.System.Data.DataColumn
        
        Private columnDescricao As Global.System.Data.DataColumn
        
        Private columnDataMovimento As Global.System.Data.DataColumn
        
        Private columnValorItem As Global.System.Data.DataColumn
        
        Private columnValorPis As Global.System.Data.DataColumn
        
        Private columnAliquotaPis As Global.System.Data.DataColumn
        
        Private columnValorCofins As Global.System.Data.DataColumn
        
        Private columnAliquotaCofins As Global.System.Data.DataColumn
        
        Private columnValorICMS As Global.System.Data.DataColumn
        
        Private columnAliquotaICMS As Global.System.Data.DataColumn
        
        Private columnCSTPisCofins As Global.System.Data.DataColumn
        
        Private columnCSTICMS As Global.System.Data.DataColumn
        
        Private columnValorBaseICMS As Global.System.Data.DataColumn
        
        Private columnValorBase As Global.System.Data.DataColumn
        
        Private columnValorBaseCofins As Global.System.Data.DataColumn
        
        Private columnPaginaFake As Global.System.Data.DataColumn
        
        Private columnCOD_CRED As Global.System.Data.DataColumn
        
        Private columnNUM_DOC As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "AjusteEstornoImposto"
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
        Public ReadOnly Property ProdutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProduto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescricaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescricao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataMovimentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataMovimento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorItemColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorItem
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorPisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorPis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AliquotaPisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAliquotaPis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorCofinsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorCofins
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AliquotaCofinsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAliquotaCofins
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AliquotaICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAliquotaICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CSTPisCofinsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCSTPisCofins
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CSTICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCSTICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorBaseICMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorBaseICMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorBaseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorBase
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorBaseCofinsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorBaseCofins
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PaginaFakeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPaginaFake
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COD_CREDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_CRED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUM_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_DOC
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As AjusteEstornoImpostoRow
            Get
                Return CType(Me.Rows(index),AjusteEstornoImpostoRow)
            End Get
        End Property
        
        Public Event AjusteEstornoImpostoRowChanging As AjusteEstornoImpostoRowChangeEventHandler
        
        Public Event AjusteEstornoImpostoRowChanged As AjusteEstornoImpostoRowChangeEventHandler
        
        Public Event AjusteEstornoImpostoRowDeleting As AjusteEstornoImpostoRowChangeEventHandler
        
        Public Event AjusteEstornoImpostoRowDeleted As AjusteEstornoImpostoRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddAjusteEstornoImpostoRow(ByVal row As AjusteEstornoImpostoRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddAjusteEstornoImpostoRow(ByVal Produto As String, ByVal Descricao As String, ByVal DataMovimento As String, ByVal ValorItem As Decimal, ByVal ValorPis As Decimal, ByVal AliquotaPis As Decimal, ByVal ValorCofins As Decimal, ByVal AliquotaCofins As Decimal, ByVal ValorICMS As Decimal, ByVal AliquotaICMS As Decimal, ByVal CSTPisCofins As String, ByVal CSTICMS As String, ByVal ValorBaseICMS As Decimal, ByVal ValorBase As Decimal, ByVal ValorBaseCofins As Decimal, ByVal PaginaFake As String, ByVal COD_CRED As String, ByVal NUM_DOC As String) As AjusteEstornoImpostoRow
            Dim rowAjusteEstornoImpostoRow As AjusteEstornoImpostoRow = CType(Me.NewRow,AjusteEstornoImpostoRow)
            Dim columnValuesArray() As Object = New Object() {Produto, Descricao, DataMovimento, ValorItem, ValorPis, AliquotaPis, ValorCofins, AliquotaCofins, ValorICMS, AliquotaICMS, CSTPisCofins, CSTICMS, ValorBaseICMS, ValorBase, ValorBaseCofins, PaginaFake, COD_CRED, NUM_DOC}
            rowAjusteEstornoImpostoRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAjusteEstornoImpostoRow)
            Return rowAjusteEstornoImpostoRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AjusteEstornoImpostoDataTable = CType(MyBase.Clone,AjusteEstornoImpostoDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AjusteEstornoImpostoDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnProduto = MyBase.Columns("Produto")
            Me.columnDescricao = MyBase.Columns("Descricao")
            Me.columnDataMovimento = MyBase.Columns("DataMovimento")
            Me.columnValorItem = MyBase.Columns("ValorItem")
            Me.columnValorPis = MyBase.Columns("ValorPis")
            Me.columnAliquotaPis = MyBase.Columns("AliquotaPis")
            Me.columnValorCofins = MyBase.Columns("ValorCofins")
            Me.columnAliquotaCofins = MyBase.Columns("AliquotaCofins")
            Me.columnValorICMS = MyBase.Columns("ValorICMS")
            Me.columnAliquotaICMS = MyBase.Columns("AliquotaICMS")
            Me.columnCSTPisCofins = MyBase.Columns("CSTPisCofins")
            Me.columnCSTICMS = MyBase.Columns("CSTICMS")
            Me.columnValorBaseICMS = MyBase.Columns("ValorBaseICMS")
            Me.columnValorBase = MyBase.Columns("ValorBase")
            Me.columnValorBaseCofins = MyBase.Columns("ValorBaseCofins")
            Me.columnPaginaFake = MyBase.Columns("PaginaFake")
            Me.columnCOD_CRED = MyBase.Columns("COD_CRED")
            Me.columnNUM_DOC = MyBase.Columns("NUM_DOC")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnProduto = New Global.System.Data.DataColumn("Produto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProduto)
            Me.columnDescricao = New Global.System.Data.DataColumn("Descricao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescricao)
            Me.columnDataMovimento = New Global.System.Data.DataColumn("DataMovimento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataMovimento)
            Me.columnValorItem = New Global.System.Data.DataColumn("ValorItem", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorItem)
            Me.columnValorPis = New Global.System.Data.DataColumn("ValorPis", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorPis)
            Me.columnAliquotaPis = New Global.System.Data.DataColumn("AliquotaPis", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAliquotaPis)
            Me.columnValorCofins = New Global.System.Data.DataColumn("ValorCofins", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorCofins)
            Me.columnAliquotaCofins = New Global.System.Data.DataColumn("AliquotaCofins", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAliquotaCofins)
            Me.columnValorICMS = New Global.System.Data.DataColumn("ValorICMS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorICMS)
            Me.columnAliquotaICMS = New Global.System.Data.DataColumn("AliquotaICMS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAliquotaICMS)
            Me.columnCSTPisCofins = New Global.System.Data.DataColumn("CSTPisCofins", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCSTPisCofins)
            Me.columnCSTICMS = New Global.System.Data.DataColumn("CSTICMS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCSTICMS)
            Me.columnValorBaseICMS = New Global.System.Data.DataColumn("ValorBaseICMS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorBaseICMS)
            Me.columnValorBase = New Global.System.Data.DataColumn("ValorBase", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorBase)
            Me.columnValorBaseCofins = New Global.System.Data.DataColumn("ValorBaseCofins", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorBaseCofins)
            Me.columnPaginaFake = New Global.System.Data.DataColumn("PaginaFake", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPaginaFake)
            Me.columnCOD_CRED = New Global.System.Data.DataColumn("COD_CRED", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_CRED)
            Me.columnNUM_DOC = New Global.System.Data.DataColumn("NUM_DOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_DOC)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewAjusteEstornoImpostoRow() As AjusteEstornoImpostoRow
            Return CType(Me.NewRow,AjusteEstornoImpostoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AjusteEstornoImpostoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AjusteEstornoImpostoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AjusteEstornoImpostoRowChanged(Me, New AjusteEstornoImpostoRowChangeEvent(CType(e.Row,AjusteEstornoImpostoRow), e.Action))
        End Sub
        
    End Class
    
End Class

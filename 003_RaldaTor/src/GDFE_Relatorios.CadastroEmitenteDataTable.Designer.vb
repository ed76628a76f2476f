Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_RelQuebraSeqSATDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_RelQuebraSeqSATRow)
        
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
            attribute2.FixedValue = "GDFE_RelQuebraSeqSATDataTable"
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
    Partial Public Class GDFE_CadastroEmitenteDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_CadastroEmitenteRow)
        
        Private columnNumero As Global.System.Data.DataColumn
        
        Private columnChaveAcesso As Global.System.Data.DataColumn
        
        Private columnDataEmissao As Global.System.Data.DataColumn
        
        Private columnParticipante As Global.System.Data.DataColumn
        
        Private columnCNPJ As Global.System.Data.DataColumn
        
        Private columnValorTotal As Global.System.Data.DataColumn
        
        Private columnDataHoraConsulta As Global.System.Data.DataColumn
        
        Private columnEndereco As Global.System.Data.DataColumn
        
        Private columnNumEndereco As Global.System.Data.DataColumn
        
        Private columnBairro As Global.System.Data.DataColumn
        
        Private columnComplemento As Global.System.Data.DataColumn
        
        Private columnMunicipio As Global.System.Data.DataColumn
        
        Private columnUF As Global.System.Data.DataColumn
        
        Private columnCEP As Global.System.Data.DataColumn
        
        Private columnIndCredSitNfe As Global.System.Data.DataColumn
        
        Private columnSitCadastralEmit As Global.System.Data.DataColumn
        
        Private columnSER As Global.System.Data.DataColumn
        
        Private columnconsultacademitxml As Global.System.Data.DataColumn
        
        Private columnCNPJDestinatario As Global.System.Data.DataColumn
        
        Private columnRazaoSocialDestinatario As Global.System.Data.DataColumn
        
        Private columnLogradouroDestinatario As Global.System.Data.DataColumn
        
        Private columnNumDestinatario As Global.System.Data.DataColumn
        
        Private columnComplementoDestinatario As Global.System.Data.DataColumn
        
        Private columnMunicipioDestinario As Global.System.Data.DataColumn
        
        Private columnCepDestinatario As Global.System.Data.DataColumn
        
        Private columnUFDestinatario As Global.System.Data.DataColumn
        
        Private columnBairroDestinatario As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "GDFE_CadastroEmitente"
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
        Public ReadOnly Property ChaveAcessoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChaveAcesso
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataEmissaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataEmissao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ParticipanteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParticipante
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CNPJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNPJ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataHoraConsultaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataHoraConsulta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EnderecoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEndereco
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NumEnderecoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumEndereco
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BairroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBairro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ComplementoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComplemento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MunicipioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMunicipio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CEPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCEP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IndCredSitNfeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIndCredSitNfe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SitCadastralEmitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSitCadastralEmit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property consultacademitxmlColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnconsultacademitxml
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CNPJDestinatarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNPJDestinatario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RazaoSocialDestinatarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRazaoSocialDestinatario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LogradouroDestinatarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLogradouroDestinatario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NumDestinatarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumDestinatario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ComplementoDestinatarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComplementoDestinatario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MunicipioDestinarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMunicipioDestinario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CepDestinatarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCepDestinatario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UFDestinatarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUFDestinatario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BairroDestinatarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBairroDestinatario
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As GDFE_CadastroEmitenteRow
            Get
                Return CType(Me.Rows(index),GDFE_CadastroEmitenteRow)
            End Get
        End Property
        
        Public Event GDFE_CadastroEmitenteRowChanging As GDFE_CadastroEmitenteRowChangeEventHandler
        
        Public Event GDFE_CadastroEmitenteRowChanged As GDFE_CadastroEmitenteRowChangeEventHandler
        
        Public Event GDFE_CadastroEmitenteRowDeleting As GDFE_CadastroEmitenteRowChangeEventHandler
        
        Public Event GDFE_CadastroEmitenteRowDeleted As GDFE_CadastroEmitenteRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGDFE_CadastroEmitenteRow(ByVal row As GDFE_CadastroEmitenteRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGDFE_CadastroEmitenteRow( _
                    ByVal Numero As String,  _
                    ByVal ChaveAcesso As String,  _
                    ByVal DataEmissao As String,  _
                    ByVal Participante As String,  _
                    ByVal CNPJ As String,  _
                    ByVal ValorTotal As String,  _
                    ByVal DataHoraConsulta As String,  _
                    ByVal Endereco As String,  _
                    ByVal NumEndereco As String,  _
                    ByVal Bairro As String,  _
                    ByVal Complemento As String,  _
                    ByVal Municipio As String,  _
                    ByVal UF As String,  _
                    ByVal CEP As String,  _
                    ByVal IndCredSitNfe As String,  _
                    ByVal SitCadastralEmit As String,  _
                    ByVal SER As String,  _
                    ByVal consultacademitxml As String,  _
                    ByVal CNPJDestinatario As String,  _
                    ByVal RazaoSocialDestinatario As String,  _
                    ByVal LogradouroDestinatario As String,  _
                    ByVal NumDestinatario As String,  _
                    ByVal ComplementoDestinatario As String,  _
                    ByVal MunicipioDestinario As String,  _
                    ByVal CepDestinatario As String,  _
                    ByVal UFDestinatario As String,  _
                    ByVal BairroDestinatario As String) As GDFE_CadastroEmitenteRow
            Dim rowGDFE_CadastroEmitenteRow As GDFE_CadastroEmitenteRow = CType(Me.NewRow,GDFE_CadastroEmitenteRow)
            Dim columnValuesArray() As Object = New Object() {Numero, ChaveAcesso, DataEmissao, Participante, CNPJ, ValorTotal, DataHoraConsulta, Endereco, NumEndereco, Bairro, Complemento, Municipio, UF, CEP, IndCredSitNfe, SitCadastralEmit, SER, consultacademitxml, CNPJDestinatario, RazaoSocialDestinatario, LogradouroDestinatario, NumDestinatario, ComplementoDestinatario, MunicipioDestinario, CepDestinatario, UFDestinatario, BairroDestinatario}
            rowGDFE_CadastroEmitenteRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGDFE_CadastroEmitenteRow)
            Return rowGDFE_CadastroEmitenteRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GDFE_CadastroEmitenteDataTable = CType(MyBase.Clone,GDFE_CadastroEmitenteDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GDFE_CadastroEmitenteDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNumero = MyBase.Columns("Numero")
            Me.columnChaveAcesso = MyBase.Columns("ChaveAcesso")
            Me.columnDataEmissao = MyBase.Columns("DataEmissao")
            Me.columnParticipante = MyBase.Columns("Participante")
            Me.columnCNPJ = MyBase.Columns("CNPJ")
            Me.columnValorTotal = MyBase.Columns("ValorTotal")
            Me.columnDataHoraConsulta = MyBase.Columns("DataHoraConsulta")
            Me.columnEndereco = MyBase.Columns("Endereco")
            Me.columnNumEndereco = MyBase.Columns("NumEndereco")
            Me.columnBairro = MyBase.Columns("Bairro")
            Me.columnComplemento = MyBase.Columns("Complemento")
            Me.columnMunicipio = MyBase.Columns("Municipio")
            Me.columnUF = MyBase.Columns("UF")
            Me.columnCEP = MyBase.Columns("CEP")
            Me.columnIndCredSitNfe = MyBase.Columns("IndCredSitNfe")
            Me.columnSitCadastralEmit = MyBase.Columns("SitCadastralEmit")
            Me.columnSER = MyBase.Columns("SER")
            Me.columnconsultacademitxml = MyBase.Columns("Consultacademitxml")
            Me.columnCNPJDestinatario = MyBase.Columns("CNPJDestinatario")
            Me.columnRazaoSocialDestinatario = MyBase.Columns("RazaoSocialDestinatario")
            Me.columnLogradouroDestinatario = MyBase.Columns("LogradouroDestinatario")
            Me.columnNumDestinatario = MyBase.Columns("NumDestinatario")
            Me.columnComplementoDestinatario = MyBase.Columns("ComplementoDestinatario")
            Me.columnMunicipioDestinario = MyBase.Columns("MunicipioDestinario")
            Me.columnCepDestinatario = MyBase.Columns("CepDestinatario")
            Me.columnUFDestinatario = MyBase.Columns("UFDestinatario")
            Me.columnBairroDestinatario = MyBase.Columns("BairroDestinatario")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNumero = New Global.System.Data.DataColumn("Numero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumero)
            Me.columnChaveAcesso = New Global.System.Data.DataColumn("ChaveAcesso", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChaveAcesso)
            Me.columnDataEmissao = New Global.System.Data.DataColumn("DataEmissao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataEmissao)
            Me.columnParticipante = New Global.System.Data.DataColumn("Participante", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParticipante)
            Me.columnCNPJ = New Global.System.Data.DataColumn("CNPJ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNPJ)
            Me.columnValorTotal = New Global.System.Data.DataColumn("ValorTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorTotal)
            Me.columnDataHoraConsulta = New Global.System.Data.DataColumn("DataHoraConsulta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataHoraConsulta)
            Me.columnEndereco = New Global.System.Data.DataColumn("Endereco", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEndereco)
            Me.columnNumEndereco = New Global.System.Data.DataColumn("NumEndereco", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumEndereco)
            Me.columnBairro = New Global.System.Data.DataColumn("Bairro", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBairro)
            Me.columnComplemento = New Global.System.Data.DataColumn("Complemento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComplemento)
            Me.columnMunicipio = New Global.System.Data.DataColumn("Municipio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMunicipio)
            Me.columnUF = New Global.System.Data.DataColumn("UF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUF)
            Me.columnCEP = New Global.System.Data.DataColumn("CEP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCEP)
            Me.columnIndCredSitNfe = New Global.System.Data.DataColumn("IndCredSitNfe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIndCredSitNfe)
            Me.columnSitCadastralEmit = New Global.System.Data.DataColumn("SitCadastralEmit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSitCadastralEmit)
            Me.columnSER = New Global.System.Data.DataColumn("SER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSER)
            Me.columnconsultacademitxml = New Global.System.Data.DataColumn("Consultacademitxml", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnconsultacademitxml.ExtendedProperties.Add("Generator_ColumnPropNameInRow", "consultacademitxml")
            Me.columnconsultacademitxml.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "consultacademitxmlColumn")
            Me.columnconsultacademitxml.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnconsultacademitxml")
            Me.columnconsultacademitxml.ExtendedProperties.Add("Generator_UserColumnName", "Consultacademitxml")
            MyBase.Columns.Add(Me.columnconsultacademitxml)
            Me.columnCNPJDestinatario = New Global.System.Data.DataColumn("CNPJDestinatario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNPJDestinatario)
            Me.columnRazaoSocialDestinatario = New Global.System.Data.DataColumn("RazaoSocialDestinatario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRazaoSocialDestinatario)
            Me.columnLogradouroDestinatario = New Global.System.Data.DataColumn("LogradouroDestinatario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLogradouroDestinatario)
            Me.columnNumDestinatario = New Global.System.Data.DataColumn("NumDestinatario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumDestinatario)
            Me.columnComplementoDestinatario = New Global.System.Data.DataColumn("ComplementoDestinatario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComplementoDestinatario)
            Me.columnMunicipioDestinario = New Global.System.Data.DataColumn("MunicipioDestinario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMunicipioDestinario)
            Me.columnCepDestinatario = New Global.System.Data.DataColumn("CepDestinatario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCepDestinatario)
            Me.columnUFDestinatario = New Global.System.Data.DataColumn("UFDestinatario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUFDestinatario)
            Me.columnBairroDestinatario = New Global.System.Data.DataColumn("BairroDestinatario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBairroDestinatario)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGDFE_CadastroEmitenteRow() As GDFE_CadastroEmitenteRow
            Return CType(Me.NewRow,GDFE_CadastroEmitenteRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GDFE_CadastroEmitenteRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GDFE_CadastroEmitenteRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.GDFE_CadastroEmitenteRowChangedEvent) Is Nothing) Then
                RaiseEvent GDFE_CadastroEmitenteRowChanged(Me, New GDFE_CadastroEmitenteRowChangeEvent(CType(e.Row,GDFE_CadastroEmitenteRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.GDFE_CadastroEmitenteRowChangingEvent) Is Nothing) Then
                RaiseEvent GDFE_CadastroEmitenteRowChanging(Me, New GDFE_CadastroEmitenteRowChangeEvent(CType(e.Row,GDFE_CadastroEmitenteRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.GDFE_CadastroEmitenteRowDeletedEvent) Is Nothing) Then
                RaiseEvent GDFE_CadastroEmitenteRowDeleted(Me, New GDFE_CadastroEmitenteRowChangeEvent(CType(e.Row,GDFE_CadastroEmitenteRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.GDFE_CadastroEmitenteRowDeletingEvent) Is Nothing) Then
                RaiseEvent GDFE_CadastroEmitenteRowDeleting(Me, New GDFE_CadastroEmitenteRowChangeEvent(CType(e.Row,GDFE_CadastroEmitenteRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGDFE_CadastroEmitenteRow(ByVal row As GDFE_CadastroEmitenteRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class

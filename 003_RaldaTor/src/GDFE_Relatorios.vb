' Defines a typed DataSet with two nested typed tables: GDFE_RelNFeDataTable, whose rows carry 22
' report fields, and GDFE_LMCDataTable. For GDFE_RelNFeDataTable, InitClass builds the columns
' once, and InitVars later binds the column fields to existing columns by name after cloning. Its
' rows are always created through NewRowFromBuilder, so every row is a GDFE_RelNFeRow. The row
' change and delete overrides pass each base notification on as a typed event. GetTypedTableSchema
' supplies the XML schema used when the table is serialized on its own, and adds the DataSet
' schema to the schema set only when no identical copy is already there.
Option Strict Off
Option Explicit On

Imports System.Xml
Imports System.Xml.XPath
Imports HtmlAgilityPack
Imports RalvaNia
Imports System.IO
Imports System.Data.SqlClient
Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet

    Partial Public Class GDFE_RelNFeDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_RelNFeRow)

        ''' <summary>
        ''' Adds a row that already exists; it should come from NewGDFE_RelNFeRow on this same
        ''' table, because DataRowCollection.Add throws if the row belongs to another table or is
        ''' already present.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Overloads Sub AddGDFE_RelNFeRow(ByVal row As GDFE_RelNFeRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Builds, fills and attaches a row in one call. Arguments are matched to columns purely by
        ''' position, so the parameter order must stay in step with the column order created in
        ''' InitClass.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Overloads Function AddGDFE_RelNFeRow(Serie As String, Numero As String, DataEmissao As String, CnpjCpf As String, RazaoSocial As String, ValorTotal As Decimal, NumeroNFe As String, ChaveAcessoNFe As String, SeqRecepcao As String, AmbienteSubmetido As String, DataHoraEnvio As String, UF As String, Email As String, CodigoResposta As String, MensagemResposta As String, ReciboSefaz As String, DataHoraRecibo As String, ProtocoloSefaz As String, CNPJCPFEmitente As String, RazaoSocialEmitente As String, StatusConsultaNFe As String, DataHoraConsultaNFe As String) As GDFE_RelNFeRow
            Dim rowGDFE_RelNFeRow As GDFE_RelNFeRow = CType(Me.NewRow, GDFE_RelNFeRow)
            ' Position decides the column, so the sixth value lands in ValorTotal, the only
            ' Decimal column, and the eighth lands in the column named ChaveAcessoNFE. Reordering
            ' either this array or InitClass silently shifts values into the wrong fields.
            Dim columnValuesArray() As Object = New Object() {Serie, Numero, DataEmissao, CnpjCpf, RazaoSocial, ValorTotal, NumeroNFe, ChaveAcessoNFe, SeqRecepcao, AmbienteSubmetido, DataHoraEnvio, UF, Email, CodigoResposta, MensagemResposta, ReciboSefaz, DataHoraRecibo, ProtocoloSefaz, CNPJCPFEmitente, RazaoSocialEmitente, StatusConsultaNFe, DataHoraConsultaNFe}
            ' Assigning ItemArray converts and validates each value against its column type. A
            ' value that cannot become Decimal in the ValorTotal slot throws here, before the row
            ' is attached.
            rowGDFE_RelNFeRow.ItemArray = columnValuesArray
            ' Attaching the row raises RowChanging and RowChanged, which the overrides below
            ' forward as the typed GDFE_RelNFeRow events.
            Me.Rows.Add(rowGDFE_RelNFeRow)
            Return rowGDFE_RelNFeRow
        End Function

        ''' <summary>
        ''' The base Clone copies the schema into an instance made by CreateInstance. InitVars then
        ''' points the typed column fields at the clone's own DataColumn objects, so the clone never
        ''' keeps references to the original's columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GDFE_RelNFeDataTable = CType(MyBase.Clone, GDFE_RelNFeDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Base DataTable operations such as Clone call this, so they yield the typed class rather
        ''' than a plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GDFE_RelNFeDataTable()
        End Function

        ''' <summary>
        ''' Binds each column field by looking up the column name in the existing collection, so
        ''' these names must match the ones given in InitClass. A name that is not found leaves its
        ''' field Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Friend Sub InitVars()
            Me.columnSerie = MyBase.Columns("Serie")
            Me.columnNumero = MyBase.Columns("Numero")
            Me.columnDataEmissao = MyBase.Columns("DataEmissao")
            Me.columnCnpjCpf = MyBase.Columns("CnpjCpf")
            Me.columnRazaoSocial = MyBase.Columns("RazaoSocial")
            Me.columnValorTotal = MyBase.Columns("ValorTotal")
            ' The column is named NumeroNFE, with a capital final E, while the field and property
            ' use NumeroNFe. The lookup has to use the column name. ChaveAcessoNFE below follows
            ' the same pattern.
            Me.columnNumeroNFe = MyBase.Columns("NumeroNFE")
            Me.columnChaveAcessoNFe = MyBase.Columns("ChaveAcessoNFE")
            Me.columnSeqRecepcao = MyBase.Columns("SeqRecepcao")
            Me.columnAmbienteSubmetido = MyBase.Columns("AmbienteSubmetido")
            Me.columnDataHoraEnvio = MyBase.Columns("DataHoraEnvio")
            Me.columnUF = MyBase.Columns("UF")
            Me.columnEmail = MyBase.Columns("Email")
            Me.columnCodigoResposta = MyBase.Columns("CodigoResposta")
            Me.columnMensagemResposta = MyBase.Columns("MensagemResposta")
            Me.columnReciboSefaz = MyBase.Columns("ReciboSefaz")
            Me.columnDataHoraRecibo = MyBase.Columns("DataHoraRecibo")
            Me.columnProtocoloSefaz = MyBase.Columns("ProtocoloSefaz")
            Me.columnCNPJCPFEmitente = MyBase.Columns("CNPJCPFEmitente")
            Me.columnRazaoSocialEmitente = MyBase.Columns("RazaoSocialEmitente")
            Me.columnStatusConsultaNFe = MyBase.Columns("StatusConsultaNFe")
            Me.columnDataHoraConsultaNFe = MyBase.Columns("DataHoraConsultaNFe")
        End Sub

        ''' <summary>
        ''' Creates the columns and adds them in order. This order sets the positions that ItemArray
        ''' and the positional AddGDFE_RelNFeRow overload rely on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub InitClass()
            Me.columnSerie = New Global.System.Data.DataColumn("Serie", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSerie)
            Me.columnNumero = New Global.System.Data.DataColumn("Numero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumero)
            Me.columnDataEmissao = New Global.System.Data.DataColumn("DataEmissao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataEmissao)
            Me.columnCnpjCpf = New Global.System.Data.DataColumn("CnpjCpf", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCnpjCpf)
            Me.columnRazaoSocial = New Global.System.Data.DataColumn("RazaoSocial", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRazaoSocial)
            ' ValorTotal is the only column not typed as String, so dates, document numbers and
            ' response codes are all kept as text.
            Me.columnValorTotal = New Global.System.Data.DataColumn("ValorTotal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorTotal)
            Me.columnNumeroNFe = New Global.System.Data.DataColumn("NumeroNFE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            ' These extended properties store, as metadata on the column, the member names the
            ' generator used for the NumeroNFE column, so the differing column and member names
            ' stay linked. They do not change how data is stored.
            Me.columnNumeroNFe.ExtendedProperties.Add("Generator_ColumnPropNameInRow", "NumeroNFe")
            Me.columnNumeroNFe.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "NumeroNFeColumn")
            Me.columnNumeroNFe.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnNumeroNFe")
            Me.columnNumeroNFe.ExtendedProperties.Add("Generator_UserColumnName", "NumeroNFE")
            MyBase.Columns.Add(Me.columnNumeroNFe)
            Me.columnChaveAcessoNFe = New Global.System.Data.DataColumn("ChaveAcessoNFE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnChaveAcessoNFe.ExtendedProperties.Add("Generator_ColumnPropNameInRow", "ChaveAcessoNFe")
            Me.columnChaveAcessoNFe.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "ChaveAcessoNFeColumn")
            Me.columnChaveAcessoNFe.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnChaveAcessoNFe")
            Me.columnChaveAcessoNFe.ExtendedProperties.Add("Generator_UserColumnName", "ChaveAcessoNFE")
            MyBase.Columns.Add(Me.columnChaveAcessoNFe)
            Me.columnSeqRecepcao = New Global.System.Data.DataColumn("SeqRecepcao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeqRecepcao)
            Me.columnAmbienteSubmetido = New Global.System.Data.DataColumn("AmbienteSubmetido", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmbienteSubmetido)
            Me.columnDataHoraEnvio = New Global.System.Data.DataColumn("DataHoraEnvio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataHoraEnvio)
            Me.columnUF = New Global.System.Data.DataColumn("UF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUF)
            Me.columnEmail = New Global.System.Data.DataColumn("Email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmail)
            Me.columnCodigoResposta = New Global.System.Data.DataColumn("CodigoResposta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodigoResposta)
            Me.columnMensagemResposta = New Global.System.Data.DataColumn("MensagemResposta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMensagemResposta)
            Me.columnReciboSefaz = New Global.System.Data.DataColumn("ReciboSefaz", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReciboSefaz)
            Me.columnDataHoraRecibo = New Global.System.Data.DataColumn("DataHoraRecibo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataHoraRecibo)
            Me.columnProtocoloSefaz = New Global.System.Data.DataColumn("ProtocoloSefaz", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProtocoloSefaz)
            Me.columnCNPJCPFEmitente = New Global.System.Data.DataColumn("CNPJCPFEmitente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNPJCPFEmitente)
            Me.columnRazaoSocialEmitente = New Global.System.Data.DataColumn("RazaoSocialEmitente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRazaoSocialEmitente)
            Me.columnStatusConsultaNFe = New Global.System.Data.DataColumn("StatusConsultaNFe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatusConsultaNFe)
            Me.columnDataHoraConsultaNFe = New Global.System.Data.DataColumn("DataHoraConsultaNFe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataHoraConsultaNFe)
        End Sub

        ''' <summary>
        ''' Returns a detached typed row that already has the table's schema. It stays outside Rows
        ''' until it is passed to AddGDFE_RelNFeRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function NewGDFE_RelNFeRow() As GDFE_RelNFeRow
            Return CType(Me.NewRow, GDFE_RelNFeRow)
        End Function

        ''' <summary>
        ''' NewRow calls this factory, which guarantees that every row in the table is a
        ''' GDFE_RelNFeRow. The CType casts in the Add methods and event overrides depend on that
        ''' guarantee.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GDFE_RelNFeRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GDFE_RelNFeRow)
        End Function

        ''' <summary>
        ''' Runs the base handling first, so the plain DataTable RowChanged event fires before the
        ''' typed GDFE_RelNFeRowChanged event. The same order applies to the three overrides that
        ''' follow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent GDFE_RelNFeRowChanged(Me, New GDFE_RelNFeRowChangeEvent(CType(e.Row, GDFE_RelNFeRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent GDFE_RelNFeRowChanging(Me, New GDFE_RelNFeRowChangeEvent(CType(e.Row, GDFE_RelNFeRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent GDFE_RelNFeRowDeleted(Me, New GDFE_RelNFeRowChangeEvent(CType(e.Row, GDFE_RelNFeRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent GDFE_RelNFeRowDeleting(Me, New GDFE_RelNFeRowChangeEvent(CType(e.Row, GDFE_RelNFeRow), e.Action))
        End Sub

        ''' <summary>
        ''' DataRowCollection.Remove acts like Delete followed by AcceptChanges. The row disappears
        ''' at once and leaves no Deleted state behind that a later update could act on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub RemoveGDFE_RelNFeRow(ByVal row As GDFE_RelNFeRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Acts as the XmlSchemaProvider for the table. It returns a complex type that accepts any
        ''' XML Schema content (zero or more elements) followed by at least one diffgram element,
        ''' and it fixes the namespace and tableTypeName attributes so the reader can identify the
        ''' typed table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim complexType As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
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
            complexType.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "GDFE_RelNFeDataTable"
            complexType.Attributes.Add(attribute2)
            complexType.Particle = sequence
            ' The schema comes from a freshly created GDFE_Relatorios, so it describes the whole
            ' DataSet, not just this table.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' The set may already hold schemas under the DataSet's target namespace, for example
            ' when several typed tables from this DataSet are serialized together. Only a
            ' byte-identical schema counts as a duplicate.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    ' Each candidate under the same namespace is serialized into s2 and compared
                    ' with the DataSet schema already written to s1.
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        ' Clears s2 before each candidate so bytes from a previous schema cannot
                        ' remain after a shorter write.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Comparing lengths first rules out most mismatches without reading any
                        ' bytes.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            ' Advances both streams in step until a byte differs or s1 is used up.
                            ' Reaching the end of s1 means every byte matched.
                            Do While ((s1.Position <> s1.Length) AndAlso (s1.ReadByte = s2.ReadByte))
                            Loop
                            If (s1.Position = s1.Length) Then
                                ' A matching schema is already in the set, so the type is returned
                                ' without adding it again. The Finally block still closes both
                                ' streams on this early return.
                                Return complexType
                            End If
                        End If
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Reached when no schema shares the namespace, or when every schema that does differs
            ' in content. In the second case a further schema with the same target namespace is
            ' added to the set.
            xs.Add(dsSchema)
            Return complexType
        End Function

    End Class


    <Global.System.Serializable(),
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>
    Partial Public Class GDFE_LMCDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_LMCRow)

        ''' <summary>
        ''' Sets the table name, then creates the columns inside BeginInit/EndInit, so the table
        ''' finishes initialising only after InitClass has run.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub New()
            MyBase.New()
            Me.TableName = "GDFE_LMC"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from another table, but not its columns or rows. The table
        ''' passed in must belong to a DataSet, because its DataSet's settings are read for
        ''' comparison.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when they differ from the source
            ' DataSet's values. Otherwise they stay at their defaults, so the table can pick them
            ' up from whatever DataSet later contains it.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture names, so two CultureInfo objects for the same
            ' culture count as equal.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Deserialization constructor: the base restores the schema and data, and InitVars then
        ''' binds the typed column fields to the restored columns, which InitClass never created
        ''' here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Returns the DataColumn object held in columnFolha rather than any row value. It is meant
        ''' for binding, expressions or column lookups.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public ReadOnly Property FolhaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFolha
            End Get
        End Property

    End Class


End Class

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SubstituicaoExternaDataTable
        Inherits Global.System.Data.TypedTableBase(Of SubstituicaoExternaRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSubstituicaoExternaRow(ByVal row As SubstituicaoExternaRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSubstituicaoExternaRow(ByVal Numero As String, ByVal RazaoSocial As String, ByVal DataEmissao As Date, ByVal ValorBaseICMSCalculado As Decimal, ByVal ValorICMSCalculado As Decimal, ByVal ValorBaseICMSSubsCalculado As Decimal, ByVal ValorICMSSubsCalculado As Decimal, ByVal IVAUsadoCalculo As Decimal, ByVal C112_COD_DA As String, ByVal C112_UF As String, ByVal C112_NUM_DA As String, ByVal C112_COD_AUT As String, ByVal C112_VL_DA As Decimal, ByVal C112_DT_VCTO As Date, ByVal C112_DT_PGTO As Date, ByVal E113 As String, ByVal DiffValorICMSSubsCalculado As Decimal, ByVal C112_COD_REC As String, ByVal UF_Part As String, ByVal C112_VL_Principal As Decimal, ByVal ValorPauta As Decimal, ByVal IVAUsadoCalculo_ValorPauta As String, ByVal Observavao As String) As SubstituicaoExternaRow
            Dim rowSubstituicaoExternaRow As SubstituicaoExternaRow = CType(Me.NewRow,SubstituicaoExternaRow)
            Dim columnValuesArray() As Object = New Object() {Numero, RazaoSocial, DataEmissao, ValorBaseICMSCalculado, ValorICMSCalculado, ValorBaseICMSSubsCalculado, ValorICMSSubsCalculado, IVAUsadoCalculo, C112_COD_DA, C112_UF, C112_NUM_DA, C112_COD_AUT, C112_VL_DA, C112_DT_VCTO, C112_DT_PGTO, E113, DiffValorICMSSubsCalculado, C112_COD_REC, UF_Part, C112_VL_Principal, ValorPauta, IVAUsadoCalculo_ValorPauta, Observavao}
            rowSubstituicaoExternaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSubstituicaoExternaRow)
            Return rowSubstituicaoExternaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SubstituicaoExternaDataTable = CType(MyBase.Clone,SubstituicaoExternaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SubstituicaoExternaDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNumero = MyBase.Columns("Numero")
            Me.columnRazaoSocial = MyBase.Columns("RazaoSocial")
            Me.columnDataEmissao = MyBase.Columns("DataEmissao")
            Me.columnValorBaseICMSCalculado = MyBase.Columns("ValorBaseICMSCalculado")
            Me.columnValorICMSCalculado = MyBase.Columns("ValorICMSCalculado")
            Me.columnValorBaseICMSSubsCalculado = MyBase.Columns("ValorBaseICMSSubsCalculado")
            Me.columnValorICMSSubsCalculado = MyBase.Columns("ValorICMSSubsCalculado")
            Me.columnIVAUsadoCalculo = MyBase.Columns("IVAUsadoCalculo")
            Me.columnC112_COD_DA = MyBase.Columns("C112_COD_DA")
            Me.columnC112_UF = MyBase.Columns("C112_UF")
            Me.columnC112_NUM_DA = MyBase.Columns("C112_NUM_DA")
            Me.columnC112_COD_AUT = MyBase.Columns("C112_COD_AUT")
            Me.columnC112_VL_DA = MyBase.Columns("C112_VL_DA")
            Me.columnC112_DT_VCTO = MyBase.Columns("C112_DT_VCTO")
            Me.columnC112_DT_PGTO = MyBase.Columns("C112_DT_PGTO")
            Me.columnE113 = MyBase.Columns("E113")
            Me.columnDiffValorICMSSubsCalculado = MyBase.Columns("DiffValorICMSSubsCalculado")
            Me.columnC112_COD_REC = MyBase.Columns("C112_COD_REC")
            Me.columnUF_Part = MyBase.Columns("UF_Part")
            Me.columnC112_VL_Principal = MyBase.Columns("C112_VL_Principal")
            Me.columnValorPauta = MyBase.Columns("ValorPauta")
            Me.columnIVAUsadoCalculo_ValorPauta = MyBase.Columns("IVAUsadoCalculo_ValorPauta")
            Me.columnObservavao = MyBase.Columns("Observavao")
            Me.columnDataEntradaSaidaApuracao = MyBase.Columns("DataEntradaSaidaApuracao")
            Me.columnDataEntradaSaida = MyBase.Columns("DataEntradaSaida")
            Me.columnValor_FCPST = MyBase.Columns("Valor_FCPST")
            Me.columnValor_ST_FCPST = MyBase.Columns("Valor_ST_FCPST")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNumero = New Global.System.Data.DataColumn("Numero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumero)
            Me.columnRazaoSocial = New Global.System.Data.DataColumn("RazaoSocial", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRazaoSocial)
            Me.columnDataEmissao = New Global.System.Data.DataColumn("DataEmissao", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataEmissao)
            Me.columnValorBaseICMSCalculado = New Global.System.Data.DataColumn("ValorBaseICMSCalculado", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorBaseICMSCalculado)
            Me.columnValorICMSCalculado = New Global.System.Data.DataColumn("ValorICMSCalculado", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorICMSCalculado)
            Me.columnValorBaseICMSSubsCalculado = New Global.System.Data.DataColumn("ValorBaseICMSSubsCalculado", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorBaseICMSSubsCalculado)
            Me.columnValorICMSSubsCalculado = New Global.System.Data.DataColumn("ValorICMSSubsCalculado", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorICMSSubsCalculado)
            Me.columnIVAUsadoCalculo = New Global.System.Data.DataColumn("IVAUsadoCalculo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIVAUsadoCalculo)
            Me.columnC112_COD_DA = New Global.System.Data.DataColumn("C112_COD_DA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC112_COD_DA)
            Me.columnC112_UF = New Global.System.Data.DataColumn("C112_UF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC112_UF)
            Me.columnC112_NUM_DA = New Global.System.Data.DataColumn("C112_NUM_DA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC112_NUM_DA)
            Me.columnC112_COD_AUT = New Global.System.Data.DataColumn("C112_COD_AUT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC112_COD_AUT)
            Me.columnC112_VL_DA = New Global.System.Data.DataColumn("C112_VL_DA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC112_VL_DA)
            Me.columnC112_DT_VCTO = New Global.System.Data.DataColumn("C112_DT_VCTO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC112_DT_VCTO)
            Me.columnC112_DT_PGTO = New Global.System.Data.DataColumn("C112_DT_PGTO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC112_DT_PGTO)
            Me.columnE113 = New Global.System.Data.DataColumn("E113", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE113)
            Me.columnDiffValorICMSSubsCalculado = New Global.System.Data.DataColumn("DiffValorICMSSubsCalculado", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDiffValorICMSSubsCalculado)
            Me.columnC112_COD_REC = New Global.System.Data.DataColumn("C112_COD_REC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC112_COD_REC)
            Me.columnUF_Part = New Global.System.Data.DataColumn("UF_Part", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUF_Part)
            Me.columnC112_VL_Principal = New Global.System.Data.DataColumn("C112_VL_Principal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC112_VL_Principal)
            Me.columnValorPauta = New Global.System.Data.DataColumn("ValorPauta", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorPauta)
            Me.columnIVAUsadoCalculo_ValorPauta = New Global.System.Data.DataColumn("IVAUsadoCalculo_ValorPauta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIVAUsadoCalculo_ValorPauta)
            Me.columnObservavao = New Global.System.Data.DataColumn("Observavao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObservavao)
            Me.columnDataEntradaSaidaApuracao = New Global.System.Data.DataColumn("DataEntradaSaidaApuracao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataEntradaSaidaApuracao)
            Me.columnDataEntradaSaida = New Global.System.Data.DataColumn("DataEntradaSaida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataEntradaSaida)
            Me.columnValor_FCPST = New Global.System.Data.DataColumn("Valor_FCPST", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValor_FCPST)
            Me.columnValor_ST_FCPST = New Global.System.Data.DataColumn("Valor_ST_FCPST", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValor_ST_FCPST)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSubstituicaoExternaRow() As SubstituicaoExternaRow
            Return CType(Me.NewRow,SubstituicaoExternaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SubstituicaoExternaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SubstituicaoExternaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SubstituicaoExternaRowChanged(Me, New SubstituicaoExternaRowChangeEvent(CType(e.Row,SubstituicaoExternaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SubstituicaoExternaRowChanging(Me, New SubstituicaoExternaRowChangeEvent(CType(e.Row,SubstituicaoExternaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SubstituicaoExternaRowDeleted(Me, New SubstituicaoExternaRowChangeEvent(CType(e.Row,SubstituicaoExternaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SubstituicaoExternaRowDeleting(Me, New SubstituicaoExternaRowChangeEvent(CType(e.Row,SubstituicaoExternaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSubstituicaoExternaRow(ByVal row As SubstituicaoExternaRow)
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
            attribute2.FixedValue = "SubstituicaoExternaDataTable"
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
    Partial Public Class MapaResumoDataTable
        Inherits Global.System.Data.TypedTableBase(Of MapaResumoRow)
        
        Private columnIdentificacao As Global.System.Data.DataColumn
        
        Private columnNome As Global.System.Data.DataColumn
        
        Private columnNroFabricacao As Global.System.Data.DataColumn
        
        Private columnPDV As Global.System.Data.DataColumn
        
        Private columnDataMovimento As Global.System.Data.DataColumn
        
        Private columntDia As Global.System.Data.DataColumn
        
        Private columntCANtDesc As Global.System.Data.DataColumn
        
        Private columntContabil As Global.System.Data.DataColumn
        
        Private columntSUBST As Global.System.Data.DataColumn
        
        Private columnt07 As Global.System.Data.DataColumn
        
        Private columnGT As Global.System.Data.DataColumn
        
        Private columnCOOCuponsPrimeiro As Global.System.Data.DataColumn
        
        Private columnCOOCuponsUltimo As Global.System.Data.DataColumn
        
        Private columntOutro As Global.System.Data.DataColumn
        
        Private columnt12 As Global.System.Data.DataColumn
        
        Private columnt18 As Global.System.Data.DataColumn
        
        Private columnt25 As Global.System.Data.DataColumn
        
        Private columntISENTO As Global.System.Data.DataColumn
        
        Private columntDebitado As Global.System.Data.DataColumn
        
        Private columntISS As Global.System.Data.DataColumn
        
        Private columnCRZ As Global.System.Data.DataColumn
        
        Private columntNTrib As Global.System.Data.DataColumn
        
        Private columntDinheiro As Global.System.Data.DataColumn
        
        Private columntOutroMeio As Global.System.Data.DataColumn
        
        Private columnt08 As Global.System.Data.DataColumn
        
        Private columnt13 As Global.System.Data.DataColumn
        
        Private columnt19 As Global.System.Data.DataColumn
        
        Private columnt26 As Global.System.Data.DataColumn
        
        Private columnt17 As Global.System.Data.DataColumn
        
        Private columnt09 As Global.System.Data.DataColumn
        
        Private columnt14 As Global.System.Data.DataColumn
        
        Private columnt20 As Global.System.Data.DataColumn
        
        Private columnt27 As Global.System.Data.DataColumn
        
        Private columnSeq As Global.System.Data.DataColumn
        
        Private columnt11 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MapaResumo"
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
        Public ReadOnly Property NroFabricacaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNroFabricacao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PDVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataMovimentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataMovimento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tDiaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntDia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tCANtDescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntCANtDesc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tContabilColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntContabil
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tSUBSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntSUBST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COOCuponsPrimeiroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOOCuponsPrimeiro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COOCuponsUltimoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOOCuponsUltimo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tOutroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntOutro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tISENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntISENTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tDebitadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntDebitado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tISSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntISS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CRZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCRZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tNTribColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntNTrib
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tDinheiroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntDinheiro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tOutroMeioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntOutroMeio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SeqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property t11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnt11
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MapaResumoRow
            Get
                Return CType(Me.Rows(index),MapaResumoRow)
            End Get
        End Property
        
        Public Event MapaResumoRowChanging As MapaResumoRowChangeEventHandler
        
        Public Event MapaResumoRowChanged As MapaResumoRowChangeEventHandler
        
        Public Event MapaResumoRowDeleting As MapaResumoRowChangeEventHandler
        
    End Class
    
End Class

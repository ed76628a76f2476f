Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CPRB_ResumoDataTable
        Inherits Global.System.Data.TypedTableBase(Of CPRB_ResumoRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddCPRB_ResumoRow(ByVal COL01 As Decimal, ByVal COL02 As Decimal, ByVal COL03 As Decimal, ByVal COL04 As Decimal, ByVal COL05 As Decimal, ByVal COL06 As Decimal, ByVal COL07 As Decimal, ByVal COL08 As Decimal, ByVal COL09 As Decimal, ByVal COL10 As Decimal, ByVal COL11 As Decimal, ByVal COL12 As Decimal, ByVal COL13 As Decimal, ByVal COL14 As Decimal, ByVal COL15 As Decimal, ByVal COL16 As Decimal) As CPRB_ResumoRow
            Dim rowCPRB_ResumoRow As CPRB_ResumoRow = CType(Me.NewRow,CPRB_ResumoRow)
            Dim columnValuesArray() As Object = New Object() {COL01, COL02, COL03, COL04, COL05, COL06, COL07, COL08, COL09, COL10, COL11, COL12, COL13, COL14, COL15, COL16}
            rowCPRB_ResumoRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCPRB_ResumoRow)
            Return rowCPRB_ResumoRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CPRB_ResumoDataTable = CType(MyBase.Clone,CPRB_ResumoDataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CPRB_ResumoDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnCOL01 = MyBase.Columns("COL01")
            Me.columnCOL02 = MyBase.Columns("COL02")
            Me.columnCOL03 = MyBase.Columns("COL03")
            Me.columnCOL04 = MyBase.Columns("COL04")
            Me.columnCOL05 = MyBase.Columns("COL05")
            Me.columnCOL06 = MyBase.Columns("COL06")
            Me.columnCOL07 = MyBase.Columns("COL07")
            Me.columnCOL08 = MyBase.Columns("COL08")
            Me.columnCOL09 = MyBase.Columns("COL09")
            Me.columnCOL10 = MyBase.Columns("COL10")
            Me.columnCOL11 = MyBase.Columns("COL11")
            Me.columnCOL12 = MyBase.Columns("COL12")
            Me.columnCOL13 = MyBase.Columns("COL13")
            Me.columnCOL14 = MyBase.Columns("COL14")
            Me.columnCOL15 = MyBase.Columns("COL15")
            Me.columnCOL16 = MyBase.Columns("COL16")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnCOL01 = New Global.System.Data.DataColumn("COL01", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOL01)
            Me.columnCOL02 = New Global.System.Data.DataColumn("COL02", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOL02)
            Me.columnCOL03 = New Global.System.Data.DataColumn("COL03", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOL03)
            Me.columnCOL04 = New Global.System.Data.DataColumn("COL04", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOL04)
            Me.columnCOL05 = New Global.System.Data.DataColumn("COL05", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOL05)
            Me.columnCOL06 = New Global.System.Data.DataColumn("COL06", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOL06)
            Me.columnCOL07 = New Global.System.Data.DataColumn("COL07", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOL07)
            Me.columnCOL08 = New Global.System.Data.DataColumn("COL08", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOL08)
            Me.columnCOL09 = New Global.System.Data.DataColumn("COL09", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOL09)
            Me.columnCOL10 = New Global.System.Data.DataColumn("COL10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOL10)
            Me.columnCOL11 = New Global.System.Data.DataColumn("COL11", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOL11)
            Me.columnCOL12 = New Global.System.Data.DataColumn("COL12", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOL12)
            Me.columnCOL13 = New Global.System.Data.DataColumn("COL13", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOL13)
            Me.columnCOL14 = New Global.System.Data.DataColumn("COL14", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOL14)
            Me.columnCOL15 = New Global.System.Data.DataColumn("COL15", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOL15)
            Me.columnCOL16 = New Global.System.Data.DataColumn("COL16", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOL16)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewCPRB_ResumoRow() As CPRB_ResumoRow
            Return CType(Me.NewRow,CPRB_ResumoRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CPRB_ResumoRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CPRB_ResumoRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.CPRB_ResumoRowChangedEvent) Is Nothing) Then
                RaiseEvent CPRB_ResumoRowChanged(Me, New CPRB_ResumoRowChangeEvent(CType(e.Row,CPRB_ResumoRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.CPRB_ResumoRowChangingEvent) Is Nothing) Then
                RaiseEvent CPRB_ResumoRowChanging(Me, New CPRB_ResumoRowChangeEvent(CType(e.Row,CPRB_ResumoRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.CPRB_ResumoRowDeletedEvent) Is Nothing) Then
                RaiseEvent CPRB_ResumoRowDeleted(Me, New CPRB_ResumoRowChangeEvent(CType(e.Row,CPRB_ResumoRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.CPRB_ResumoRowDeletingEvent) Is Nothing) Then
                RaiseEvent CPRB_ResumoRowDeleting(Me, New CPRB_ResumoRowChangeEvent(CType(e.Row,CPRB_ResumoRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveCPRB_ResumoRow(ByVal row As CPRB_ResumoRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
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
            attribute2.FixedValue = "CPRB_ResumoDataTable"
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
    Partial Public Class RelNFEntradasRecebidasDORMENIADataTable
        Inherits Global.System.Data.TypedTableBase(Of RelNFEntradasRecebidasDORMENIARow)
        
        Private columnNUM_DOC As Global.System.Data.DataColumn

        Private columnDataEmissao As Global.System.Data.DataColumn

        Private columnCOD_PART As Global.System.Data.DataColumn

        Private columnR150_PART_NOME As Global.System.Data.DataColumn

        Private columnVL_DOC As Global.System.Data.DataColumn

        Private columnNumeroNFE As Global.System.Data.DataColumn

        Private columnChaveAcessoNFE As Global.System.Data.DataColumn

        Private columnR150_PART_UF As Global.System.Data.DataColumn

        Private columnCNPJCPFEmitente As Global.System.Data.DataColumn

        Private columnRazaoSocialEmitente As Global.System.Data.DataColumn

        Private columnUFEmitente As Global.System.Data.DataColumn

        Private columnStatus As Global.System.Data.DataColumn

        Private columnOperacao As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RelNFEntradasRecebidasDORMENIA"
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
        Public ReadOnly Property NUM_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_DOC
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataEmissaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataEmissao
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COD_PARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOD_PART
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R150_PART_NOMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR150_PART_NOME
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_DOC
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NumeroNFEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumeroNFE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ChaveAcessoNFEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChaveAcessoNFE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R150_PART_UFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR150_PART_UF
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
        Public ReadOnly Property UFEmitenteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUFEmitente
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OperacaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOperacao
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As RelNFEntradasRecebidasDORMENIARow
            Get
                Return CType(Me.Rows(index),RelNFEntradasRecebidasDORMENIARow)
            End Get
        End Property

        Public Event RelNFEntradasRecebidasDORMENIARowChanging As RelNFEntradasRecebidasDORMENIARowChangeEventHandler

        Public Event RelNFEntradasRecebidasDORMENIARowChanged As RelNFEntradasRecebidasDORMENIARowChangeEventHandler

        Public Event RelNFEntradasRecebidasDORMENIARowDeleting As RelNFEntradasRecebidasDORMENIARowChangeEventHandler

        Public Event RelNFEntradasRecebidasDORMENIARowDeleted As RelNFEntradasRecebidasDORMENIARowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRelNFEntradasRecebidasDORMENIARow(ByVal row As RelNFEntradasRecebidasDORMENIARow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRelNFEntradasRecebidasDORMENIARow(ByVal NUM_DOC As String, ByVal DataEmissao As Date, ByVal COD_PART As String, ByVal R150_PART_NOME As String, ByVal VL_DOC As Decimal, ByVal NumeroNFE As String, ByVal ChaveAcessoNFE As String, ByVal R150_PART_UF As String, ByVal CNPJCPFEmitente As String, ByVal RazaoSocialEmitente As String, ByVal UFEmitente As String, ByVal Status As String, ByVal Operacao As String) As RelNFEntradasRecebidasDORMENIARow
            Dim rowRelNFEntradasRecebidasDORMENIARow As RelNFEntradasRecebidasDORMENIARow = CType(Me.NewRow,RelNFEntradasRecebidasDORMENIARow)
            Dim columnValuesArray() As Object = New Object() {NUM_DOC, DataEmissao, COD_PART, R150_PART_NOME, VL_DOC, NumeroNFE, ChaveAcessoNFE, R150_PART_UF, CNPJCPFEmitente, RazaoSocialEmitente, UFEmitente, Status, Operacao}
            rowRelNFEntradasRecebidasDORMENIARow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRelNFEntradasRecebidasDORMENIARow)
            Return rowRelNFEntradasRecebidasDORMENIARow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RelNFEntradasRecebidasDORMENIADataTable = CType(MyBase.Clone,RelNFEntradasRecebidasDORMENIADataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RelNFEntradasRecebidasDORMENIADataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNUM_DOC = MyBase.Columns("NUM_DOC")
            Me.columnDataEmissao = MyBase.Columns("DataEmissao")
            Me.columnCOD_PART = MyBase.Columns("COD_PART")
            Me.columnR150_PART_NOME = MyBase.Columns("R150_PART_NOME")
            Me.columnVL_DOC = MyBase.Columns("VL_DOC")
            Me.columnNumeroNFE = MyBase.Columns("NumeroNFE")
            Me.columnChaveAcessoNFE = MyBase.Columns("ChaveAcessoNFE")
            Me.columnR150_PART_UF = MyBase.Columns("R150_PART_UF")
            Me.columnCNPJCPFEmitente = MyBase.Columns("CNPJCPFEmitente")
            Me.columnRazaoSocialEmitente = MyBase.Columns("RazaoSocialEmitente")
            Me.columnUFEmitente = MyBase.Columns("UFEmitente")
            Me.columnStatus = MyBase.Columns("Status")
            Me.columnOperacao = MyBase.Columns("Operacao")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNUM_DOC = New Global.System.Data.DataColumn("NUM_DOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_DOC)
            Me.columnDataEmissao = New Global.System.Data.DataColumn("DataEmissao", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataEmissao)
            Me.columnCOD_PART = New Global.System.Data.DataColumn("COD_PART", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOD_PART)
            Me.columnR150_PART_NOME = New Global.System.Data.DataColumn("R150_PART_NOME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR150_PART_NOME)
            Me.columnVL_DOC = New Global.System.Data.DataColumn("VL_DOC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_DOC)
            Me.columnNumeroNFE = New Global.System.Data.DataColumn("NumeroNFE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumeroNFE)
            Me.columnChaveAcessoNFE = New Global.System.Data.DataColumn("ChaveAcessoNFE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChaveAcessoNFE)
            Me.columnR150_PART_UF = New Global.System.Data.DataColumn("R150_PART_UF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR150_PART_UF)
            Me.columnCNPJCPFEmitente = New Global.System.Data.DataColumn("CNPJCPFEmitente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNPJCPFEmitente)
            Me.columnRazaoSocialEmitente = New Global.System.Data.DataColumn("RazaoSocialEmitente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRazaoSocialEmitente)
            Me.columnUFEmitente = New Global.System.Data.DataColumn("UFEmitente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUFEmitente)
            Me.columnStatus = New Global.System.Data.DataColumn("Status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus)
            Me.columnOperacao = New Global.System.Data.DataColumn("Operacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperacao)

            Me.columnNUM_DOC.Caption = "Numero"
            Me.columnCOD_PART.Caption = "CnpjCpf"
            Me.columnR150_PART_NOME.Caption = "RazaoSocial"
            Me.columnVL_DOC.Caption = "ValorTotal"
            Me.columnR150_PART_UF.Caption = "UF"

        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRelNFEntradasRecebidasDORMENIARow() As RelNFEntradasRecebidasDORMENIARow
            Return CType(Me.NewRow,RelNFEntradasRecebidasDORMENIARow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RelNFEntradasRecebidasDORMENIARow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RelNFEntradasRecebidasDORMENIARow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RelNFEntradasRecebidasDORMENIARowChangedEvent) Is Nothing) Then
                RaiseEvent RelNFEntradasRecebidasDORMENIARowChanged(Me, New RelNFEntradasRecebidasDORMENIARowChangeEvent(CType(e.Row,RelNFEntradasRecebidasDORMENIARow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RelNFEntradasRecebidasDORMENIARowChangingEvent) Is Nothing) Then
                RaiseEvent RelNFEntradasRecebidasDORMENIARowChanging(Me, New RelNFEntradasRecebidasDORMENIARowChangeEvent(CType(e.Row,RelNFEntradasRecebidasDORMENIARow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RelNFEntradasRecebidasDORMENIARowDeletedEvent) Is Nothing) Then
                RaiseEvent RelNFEntradasRecebidasDORMENIARowDeleted(Me, New RelNFEntradasRecebidasDORMENIARowChangeEvent(CType(e.Row,RelNFEntradasRecebidasDORMENIARow), e.Action))
            End If
        End Sub

    End Class

End Class

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_CupomSATDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_CupomSATRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VAL_TRIBUTOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVAL_TRIBUTOS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OBS_CONTRIBUINTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOBS_CONTRIBUINTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VAL_DINHEIROColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVAL_DINHEIRO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VAL_TROCOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVAL_TROCO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SERIEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSERIE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATAHORAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATAHORA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CHAVEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHAVE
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As GDFE_CupomSATRow
            Get
                Return CType(Me.Rows(index),GDFE_CupomSATRow)
            End Get
        End Property
        
        Public Event GDFE_CupomSATRowChanging As GDFE_CupomSATRowChangeEventHandler
        
        Public Event GDFE_CupomSATRowChanged As GDFE_CupomSATRowChangeEventHandler
        
        Public Event GDFE_CupomSATRowDeleting As GDFE_CupomSATRowChangeEventHandler
        
        Public Event GDFE_CupomSATRowDeleted As GDFE_CupomSATRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGDFE_CupomSATRow(ByVal row As GDFE_CupomSATRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGDFE_CupomSATRow( _
                    ByVal TIPODOCUMENTO As String,  _
                    ByVal EXTRATO As String,  _
                    ByVal NOME_RAZAOSOCIAL As String,  _
                    ByVal NOME_FANTASIA As String,  _
                    ByVal ENDERECO As String,  _
                    ByVal CNPJCPF As String,  _
                    ByVal IE As String,  _
                    ByVal IM As String,  _
                    ByVal CNPJ_CONSUMIDOR As String,  _
                    ByVal NOME_CONSUMIDOR As String,  _
                    ByVal SEQ_ITEM As String,  _
                    ByVal CODIGO As String,  _
                    ByVal DESCRICAO As String,  _
                    ByVal QTDE As String,  _
                    ByVal UNIDADE As String,  _
                    ByVal VAL_ITEM As String,  _
                    ByVal VAL_TR As String,  _
                    ByVal VAL_TOTAL_ITEM As String,  _
                    ByVal VAL_TOTAL_NF As String,  _
                    ByVal VAL_DESCONTO As String,  _
                    ByVal VAL_ACRESCIMO As String,  _
                    ByVal VAL_TRIBUTOS As String,  _
                    ByVal OBS_CONTRIBUINTE As String,  _
                    ByVal VAL_DINHEIRO As String,  _
                    ByVal VAL_TROCO As String,  _
                    ByVal SERIE As String,  _
                    ByVal DATAHORA As String,  _
                    ByVal CHAVE As String) As GDFE_CupomSATRow
            Dim rowGDFE_CupomSATRow As GDFE_CupomSATRow = CType(Me.NewRow,GDFE_CupomSATRow)
            Dim columnValuesArray() As Object = New Object() {TIPODOCUMENTO, EXTRATO, NOME_RAZAOSOCIAL, NOME_FANTASIA, ENDERECO, CNPJCPF, IE, IM, CNPJ_CONSUMIDOR, NOME_CONSUMIDOR, SEQ_ITEM, CODIGO, DESCRICAO, QTDE, UNIDADE, VAL_ITEM, VAL_TR, VAL_TOTAL_ITEM, VAL_TOTAL_NF, VAL_DESCONTO, VAL_ACRESCIMO, VAL_TRIBUTOS, OBS_CONTRIBUINTE, VAL_DINHEIRO, VAL_TROCO, SERIE, DATAHORA, CHAVE}
            rowGDFE_CupomSATRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGDFE_CupomSATRow)
            Return rowGDFE_CupomSATRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GDFE_CupomSATDataTable = CType(MyBase.Clone,GDFE_CupomSATDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GDFE_CupomSATDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnTIPODOCUMENTO = MyBase.Columns("TIPODOCUMENTO")
            Me.columnEXTRATO = MyBase.Columns("EXTRATO")
            Me.columnNOME_RAZAOSOCIAL = MyBase.Columns("NOME_RAZAOSOCIAL")
            Me.columnNOME_FANTASIA = MyBase.Columns("NOME_FANTASIA")
            Me.columnENDERECO = MyBase.Columns("ENDERECO")
            Me.columnCNPJCPF = MyBase.Columns("CNPJCPF")
            Me.columnIE = MyBase.Columns("IE")
            Me.columnIM = MyBase.Columns("IM")
            Me.columnCNPJ_CONSUMIDOR = MyBase.Columns("CNPJ_CONSUMIDOR")
            Me.columnNOME_CONSUMIDOR = MyBase.Columns("NOME_CONSUMIDOR")
            Me.columnSEQ_ITEM = MyBase.Columns("SEQ_ITEM")
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRICAO = MyBase.Columns("DESCRICAO")
            Me.columnQTDE = MyBase.Columns("QTDE")
            Me.columnUNIDADE = MyBase.Columns("UNIDADE")
            Me.columnVAL_ITEM = MyBase.Columns("VAL_ITEM")
            Me.columnVAL_TR = MyBase.Columns("VAL_TR")
            Me.columnVAL_TOTAL_ITEM = MyBase.Columns("VAL_TOTAL_ITEM")
            Me.columnVAL_TOTAL_NF = MyBase.Columns("VAL_TOTAL_NF")
            Me.columnVAL_DESCONTO = MyBase.Columns("VAL_DESCONTO")
            Me.columnVAL_ACRESCIMO = MyBase.Columns("VAL_ACRESCIMO")
            Me.columnVAL_TRIBUTOS = MyBase.Columns("VAL_TRIBUTOS")
            Me.columnOBS_CONTRIBUINTE = MyBase.Columns("OBS_CONTRIBUINTE")
            Me.columnVAL_DINHEIRO = MyBase.Columns("VAL_DINHEIRO")
            Me.columnVAL_TROCO = MyBase.Columns("VAL_TROCO")
            Me.columnSERIE = MyBase.Columns("SERIE")
            Me.columnDATAHORA = MyBase.Columns("DATAHORA")
            Me.columnCHAVE = MyBase.Columns("CHAVE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnTIPODOCUMENTO = New Global.System.Data.DataColumn("TIPODOCUMENTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPODOCUMENTO)
            Me.columnEXTRATO = New Global.System.Data.DataColumn("EXTRATO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEXTRATO)
            Me.columnNOME_RAZAOSOCIAL = New Global.System.Data.DataColumn("NOME_RAZAOSOCIAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOME_RAZAOSOCIAL)
            Me.columnNOME_FANTASIA = New Global.System.Data.DataColumn("NOME_FANTASIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOME_FANTASIA)
            Me.columnENDERECO = New Global.System.Data.DataColumn("ENDERECO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnENDERECO)
            Me.columnCNPJCPF = New Global.System.Data.DataColumn("CNPJCPF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNPJCPF)
            Me.columnIE = New Global.System.Data.DataColumn("IE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIE)
            Me.columnIM = New Global.System.Data.DataColumn("IM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIM)
            Me.columnCNPJ_CONSUMIDOR = New Global.System.Data.DataColumn("CNPJ_CONSUMIDOR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNPJ_CONSUMIDOR)
            Me.columnNOME_CONSUMIDOR = New Global.System.Data.DataColumn("NOME_CONSUMIDOR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOME_CONSUMIDOR)
            Me.columnSEQ_ITEM = New Global.System.Data.DataColumn("SEQ_ITEM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSEQ_ITEM)
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRICAO = New Global.System.Data.DataColumn("DESCRICAO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRICAO)
            Me.columnQTDE = New Global.System.Data.DataColumn("QTDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTDE)
            Me.columnUNIDADE = New Global.System.Data.DataColumn("UNIDADE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNIDADE)
            Me.columnVAL_ITEM = New Global.System.Data.DataColumn("VAL_ITEM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVAL_ITEM)
            Me.columnVAL_TR = New Global.System.Data.DataColumn("VAL_TR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVAL_TR)
            Me.columnVAL_TOTAL_ITEM = New Global.System.Data.DataColumn("VAL_TOTAL_ITEM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVAL_TOTAL_ITEM)
            Me.columnVAL_TOTAL_NF = New Global.System.Data.DataColumn("VAL_TOTAL_NF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVAL_TOTAL_NF)
            Me.columnVAL_DESCONTO = New Global.System.Data.DataColumn("VAL_DESCONTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVAL_DESCONTO)
            Me.columnVAL_ACRESCIMO = New Global.System.Data.DataColumn("VAL_ACRESCIMO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVAL_ACRESCIMO)
            Me.columnVAL_TRIBUTOS = New Global.System.Data.DataColumn("VAL_TRIBUTOS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVAL_TRIBUTOS)
            Me.columnOBS_CONTRIBUINTE = New Global.System.Data.DataColumn("OBS_CONTRIBUINTE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOBS_CONTRIBUINTE)
            Me.columnVAL_DINHEIRO = New Global.System.Data.DataColumn("VAL_DINHEIRO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVAL_DINHEIRO)
            Me.columnVAL_TROCO = New Global.System.Data.DataColumn("VAL_TROCO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVAL_TROCO)
            Me.columnSERIE = New Global.System.Data.DataColumn("SERIE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSERIE)
            Me.columnDATAHORA = New Global.System.Data.DataColumn("DATAHORA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATAHORA)
            Me.columnCHAVE = New Global.System.Data.DataColumn("CHAVE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCHAVE)
            Me.columnTIPODOCUMENTO.Caption = "Serie"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGDFE_CupomSATRow() As GDFE_CupomSATRow
            Return CType(Me.NewRow,GDFE_CupomSATRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GDFE_CupomSATRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GDFE_CupomSATRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent GDFE_CupomSATRowChanged(Me, New GDFE_CupomSATRowChangeEvent(CType(e.Row,GDFE_CupomSATRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent GDFE_CupomSATRowChanging(Me, New GDFE_CupomSATRowChangeEvent(CType(e.Row,GDFE_CupomSATRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent GDFE_CupomSATRowDeleted(Me, New GDFE_CupomSATRowChangeEvent(CType(e.Row,GDFE_CupomSATRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent GDFE_CupomSATRowDeleting(Me, New GDFE_CupomSATRowChangeEvent(CType(e.Row,GDFE_CupomSATRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGDFE_CupomSATRow(ByVal row As GDFE_CupomSATRow)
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
            attribute2.FixedValue = "GDFE_CupomSATDataTable"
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
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class GDFE_relatorioRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGDFE_relatorio = CType(Me.Table,GDFE_relatorioDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property estacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.estacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'estacao' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.estacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Identificacao() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.IdentificacaoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Identificacao' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.IdentificacaoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nome() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.NomeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nome' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.NomeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d1() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd1' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d2() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd2' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d3() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd3' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d4() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd4' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d5() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd5' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d6() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd6' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d7() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd7' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d8() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd8' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property d9() As String
            Get
                Try 
                    Return CType(Me(Me.tableGDFE_relatorio.d9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'd9' in table 'GDFE_relatorio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGDFE_relatorio.d9Column) = value
            End Set
        End Property
        
    End Class
    
End Class

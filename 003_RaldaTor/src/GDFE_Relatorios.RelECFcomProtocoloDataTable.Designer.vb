Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_RelECFcomProtocoloDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_RelECFcomProtocoloRow)
        
        Public Event GDFE_RelECFcomProtocoloRowDeleted As GDFE_RelECFcomProtocoloRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGDFE_RelECFcomProtocoloRow(ByVal row As GDFE_RelECFcomProtocoloRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGDFE_RelECFcomProtocoloRow( _
                    ByVal Modelo As String,  _
                    ByVal DataMovimento As String,  _
                    ByVal DataMovimentoAte As String,  _
                    ByVal DataHoraRecepcao As String,  _
                    ByVal NroFabricacao As String,  _
                    ByVal SeqRecepcao As String,  _
                    ByVal QtdeRegistros As String,  _
                    ByVal ProtocoloSefaz As String,  _
                    ByVal DataHoraProcessamentoSefaz As String,  _
                    ByVal QtdeCupomProcesadoSefaz As String,  _
                    ByVal UltimaMensagemSefaz As String,  _
                    ByVal NomeArquivo As String) As GDFE_RelECFcomProtocoloRow
            Dim rowGDFE_RelECFcomProtocoloRow As GDFE_RelECFcomProtocoloRow = CType(Me.NewRow,GDFE_RelECFcomProtocoloRow)
            Dim columnValuesArray() As Object = New Object() {Modelo, DataMovimento, DataMovimentoAte, DataHoraRecepcao, NroFabricacao, SeqRecepcao, QtdeRegistros, ProtocoloSefaz, DataHoraProcessamentoSefaz, QtdeCupomProcesadoSefaz, UltimaMensagemSefaz, NomeArquivo}
            rowGDFE_RelECFcomProtocoloRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGDFE_RelECFcomProtocoloRow)
            Return rowGDFE_RelECFcomProtocoloRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GDFE_RelECFcomProtocoloDataTable = CType(MyBase.Clone,GDFE_RelECFcomProtocoloDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GDFE_RelECFcomProtocoloDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnModelo = MyBase.Columns("Modelo")
            Me.columnDataMovimento = MyBase.Columns("DataMovimento")
            Me.columnDataMovimentoAte = MyBase.Columns("DataMovimentoAte")
            Me.columnDataHoraRecepcao = MyBase.Columns("DataHoraRecepcao")
            Me.columnNroFabricacao = MyBase.Columns("NroFabricacao")
            Me.columnSeqRecepcao = MyBase.Columns("SeqRecepcao")
            Me.columnQtdeRegistros = MyBase.Columns("QtdeRegistros")
            Me.columnProtocoloSefaz = MyBase.Columns("ProtocoloSefaz")
            Me.columnDataHoraProcessamentoSefaz = MyBase.Columns("DataHoraProcessamentoSefaz")
            Me.columnQtdeCupomProcesadoSefaz = MyBase.Columns("QtdeCupomProcesadoSefaz")
            Me.columnUltimaMensagemSefaz = MyBase.Columns("UltimaMensagemSefaz")
            Me.columnNomeArquivo = MyBase.Columns("NomeArquivo")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnModelo = New Global.System.Data.DataColumn("Modelo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnModelo)
            Me.columnDataMovimento = New Global.System.Data.DataColumn("DataMovimento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataMovimento)
            Me.columnDataMovimentoAte = New Global.System.Data.DataColumn("DataMovimentoAte", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataMovimentoAte)
            Me.columnDataHoraRecepcao = New Global.System.Data.DataColumn("DataHoraRecepcao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataHoraRecepcao)
            Me.columnNroFabricacao = New Global.System.Data.DataColumn("NroFabricacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNroFabricacao)
            Me.columnSeqRecepcao = New Global.System.Data.DataColumn("SeqRecepcao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeqRecepcao)
            Me.columnQtdeRegistros = New Global.System.Data.DataColumn("QtdeRegistros", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtdeRegistros)
            Me.columnProtocoloSefaz = New Global.System.Data.DataColumn("ProtocoloSefaz", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProtocoloSefaz)
            Me.columnDataHoraProcessamentoSefaz = New Global.System.Data.DataColumn("DataHoraProcessamentoSefaz", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataHoraProcessamentoSefaz)
            Me.columnQtdeCupomProcesadoSefaz = New Global.System.Data.DataColumn("QtdeCupomProcesadoSefaz", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtdeCupomProcesadoSefaz)
            Me.columnUltimaMensagemSefaz = New Global.System.Data.DataColumn("UltimaMensagemSefaz", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUltimaMensagemSefaz)
            Me.columnNomeArquivo = New Global.System.Data.DataColumn("NomeArquivo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomeArquivo)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGDFE_RelECFcomProtocoloRow() As GDFE_RelECFcomProtocoloRow
            Return CType(Me.NewRow,GDFE_RelECFcomProtocoloRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GDFE_RelECFcomProtocoloRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GDFE_RelECFcomProtocoloRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.GDFE_RelECFcomProtocoloRowChangedEvent) Is Nothing) Then
                RaiseEvent GDFE_RelECFcomProtocoloRowChanged(Me, New GDFE_RelECFcomProtocoloRowChangeEvent(CType(e.Row,GDFE_RelECFcomProtocoloRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.GDFE_RelECFcomProtocoloRowChangingEvent) Is Nothing) Then
                RaiseEvent GDFE_RelECFcomProtocoloRowChanging(Me, New GDFE_RelECFcomProtocoloRowChangeEvent(CType(e.Row,GDFE_RelECFcomProtocoloRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.GDFE_RelECFcomProtocoloRowDeletedEvent) Is Nothing) Then
                RaiseEvent GDFE_RelECFcomProtocoloRowDeleted(Me, New GDFE_RelECFcomProtocoloRowChangeEvent(CType(e.Row,GDFE_RelECFcomProtocoloRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.GDFE_RelECFcomProtocoloRowDeletingEvent) Is Nothing) Then
                RaiseEvent GDFE_RelECFcomProtocoloRowDeleting(Me, New GDFE_RelECFcomProtocoloRowChangeEvent(CType(e.Row,GDFE_RelECFcomProtocoloRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGDFE_RelECFcomProtocoloRow(ByVal row As GDFE_RelECFcomProtocoloRow)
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
            attribute2.FixedValue = "GDFE_RelECFcomProtocoloDataTable"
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
    Partial Public Class GDFE_RelQuebraSeqSATDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_RelQuebraSeqSATRow)
        
        Private columnNSerieSAT As Global.System.Data.DataColumn
        
        Private columnDataEmissao As Global.System.Data.DataColumn
        
        Private columnUltimoCFeAnterior As Global.System.Data.DataColumn
        
        Private columnPrimeiroCFe As Global.System.Data.DataColumn
        
        Private columnFaixasAusentes As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "GDFE_RelQuebraSeqSAT"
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
        Public ReadOnly Property NSerieSATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNSerieSAT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataEmissaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataEmissao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UltimoCFeAnteriorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUltimoCFeAnterior
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrimeiroCFeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrimeiroCFe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FaixasAusentesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFaixasAusentes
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As GDFE_RelQuebraSeqSATRow
            Get
                Return CType(Me.Rows(index),GDFE_RelQuebraSeqSATRow)
            End Get
        End Property
        
        Public Event GDFE_RelQuebraSeqSATRowChanging As GDFE_RelQuebraSeqSATRowChangeEventHandler
        
        Public Event GDFE_RelQuebraSeqSATRowChanged As GDFE_RelQuebraSeqSATRowChangeEventHandler
        
        Public Event GDFE_RelQuebraSeqSATRowDeleting As GDFE_RelQuebraSeqSATRowChangeEventHandler
        
        Public Event GDFE_RelQuebraSeqSATRowDeleted As GDFE_RelQuebraSeqSATRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGDFE_RelQuebraSeqSATRow(ByVal row As GDFE_RelQuebraSeqSATRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGDFE_RelQuebraSeqSATRow(ByVal NSerieSAT As String, ByVal DataEmissao As Date, ByVal UltimoCFeAnterior As String, ByVal PrimeiroCFe As String, ByVal FaixasAusentes As String) As GDFE_RelQuebraSeqSATRow
            Dim rowGDFE_RelQuebraSeqSATRow As GDFE_RelQuebraSeqSATRow = CType(Me.NewRow,GDFE_RelQuebraSeqSATRow)
            Dim columnValuesArray() As Object = New Object() {NSerieSAT, DataEmissao, UltimoCFeAnterior, PrimeiroCFe, FaixasAusentes}
            rowGDFE_RelQuebraSeqSATRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGDFE_RelQuebraSeqSATRow)
            Return rowGDFE_RelQuebraSeqSATRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GDFE_RelQuebraSeqSATDataTable = CType(MyBase.Clone,GDFE_RelQuebraSeqSATDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GDFE_RelQuebraSeqSATDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNSerieSAT = MyBase.Columns("NSerieSAT")
            Me.columnDataEmissao = MyBase.Columns("DataEmissao")
            Me.columnUltimoCFeAnterior = MyBase.Columns("UltimoCFeAnterior")
            Me.columnPrimeiroCFe = MyBase.Columns("PrimeiroCFe")
            Me.columnFaixasAusentes = MyBase.Columns("FaixasAusentes")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNSerieSAT = New Global.System.Data.DataColumn("NSerieSAT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNSerieSAT)
            Me.columnDataEmissao = New Global.System.Data.DataColumn("DataEmissao", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataEmissao)
            Me.columnUltimoCFeAnterior = New Global.System.Data.DataColumn("UltimoCFeAnterior", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUltimoCFeAnterior)
            Me.columnPrimeiroCFe = New Global.System.Data.DataColumn("PrimeiroCFe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrimeiroCFe)
            Me.columnFaixasAusentes = New Global.System.Data.DataColumn("FaixasAusentes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFaixasAusentes)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGDFE_RelQuebraSeqSATRow() As GDFE_RelQuebraSeqSATRow
            Return CType(Me.NewRow,GDFE_RelQuebraSeqSATRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GDFE_RelQuebraSeqSATRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GDFE_RelQuebraSeqSATRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.GDFE_RelQuebraSeqSATRowChangedEvent) Is Nothing) Then
                RaiseEvent GDFE_RelQuebraSeqSATRowChanged(Me, New GDFE_RelQuebraSeqSATRowChangeEvent(CType(e.Row,GDFE_RelQuebraSeqSATRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.GDFE_RelQuebraSeqSATRowChangingEvent) Is Nothing) Then
                RaiseEvent GDFE_RelQuebraSeqSATRowChanging(Me, New GDFE_RelQuebraSeqSATRowChangeEvent(CType(e.Row,GDFE_RelQuebraSeqSATRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.GDFE_RelQuebraSeqSATRowDeletedEvent) Is Nothing) Then
                RaiseEvent GDFE_RelQuebraSeqSATRowDeleted(Me, New GDFE_RelQuebraSeqSATRowChangeEvent(CType(e.Row,GDFE_RelQuebraSeqSATRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.GDFE_RelQuebraSeqSATRowDeletingEvent) Is Nothing) Then
                RaiseEvent GDFE_RelQuebraSeqSATRowDeleting(Me, New GDFE_RelQuebraSeqSATRowChangeEvent(CType(e.Row,GDFE_RelQuebraSeqSATRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGDFE_RelQuebraSeqSATRow(ByVal row As GDFE_RelQuebraSeqSATRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class

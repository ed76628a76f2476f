Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CalculoDeRessarcimentoDataTable
        Inherits Global.System.Data.TypedTableBase(Of CalculoDeRessarcimentoRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CalculoDeRessarcimentoDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDataDocumento = MyBase.Columns("DataDocumento")
            Me.columnNumeroDocumento = MyBase.Columns("NumeroDocumento")
            Me.columnCodigoProduto = MyBase.Columns("CodigoProduto")
            Me.columnValorItem = MyBase.Columns("ValorItem")
            Me.columnValorUnitarioICMSST = MyBase.Columns("ValorUnitarioICMSST")
            Me.columnValorTotalICMS = MyBase.Columns("ValorTotalICMS")
            Me.columnValorTOtalICMSST = MyBase.Columns("ValorTotalICMSST")
            Me.columnDocumento = MyBase.Columns("Documento")
            Me.columnNome = MyBase.Columns("Nome")
            Me.columnCaixaEntrada = MyBase.Columns("CaixaEntrada")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDataDocumento = New Global.System.Data.DataColumn("DataDocumento", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataDocumento)
            Me.columnNumeroDocumento = New Global.System.Data.DataColumn("NumeroDocumento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumeroDocumento)
            Me.columnCodigoProduto = New Global.System.Data.DataColumn("CodigoProduto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodigoProduto)
            Me.columnValorItem = New Global.System.Data.DataColumn("ValorItem", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorItem)
            Me.columnValorUnitarioICMSST = New Global.System.Data.DataColumn("ValorUnitarioICMSST", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorUnitarioICMSST)
            Me.columnValorTotalICMS = New Global.System.Data.DataColumn("ValorTotalICMS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValorTotalICMS)
            Me.columnValorTOtalICMSST = New Global.System.Data.DataColumn("ValorTotalICMSST", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.columnValorTOtalICMSST.ExtendedProperties.Add("Generator_ColumnPropNameInRow", "ValorTOtalICMSST")
            Me.columnValorTOtalICMSST.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "ValorTOtalICMSSTColumn")
            Me.columnValorTOtalICMSST.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnValorTOtalICMSST")
            Me.columnValorTOtalICMSST.ExtendedProperties.Add("Generator_UserColumnName", "ValorTotalICMSST")
            MyBase.Columns.Add(Me.columnValorTOtalICMSST)
            Me.columnDocumento = New Global.System.Data.DataColumn("Documento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDocumento)
            Me.columnNome = New Global.System.Data.DataColumn("Nome", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNome)
            Me.columnCaixaEntrada = New Global.System.Data.DataColumn("CaixaEntrada", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCaixaEntrada)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewCalculoDeRessarcimentoRow() As CalculoDeRessarcimentoRow
            Return CType(Me.NewRow,CalculoDeRessarcimentoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CalculoDeRessarcimentoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CalculoDeRessarcimentoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.CalculoDeRessarcimentoRowChangedEvent) Is Nothing) Then
                RaiseEvent CalculoDeRessarcimentoRowChanged(Me, New CalculoDeRessarcimentoRowChangeEvent(CType(e.Row,CalculoDeRessarcimentoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.CalculoDeRessarcimentoRowChangingEvent) Is Nothing) Then
                RaiseEvent CalculoDeRessarcimentoRowChanging(Me, New CalculoDeRessarcimentoRowChangeEvent(CType(e.Row,CalculoDeRessarcimentoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.CalculoDeRessarcimentoRowDeletedEvent) Is Nothing) Then
                RaiseEvent CalculoDeRessarcimentoRowDeleted(Me, New CalculoDeRessarcimentoRowChangeEvent(CType(e.Row,CalculoDeRessarcimentoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.CalculoDeRessarcimentoRowDeletingEvent) Is Nothing) Then
                RaiseEvent CalculoDeRessarcimentoRowDeleting(Me, New CalculoDeRessarcimentoRowChangeEvent(CType(e.Row,CalculoDeRessarcimentoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveCalculoDeRessarcimentoRow(ByVal row As CalculoDeRessarcimentoRow)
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
            attribute2.FixedValue = "CalculoDeRessarcimentoDataTable"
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
    Partial Public Class NFEventosRecusaDataTable
        Inherits Global.System.Data.TypedTableBase(Of NFEventosRecusaRow)
        
        Private columnNUM_DOC As Global.System.Data.DataColumn
        
        Private columnDT_DOC As Global.System.Data.DataColumn
        
        Private columnCHV_NFE As Global.System.Data.DataColumn
        
        Private columnVL_DOC As Global.System.Data.DataColumn
        
        Private columnNUM_DOC_REF As Global.System.Data.DataColumn
        
        Private columnDT_DOC_REF As Global.System.Data.DataColumn
        
        Private columnCHV_NFE_REF As Global.System.Data.DataColumn
        
        Private columnVL_DOC_REF As Global.System.Data.DataColumn
        
        Private columnEVENTO_REF As Global.System.Data.DataColumn
        
        Private columnCFOP As Global.System.Data.DataColumn
        
        Private columnRazaoSocial_REF As Global.System.Data.DataColumn
        
        Private columnCFOP_REF As Global.System.Data.DataColumn
        
        Private columnDT_APURACAO As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "NFEventosRecusa"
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
        Public ReadOnly Property DT_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDT_DOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CHV_NFEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHV_NFE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_DOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUM_DOC_REFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_DOC_REF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DT_DOC_REFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDT_DOC_REF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CHV_NFE_REFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCHV_NFE_REF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VL_DOC_REFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL_DOC_REF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EVENTO_REFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEVENTO_REF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CFOPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCFOP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RazaoSocial_REFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRazaoSocial_REF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CFOP_REFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCFOP_REF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DT_APURACAOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDT_APURACAO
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As NFEventosRecusaRow
            Get
                Return CType(Me.Rows(index),NFEventosRecusaRow)
            End Get
        End Property
        
        Public Event NFEventosRecusaRowChanging As NFEventosRecusaRowChangeEventHandler
        
        Public Event NFEventosRecusaRowChanged As NFEventosRecusaRowChangeEventHandler
        
        Public Event NFEventosRecusaRowDeleting As NFEventosRecusaRowChangeEventHandler
        
        Public Event NFEventosRecusaRowDeleted As NFEventosRecusaRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddNFEventosRecusaRow(ByVal row As NFEventosRecusaRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddNFEventosRecusaRow(ByVal NUM_DOC As String, ByVal DT_DOC As String, ByVal CHV_NFE As String, ByVal VL_DOC As Decimal, ByVal NUM_DOC_REF As String, ByVal DT_DOC_REF As String, ByVal CHV_NFE_REF As String, ByVal VL_DOC_REF As String, ByVal EVENTO_REF As String, ByVal CFOP As String, ByVal RazaoSocial_REF As String, ByVal CFOP_REF As String, ByVal DT_APURACAO As String) As NFEventosRecusaRow
            Dim rowNFEventosRecusaRow As NFEventosRecusaRow = CType(Me.NewRow,NFEventosRecusaRow)
            Dim columnValuesArray() As Object = New Object() {NUM_DOC, DT_DOC, CHV_NFE, VL_DOC, NUM_DOC_REF, DT_DOC_REF, CHV_NFE_REF, VL_DOC_REF, EVENTO_REF, CFOP, RazaoSocial_REF, CFOP_REF, DT_APURACAO}
            rowNFEventosRecusaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowNFEventosRecusaRow)
            Return rowNFEventosRecusaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As NFEventosRecusaDataTable = CType(MyBase.Clone,NFEventosRecusaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New NFEventosRecusaDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNUM_DOC = MyBase.Columns("NUM_DOC")
            Me.columnDT_DOC = MyBase.Columns("DT_DOC")
            Me.columnCHV_NFE = MyBase.Columns("CHV_NFE")
            Me.columnVL_DOC = MyBase.Columns("VL_DOC")
            Me.columnNUM_DOC_REF = MyBase.Columns("NUM_DOC_REF")
            Me.columnDT_DOC_REF = MyBase.Columns("DT_DOC_REF")
            Me.columnCHV_NFE_REF = MyBase.Columns("CHV_NFE_REF")
            Me.columnVL_DOC_REF = MyBase.Columns("VL_DOC_REF")
            Me.columnEVENTO_REF = MyBase.Columns("EVENTO_REF")
            Me.columnCFOP = MyBase.Columns("CFOP")
            Me.columnRazaoSocial_REF = MyBase.Columns("RazaoSocial_REF")
            Me.columnCFOP_REF = MyBase.Columns("CFOP_REF")
            Me.columnDT_APURACAO = MyBase.Columns("DT_APURACAO")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNUM_DOC = New Global.System.Data.DataColumn("NUM_DOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_DOC)
            Me.columnDT_DOC = New Global.System.Data.DataColumn("DT_DOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDT_DOC)
            Me.columnCHV_NFE = New Global.System.Data.DataColumn("CHV_NFE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCHV_NFE)
            Me.columnVL_DOC = New Global.System.Data.DataColumn("VL_DOC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_DOC)
            Me.columnNUM_DOC_REF = New Global.System.Data.DataColumn("NUM_DOC_REF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_DOC_REF)
            Me.columnDT_DOC_REF = New Global.System.Data.DataColumn("DT_DOC_REF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDT_DOC_REF)
            Me.columnCHV_NFE_REF = New Global.System.Data.DataColumn("CHV_NFE_REF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCHV_NFE_REF)
            Me.columnVL_DOC_REF = New Global.System.Data.DataColumn("VL_DOC_REF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL_DOC_REF)
            Me.columnEVENTO_REF = New Global.System.Data.DataColumn("EVENTO_REF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEVENTO_REF)
            Me.columnCFOP = New Global.System.Data.DataColumn("CFOP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFOP)
            Me.columnRazaoSocial_REF = New Global.System.Data.DataColumn("RazaoSocial_REF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRazaoSocial_REF)
            Me.columnCFOP_REF = New Global.System.Data.DataColumn("CFOP_REF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFOP_REF)
            Me.columnDT_APURACAO = New Global.System.Data.DataColumn("DT_APURACAO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDT_APURACAO)
            Me.columnDT_DOC.Caption = "DataColumn1"
            Me.columnCHV_NFE.Caption = "DataColumn1"
            Me.columnVL_DOC.Caption = "DataColumn1"
            Me.columnNUM_DOC_REF.Caption = "DataColumn1"
            Me.columnDT_DOC_REF.Caption = "DataColumn1"
            Me.columnCHV_NFE_REF.Caption = "DataColumn1"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewNFEventosRecusaRow() As NFEventosRecusaRow
            Return CType(Me.NewRow,NFEventosRecusaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New NFEventosRecusaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(NFEventosRecusaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.NFEventosRecusaRowChangedEvent) Is Nothing) Then
                RaiseEvent NFEventosRecusaRowChanged(Me, New NFEventosRecusaRowChangeEvent(CType(e.Row,NFEventosRecusaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.NFEventosRecusaRowChangingEvent) Is Nothing) Then
                RaiseEvent NFEventosRecusaRowChanging(Me, New NFEventosRecusaRowChangeEvent(CType(e.Row,NFEventosRecusaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.NFEventosRecusaRowDeletedEvent) Is Nothing) Then
                RaiseEvent NFEventosRecusaRowDeleted(Me, New NFEventosRecusaRowChangeEvent(CType(e.Row,NFEventosRecusaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.NFEventosRecusaRowDeletingEvent) Is Nothing) Then
                RaiseEvent NFEventosRecusaRowDeleting(Me, New NFEventosRecusaRowChangeEvent(CType(e.Row,NFEventosRecusaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveNFEventosRecusaRow(ByVal row As NFEventosRecusaRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class

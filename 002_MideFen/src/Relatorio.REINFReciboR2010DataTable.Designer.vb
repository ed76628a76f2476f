Option Strict Off
Option Explicit On

Partial Public Class Relatorio
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class _REINFRecibo_R2010DataTable
        Inherits Global.System.Data.TypedTableBase(Of _REINFRecibo_R2010Row)
        
        Private columncnpjPrestador As Global.System.Data.DataColumn
        
        Private columnvlrTotalBaseRet As Global.System.Data.DataColumn
        
        Private columnCRTom As Global.System.Data.DataColumn
        
        Private columnVlrCRTom As Global.System.Data.DataColumn
        
        Private columnVlrCRTomSusp As Global.System.Data.DataColumn
        
        Private columnrazaoSocial As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "REINFRecibo-R2010"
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
        Public ReadOnly Property cnpjPrestadorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncnpjPrestador
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property vlrTotalBaseRetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvlrTotalBaseRet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CRTomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCRTom
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VlrCRTomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVlrCRTom
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VlrCRTomSuspColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVlrCRTomSusp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property razaoSocialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrazaoSocial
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As _REINFRecibo_R2010Row
            Get
                Return CType(Me.Rows(index),_REINFRecibo_R2010Row)
            End Get
        End Property
        
        Public Event _REINFRecibo_R2010RowChanging As _REINFRecibo_R2010RowChangeEventHandler
        
        Public Event _REINFRecibo_R2010RowChanged As _REINFRecibo_R2010RowChangeEventHandler
        
        Public Event _REINFRecibo_R2010RowDeleting As _REINFRecibo_R2010RowChangeEventHandler
        
        Public Event _REINFRecibo_R2010RowDeleted As _REINFRecibo_R2010RowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Add_REINFRecibo_R2010Row(ByVal row As _REINFRecibo_R2010Row)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Add_REINFRecibo_R2010Row(ByVal cnpjPrestador As String, ByVal vlrTotalBaseRet As Decimal, ByVal CRTom As String, ByVal VlrCRTom As Decimal, ByVal VlrCRTomSusp As Decimal, ByVal razaoSocial As String) As _REINFRecibo_R2010Row
            Dim row As _REINFRecibo_R2010Row = CType(Me.NewRow,_REINFRecibo_R2010Row)
            Dim columnValuesArray() As Object = New Object() {cnpjPrestador, vlrTotalBaseRet, CRTom, VlrCRTom, VlrCRTomSusp, razaoSocial}
            row.ItemArray = columnValuesArray
            Me.Rows.Add(row)
            Return row
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As _REINFRecibo_R2010DataTable = CType(MyBase.Clone,_REINFRecibo_R2010DataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New _REINFRecibo_R2010DataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columncnpjPrestador = MyBase.Columns("cnpjPrestador")
            Me.columnvlrTotalBaseRet = MyBase.Columns("vlrTotalBaseRet")
            Me.columnCRTom = MyBase.Columns("CRTom")
            Me.columnVlrCRTom = MyBase.Columns("VlrCRTom")
            Me.columnVlrCRTomSusp = MyBase.Columns("VlrCRTomSusp")
            Me.columnrazaoSocial = MyBase.Columns("razaoSocial")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columncnpjPrestador = New Global.System.Data.DataColumn("cnpjPrestador", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncnpjPrestador)
            Me.columnvlrTotalBaseRet = New Global.System.Data.DataColumn("vlrTotalBaseRet", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvlrTotalBaseRet)
            Me.columnCRTom = New Global.System.Data.DataColumn("CRTom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCRTom)
            Me.columnVlrCRTom = New Global.System.Data.DataColumn("VlrCRTom", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVlrCRTom)
            Me.columnVlrCRTomSusp = New Global.System.Data.DataColumn("VlrCRTomSusp", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVlrCRTomSusp)
            Me.columnrazaoSocial = New Global.System.Data.DataColumn("razaoSocial", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrazaoSocial)
            Me.ExtendedProperties.Add("Generator_TableVarName", "_tableREINFRecibo_R2010")
            Me.ExtendedProperties.Add("Generator_UserTableName", "REINFRecibo-R2010")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function New_REINFRecibo_R2010Row() As _REINFRecibo_R2010Row
            Return CType(Me.NewRow,_REINFRecibo_R2010Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _REINFRecibo_R2010Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_REINFRecibo_R2010Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me._REINFRecibo_R2010RowChangedEvent) Is Nothing) Then
                RaiseEvent _REINFRecibo_R2010RowChanged(Me, New _REINFRecibo_R2010RowChangeEvent(CType(e.Row,_REINFRecibo_R2010Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me._REINFRecibo_R2010RowChangingEvent) Is Nothing) Then
                RaiseEvent _REINFRecibo_R2010RowChanging(Me, New _REINFRecibo_R2010RowChangeEvent(CType(e.Row,_REINFRecibo_R2010Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me._REINFRecibo_R2010RowDeletedEvent) Is Nothing) Then
                RaiseEvent _REINFRecibo_R2010RowDeleted(Me, New _REINFRecibo_R2010RowChangeEvent(CType(e.Row,_REINFRecibo_R2010Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me._REINFRecibo_R2010RowDeletingEvent) Is Nothing) Then
                RaiseEvent _REINFRecibo_R2010RowDeleting(Me, New _REINFRecibo_R2010RowChangeEvent(CType(e.Row,_REINFRecibo_R2010Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Remove_REINFRecibo_R2010Row(ByVal row As _REINFRecibo_R2010Row)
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
            attribute2.FixedValue = "_REINFRecibo_R2010DataTable"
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
    Partial Public Class NotasVendaRJDataTable
        Inherits Global.System.Data.TypedTableBase(Of NotasVendaRJRow)
        
        Private columnNumero As Global.System.Data.DataColumn
        
        Private columnSerie As Global.System.Data.DataColumn
        
        Private columnDataEmissao As Global.System.Data.DataColumn
        
        Private columnCNPJ As Global.System.Data.DataColumn
        
        Private columnRazaoSocial As Global.System.Data.DataColumn
        
        Private columnProduto As Global.System.Data.DataColumn
        
        Private columnDescricao As Global.System.Data.DataColumn
        
        Private columnCFOP As Global.System.Data.DataColumn
        
        Private columnValorItem As Global.System.Data.DataColumn
        
        Private columnValorContabil As Global.System.Data.DataColumn
        
        Private columnValorFrete As Global.System.Data.DataColumn
        
        Private columnValorItem_Frete As Global.System.Data.DataColumn
        
        Private columnValorContabil_Frete As Global.System.Data.DataColumn
        
        Private columnTotalFrete As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "NotasVendaRJ"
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
        Public ReadOnly Property SerieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSerie
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataEmissaoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataEmissao
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CNPJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNPJ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RazaoSocialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRazaoSocial
            End Get
        End Property
        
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
        Public ReadOnly Property CFOPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCFOP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorItemColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorItem
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorContabilColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorContabil
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorFreteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorFrete
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorItem_FreteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorItem_Frete
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValorContabil_FreteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValorContabil_Frete
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalFreteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalFrete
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As NotasVendaRJRow
            Get
                Return CType(Me.Rows(index),NotasVendaRJRow)
            End Get
        End Property
        
        Public Event NotasVendaRJRowChanging As NotasVendaRJRowChangeEventHandler
        
        Public Event NotasVendaRJRowChanged As NotasVendaRJRowChangeEventHandler
        
        Public Event NotasVendaRJRowDeleting As NotasVendaRJRowChangeEventHandler
        
        Public Event NotasVendaRJRowDeleted As NotasVendaRJRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddNotasVendaRJRow(ByVal row As NotasVendaRJRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddNotasVendaRJRow(ByVal Numero As String, ByVal Serie As String, ByVal DataEmissao As String, ByVal CNPJ As String, ByVal RazaoSocial As String, ByVal Produto As String, ByVal Descricao As String, ByVal CFOP As String, ByVal ValorItem As Decimal, ByVal ValorContabil As Decimal, ByVal ValorFrete As Decimal, ByVal ValorItem_Frete As Decimal, ByVal ValorContabil_Frete As Decimal, ByVal TotalFrete As Decimal) As NotasVendaRJRow
            Dim rowNotasVendaRJRow As NotasVendaRJRow = CType(Me.NewRow,NotasVendaRJRow)
            Dim columnValuesArray() As Object = New Object() {Numero, Serie, DataEmissao, CNPJ, RazaoSocial, Produto, Descricao, CFOP, ValorItem, ValorContabil, ValorFrete, ValorItem_Frete, ValorContabil_Frete, TotalFrete}
            rowNotasVendaRJRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowNotasVendaRJRow)
            Return rowNotasVendaRJRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As NotasVendaRJDataTable = CType(MyBase.Clone,NotasVendaRJDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New NotasVendaRJDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNumero = MyBase.Columns("Numero")
            Me.columnSerie = MyBase.Columns("Serie")
            Me.columnDataEmissao = MyBase.Columns("DataEmissao")
            Me.columnCNPJ = MyBase.Columns("CNPJ")
            Me.columnRazaoSocial = MyBase.Columns("RazaoSocial")
            Me.columnProduto = MyBase.Columns("Produto")
            Me.columnDescricao = MyBase.Columns("Descricao")
            Me.columnCFOP = MyBase.Columns("CFOP")
            Me.columnValorItem = MyBase.Columns("ValorItem")
            Me.columnValorContabil = MyBase.Columns("ValorContabil")
            Me.columnValorFrete = MyBase.Columns("ValorFrete")
            Me.columnValorItem_Frete = MyBase.Columns("ValorItem_Frete")
            Me.columnValorContabil_Frete = MyBase.Columns("ValorContabil_Frete")
            Me.columnTotalFrete = MyBase.Columns("TotalFrete")
        End Sub
        
    End Class
    
End Class

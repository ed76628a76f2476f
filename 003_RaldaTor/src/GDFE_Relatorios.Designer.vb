Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("GDFE_Relatorios"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Private tableGDFE_relatorio As GDFE_relatorioDataTable
    
    Private tableGDFE_RelNF As GDFE_RelNFDataTable
    
    Private tableGDFE_RelNFe As GDFE_RelNFeDataTable
    
    Private tableGDFE_LMC As GDFE_LMCDataTable
    
    Private tableGDFE_ItensVendidos As GDFE_ItensVendidosDataTable
    
    Private tableGDFE_OperacoesNaoFiscais As GDFE_OperacoesNaoFiscaisDataTable
    
    Private tableGDFE_OperacoesNaoFiscaisSUB As GDFE_OperacoesNaoFiscaisSUBDataTable
    
    Private tableGDFE_RelArqAuditoriaECF As GDFE_RelArqAuditoriaECFDataTable
    
    Private tableGDFE_CuponsComCPF As GDFE_CuponsComCPFDataTable
    
    Private tableGDFE_RelECFcomProtocolo As GDFE_RelECFcomProtocoloDataTable
    
    Private tableGDFE_RelQuebraSeqSAT As GDFE_RelQuebraSeqSATDataTable
    
    Private tableGDFE_CadastroEmitente As GDFE_CadastroEmitenteDataTable
    
    Private tableGDFE_RelExpurgoXMLECF As GDFE_RelExpurgoXMLECFDataTable
    
    Private tableGDFE_CupomSAT As GDFE_CupomSATDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("GDFE_relatorio")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_relatorioDataTable(ds.Tables("GDFE_relatorio")))
            End If
            If (Not (ds.Tables("GDFE_RelNF")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_RelNFDataTable(ds.Tables("GDFE_RelNF")))
            End If
            If (Not (ds.Tables("GDFE_RelNFe")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_RelNFeDataTable(ds.Tables("GDFE_RelNFe")))
            End If
            If (Not (ds.Tables("GDFE_LMC")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_LMCDataTable(ds.Tables("GDFE_LMC")))
            End If
            If (Not (ds.Tables("GDFE_ItensVendidos")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_ItensVendidosDataTable(ds.Tables("GDFE_ItensVendidos")))
            End If
            If (Not (ds.Tables("GDFE_OperacoesNaoFiscais")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_OperacoesNaoFiscaisDataTable(ds.Tables("GDFE_OperacoesNaoFiscais")))
            End If
            If (Not (ds.Tables("GDFE_OperacoesNaoFiscaisSUB")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_OperacoesNaoFiscaisSUBDataTable(ds.Tables("GDFE_OperacoesNaoFiscaisSUB")))
            End If
            If (Not (ds.Tables("GDFE_RelArqAuditoriaECF")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_RelArqAuditoriaECFDataTable(ds.Tables("GDFE_RelArqAuditoriaECF")))
            End If
            If (Not (ds.Tables("GDFE_CuponsComCPF")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_CuponsComCPFDataTable(ds.Tables("GDFE_CuponsComCPF")))
            End If
            If (Not (ds.Tables("GDFE_RelECFcomProtocolo")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_RelECFcomProtocoloDataTable(ds.Tables("GDFE_RelECFcomProtocolo")))
            End If
            If (Not (ds.Tables("GDFE_RelQuebraSeqSAT")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_RelQuebraSeqSATDataTable(ds.Tables("GDFE_RelQuebraSeqSAT")))
            End If
            If (Not (ds.Tables("GDFE_CadastroEmitente")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_CadastroEmitenteDataTable(ds.Tables("GDFE_CadastroEmitente")))
            End If
            If (Not (ds.Tables("GDFE_RelExpurgoXMLECF")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_RelExpurgoXMLECFDataTable(ds.Tables("GDFE_RelExpurgoXMLECF")))
            End If
            If (Not (ds.Tables("GDFE_CupomSAT")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_CupomSATDataTable(ds.Tables("GDFE_CupomSAT")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GDFE_relatorio() As GDFE_relatorioDataTable
        Get
            Return Me.tableGDFE_relatorio
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GDFE_RelNF() As GDFE_RelNFDataTable
        Get
            Return Me.tableGDFE_RelNF
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GDFE_RelNFe() As GDFE_RelNFeDataTable
        Get
            Return Me.tableGDFE_RelNFe
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GDFE_LMC() As GDFE_LMCDataTable
        Get
            Return Me.tableGDFE_LMC
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GDFE_ItensVendidos() As GDFE_ItensVendidosDataTable
        Get
            Return Me.tableGDFE_ItensVendidos
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GDFE_OperacoesNaoFiscais() As GDFE_OperacoesNaoFiscaisDataTable
        Get
            Return Me.tableGDFE_OperacoesNaoFiscais
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GDFE_OperacoesNaoFiscaisSUB() As GDFE_OperacoesNaoFiscaisSUBDataTable
        Get
            Return Me.tableGDFE_OperacoesNaoFiscaisSUB
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GDFE_RelArqAuditoriaECF() As GDFE_RelArqAuditoriaECFDataTable
        Get
            Return Me.tableGDFE_RelArqAuditoriaECF
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GDFE_CuponsComCPF() As GDFE_CuponsComCPFDataTable
        Get
            Return Me.tableGDFE_CuponsComCPF
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GDFE_RelECFcomProtocolo() As GDFE_RelECFcomProtocoloDataTable
        Get
            Return Me.tableGDFE_RelECFcomProtocolo
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GDFE_RelQuebraSeqSAT() As GDFE_RelQuebraSeqSATDataTable
        Get
            Return Me.tableGDFE_RelQuebraSeqSAT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GDFE_CadastroEmitente() As GDFE_CadastroEmitenteDataTable
        Get
            Return Me.tableGDFE_CadastroEmitente
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GDFE_RelExpurgoXMLECF() As GDFE_RelExpurgoXMLECFDataTable
        Get
            Return Me.tableGDFE_RelExpurgoXMLECF
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GDFE_CupomSAT() As GDFE_CupomSATDataTable
        Get
            Return Me.tableGDFE_CupomSAT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As GDFE_Relatorios = CType(MyBase.Clone,GDFE_Relatorios)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("GDFE_relatorio")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_relatorioDataTable(ds.Tables("GDFE_relatorio")))
            End If
            If (Not (ds.Tables("GDFE_RelNF")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_RelNFDataTable(ds.Tables("GDFE_RelNF")))
            End If
            If (Not (ds.Tables("GDFE_RelNFe")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_RelNFeDataTable(ds.Tables("GDFE_RelNFe")))
            End If
            If (Not (ds.Tables("GDFE_LMC")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_LMCDataTable(ds.Tables("GDFE_LMC")))
            End If
            If (Not (ds.Tables("GDFE_ItensVendidos")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_ItensVendidosDataTable(ds.Tables("GDFE_ItensVendidos")))
            End If
            If (Not (ds.Tables("GDFE_OperacoesNaoFiscais")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_OperacoesNaoFiscaisDataTable(ds.Tables("GDFE_OperacoesNaoFiscais")))
            End If
            If (Not (ds.Tables("GDFE_OperacoesNaoFiscaisSUB")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_OperacoesNaoFiscaisSUBDataTable(ds.Tables("GDFE_OperacoesNaoFiscaisSUB")))
            End If
            If (Not (ds.Tables("GDFE_RelArqAuditoriaECF")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_RelArqAuditoriaECFDataTable(ds.Tables("GDFE_RelArqAuditoriaECF")))
            End If
            If (Not (ds.Tables("GDFE_CuponsComCPF")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_CuponsComCPFDataTable(ds.Tables("GDFE_CuponsComCPF")))
            End If
            If (Not (ds.Tables("GDFE_RelECFcomProtocolo")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_RelECFcomProtocoloDataTable(ds.Tables("GDFE_RelECFcomProtocolo")))
            End If
            If (Not (ds.Tables("GDFE_RelQuebraSeqSAT")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_RelQuebraSeqSATDataTable(ds.Tables("GDFE_RelQuebraSeqSAT")))
            End If
            If (Not (ds.Tables("GDFE_CadastroEmitente")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_CadastroEmitenteDataTable(ds.Tables("GDFE_CadastroEmitente")))
            End If
            If (Not (ds.Tables("GDFE_RelExpurgoXMLECF")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_RelExpurgoXMLECFDataTable(ds.Tables("GDFE_RelExpurgoXMLECF")))
            End If
            If (Not (ds.Tables("GDFE_CupomSAT")) Is Nothing) Then
                MyBase.Tables.Add(New GDFE_CupomSATDataTable(ds.Tables("GDFE_CupomSAT")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableGDFE_relatorio = CType(MyBase.Tables("GDFE_relatorio"),GDFE_relatorioDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGDFE_relatorio) Is Nothing) Then
                Me.tableGDFE_relatorio.InitVars
            End If
        End If
        Me.tableGDFE_RelNF = CType(MyBase.Tables("GDFE_RelNF"),GDFE_RelNFDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGDFE_RelNF) Is Nothing) Then
                Me.tableGDFE_RelNF.InitVars
            End If
        End If
        Me.tableGDFE_RelNFe = CType(MyBase.Tables("GDFE_RelNFe"),GDFE_RelNFeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGDFE_RelNFe) Is Nothing) Then
                Me.tableGDFE_RelNFe.InitVars
            End If
        End If
        Me.tableGDFE_LMC = CType(MyBase.Tables("GDFE_LMC"),GDFE_LMCDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGDFE_LMC) Is Nothing) Then
                Me.tableGDFE_LMC.InitVars
            End If
        End If
        Me.tableGDFE_ItensVendidos = CType(MyBase.Tables("GDFE_ItensVendidos"),GDFE_ItensVendidosDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGDFE_ItensVendidos) Is Nothing) Then
                Me.tableGDFE_ItensVendidos.InitVars
            End If
        End If
        Me.tableGDFE_OperacoesNaoFiscais = CType(MyBase.Tables("GDFE_OperacoesNaoFiscais"),GDFE_OperacoesNaoFiscaisDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGDFE_OperacoesNaoFiscais) Is Nothing) Then
                Me.tableGDFE_OperacoesNaoFiscais.InitVars
            End If
        End If
        Me.tableGDFE_OperacoesNaoFiscaisSUB = CType(MyBase.Tables("GDFE_OperacoesNaoFiscaisSUB"),GDFE_OperacoesNaoFiscaisSUBDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGDFE_OperacoesNaoFiscaisSUB) Is Nothing) Then
                Me.tableGDFE_OperacoesNaoFiscaisSUB.InitVars
            End If
        End If
        Me.tableGDFE_RelArqAuditoriaECF = CType(MyBase.Tables("GDFE_RelArqAuditoriaECF"),GDFE_RelArqAuditoriaECFDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGDFE_RelArqAuditoriaECF) Is Nothing) Then
                Me.tableGDFE_RelArqAuditoriaECF.InitVars
            End If
        End If
        Me.tableGDFE_CuponsComCPF = CType(MyBase.Tables("GDFE_CuponsComCPF"),GDFE_CuponsComCPFDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGDFE_CuponsComCPF) Is Nothing) Then
                Me.tableGDFE_CuponsComCPF.InitVars
            End If
        End If
        Me.tableGDFE_RelECFcomProtocolo = CType(MyBase.Tables("GDFE_RelECFcomProtocolo"),GDFE_RelECFcomProtocoloDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGDFE_RelECFcomProtocolo) Is Nothing) Then
                Me.tableGDFE_RelECFcomProtocolo.InitVars
            End If
        End If
        Me.tableGDFE_RelQuebraSeqSAT = CType(MyBase.Tables("GDFE_RelQuebraSeqSAT"),GDFE_RelQuebraSeqSATDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGDFE_RelQuebraSeqSAT) Is Nothing) Then
                Me.tableGDFE_RelQuebraSeqSAT.InitVars
            End If
        End If
        Me.tableGDFE_CadastroEmitente = CType(MyBase.Tables("GDFE_CadastroEmitente"),GDFE_CadastroEmitenteDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGDFE_CadastroEmitente) Is Nothing) Then
                Me.tableGDFE_CadastroEmitente.InitVars
            End If
        End If
        Me.tableGDFE_RelExpurgoXMLECF = CType(MyBase.Tables("GDFE_RelExpurgoXMLECF"),GDFE_RelExpurgoXMLECFDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGDFE_RelExpurgoXMLECF) Is Nothing) Then
                Me.tableGDFE_RelExpurgoXMLECF.InitVars
            End If
        End If
        Me.tableGDFE_CupomSAT = CType(MyBase.Tables("GDFE_CupomSAT"),GDFE_CupomSATDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGDFE_CupomSAT) Is Nothing) Then
                Me.tableGDFE_CupomSAT.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "GDFE_Relatorios"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/Relatorio.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableGDFE_relatorio = New GDFE_relatorioDataTable()
        MyBase.Tables.Add(Me.tableGDFE_relatorio)
        Me.tableGDFE_RelNF = New GDFE_RelNFDataTable()
        MyBase.Tables.Add(Me.tableGDFE_RelNF)
        Me.tableGDFE_RelNFe = New GDFE_RelNFeDataTable()
        MyBase.Tables.Add(Me.tableGDFE_RelNFe)
        Me.tableGDFE_LMC = New GDFE_LMCDataTable()
        MyBase.Tables.Add(Me.tableGDFE_LMC)
        Me.tableGDFE_ItensVendidos = New GDFE_ItensVendidosDataTable()
        MyBase.Tables.Add(Me.tableGDFE_ItensVendidos)
        Me.tableGDFE_OperacoesNaoFiscais = New GDFE_OperacoesNaoFiscaisDataTable()
        MyBase.Tables.Add(Me.tableGDFE_OperacoesNaoFiscais)
        Me.tableGDFE_OperacoesNaoFiscaisSUB = New GDFE_OperacoesNaoFiscaisSUBDataTable()
        MyBase.Tables.Add(Me.tableGDFE_OperacoesNaoFiscaisSUB)
        Me.tableGDFE_RelArqAuditoriaECF = New GDFE_RelArqAuditoriaECFDataTable()
        MyBase.Tables.Add(Me.tableGDFE_RelArqAuditoriaECF)
        Me.tableGDFE_CuponsComCPF = New GDFE_CuponsComCPFDataTable()
        MyBase.Tables.Add(Me.tableGDFE_CuponsComCPF)
        Me.tableGDFE_RelECFcomProtocolo = New GDFE_RelECFcomProtocoloDataTable()
        MyBase.Tables.Add(Me.tableGDFE_RelECFcomProtocolo)
        Me.tableGDFE_RelQuebraSeqSAT = New GDFE_RelQuebraSeqSATDataTable()
        MyBase.Tables.Add(Me.tableGDFE_RelQuebraSeqSAT)
        Me.tableGDFE_CadastroEmitente = New GDFE_CadastroEmitenteDataTable()
        MyBase.Tables.Add(Me.tableGDFE_CadastroEmitente)
        Me.tableGDFE_RelExpurgoXMLECF = New GDFE_RelExpurgoXMLECFDataTable()
        MyBase.Tables.Add(Me.tableGDFE_RelExpurgoXMLECF)
        Me.tableGDFE_CupomSAT = New GDFE_CupomSATDataTable()
        MyBase.Tables.Add(Me.tableGDFE_CupomSAT)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGDFE_relatorio() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGDFE_RelNF() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGDFE_RelNFe() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGDFE_LMC() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGDFE_ItensVendidos() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGDFE_OperacoesNaoFiscais() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGDFE_OperacoesNaoFiscaisSUB() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGDFE_RelArqAuditoriaECF() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGDFE_CuponsComCPF() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGDFE_RelECFcomProtocolo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGDFE_RelQuebraSeqSAT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGDFE_CadastroEmitente() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGDFE_RelExpurgoXMLECF() As Boolean
        Return false
    End Function
    
End Class

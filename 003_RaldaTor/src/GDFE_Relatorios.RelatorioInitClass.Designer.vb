Option Strict Off
Option Explicit On

Partial Public Class GDFE_Relatorios
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GDFE_relatorioDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_relatorioRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnestacao = MyBase.Columns("estacao")
            Me.columnIdentificacao = MyBase.Columns("Identificacao")
            Me.columnNome = MyBase.Columns("Nome")
            Me.columnd1 = MyBase.Columns("d1")
            Me.columnd2 = MyBase.Columns("d2")
            Me.columnd3 = MyBase.Columns("d3")
            Me.columnd4 = MyBase.Columns("d4")
            Me.columnd5 = MyBase.Columns("d5")
            Me.columnd6 = MyBase.Columns("d6")
            Me.columnd7 = MyBase.Columns("d7")
            Me.columnd8 = MyBase.Columns("d8")
            Me.columnd9 = MyBase.Columns("d9")
            Me.columnd10 = MyBase.Columns("d10")
            Me.columnd11 = MyBase.Columns("d11")
            Me.columnd12 = MyBase.Columns("d12")
            Me.columnd13 = MyBase.Columns("d13")
            Me.columnd14 = MyBase.Columns("d14")
            Me.columnd15 = MyBase.Columns("d15")
            Me.columnd16 = MyBase.Columns("d16")
            Me.columnd17 = MyBase.Columns("d17")
            Me.columnd18 = MyBase.Columns("d18")
            Me.columnd19 = MyBase.Columns("d19")
            Me.columnd20 = MyBase.Columns("d20")
            Me.columnd21 = MyBase.Columns("d21")
            Me.columnd22 = MyBase.Columns("d22")
            Me.columnd23 = MyBase.Columns("d23")
            Me.columnd24 = MyBase.Columns("d24")
            Me.columnd25 = MyBase.Columns("d25")
            Me.columnd26 = MyBase.Columns("d26")
            Me.columnd27 = MyBase.Columns("d27")
            Me.columnd28 = MyBase.Columns("d28")
            Me.columnd29 = MyBase.Columns("d29")
            Me.columnd30 = MyBase.Columns("d30")
            Me.columnd31 = MyBase.Columns("d31")
            Me.columndata = MyBase.Columns("data")
            Me.columnNroFabricacao = MyBase.Columns("NroFabricacao")
            Me.columnobs = MyBase.Columns("obs")
            Me.columncodigoacesso = MyBase.Columns("codigoacesso")
            Me.columnemail = MyBase.Columns("email")
            Me.columnfone = MyBase.Columns("fone")
            Me.columncontato = MyBase.Columns("contato")
            Me.columnECF = MyBase.Columns("ECF")
            Me.columnNFVC = MyBase.Columns("NFVC")
            Me.columnContaDebito = MyBase.Columns("ContaDebito")
            Me.columnContaCredito = MyBase.Columns("ContaCredito")
            Me.columnPastaRFDCli = MyBase.Columns("PastaRFDCli")
            Me.columnNotificacao = MyBase.Columns("Notificacao")
            Me.columnStatus = MyBase.Columns("Status")
            Me.columnmodelo = MyBase.Columns("modelo")
            Me.columnDataMovimento = MyBase.Columns("DataMovimento")
            Me.columnDataMovimentoAte = MyBase.Columns("DataMovimentoAte")
            Me.columnSeqRecepcao = MyBase.Columns("SeqRecepcao")
            Me.columnDataHoraRecepcao = MyBase.Columns("DataHoraRecepcao")
            Me.columnMicrocomputador = MyBase.Columns("Microcomputador")
            Me.columnNomeArquivo = MyBase.Columns("NomeArquivo")
            Me.columnQtdeRegistros = MyBase.Columns("QtdeRegistros")
            Me.columnDataHoraGeracao = MyBase.Columns("DataHoraGeracao")
            Me.columnCaminhoGeracao = MyBase.Columns("CaminhoGeracao")
            Me.columnUsuarioGeração = MyBase.Columns("UsuarioGeração")
            Me.columnobs1 = MyBase.Columns("obs1")
            Me.columnobs2 = MyBase.Columns("obs2")
            Me.columnvalor = MyBase.Columns("valor")
            Me.columnvalor2 = MyBase.Columns("valor2")
            Me.columnvalor3 = MyBase.Columns("valor3")
            Me.columnvalor4 = MyBase.Columns("valor4")
            Me.columnvaluni = MyBase.Columns("valuni")
            Me.columnqtde = MyBase.Columns("qtde")
            Me.columnqtde2 = MyBase.Columns("qtde2")
            Me.columnGTInicial = MyBase.Columns("GTInicial")
            Me.columnGTFinal = MyBase.Columns("GTFinal")
            Me.columnInicial = MyBase.Columns("Inicial")
            Me.columnFinal = MyBase.Columns("Final")
            Me.columnvalor5 = MyBase.Columns("valor5")
            Me.columnvalor6 = MyBase.Columns("valor6")
            Me.columnvalor7 = MyBase.Columns("valor7")
            Me.columnvalor8 = MyBase.Columns("valor8")
            Me.columnvalor9 = MyBase.Columns("valor9")
            Me.columnvalor10 = MyBase.Columns("valor10")
            Me.columnvalor11 = MyBase.Columns("valor11")
            Me.columnComGrandTotal = MyBase.Columns("ComGrandTotal")
            Me.columnCRZ = MyBase.Columns("CRZ")
            Me.columnvalor12 = MyBase.Columns("valor12")
            Me.columnTotalizador = MyBase.Columns("Totalizador")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnestacao = New Global.System.Data.DataColumn("estacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnestacao)
            Me.columnIdentificacao = New Global.System.Data.DataColumn("Identificacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdentificacao)
            Me.columnNome = New Global.System.Data.DataColumn("Nome", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNome)
            Me.columnd1 = New Global.System.Data.DataColumn("d1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd1)
            Me.columnd2 = New Global.System.Data.DataColumn("d2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd2)
            Me.columnd3 = New Global.System.Data.DataColumn("d3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd3)
            Me.columnd4 = New Global.System.Data.DataColumn("d4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd4)
            Me.columnd5 = New Global.System.Data.DataColumn("d5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd5)
            Me.columnd6 = New Global.System.Data.DataColumn("d6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd6)
            Me.columnd7 = New Global.System.Data.DataColumn("d7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd7)
            Me.columnd8 = New Global.System.Data.DataColumn("d8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd8)
            Me.columnd9 = New Global.System.Data.DataColumn("d9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd9)
            Me.columnd10 = New Global.System.Data.DataColumn("d10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd10)
            Me.columnd11 = New Global.System.Data.DataColumn("d11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd11)
            Me.columnd12 = New Global.System.Data.DataColumn("d12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd12)
            Me.columnd13 = New Global.System.Data.DataColumn("d13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd13)
            Me.columnd14 = New Global.System.Data.DataColumn("d14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd14)
            Me.columnd15 = New Global.System.Data.DataColumn("d15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd15)
            Me.columnd16 = New Global.System.Data.DataColumn("d16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd16)
            Me.columnd17 = New Global.System.Data.DataColumn("d17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd17)
            Me.columnd18 = New Global.System.Data.DataColumn("d18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd18)
            Me.columnd19 = New Global.System.Data.DataColumn("d19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd19)
            Me.columnd20 = New Global.System.Data.DataColumn("d20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd20)
            Me.columnd21 = New Global.System.Data.DataColumn("d21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd21)
            Me.columnd22 = New Global.System.Data.DataColumn("d22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd22)
            Me.columnd23 = New Global.System.Data.DataColumn("d23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd23)
            Me.columnd24 = New Global.System.Data.DataColumn("d24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd24)
            Me.columnd25 = New Global.System.Data.DataColumn("d25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd25)
            Me.columnd26 = New Global.System.Data.DataColumn("d26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd26)
            Me.columnd27 = New Global.System.Data.DataColumn("d27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd27)
            Me.columnd28 = New Global.System.Data.DataColumn("d28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd28)
            Me.columnd29 = New Global.System.Data.DataColumn("d29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd29)
            Me.columnd30 = New Global.System.Data.DataColumn("d30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd30)
            Me.columnd31 = New Global.System.Data.DataColumn("d31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnd31)
            Me.columndata = New Global.System.Data.DataColumn("data", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata)
            Me.columnNroFabricacao = New Global.System.Data.DataColumn("NroFabricacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNroFabricacao)
            Me.columnobs = New Global.System.Data.DataColumn("obs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobs)
            Me.columncodigoacesso = New Global.System.Data.DataColumn("codigoacesso", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncodigoacesso)
            Me.columnemail = New Global.System.Data.DataColumn("email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail)
            Me.columnfone = New Global.System.Data.DataColumn("fone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfone)
            Me.columncontato = New Global.System.Data.DataColumn("contato", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncontato)
            Me.columnECF = New Global.System.Data.DataColumn("ECF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnECF)
            Me.columnNFVC = New Global.System.Data.DataColumn("NFVC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNFVC)
            Me.columnContaDebito = New Global.System.Data.DataColumn("ContaDebito", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContaDebito)
            Me.columnContaCredito = New Global.System.Data.DataColumn("ContaCredito", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContaCredito)
            Me.columnPastaRFDCli = New Global.System.Data.DataColumn("PastaRFDCli", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPastaRFDCli)
            Me.columnNotificacao = New Global.System.Data.DataColumn("Notificacao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNotificacao)
            Me.columnStatus = New Global.System.Data.DataColumn("Status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus)
            Me.columnmodelo = New Global.System.Data.DataColumn("modelo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmodelo)
            Me.columnDataMovimento = New Global.System.Data.DataColumn("DataMovimento", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataMovimento)
            Me.columnDataMovimentoAte = New Global.System.Data.DataColumn("DataMovimentoAte", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataMovimentoAte)
            Me.columnSeqRecepcao = New Global.System.Data.DataColumn("SeqRecepcao", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeqRecepcao)
            Me.columnDataHoraRecepcao = New Global.System.Data.DataColumn("DataHoraRecepcao", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataHoraRecepcao)
            Me.columnMicrocomputador = New Global.System.Data.DataColumn("Microcomputador", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMicrocomputador)
            Me.columnNomeArquivo = New Global.System.Data.DataColumn("NomeArquivo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomeArquivo)
            Me.columnQtdeRegistros = New Global.System.Data.DataColumn("QtdeRegistros", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQtdeRegistros)
            Me.columnDataHoraGeracao = New Global.System.Data.DataColumn("DataHoraGeracao", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataHoraGeracao)
            Me.columnCaminhoGeracao = New Global.System.Data.DataColumn("CaminhoGeracao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCaminhoGeracao)
            Me.columnUsuarioGeração = New Global.System.Data.DataColumn("UsuarioGeração", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUsuarioGeração)
            Me.columnobs1 = New Global.System.Data.DataColumn("obs1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobs1)
            Me.columnobs2 = New Global.System.Data.DataColumn("obs2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobs2)
            Me.columnvalor = New Global.System.Data.DataColumn("valor", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor)
            Me.columnvalor2 = New Global.System.Data.DataColumn("valor2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor2)
            Me.columnvalor3 = New Global.System.Data.DataColumn("valor3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor3)
            Me.columnvalor4 = New Global.System.Data.DataColumn("valor4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor4)
            Me.columnvaluni = New Global.System.Data.DataColumn("valuni", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvaluni)
            Me.columnqtde = New Global.System.Data.DataColumn("qtde", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqtde)
            Me.columnqtde2 = New Global.System.Data.DataColumn("qtde2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqtde2)
            Me.columnGTInicial = New Global.System.Data.DataColumn("GTInicial", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGTInicial)
            Me.columnGTFinal = New Global.System.Data.DataColumn("GTFinal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGTFinal)
            Me.columnInicial = New Global.System.Data.DataColumn("Inicial", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInicial)
            Me.columnFinal = New Global.System.Data.DataColumn("Final", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFinal)
            Me.columnvalor5 = New Global.System.Data.DataColumn("valor5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor5)
            Me.columnvalor6 = New Global.System.Data.DataColumn("valor6", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor6)
            Me.columnvalor7 = New Global.System.Data.DataColumn("valor7", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor7)
            Me.columnvalor8 = New Global.System.Data.DataColumn("valor8", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor8)
            Me.columnvalor9 = New Global.System.Data.DataColumn("valor9", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor9)
            Me.columnvalor10 = New Global.System.Data.DataColumn("valor10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor10)
            Me.columnvalor11 = New Global.System.Data.DataColumn("valor11", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor11)
            Me.columnComGrandTotal = New Global.System.Data.DataColumn("ComGrandTotal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComGrandTotal)
            Me.columnCRZ = New Global.System.Data.DataColumn("CRZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCRZ)
            Me.columnvalor12 = New Global.System.Data.DataColumn("valor12", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor12)
            Me.columnTotalizador = New Global.System.Data.DataColumn("Totalizador", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalizador)
            Me.columnestacao.MaxLength = 30
            Me.columnIdentificacao.MaxLength = 14
            Me.columnNome.MaxLength = 100
            Me.columnNroFabricacao.MaxLength = 20
            Me.columnobs.MaxLength = 50
            Me.columncodigoacesso.MaxLength = 4
            Me.columnemail.MaxLength = 60
            Me.columnfone.MaxLength = 15
            Me.columncontato.MaxLength = 40
            Me.columnECF.MaxLength = 1
            Me.columnNFVC.MaxLength = 1
            Me.columnContaDebito.MaxLength = 12
            Me.columnContaCredito.MaxLength = 12
            Me.columnPastaRFDCli.MaxLength = 80
            Me.columnNotificacao.MaxLength = 1
            Me.columnStatus.MaxLength = 1
            Me.columnmodelo.MaxLength = 5
            Me.columnMicrocomputador.MaxLength = 30
            Me.columnNomeArquivo.MaxLength = 60
            Me.columnCaminhoGeracao.MaxLength = 100
            Me.columnUsuarioGeração.MaxLength = 30
            Me.columnobs1.MaxLength = 150
            Me.columnobs2.MaxLength = 2048
            Me.columnGTInicial.MaxLength = 20
            Me.columnInicial.MaxLength = 15
            Me.columnFinal.MaxLength = 15
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGDFE_relatorioRow() As GDFE_relatorioRow
            Return CType(Me.NewRow,GDFE_relatorioRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GDFE_relatorioRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GDFE_relatorioRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent GDFE_relatorioRowChanged(Me, New GDFE_relatorioRowChangeEvent(CType(e.Row,GDFE_relatorioRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent GDFE_relatorioRowChanging(Me, New GDFE_relatorioRowChangeEvent(CType(e.Row,GDFE_relatorioRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent GDFE_relatorioRowDeleted(Me, New GDFE_relatorioRowChangeEvent(CType(e.Row,GDFE_relatorioRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent GDFE_relatorioRowDeleting(Me, New GDFE_relatorioRowChangeEvent(CType(e.Row,GDFE_relatorioRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGDFE_relatorioRow(ByVal row As GDFE_relatorioRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As GDFE_Relatorios = New GDFE_Relatorios
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "GDFE_relatorioDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Partial Public Class GDFE_RelNFDataTable
        Inherits Global.System.Data.TypedTableBase(Of GDFE_RelNFRow)
        
        Private columnestacao As Global.System.Data.DataColumn
        
        Private columnSerie As Global.System.Data.DataColumn
        
        Private columnNumero As Global.System.Data.DataColumn
        
        Private columnDataEmissao As Global.System.Data.DataColumn
        
        Private columnDataEntradaSaida As Global.System.Data.DataColumn
        
        Private columnTipoEntradaSaida As Global.System.Data.DataColumn
        
        Private columnNaturezaOperacao As Global.System.Data.DataColumn
        
        Private columnCFOP As Global.System.Data.DataColumn
        
        Private columnIESubst As Global.System.Data.DataColumn
        
        Private columnCnpjCpf As Global.System.Data.DataColumn
        
        Private columnRazaoSocial As Global.System.Data.DataColumn
        
        Private columnEndereco As Global.System.Data.DataColumn
        
        Private columnNro As Global.System.Data.DataColumn
        
        Private columnBairro As Global.System.Data.DataColumn
        
        Private columnComplemento As Global.System.Data.DataColumn
        
        Private columnCidade As Global.System.Data.DataColumn
        
        Private columnUF As Global.System.Data.DataColumn
        
        Private columnCEP As Global.System.Data.DataColumn
        
        Private columnIE As Global.System.Data.DataColumn
        
        Private columnBaseICMS As Global.System.Data.DataColumn
        
        Private columnValorICMS As Global.System.Data.DataColumn
        
        Private columnBaseICMSSubs As Global.System.Data.DataColumn
        
        Private columnValorICMSSubs As Global.System.Data.DataColumn
        
        Private columnTotalProduto As Global.System.Data.DataColumn
        
        Private columnValorFrete As Global.System.Data.DataColumn
        
        Private columnValorSeguro As Global.System.Data.DataColumn
        
        Private columnValorOutras As Global.System.Data.DataColumn
        
        Private columnDesconto As Global.System.Data.DataColumn
        
        Private columnTotalIPI As Global.System.Data.DataColumn
        
        Private columnValorTotal As Global.System.Data.DataColumn
        
        Private columnTotalServicos As Global.System.Data.DataColumn
        
        Private columnValorISS As Global.System.Data.DataColumn
        
        Private columnFretePorConta As Global.System.Data.DataColumn
        
        Private columnTransportador As Global.System.Data.DataColumn
        
        Private columnEnderecoTransp As Global.System.Data.DataColumn
        
        Private columnCidadeTransp As Global.System.Data.DataColumn
        
        Private columnUFTransp As Global.System.Data.DataColumn
        
        Private columnCGCTransp As Global.System.Data.DataColumn
        
        Private columnIETransp As Global.System.Data.DataColumn
        
        Private columnPlacaTransp As Global.System.Data.DataColumn
        
        Private columnUFPlaca As Global.System.Data.DataColumn
        
        Private columnQtdeVolume As Global.System.Data.DataColumn
        
        Private columnMarcaVolume As Global.System.Data.DataColumn
        
        Private columnEspecieVolume As Global.System.Data.DataColumn
        
        Private columnNumeroVolume As Global.System.Data.DataColumn
        
        Private columnPesoLiquido As Global.System.Data.DataColumn
        
        Private columnPesoBruto As Global.System.Data.DataColumn
        
        Private columnObsFisco As Global.System.Data.DataColumn
        
        Private columnObsContribuinte As Global.System.Data.DataColumn
        
        Private columnChaveAcessoNFE As Global.System.Data.DataColumn
        
        Private columnSequencial As Global.System.Data.DataColumn
        
        Private columnCodigoProduto As Global.System.Data.DataColumn
        
        Private columnDescricao As Global.System.Data.DataColumn
        
        Private columnCST As Global.System.Data.DataColumn
        
        Private columnCFOPItem As Global.System.Data.DataColumn
        
        Private columnUnidade As Global.System.Data.DataColumn
        
        Private columnQtde As Global.System.Data.DataColumn
        
        Private columnValUni As Global.System.Data.DataColumn
        
        Private columnValTot As Global.System.Data.DataColumn
        
        Private columnBaseCalculoICMSItem As Global.System.Data.DataColumn
        
        Private columnValorICMSItem As Global.System.Data.DataColumn
        
        Private columnValorIPI As Global.System.Data.DataColumn
        
        Private columnICMS As Global.System.Data.DataColumn
        
        Private columnIPI As Global.System.Data.DataColumn
        
        Private columnDataEntrada As Global.System.Data.DataColumn
        
        Private columnDataSaida As Global.System.Data.DataColumn
        
        Private columnChaveAcessoNFEMascara As Global.System.Data.DataColumn
        
        Private columnTipoRegistro As Global.System.Data.DataColumn
        
        Private columnCodigoBarra As Global.System.Data.DataColumn
        
        Private columnNCM As Global.System.Data.DataColumn
        
        Private columnTelefone As Global.System.Data.DataColumn
        
        Private columnFaturas As Global.System.Data.DataColumn
        
        Private columnLogoEmpresa As Global.System.Data.DataColumn
        
        Private columnCodigoBarraFS As Global.System.Data.DataColumn
        
        Private columnChaveAcessoFSMascara As Global.System.Data.DataColumn
        
        Private columninfAdProd As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event GDFE_RelNFRowChanging As GDFE_RelNFRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event GDFE_RelNFRowChanged As GDFE_RelNFRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event GDFE_RelNFRowDeleting As GDFE_RelNFRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
        Public Event GDFE_RelNFRowDeleted As GDFE_RelNFRowChangeEventHandler
        
    End Class
    
End Class

' Builds NF-e XML files for the invoices selected in a grid and writes each one to disk. Each file
' is then either moved to an inbox folder or signed and wrapped in an enviNFe envelope with a
' protNFe block appended. GerarXML first calls SelectDadosCaixaEntrada, which loads the issuer row
' from the central database into the CX fields and fills any blank conversion-rule names. It then
' repoints the shared connection to the invoice database and, for each selected row, loads the
' note through ArquivoNF1 and streams the ide, emit, dest, det, total, transp, cobr, infAdic and
' exporta groups in that order. Whenever any of the three rule names is non-blank, the issuer
' data, CFOP, base modes, PIS/COFINS grouping and certificate handling change.
' TrataZerosNaoSignificativos turns every zero-valued amount into "0".
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Xml


Partial Public Class ArquivoNFE

    ''' <summary>
    ''' Helper for INI reads, tax-code checks, key digits, fatura and DI grid formatting, and
    ''' certificate lookup; one instance serves both methods for the life of this object.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' Shared by both methods and bound to cmd in the constructor. SelectDadosCaixaEntrada points
    ''' it at the central database and GerarXML repoints it at the invoice database. Each time it is
    ''' closed first, because an OleDbConnection rejects a new ConnectionString while open.
    ''' </summary>
    Public DB As New OleDbConnection
    ''' <summary>
    ''' Reused for every query run through the shared connection; its Parameters are cleared before
    ''' each use so the positional "?" markers bind only the current values.
    ''' </summary>
    Dim cmd As New OleDbCommand
    ''' <summary>
    ''' Reader from the last ExecuteReader on cmd; it must be closed before the same connection can
    ''' run another command.
    ''' </summary>
    Dim RS As OleDbDataReader

    Dim SQL As String = ""

    ''' <summary>
    ''' Full path of the last NF-e file opened by GerarXML, stored right after the writer is created
    ''' so the path stays available once the writer is closed and set to Nothing.
    ''' </summary>
    Public NomeArquivoSaidaIntegracaoStatusW As String = ""

    ''' <summary>
    ''' Conversion-rule names. GerarXML passes these fields ByRef into SelectDadosCaixaEntrada,
    ''' which fills each one only if it is blank. If any one is non-blank, GerarXML runs in
    ''' conversion mode for every note.
    ''' </summary>
    Public NomeRegraConversaoICMS As String = ""
    Public NomeRegraConversaoIPI As String = ""
    Public NomeRegraConversaoPISCOFINS As String = ""

    ''' <summary>
    ''' Filled from the issuer row when blank, then forwarded to PopulaDadosGeralNF for each note.
    ''' </summary>
    Public DefaulUsoNFEntrada As String = ""

    ''' <summary>
    ''' Copied onto every ArquivoNF1 built in GerarXML; a non-blank key is also used as the file's
    ''' access key when Macete is off.
    ''' </summary>
    Public CNPJCPFEmitenteIntegracao As String = ""
    Public ChaveAcessoNFEIntegracao As String = ""

    ''' <summary>
    ''' Only has effect in conversion mode: items then take CFOPOriginal, and IPINT groups carry
    ''' vBC, pIPI and vIPI when the item has IPI value.
    ''' </summary>
    Public PreservaCFOPItemOriginal As Boolean = False

    ''' <summary>
    ''' Binding once here means any later change to DB.ConnectionString applies to every command run
    ''' through cmd.
    ''' </summary>
    Public Sub New()
        cmd.Connection = DB
    End Sub

    ''' <summary>
    ''' Issuer (emit) data loaded by SelectDadosCaixaEntrada. In conversion mode GerarXML overwrites
    ''' most of these per note with that note's own issuer, and the overwritten values stay in place
    ''' for the following rows.
    ''' </summary>
    Public CXCnpjf As String
    Public CXNome As String
    Public CXEndereco As String
    Public CXBairro As String
    Public CXNro As String
    Public CXComplemento As String
    Public CXIE As String
    Public CXCodigoServicoISS As String
    Public CXInscricaoMunicipal As String
    Public CXCodigoCidade As String
    Public CXCNAE As String
    Public CXOptanteSimplesNacional As String
    Public CXCidade As String
    Public CXUF As String
    Public CXCEP As String
    Public CXTelefone As String
    Public CXContato As String
    Public CXEmail As String

    ''' <summary>
    ''' DANFE header lines; the INI values are replaced by address-based text once the issuer row
    ''' has been read.
    ''' </summary>
    Public CXEmitenteLinha1 As String
    Public CXEmitenteLinha2 As String
    Public CXEmitenteLinha3 As String

    ''' <summary>
    ''' Decimal places for DANFE quantities (fixed "4") and unit values (INI DanfeDecUnit, falling
    ''' back to "4").
    ''' </summary>
    Public CXDanfeDecQtde As String
    Public CXDanfeDecUnit As String

    ''' <summary>
    ''' Written as dhCont and xJust in contingency emission. GerarXML reloads them from the selected
    ''' grid row unless Status is "1", in which case whatever the caller set here is used.
    ''' </summary>
    Public JustificativaContingencia As String
    Public DataHoraContingencia As String

    ''' <summary>
    ''' Returns "" when BaseCalculoICMSDigitada is blank. Otherwise it scans the combo's DataSource
    ''' for the first entry whose getValue equals the first character of the input and returns that
    ''' entry's getText. It also returns "" when no entry matches or the DataSource is Nothing.
    ''' </summary>
    Function RetornoDescricaoBaseCalculoICMS(ByVal SIT As String, ByVal BaseCalculoICMSDigitada As String) As String
        Dim retorno As String = ""
        If BaseCalculoICMSDigitada.Trim.Length > 0 Then
            Dim Comb As New ComboBox
            Dim Vetor() As String = SIT.Split("-")
            If Comb.DataSource <> Nothing Then
                Dim iI As Integer
                For iI = 0 To Comb.DataSource.Count - 1
                    ' Only the first character takes part: an input of "3 - valor" matches an
                    ' entry whose value is "3".
                    If Comb.DataSource(iI).getValue = BaseCalculoICMSDigitada.ToString.Substring(0, 1) Then
                        retorno = Comb.DataSource(iI).getText
                        Exit For
                    End If
                Next
            End If
        End If
        Return retorno
    End Function

    ''' <summary>
    ''' Loads the issuer from TORROREXCaixaEntrada by its Identificacao. A missing row throws, and
    ''' the connection is always closed afterwards.
    ''' </summary>
    Sub SelectDadosCaixaEntrada(ByVal CaixaEntrada As String, ByVal Ambiente As String, _
                ByVal MySettingsConnectionStringDBCentralizador As String, _
                ByVal MySettingsArquivoINIemUso As String, _
                ByRef NomeRegraConversaoICMS As String, _
                ByRef NomeRegraConversaoIPI As String, _
                ByRef NomeRegraConversaoPISCOFINS As String, _
                ByRef DefaulUsoNFEntrada As String)

        ' Every exception raised inside, including the missing-row one below, is caught and
        ' rethrown with a prefix, so callers see prefixed messages only.
        Try
            Dim ArquivoINIemUso As String = MySettingsArquivoINIemUso
            ' These INI lines are trimmed, but all three are overwritten from the issuer row
            ' further down before the method ends.
            CXEmitenteLinha1 = Funcoes.INIRead(ArquivoINIemUso, "DANFE", "EmitenteLinha1", "").Trim()
            CXEmitenteLinha2 = Funcoes.INIRead(ArquivoINIemUso, "DANFE", "EmitenteLinha2", "").Trim()
            CXEmitenteLinha3 = Funcoes.INIRead(ArquivoINIemUso, "DANFE", "EmitenteLinha3", "").Trim()

            ' Quantity decimals are fixed; unit-value decimals come from the INI with "4" as the
            ' default when the key is absent.
            CXDanfeDecQtde = "4"
            CXDanfeDecUnit = Funcoes.INIRead(ArquivoINIemUso, "DANFE", "DanfeDecUnit", "4")

            ' An open connection cannot take a new connection string, so it is closed before being
            ' pointed at the central database.
            If DB.State = ConnectionState.Open Then DB.Close()
            DB.ConnectionString = MySettingsConnectionStringDBCentralizador
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' The nolock hint reads without waiting on row locks; the inbox identification is
            ' bound as a positional parameter, never concatenated into the text.
            SQL = "select * from TORROREXCaixaEntrada (nolock)"
            SQL = SQL & " where Identificacao = ?"
            cmd.CommandText = SQL
            ' OleDb binds "?" markers by position, so parameters left over from an earlier query
            ' would shift or pollute the binding.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", CaixaEntrada)
            RS = cmd.ExecuteReader
            ' No matching row raises an error; the generic handler below rewraps it, so the caller
            ' receives "Mensagem do Processamento: " followed by this text.
            If Not RS.Read Then
                Throw New Exception("Registro no Cadastro de Caixas de Entrada no Centralizador Não Mais Localizado Na Base de Dados")
            End If

            CXCnpjf = RS("Identificacao").ToString.Trim
            CXNome = RS("Nome").ToString.Trim
            CXEmail = RS("Email").ToString.Trim
            CXEndereco = RS("Endereco").ToString.Trim
            CXBairro = RS("Bairro").ToString.Trim
            CXNro = RS("Nro").ToString.Trim
            CXComplemento = RS("Complemento").ToString.Trim
            ' Punctuation is stripped from the state registration: "110.042.490/114" becomes
            ' "110042490114".
            CXIE = RS("IE").ToString.Trim.Replace(".", "").Replace("-", "").Replace("/", "").Replace(",", "")
            CXCodigoServicoISS = RS("CodigoServicoISS").ToString.Trim
            CXInscricaoMunicipal = RS("InscricaoMunicipal").ToString.Trim
            CXCNAE = RS("CNAE").ToString.Trim
            CXOptanteSimplesNacional = RS("OptanteSimplesNacional").ToString.Trim

            CXCodigoCidade = RS("CodigoCidade").ToString.Trim
            CXCidade = RS("Cidade").ToString.Trim
            CXUF = RS("UF").ToString.Trim
            ' CEP "01310-100" becomes "01310100"; GerarXML then rejects any value that is not
            ' exactly 8 characters long.
            CXCEP = RS("CEP").ToString.Trim.Replace("-", "").Replace(".", "").Replace("/", "")
            ' Phone "(11) 3333-4444" becomes "1133334444", the 10-character form GerarXML writes
            ' as fone.
            CXTelefone = RS("Telefone").ToString.Trim.Replace("(", "").Replace(")", "").Replace("-", "").Replace(".", "").Replace(" ", "")
            CXContato = RS("Contato").ToString.Trim

            CXEmitenteLinha1 = CXEndereco & ", " & CXNro & " / " & CXBairro & " " & CXCidade & "-" & CXUF
            CXEmitenteLinha2 = "CEP: " & CXCEP & " / FONE: " & CXTelefone
            CXEmitenteLinha3 = ""

            ' The ByRef parameters shadow the fields of the same names. Each is filled only when
            ' blank, so a rule name set by the caller wins over the database. GerarXML passes the
            ' class fields themselves, so they are updated in place.
            If NomeRegraConversaoICMS.Trim.Length = 0 Then NomeRegraConversaoICMS = RS("NomeRegraConversaoICMS").ToString.Trim
            If NomeRegraConversaoIPI.Trim.Length = 0 Then NomeRegraConversaoIPI = RS("NomeRegraConversaoIPI").ToString.Trim
            If NomeRegraConversaoPISCOFINS.Trim.Length = 0 Then NomeRegraConversaoPISCOFINS = RS("NomeRegraConversaoPISCOFINS").ToString.Trim
            If DefaulUsoNFEntrada.Trim.Length = 0 Then DefaulUsoNFEntrada = RS("DefaulUsoNFEntrada").ToString.Trim

            ' Closed only on the success path; the Finally block closes the connection but not
            ' this reader.
            RS.Close()

        Catch DbEx As OleDbException
            ' Database errors get their own prefix; every other error, including the missing-row
            ' one, takes the processing prefix below.
            Throw New Exception("Aviso do Banco de Dados: " & DbEx.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' For every selected grid row, loads the note, writes an NF-e XML named after its access key,
    ''' then either moves that file to PathCaixaEntradaXML or signs and wraps it in place. Rows run
    ''' in grid selection order, and an exception on any row ends the whole run. Files from earlier
    ''' rows stay on disk.
    ''' </summary>
    Sub GerarXML(ByRef DataGridView1 As DataGridView, ByVal Ambiente As String, ByVal Status As String, ByVal TipoEmissao As String, ByVal PathCaixaEntradaXML As String, _
                ByVal MySettingsConnectionStringDBCentralizador As String, _
                ByVal MySettingsCaixaEntradaCorrente As String, _
                ByVal MySettingsConnectionStringDBNotasFiscais As String, _
                ByVal MySettingsNotaFiscalSQL As String, _
                ByVal Macete As Boolean, ByVal ChaveAcessoNFEMacete As String, _
                ByVal MySettingsleiauteNFe As String, _
                ByVal MySettingsPathNFeXML As String, _
                ByVal MySettingsArquivoINIemUso As String, _
                ByVal MySettingsConnectionStringDB2 As String, _
                ByVal MySettingsCertificadoSerial As String, _
                ByVal Padrao As String)

        ' Per-item values, declared once and reassigned for every row of the item table before
        ' being written, so no value from one det leaks into the next.
        Dim ItemTipoProduto As String = ""
        Dim ItemCodProduto As String = ""
        Dim ItemEANProduto As String = ""
        Dim ItemCodNCM As String = ""
        Dim ItemCFOP As String = ""
        Dim ItemProduto As String = ""
        Dim ItemInfAdProd As String = ""
        Dim ItemUnidade As String = ""
        Dim ItemQtde As String = ""
        Dim ItemValUnit As String = ""
        Dim ItemValTotal As String = ""
        Dim ItemOrigemMercadoria As String = ""
        Dim ItemTributacao As String = ""
        Dim ItemICMS As String = ""
        Dim ItemReducaoBaseICMS As String = ""
        Dim ItemReducaoBaseICMSSubs As String = ""
        Dim ItemCalculoBase As String = ""
        Dim ItemBaseICMS As String = ""
        Dim ItemValorICMS As String = ""
        Dim ItemAliqIVA As String = ""
        Dim ItemICMSSubst As String = ""
        Dim ItemBaseSubst As String = ""
        Dim ItemValorSubst As String = ""
        Dim ItemAliqCredSN As String = ""
        Dim ItemValorCredSN As String = ""
        Dim ItemTributacaoIPI As String = ""
        Dim ItemIPI As String = ""
        Dim ItemValorIPI As String = ""
        Dim ItemTributacaoPIS As String = ""
        Dim ItemPIS As String = ""
        Dim ItemValorPIS As String = ""
        Dim ItemTributacaoCOFINS As String = ""
        Dim ItemBaseCalculoPISCOFINS As String = ""
        Dim ItemCOFINS As String = ""
        Dim ItemValorCOFINS As String = ""
        Dim ItemISS As String = ""
        Dim ItemCodigoServicoISS As String = ""
        Dim ItemSitTribISSQN As String = ""
        Dim ItemValorISS As String = ""
        Dim ItemBaseII As String = ""
        Dim ItemValorDespAdu As String = ""
        Dim ItemValorII As String = ""
        Dim ItemValorIOFII As String = ""
        Dim ItemFrete As String = ""
        Dim ItemSeguro As String = ""
        Dim ItemDesconto As String = ""
        Dim ItemOutras As String = ""
        Dim DadosDI As String = ""

        Dim xPed As String = ""
        Dim nItemPed As String = ""
        Dim FCI As String = ""

        ' Encoding for both the NF-e file and the later enviNFe file; Encoding.UTF8 also writes a
        ' byte-order mark.
        Dim asc As System.Text.Encoding = System.Text.Encoding.UTF8

        Dim X As New NFE 'Classe de Apoio :)

        ' Declared outside the Try so the Finally block can close a writer left open by an
        ' exception in the middle of a document.
        Dim wr As XmlTextWriter

        ' Called before the Try, so its already-prefixed exceptions reach the caller without a
        ' second prefix. The class fields go in ByRef, so blank rule names are filled from the
        ' issuer row before the loop tests them.
        Call SelectDadosCaixaEntrada(MySettingsCaixaEntradaCorrente, Ambiente, MySettingsConnectionStringDBCentralizador, MySettingsArquivoINIemUso, NomeRegraConversaoICMS, NomeRegraConversaoIPI, NomeRegraConversaoPISCOFINS, DefaulUsoNFEntrada)

        Try
            ' Relies on SelectDadosCaixaEntrada having stripped punctuation: "01310-100" passes as
            ' "01310100", while a blank or 7-digit CEP stops generation before any file is
            ' created.
            If CXCEP.Length <> 8 Then Throw New Exception("CEP do Emitente (Caixa de Entrada) Deve Ter 8 Dígitos")

            ' Same close-then-repoint order as in SelectDadosCaixaEntrada, this time to the
            ' invoice database.
            If DB.State = ConnectionState.Open Then DB.Close()
            DB.ConnectionString = MySettingsConnectionStringDBNotasFiscais
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' Allows up to 120 seconds for commands run through the shared cmd.
            cmd.CommandTimeout = 120

            ' One XML file per selected row; iII also indexes the contingency cells read later
            ' from the same row.
            For iII = 0 To DataGridView1.SelectedRows.Count - 1

                ' A fresh ArquivoNF1 per row keeps one note's data from reaching the next; only
                ' the CX and contingency fields persist across rows.
                Dim AF As New ArquivoNF1
                AF.Serie = DataGridView1.SelectedRows(iII).Cells("Serie").Value.ToString.Trim
                ' "123" becomes "00000123"; this 8-digit value is written as cNF, passed to key
                ' generation and reused as idLote.
                AF.Numero = Format(Val(DataGridView1.SelectedRows(iII).Cells("Numero").Value.ToString.Trim), "00000000")

                AF.CNPJCPFEmitente = CNPJCPFEmitenteIntegracao
                AF.ChaveAcessoNFE = ChaveAcessoNFEIntegracao

                Dim DataSet1 As New DataSet
                Dim DataGridViewFatura As New DataGridView
                Dim dgv_DI As New DataGridView
                Dim DS As New DataSet

                ' AF queries through its own connection, pointed at the same invoice database as
                ' the shared one.
                AF.DB.ConnectionString = MySettingsConnectionStringDBNotasFiscais
                ' Fills AF's header properties and the local containers: DataSet1.Tables(0)
                ' supplies the items, DataGridViewFatura the duplicates and dgv_DI the ECF
                ' reference rows read further down.
                AF.PopulaDadosGeralNF(DS, DataSet1, DataGridViewFatura, dgv_DI, False, True, MySettingsNotaFiscalSQL, MySettingsCaixaEntradaCorrente, NomeRegraConversaoICMS, NomeRegraConversaoIPI, NomeRegraConversaoPISCOFINS, DefaulUsoNFEntrada, "N")
                ' Status "W" turns a blank recipient number into "n/a" so the nro element is never
                ' empty.
                If Status = "W" Then
                    If AF.Nro.Trim.Length = 0 Then
                        AF.Nro = "n/a"
                    End If
                End If

                ' In conversion mode the emit block describes the note's own issuer rather than
                ' the inbox. CRT becomes "3" only when still blank, the phone becomes ten zeros,
                ' and e-mail and contact are cleared.
                If NomeRegraConversaoICMS.Trim.Length <> 0 Or NomeRegraConversaoIPI.Trim.Length <> 0 Or NomeRegraConversaoPISCOFINS.Trim.Length <> 0 Then
                    'No Caso de Haver uma Nova Regra de Apuracao Fiscal de Saldos Ficais, Usa o CNPJ da IE Apurada Fiscalmente e o Cadastro do Emitente da Nota
                    CXCnpjf = AF.CNPJCPFEmitente
                    CXNome = AF.RazaoSocialEmitente
                    CXEmail = ""
                    CXEndereco = AF.EnderecoEmitente
                    CXBairro = AF.BairroEmitente
                    CXNro = AF.NroEmitente
                    If CXNro.Trim.Length = 0 Then
                        CXNro = "n/a"
                    End If
                    CXComplemento = AF.ComplementoEmitente
                    CXIE = AF.IEEmitente
                    If CXOptanteSimplesNacional.Trim.Length = 0 Then
                        CXOptanteSimplesNacional = "3"
                    End If
                    CXCodigoCidade = AF.CodigoCidadeEmitente
                    CXCidade = AF.CidadeEmitente
                    CXUF = AF.UFEmitente
                    CXCEP = AF.CEPEmitente
                    CXTelefone = "0000000000"
                    CXContato = ""
                End If

                Dim Vnro As String = ""
                ' Drops leading zeros for nNF and duplicate numbering: "000000045" becomes "45",
                ' and a blank number becomes "0".
                Vnro = Format(Val(AF.NumeroNFE), "########0")

                ' A non-blank AF.Faturas later switches on the cobr group; the duplicate rows
                ' themselves are read from DataGridViewFatura.
                AF.Faturas = Funcoes.FaturaAjustaParaStringPodendoTrocaNumeroFaturaNFE(DataGridViewFatura, Vnro, "T") 'Como em Integração as notas já estão na classe com Serie e Numero de NFE Final, Passo um T Para Não Tirar o Primeiro 0 caso a Nota da Serie em AF.Serie Não Tenha Sido Conectada Para Produção

                ' Key precedence: the Macete key first, then the integration key, otherwise a key
                ' generated from issuer UF, emission date, inbox, series, both numbers and
                ' emission type.
                Dim ChaveAcessoNFE As String = ""
                If Macete Then
                    ChaveAcessoNFE = ChaveAcessoNFEMacete
                Else
                    If ChaveAcessoNFEIntegracao.Trim.Length <> 0 Then
                        ChaveAcessoNFE = ChaveAcessoNFEIntegracao
                    Else
                        ChaveAcessoNFE = X.GerarChaveAcessoNFE(CXUF.Trim, AF.DataEmissao, MySettingsCaixaEntradaCorrente, AF.Serie, Vnro, AF.Numero, TipoEmissao)
                    End If
                End If

                Dim NomeArquivoXML As String
                ' The same name is reused when the file is copied into the inbox folder, and the
                ' key inside it drives the Id and signature reference.
                NomeArquivoXML = ChaveAcessoNFE & "-nfe.XML"
                Dim FileNameNFeXML As String
                FileNameNFeXML = MySettingsPathNFeXML & "\" & NomeArquivoXML
                ' A new writer per note creates the file or overwrites an existing one with the
                ' same key.
                wr = New XmlTextWriter(FileNameNFeXML, asc)

                'Vamos salvar os nomes em variavel afim de usar como conta wr.Close() é setado como Nothing
                NomeArquivoSaidaIntegracaoStatusW = FileNameNFeXML

                ' No indentation is added, so the document that gets signed later contains no
                ' formatting whitespace.
                wr.WriteStartDocument()
                wr.Formatting = Formatting.None

                'NFe
                wr.WriteStartElement("NFe", "http://www.portalfiscal.inf.br/nfe")
                '    <infNFe>
                wr.WriteStartElement("infNFe")
                ' "NFe" followed by the key; the signing call further down references "#NFe" plus
                ' the same key, so both must stay in step.
                wr.WriteAttributeString("Id", "NFe" + ChaveAcessoNFE)
                wr.WriteAttributeString("versao", MySettingsleiauteNFe)
                '        <ide>
                wr.WriteStartElement("ide")
                ' The state code is derived from the issuer UF, which in conversion mode is the
                ' note's issuer UF.
                wr.WriteElementString("cUF", Funcoes.CodigoUFCodigo(CXUF))
                wr.WriteElementString("cNF", AF.Numero)
                wr.WriteElementString("natOp", AF.NaturezaOperacao.Trim)
                wr.WriteElementString("indPag", AF.IndicadorPagto)

                wr.WriteElementString("mod", "55")
                ' Series "001" is written as "1"; a blank series becomes "0".
                wr.WriteElementString("serie", Format(Val(AF.Serie.Trim), "##0"))
                wr.WriteElementString("nNF", Vnro)
                ' CDate parses with the current culture, and a value that is not a date throws and
                ' ends the run.
                wr.WriteElementString("dEmi", Format(CDate(AF.DataEmissao), "yyyy-MM-dd"))

                ' Starts from the note's entry/exit date; entry notes in conversion mode may
                ' switch to the apuracao date below.
                Dim dataentsaidaStr As String = AF.DataEntradaSaida.Trim

                ' The apuracao date replaces it only for entry notes in conversion mode, and only
                ' when IsDate accepts it.
                If AF.TipoEntrada Then
                    If NomeRegraConversaoICMS.Trim.Length <> 0 Or NomeRegraConversaoIPI.Trim.Length <> 0 Or NomeRegraConversaoPISCOFINS.Trim.Length <> 0 Then
                        If IsDate(AF.DataEntradaSaidaApuracao) Then
                            dataentsaidaStr = AF.DataEntradaSaidaApuracao.Trim
                        End If
                    End If
                End If

                ' A blank date mask such as "__/__/____" reduces to "" and both elements are
                ' omitted. Otherwise date and time come from the same value, and the time is
                ' 00:00:00 when the value has none.
                If dataentsaidaStr.Replace("/", "").Replace("_", "").Trim.Length <> 0 Then
                    wr.WriteElementString("dSaiEnt", Format(CDate(dataentsaidaStr), "yyyy-MM-dd"))
                    wr.WriteElementString("hSaiEnt", Format(CDate(dataentsaidaStr), "HH:mm:ss"))
                End If


                ' For this Padrao value every note is written as an exit, even entry notes;
                ' otherwise an entry note gives "0" and an exit note "1".
                If Padrao = "CONTIMATIC" Then
                    wr.WriteElementString("tpNF", "1")
                Else
                    wr.WriteElementString("tpNF", IIf(AF.TipoEntrada, "0", "1"))
                End If

                ' Place of the taxable event is the issuer's city code.
                wr.WriteElementString("cMunFG", CXCodigoCidade)


                ' References are written only when the purpose is not 1, 3 or 4.
                If AF.FinalidadeNFE <> "1" And AF.FinalidadeNFE <> "3" And AF.FinalidadeNFE <> "4" Then
                    'Notas denegadas não vem chave de referencia.
                    'Devo enviar a Nota de complemento para o cliente, afim de gerar a nota de devolução, mas, sem amarração..mesmo se não constar chave de acesso referenciada.

                    '            <NFref>
                    '                <refNFe></refNFe>
                    '            </NFref>

                    Dim VetorChaveAcessoNFE() As String = AF.NFEReferenciadas.Trim.Split("|")
                    ' AF.NFEReferenciadas holds keys separated by "|"; "K1| |K2" yields two NFref
                    ' groups, because blank entries are skipped.
                    For iI = 0 To VetorChaveAcessoNFE.Length - 1
                        If VetorChaveAcessoNFE(iI).Trim.Length <> 0 Then
                            wr.WriteStartElement("NFref")
                            wr.WriteElementString("refNFe", VetorChaveAcessoNFE(iI).Trim)
                            wr.WriteEndElement()
                        End If
                    Next
                End If

                ' ECF coupon references come from dgv_DI rows and are written only when the note
                ' has ECF coupons.
                If AF.ECFCupons.Trim.Length <> 0 Then
                    For iI = 0 To dgv_DI.Rows.Count - 1
                        Dim ItemModeloNota As String = dgv_DI.Rows(iI).Cells("mod").Value.ToString.Trim
                        Dim ItemECFNumero As String = dgv_DI.Rows(iI).Cells("nECF").Value.ToString.Trim
                        Dim nCupomFiscal As String = dgv_DI.Rows(iI).Cells("nCOO").Value.ToString.Trim

                        ' A row is written only when model, ECF number and COO are all non-blank;
                        ' a partial row is skipped silently.
                        If ItemModeloNota.Trim.Length <> 0 And ItemECFNumero.Trim.Length <> 0 And nCupomFiscal.Trim.Length <> 0 Then
                            wr.WriteStartElement("NFref")
                            wr.WriteStartElement("refECF")
                            wr.WriteElementString("mod", ItemModeloNota.Trim)
                            wr.WriteElementString("nECF", ItemECFNumero.Trim)
                            wr.WriteElementString("nCOO", nCupomFiscal)
                            wr.WriteEndElement()
                            wr.WriteEndElement()
                        End If

                    Next
                End If

                wr.WriteElementString("tpImp", "1")
                wr.WriteElementString("tpEmis", TipoEmissao)
                ' The check digit is taken from the access key through MyRight with a length of 1.
                wr.WriteElementString("cDV", Funcoes.MyRight(ChaveAcessoNFE, 1))
                ' Ambiente "1" or "3" gives tpAmb "1", "2" or "4" gives "2", and any other value
                ' writes an empty tpAmb.
                Dim TipoAmbiente As String = ""
                If Ambiente = "1" Or Ambiente = "3" Then
                    TipoAmbiente = "1"
                ElseIf Ambiente = "2" Or Ambiente = "4" Then
                    TipoAmbiente = "2"
                End If
                wr.WriteElementString("tpAmb", TipoAmbiente) '1 - Produção / 2 - Homologação'
                ' Purpose "4" is written as "1"; every other purpose passes through unchanged.
                wr.WriteElementString("finNFe", IIf(AF.FinalidadeNFE = "4", "1", AF.FinalidadeNFE))

                '1 - Normal / 2 - Complementar / 3 - Devolução de Mercadoria / 4-Conjugada (Enviada como Normal)

                wr.WriteElementString("procEmi", "0") '0 - Emissão de NF-e com aplicativo do contribuinte / 1 - Emissão de NF-e avulsa pelo Fisco / 2 - Emissão de NF-e avulsa pelo contribuinte com seu certificado digital, atraves do Site do Fisco, 3 - Emissão NF-e pelo contribuinte com aplicativo fornecido pelo Fisco

                ' Status "W" writes a fixed literal; otherwise the text includes the running
                ' executable's version.
                If Status = "W" Then
                    wr.WriteElementString("verProc", "Portal(nao fiscal)")
                Else
                    wr.WriteElementString("verProc", "TORROREXMonitor - " & Diversos.VersaoExecutavel())
                End If

                ' Contingency data applies only when the emission type is not "1".
                If TipoEmissao <> "1" Then

                    ' Any Status other than "1" reloads both values from the selected row,
                    ' overwriting what the caller put in the fields.
                    If Status <> "1" Then
                        JustificativaContingencia = DataGridView1.SelectedRows(iII).Cells("JustificativaContingencia").Value.ToString.Trim
                        DataHoraContingencia = DataGridView1.SelectedRows(iII).Cells("DataHoraContingencia").Value.ToString.Trim
                    End If

                    ' A blank date/time leaves out both dhCont and xJust. Otherwise the value is
                    ' reformatted with a literal T between date and time, e.g. a time of 2:05 p.m.
                    ' ends in "T14:05:00", and the reformatted text is stored back in the field.
                    If DataHoraContingencia.Trim.Length <> 0 Then

                        DataHoraContingencia = Format(CDate(DataHoraContingencia), "yyyy-MM-ddTHH:mm:ss")
                        wr.WriteElementString("dhCont", DataHoraContingencia)
                        wr.WriteElementString("xJust", JustificativaContingencia)
                    End If

                End If

                '        </ide>
                wr.WriteEndElement()

                '        <emit>
                wr.WriteStartElement("emit")

                ' Prefixes three zeros to the issuer's CNPJ and passes the result with a length of
                ' 14 to MyRight.
                wr.WriteElementString("CNPJ", Funcoes.MyRight("000" + CXCnpjf, 14))
                wr.WriteElementString("xNome", CXNome.Trim)

                ' The trade name repeats the corporate name; there is no separate fantasy-name
                ' source.
                wr.WriteElementString("xFant", CXNome.Trim)

                '            <enderEmit>
                wr.WriteStartElement("enderEmit")
                wr.WriteElementString("xLgr", CXEndereco)

                ' In conversion mode a blank issuer number was already replaced with "n/a".
                wr.WriteElementString("nro", CXNro)

                ' The complement is the only optional element in the issuer address.
                If CXComplemento.Trim.Length <> 0 Then wr.WriteElementString("xCpl", CXComplemento)

                wr.WriteElementString("xBairro", CXBairro.Trim)

                wr.WriteElementString("cMun", CXCodigoCidade)

                wr.WriteElementString("xMun", CXCidade)

                wr.WriteElementString("UF", CXUF)

                wr.WriteElementString("CEP", CXCEP)

                ' The issuer is always written as Brazil.
                wr.WriteElementString("cPais", "1058")
                wr.WriteElementString("xPais", "Brasil")

                wr.WriteElementString("fone", CXTelefone)
                '            </enderEmit>
                wr.WriteEndElement()

                ' IE is omitted when blank and uppercased otherwise, so "isento" is written as
                ' "ISENTO".
                If CXIE.Trim.Length <> 0 Then
                    wr.WriteElementString("IE", CXIE.ToUpper)
                End If

                ' Punctuation is stripped as for the issuer IE; IEST appears only when the note
                ' carries a substitute registration.
                Dim ObrigatorioIESubst As String = AF.IESubst.Trim.Replace(".", "").Replace("-", "").Replace("/", "").Replace(",", "")
                If ObrigatorioIESubst.Trim.Length <> 0 Then
                    wr.WriteElementString("IEST", ObrigatorioIESubst)
                End If

                ' IM and CNAE are written only when the note has a service total; commas become
                ' dots first so Val reads "0,00" as zero.
                If Val(AF.TotalServicos.Replace(",", ".")) <> 0 Then
                    wr.WriteElementString("IM", CXInscricaoMunicipal)
                    wr.WriteElementString("CNAE", CXCNAE)
                End If

                'CRT = Código do Regime Tributário.
                'Valores Operacional:
                '1 - Simples Nacional
                '2 - Simples Nacional - excesso de sublimite de receita bruta
                '3 - Regime Normal.

                wr.WriteElementString("CRT", CXOptanteSimplesNacional)

                wr.WriteEndElement() '        </emit>

                '        <dest>
                wr.WriteStartElement("dest")
                'CPF ou CNPJ: Elemento obrigatório.
                'Informar o CPF ou CNPJ do destinatário ou tomador do serviço.

                If AF.UF.Trim <> "EX" Then
                    ' Domestic recipients: exactly 14 characters gives CNPJ, and any other length,
                    ' blank included, gives CPF.
                    If AF.CnpjCpf.Trim.Length = 14 Then
                        wr.WriteElementString("CNPJ", AF.CnpjCpf.Trim)
                    Else
                        wr.WriteElementString("CPF", AF.CnpjCpf.Trim)
                    End If
                Else
                    ' Foreign recipients (UF "EX") get an empty CNPJ element.
                    wr.WriteElementString("CNPJ", "")
                End If

                wr.WriteElementString("xNome", AF.RazaoSocial.Trim)

                '                <enderDest>
                wr.WriteStartElement("enderDest")

                wr.WriteElementString("xLgr", AF.Endereco.Trim)

                wr.WriteElementString("nro", AF.Nro.Trim)

                If AF.Complemento.Trim.Length <> 0 Then wr.WriteElementString("xCpl", AF.Complemento.Trim)

                wr.WriteElementString("xBairro", AF.Bairro.Trim)

                If AF.UF.Trim <> "EX" Then
                    ' Domestic recipients use their own city code, city name and UF.
                    wr.WriteElementString("cMun", AF.CodigoCidade.Trim)

                    wr.WriteElementString("xMun", AF.Cidade)

                    wr.WriteElementString("UF", AF.UF.Trim)
                Else
                    ' Foreign recipients get the fixed code 9999999 and "EXTERIOR" while keeping
                    ' "EX" as UF.
                    wr.WriteElementString("cMun", "9999999")
                    wr.WriteElementString("xMun", "EXTERIOR")
                    wr.WriteElementString("UF", AF.UF.Trim)
                End If

                ' CEP is written only when present.
                If AF.CEP.Trim.Length <> 0 Then wr.WriteElementString("CEP", AF.CEP.Trim)

                If AF.UF.Trim <> "EX" Then
                    wr.WriteElementString("cPais", "1058")
                    wr.WriteElementString("xPais", "Brasil")
                Else
                    ' Foreign recipients take country code and name from the note; domestic ones
                    ' are fixed to Brazil.
                    wr.WriteElementString("cPais", AF.CodigoPais)
                    wr.WriteElementString("xPais", AF.Pais)
                End If

                ' fone is written only at exactly 10 characters; an 11-character number is
                ' dropped.
                If AF.Telefone.Trim.Length = 10 Then wr.WriteElementString("fone", AF.Telefone.Trim)
                '                </enderDest>
                wr.WriteEndElement()

                ' The recipient IE is always written, punctuation stripped and uppercased, and
                ' left empty when blank.
                Dim dest_IE As String = AF.IE.Trim.Replace(".", "").Replace("-", "").Replace("/", "").Replace(",", "")
                If dest_IE.Trim.Length <> 0 Then
                    'IE do Cliente em Maiúsculas
                    wr.WriteElementString("IE", dest_IE.ToUpper)
                Else
                    'IE Vazio quando Isento
                    wr.WriteElementString("IE", "")

                End If

                ' SUFRAMA registration only when present.
                If AF.Suframa.Trim.Length <> 0 Then wr.WriteElementString("ISUF", AF.Suframa)

                ' E-mail é enviado quando a nota é enviada para o cliente por e-mail e não Apenas impressa
                If AF.Email.Trim.Length <> 0 Then wr.WriteElementString("email", AF.Email)

                '        </dest>
                wr.WriteEndElement()

                '            <retirada>
                If AF.RetiradaCNPJ.Trim.Length <> 0 Then

                    ' Pickup location, written only when a pickup document exists.
                    wr.WriteStartElement("retirada")
                    'Documento para retirada da mercadoria
                    If AF.RetiradaCNPJ.Trim.Length = 14 Then
                        ' 14 characters gives CNPJ and 11 gives CPF; any other length writes
                        ' neither element.
                        wr.WriteElementString("CNPJ", AF.RetiradaCNPJ.Trim)
                    ElseIf AF.RetiradaCNPJ.Trim.Length = 11 Then
                        wr.WriteElementString("CPF", AF.RetiradaCNPJ.Trim)
                    End If
                    wr.WriteElementString("xLgr", AF.RetiradaEndereco.Trim)
                    wr.WriteElementString("nro", AF.RetiradaNro.Trim)
                    If AF.RetiradaComplemento.Trim.Length <> 0 Then
                        wr.WriteElementString("xCpl", AF.RetiradaComplemento.Trim)
                    End If
                    wr.WriteElementString("xBairro", AF.RetiradaBairro.Trim)
                    ' A foreign pickup uses the same fixed city code and name as a foreign
                    ' recipient.
                    If AF.RetiradaUF.Trim <> "EX" Then
                        wr.WriteElementString("cMun", AF.RetiradaCodigoCidade.Trim)
                        wr.WriteElementString("xMun", AF.RetiradaCidade)
                        wr.WriteElementString("UF", AF.RetiradaUF.Trim)
                    Else
                        wr.WriteElementString("cMun", "9999999")
                        wr.WriteElementString("xMun", "EXTERIOR")
                        wr.WriteElementString("UF", AF.RetiradaUF.Trim)
                    End If
                    '            </retirada>

                    wr.WriteEndElement()

                End If

                '            <entrega>
                If AF.EntregaCNPJ.Trim.Length <> 0 Then
                    ' Delivery location, with the same document-length and foreign-address rules
                    ' as pickup.
                    wr.WriteStartElement("entrega")

                    If AF.EntregaCNPJ.Trim.Length = 14 Then
                        wr.WriteElementString("CNPJ", AF.EntregaCNPJ.Trim)
                    ElseIf AF.EntregaCNPJ.Trim.Length = 11 Then
                        wr.WriteElementString("CPF", AF.EntregaCNPJ.Trim)
                    End If

                    wr.WriteElementString("xLgr", AF.EntregaEndereco.Trim)
                    wr.WriteElementString("nro", AF.EntregaNro.Trim)
                    If AF.EntregaComplemento.Trim.Length <> 0 Then
                        wr.WriteElementString("xCpl", AF.EntregaComplemento.Trim)
                    End If
                    wr.WriteElementString("xBairro", AF.EntregaBairro.Trim)

                    If AF.EntregaUF.Trim <> "EX" Then
                        wr.WriteElementString("cMun", AF.EntregaCodigoCidade.Trim)
                        wr.WriteElementString("xMun", AF.EntregaCidade)
                        wr.WriteElementString("UF", AF.EntregaUF.Trim)
                    Else
                        wr.WriteElementString("cMun", "9999999")
                        wr.WriteElementString("xMun", "EXTERIOR")
                        wr.WriteElementString("UF", AF.EntregaUF.Trim)
                    End If

                    '            </entrega>
                    wr.WriteEndElement()

                End If

                ' One det per row of the item table, numbered from 1 in nItem.
                For iI As Integer = 0 To DataSet1.Tables(0).Rows.Count - 1

                    ' "P" marks an item that counts toward the total in indTot.
                    ItemTipoProduto = DataSet1.Tables(0).Rows(iI).Item("TipoItem").ToString.Trim

                    'Verificar Se Opção de Conversao Esta Ligada
                    If NomeRegraConversaoICMS.Trim.Length <> 0 Or NomeRegraConversaoIPI.Trim.Length <> 0 Or NomeRegraConversaoPISCOFINS.Trim.Length <> 0 Then

                        'Procedimentos Para Verificação de Conversão de Itens
                        ItemCodProduto = DataSet1.Tables(0).Rows(iI).Item("CodigoProdutoEfetivado").ToString.Trim

                        'Verificação Adicional para o Caso de Uso do Campo Produto Efetivado Ter Vindo com o "X" do Modificador de Ação para a Classe Motor
                        If ItemCodProduto.Trim.Length = 0 Then
                            ' An empty effective code falls back to the plain product code.
                            ItemCodProduto = DataSet1.Tables(0).Rows(iI).Item("CodigoProduto").ToString.Trim
                        End If

                        ' In conversion mode an invalid ICMS CST throws, which ends the whole run,
                        ' not just this note.
                        If Funcoes.ValidaSituacaoTributaria("ICMS2", DataSet1.Tables(0).Rows(iI).Item("Tributacao").ToString.Trim) = False Then
                            Throw New Exception("CST Inválida na Regra De/Para.")
                        End If
                    Else
                        ' Outside conversion mode the plain product code is always used.
                        ItemCodProduto = DataSet1.Tables(0).Rows(iI).Item("CodigoProduto").ToString.Trim
                    End If

                    ItemEANProduto = DataSet1.Tables(0).Rows(iI).Item("EAN").ToString.Trim
                    ItemCodNCM = DataSet1.Tables(0).Rows(iI).Item("NCM").ToString.Trim 'Classificação Fiscal
                    ItemCFOP = DataSet1.Tables(0).Rows(iI).Item("CFOPItem").ToString.Trim

                    If PreservaCFOPItemOriginal Then
                        If NomeRegraConversaoICMS.Trim.Length <> 0 Or NomeRegraConversaoIPI.Trim.Length <> 0 Or NomeRegraConversaoPISCOFINS.Trim.Length <> 0 Then
                            ' Preserving the original CFOP needs both the flag and conversion
                            ' mode.
                            ItemCFOP = DataSet1.Tables(0).Rows(iI).Item("CFOPOriginal").ToString.Trim
                        End If
                    End If

                    ItemProduto = DataSet1.Tables(0).Rows(iI).Item("Descricao").ToString.Trim
                    ItemInfAdProd = DataSet1.Tables(0).Rows(iI).Item("infAdProd").ToString.Trim

                    ItemUnidade = DataSet1.Tables(0).Rows(iI).Item("Unidade").ToString.Trim
                    ' Commas become dots for Val and XML, and a zero collapses to "0": "2,5000"
                    ' gives "2.5000", while "0,0000" gives "0".
                    ItemQtde = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("Qtde").ToString.Trim.Replace(",", "."))
                    ItemValUnit = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValUni").ToString.Trim.Replace(",", "."))
                    ItemValTotal = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValTot").ToString.Trim.Replace(",", "."))
                    ItemOrigemMercadoria = DataSet1.Tables(0).Rows(iI).Item("OrigemMercadoria").ToString.Trim
                    ItemTributacao = DataSet1.Tables(0).Rows(iI).Item("Tributacao").ToString.Trim
                    ItemICMS = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ICMS").ToString.Trim.Replace(",", "."))
                    ItemReducaoBaseICMS = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ReducaoBaseICMS").ToString.Trim.Replace(",", "."))
                    ItemReducaoBaseICMSSubs = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ReducaoBaseICMSSubs").ToString.Trim.Replace(",", "."))

                    ' Takes the first character of the base mode: "3 - valor" gives "3", and a
                    ' blank value gives "".
                    If DataSet1.Tables(0).Rows(iI).Item("BaseCalculoICMS").ToString.Trim.Length <> 0 Then
                        ItemCalculoBase = DataSet1.Tables(0).Rows(iI).Item("BaseCalculoICMS").ToString.Trim.Substring(0, 1)
                    Else
                        ItemCalculoBase = ""
                    End If

                    ' Conversion mode overrides the mode by CST: 00, 20, 40, 41, 50, 51 and 90
                    ' give "0", so "60" or "10" gives "4".
                    If NomeRegraConversaoICMS.Trim.Length <> 0 Or NomeRegraConversaoIPI.Trim.Length <> 0 Or NomeRegraConversaoPISCOFINS.Trim.Length <> 0 Then
                        If ItemTributacao = "00" Or ItemTributacao = "20" Or ItemTributacao = "40" Or ItemTributacao = "41" Or ItemTributacao = "50" Or ItemTributacao = "51" Or ItemTributacao = "90" Then
                            ItemCalculoBase = "0"
                        Else
                            ItemCalculoBase = "4"
                        End If
                    End If


                    ItemBaseICMS = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValorBaseICMS").ToString.Trim.Replace(",", "."))
                    ItemValorICMS = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValorICMS").ToString.Trim.Replace(",", "."))
                    ItemAliqIVA = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("AliqIVA").ToString.Trim.Replace(",", "."))
                    ItemICMSSubst = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ICMSSubs").ToString.Trim.Replace(",", "."))
                    ItemBaseSubst = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValorBaseICMSSubs").ToString.Trim.Replace(",", "."))
                    ItemValorSubst = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValorICMSSubs").ToString.Trim.Replace(",", "."))
                    ItemAliqCredSN = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("AliqCredICMSSimplesNac").ToString.Trim.Replace(",", ".")) 'NF-E Fevereiro, 2011 - Calculo de Credito do Simples Nacional.
                    ItemValorCredSN = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValorCredICMSSimplesNac").ToString.Trim.Replace(",", ".")) 'NF-E Fevereiro, 2011 - Calculo de Credito do Simples Nacional.
                    ItemTributacaoIPI = DataSet1.Tables(0).Rows(iI).Item("TributacaoIPI").ToString.Trim
                    ItemIPI = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("IPI").ToString.Trim.Replace(",", "."))
                    ItemValorIPI = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValorIPI").ToString.Trim.Replace(",", "."))
                    ItemTributacaoPIS = DataSet1.Tables(0).Rows(iI).Item("TributacaoPIS").ToString.Trim
                    ItemPIS = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("PIS").ToString.Trim.Replace(",", "."))
                    ItemValorPIS = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValorPIS").ToString.Trim.Replace(",", "."))
                    ItemFrete = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValorFreteItem").ToString.Trim.Replace(",", "."))
                    ItemSeguro = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValorSeguroItem").ToString.Trim.Replace(",", "."))
                    ItemDesconto = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("DescontoItem").ToString.Trim.Replace(",", "."))
                    ItemOutras = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValorOutrasItem").ToString.Trim.Replace(",", "."))

                    ' Conversion mode reads the PIS/COFINS base from the item row; otherwise it is
                    ' computed from total, IPI, freight, insurance, other charges and the PIS CST.
                    If NomeRegraConversaoICMS.Trim.Length <> 0 Or NomeRegraConversaoIPI.Trim.Length <> 0 Or NomeRegraConversaoPISCOFINS.Trim.Length <> 0 Then
                        ItemBaseCalculoPISCOFINS = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("BaseCalculoPisCofins").ToString.Trim.Replace(",", "."))
                    Else
                        ItemBaseCalculoPISCOFINS = Funcoes.CalculaBaseCalculoPisCofins(ItemValTotal, ItemValorIPI, ItemFrete, ItemSeguro, ItemOutras, ItemTributacaoPIS).Trim.Replace(",", ".")
                    End If


                    ItemTributacaoCOFINS = DataSet1.Tables(0).Rows(iI).Item("TributacaoCOFINS").ToString.Trim
                    ItemCOFINS = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("COFINS").ToString.Trim.Replace(",", "."))
                    ItemValorCOFINS = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValorCOFINS").ToString.Trim.Replace(",", "."))
                    ItemISS = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ISS").ToString.Trim.Replace(",", "."))
                    ItemSitTribISSQN = DataSet1.Tables(0).Rows(iI).Item("SitTribISSQN").ToString.Trim
                    ' The service code only has commas swapped; it is not zero-normalised, so
                    ' blank stays blank.
                    ItemCodigoServicoISS = DataSet1.Tables(0).Rows(iI).Item("CodigoServicoISS").ToString.Trim.Replace(",", ".")
                    ItemValorISS = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValorISS").ToString.Trim.Replace(",", "."))

                    ItemBaseII = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValorBaseII").ToString.Trim.Replace(",", "."))
                    ItemValorDespAdu = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValorDespAdu").ToString.Trim.Replace(",", "."))
                    ItemValorII = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValorII").ToString.Trim.Replace(",", "."))
                    ItemValorIOFII = TrataZerosNaoSignificativos(DataSet1.Tables(0).Rows(iI).Item("ValorIOFII").ToString.Trim.Replace(",", "."))

                    ' Non-blank DI data produces a DI group inside prod.
                    DadosDI = DataSet1.Tables(0).Rows(iI).Item("DadosDI").ToString.Trim

                    xPed = DataSet1.Tables(0).Rows(iI).Item("xPed").ToString.Trim
                    nItemPed = DataSet1.Tables(0).Rows(iI).Item("nItemPed").ToString.Trim
                    FCI = DataSet1.Tables(0).Rows(iI).Item("FCI").ToString.Trim

                    ' An item with no product code gets one built from its CFOP: CFOP 5102 gives
                    ' "CFOP5102".
                    If ItemCodProduto.Trim.Length = 0 Then
                        ItemCodProduto = "CFOP" & ItemCFOP
                    End If


                    ' Status "W" fills a blank NCM with "99"; otherwise a blank NCM is omitted.
                    If Status = "W" Then
                        If ItemCodNCM.Trim.Length = 0 Then
                            ItemCodNCM = "99"
                        End If
                    End If

                    '        <det>
                    wr.WriteStartElement("det")
                    ' nItem is the 1-based row position, so the table order fixes the item
                    ' numbering.
                    wr.WriteAttributeString("nItem", iI + 1)
                    '            <prod>
                    wr.WriteStartElement("prod")
                    wr.WriteElementString("cProd", ItemCodProduto)

                    ' cEAN is written even when blank; cEANTrib repeats it further down.
                    wr.WriteElementString("cEAN", ItemEANProduto)

                    wr.WriteElementString("xProd", ItemProduto)
                    If ItemCodNCM.Trim.Length <> 0 Then wr.WriteElementString("NCM", ItemCodNCM)
                    wr.WriteElementString("CFOP", ItemCFOP)
                    wr.WriteElementString("uCom", ItemUnidade)
                    wr.WriteElementString("qCom", ItemQtde)
                    wr.WriteElementString("vUnCom", ItemValUnit)
                    wr.WriteElementString("vProd", ItemValTotal)
                    ' The taxable unit, quantity and unit value repeat the commercial ones.
                    wr.WriteElementString("cEANTrib", ItemEANProduto)

                    wr.WriteElementString("uTrib", ItemUnidade)
                    wr.WriteElementString("qTrib", ItemQtde)
                    wr.WriteElementString("vUnTrib", ItemValUnit)
                    ' Freight, insurance, discount and other charges are written only when
                    ' nonzero.
                    If Val(ItemFrete) <> 0 Then
                        wr.WriteElementString("vFrete", ItemFrete)
                    End If
                    If Val(ItemSeguro) <> 0 Then
                        wr.WriteElementString("vSeg", ItemSeguro)
                    End If
                    If Val(ItemDesconto) <> 0 Then
                        wr.WriteElementString("vDesc", ItemDesconto)
                    End If
                    If Val(ItemOutras) <> 0 Then
                        wr.WriteElementString("vOutro", ItemOutras)
                    End If
                    ' Total "150.00" on a type "P" item gives "1"; a zero total or any other item
                    ' type gives "0".
                    wr.WriteElementString("indTot", IIf(Val(ItemValTotal.Replace(",", ".")) <> 0 And ItemTipoProduto = "P", "1", "0"))

                    If DadosDI.Trim.Length > 0 Then

                        Dim DataGridDI As New DataGridView

                        ' Fills a throwaway grid from the DadosDI text; the header comes from its
                        ' first row, and each row becomes an adi.
                        Funcoes.FormataDataGridDI(DataGridDI, DadosDI)
                        '            <DI>
                        wr.WriteStartElement("DI")
                        ' The DI header fields come from row 0 only; the remaining rows contribute
                        ' only their adi data.
                        wr.WriteElementString("nDI", DataGridDI.Rows(0).Cells("nDI").Value.ToString.Trim)
                        wr.WriteElementString("dDI", Format(CDate(DataGridDI.Rows(0).Cells("dDI").Value.ToString.Trim), "yyyy-MM-dd"))
                        wr.WriteElementString("xLocDesemb", DataGridDI.Rows(0).Cells("xLocDesemb").Value.ToString.Trim)
                        wr.WriteElementString("UFDesemb", DataGridDI.Rows(0).Cells("UFDesemb").Value.ToString.Trim)
                        wr.WriteElementString("dDesemb", Format(CDate(DataGridDI.Rows(0).Cells("dDesemb").Value.ToString.Trim), "yyyy-MM-dd"))
                        wr.WriteElementString("cExportador", DataGridDI.Rows(0).Cells("cExportador").Value.ToString.Trim)

                        For iX = 0 To DataGridDI.Rows.Count - 1

                            '            <adi>
                            wr.WriteStartElement("adi")
                            ' Val drops leading zeros: "001" is written as "1".
                            wr.WriteElementString("nAdicao", Val(DataGridDI.Rows(iX).Cells("nAdicao").Value.ToString.Trim))

                            wr.WriteElementString("nSeqAdic", Val(DataGridDI.Rows(iX).Cells("nSeqAdic").Value.ToString.Trim))
                            wr.WriteElementString("cFabricante", DataGridDI.Rows(iX).Cells("cFabricante").Value.ToString.Trim)

                            ' The discount is written only when positive.
                            If Val(DataGridDI.Rows(iX).Cells("vDescDI").Value.ToString.Trim.Replace(",", ".")) > 0 Then
                                wr.WriteElementString("vDescDI", DataGridDI.Rows(iX).Cells("vDescDI").Value.ToString.Trim)
                            End If

                            wr.WriteEndElement()
                            '            </adi>

                        Next

                        wr.WriteEndElement()
                        '            </DI>


                    End If

                    ' Purchase order, order item and FCI numbers are each optional.
                    If xPed.Trim.Length <> 0 Then
                        wr.WriteElementString("xPed", xPed)
                    End If

                    If nItemPed.Trim.Length <> 0 Then
                        wr.WriteElementString("nItemPed", nItemPed)
                    End If

                    If FCI.Trim.Length <> 0 Then
                        wr.WriteElementString("nFCI", FCI)
                    End If

                    '            </prod>
                    wr.WriteEndElement()

                    ' Shows a message and carries on; the item is still written.
                    If ItemTributacao = "XX" Then
                        MsgBox("Código de Tributação (CST ou CRT) do ICMS Inválido:" & vbCrLf & "Seq. Item: " & Format(iI + 1, "000") & " da Nota Número: " & AF.Numero, MsgBoxStyle.Critical, "MENSAGEM")
                    End If


                    '            <imposto>
                    wr.WriteStartElement("imposto")
                    ' ICMS, IPI and II are written only for items without ISS value and with a
                    ' CST; items with ISS value get ISSQN instead.
                    If Val(ItemValorISS.Replace(",", ".")) = 0 And ItemTributacao <> "" Then
                        '                <ICMS>
                        wr.WriteStartElement("ICMS")
                        ' Each recognised CST opens exactly one ICMSxx child, and the shared
                        ' WriteEndElement after the last branch closes it.
                        If ItemTributacao = "00" Then
                            wr.WriteStartElement("ICMS00")

                            wr.WriteElementString("orig", ItemOrigemMercadoria)
                            wr.WriteElementString("CST", ItemTributacao)
                            wr.WriteElementString("modBC", ItemCalculoBase)
                            wr.WriteElementString("vBC", ItemBaseICMS)
                            wr.WriteElementString("pICMS", ItemICMS)
                            wr.WriteElementString("vICMS", ItemValorICMS)
                        End If

                        If ItemTributacao = "10" Then
                            wr.WriteStartElement("ICMS10")
                            wr.WriteElementString("orig", ItemOrigemMercadoria)
                            wr.WriteElementString("CST", ItemTributacao)
                            ' The own-ICMS mode is fixed at "0"; the item's mode goes to modBCST.
                            wr.WriteElementString("modBC", "0")
                            wr.WriteElementString("vBC", ItemBaseICMS)
                            wr.WriteElementString("pICMS", ItemICMS)
                            wr.WriteElementString("vICMS", ItemValorICMS)
                            wr.WriteElementString("modBCST", ItemCalculoBase)
                            ' MVA and ST base reduction are optional, written only when nonzero.
                            If Val(ItemAliqIVA.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("pMVAST", ItemAliqIVA)
                            End If

                            If Val(ItemReducaoBaseICMSSubs.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("pRedBCST", ItemReducaoBaseICMSSubs)
                            End If

                            wr.WriteElementString("vBCST", ItemBaseSubst)
                            wr.WriteElementString("pICMSST", ItemICMSSubst)
                            wr.WriteElementString("vICMSST", ItemValorSubst)
                        End If

                        If ItemTributacao = "20" Then
                            wr.WriteStartElement("ICMS20")
                            wr.WriteElementString("orig", ItemOrigemMercadoria)
                            wr.WriteElementString("CST", ItemTributacao)
                            wr.WriteElementString("modBC", ItemCalculoBase)
                            wr.WriteElementString("pRedBC", ItemReducaoBaseICMS)
                            wr.WriteElementString("vBC", ItemBaseICMS)
                            wr.WriteElementString("pICMS", ItemICMS)
                            wr.WriteElementString("vICMS", ItemValorICMS)
                        End If

                        If ItemTributacao = "30" Then
                            ' CST 30 carries only substitution data, with no own ICMS base or
                            ' value.
                            wr.WriteStartElement("ICMS30")
                            wr.WriteElementString("orig", ItemOrigemMercadoria)
                            wr.WriteElementString("CST", ItemTributacao)
                            wr.WriteElementString("modBCST", ItemCalculoBase)
                            If Val(ItemAliqIVA.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("pMVAST", ItemAliqIVA)
                            End If
                            If Val(ItemReducaoBaseICMSSubs.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("pRedBCST", ItemReducaoBaseICMSSubs)
                            End If
                            wr.WriteElementString("vBCST", ItemBaseSubst)
                            wr.WriteElementString("pICMSST", ItemICMSSubst)
                            wr.WriteElementString("vICMSST", ItemValorSubst)
                        End If

                        ' CSTs 40, 41 and 50 share ICMS40, which carries only origin and CST.
                        If ItemTributacao = "40" Or ItemTributacao = "41" Or ItemTributacao = "50" Then
                            wr.WriteStartElement("ICMS40")
                            wr.WriteElementString("orig", ItemOrigemMercadoria)
                            wr.WriteElementString("CST", ItemTributacao)
                        End If
                        If ItemTributacao = "51" Then
                            ' CST 51 omits each of its four amounts that is zero.
                            wr.WriteStartElement("ICMS51")
                            wr.WriteElementString("orig", ItemOrigemMercadoria)
                            wr.WriteElementString("CST", ItemTributacao)
                            wr.WriteElementString("modBC", ItemCalculoBase)

                            If Val(ItemReducaoBaseICMS.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("pRedBC", ItemReducaoBaseICMS)
                            End If


                            If Val(ItemBaseICMS.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("vBC", ItemBaseICMS)
                            End If

                            If Val(ItemICMS.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("pICMS", ItemICMS)
                            End If


                            If Val(ItemValorICMS.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("vICMS", ItemValorICMS)
                            End If
                        End If

                        'ICMS Substitutivo
                        If ItemTributacao = "60" Then
                            ' CST 60 reports retained ST from the item's substitution base and
                            ' value columns.
                            wr.WriteStartElement("ICMS60")
                            wr.WriteElementString("orig", ItemOrigemMercadoria)
                            wr.WriteElementString("CST", ItemTributacao)
                            wr.WriteElementString("vBCSTRet", ItemBaseSubst)
                            wr.WriteElementString("vICMSSTRet", ItemValorSubst)
                        End If

                        If ItemTributacao = "70" Then
                            ' CST 70 mirrors CST 10, plus a mandatory own-ICMS base reduction.
                            wr.WriteStartElement("ICMS70")
                            wr.WriteElementString("orig", ItemOrigemMercadoria)
                            wr.WriteElementString("CST", ItemTributacao)
                            wr.WriteElementString("modBC", "0")
                            wr.WriteElementString("pRedBC", ItemReducaoBaseICMS)
                            wr.WriteElementString("vBC", ItemBaseICMS)
                            wr.WriteElementString("pICMS", ItemICMS)
                            wr.WriteElementString("vICMS", ItemValorICMS)
                            wr.WriteElementString("modBCST", ItemCalculoBase)
                            If Val(ItemAliqIVA.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("pMVAST", ItemAliqIVA)
                            End If
                            If Val(ItemReducaoBaseICMSSubs.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("pRedBCST", ItemReducaoBaseICMSSubs)
                            End If
                            wr.WriteElementString("vBCST", ItemBaseSubst)
                            wr.WriteElementString("pICMSST", ItemICMSSubst)
                            wr.WriteElementString("vICMSST", ItemValorSubst)
                        End If

                        If ItemTributacao = "90" Then
                            ' CST 90 fixes the own mode at "3"; its ST block follows only when MVA
                            ' is nonzero.
                            wr.WriteStartElement("ICMS90")
                            wr.WriteElementString("orig", ItemOrigemMercadoria)
                            wr.WriteElementString("CST", ItemTributacao)
                            wr.WriteElementString("modBC", "3")
                            wr.WriteElementString("vBC", ItemBaseICMS)
                            If Val(ItemReducaoBaseICMS.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("pRedBC", ItemReducaoBaseICMS)
                            End If
                            wr.WriteElementString("pICMS", ItemICMS)
                            wr.WriteElementString("vICMS", ItemValorICMS)

                            If Val(ItemAliqIVA.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("modBCST", ItemCalculoBase)
                                wr.WriteElementString("pMVAST", ItemAliqIVA)
                                If Val(ItemReducaoBaseICMSSubs.Replace(",", ".")) <> 0 Then
                                    wr.WriteElementString("pRedBCST", ItemReducaoBaseICMSSubs)
                                End If
                                wr.WriteElementString("vBCST", ItemBaseSubst)
                                wr.WriteElementString("pICMSST", ItemICMSSubst)
                                wr.WriteElementString("vICMSST", ItemValorSubst)
                            End If
                        End If

                        'NF-E Fevereiro, 2011 - Calculo de Credito do Simples Nacional.
                        If ItemTributacao = "101" Then
                            ' CSOSN 101 carries only the Simples credit rate and value.
                            wr.WriteStartElement("ICMSSN101")
                            wr.WriteElementString("orig", ItemOrigemMercadoria)
                            wr.WriteElementString("CSOSN", ItemTributacao)
                            wr.WriteElementString("pCredSN", ItemAliqCredSN)
                            wr.WriteElementString("vCredICMSSN", ItemValorCredSN)
                        End If

                        ' CSOSNs 102, 103, 300 and 400 share ICMSSN102 with origin and CSOSN only.
                        If ItemTributacao = "102" Or ItemTributacao = "103" Or ItemTributacao = "300" Or ItemTributacao = "400" Then
                            wr.WriteStartElement("ICMSSN102")
                            wr.WriteElementString("orig", ItemOrigemMercadoria)
                            wr.WriteElementString("CSOSN", ItemTributacao)
                        End If

                        If ItemTributacao = "201" Then
                            ' CSOSN 201 combines ST data with the Simples credit.
                            wr.WriteStartElement("ICMSSN201")
                            wr.WriteElementString("orig", ItemOrigemMercadoria)
                            wr.WriteElementString("CSOSN", ItemTributacao)
                            wr.WriteElementString("modBCST", ItemCalculoBase)
                            If Val(ItemAliqIVA.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("pMVAST", ItemAliqIVA)
                            End If
                            If Val(ItemReducaoBaseICMSSubs.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("pRedBCST", ItemReducaoBaseICMSSubs)
                            End If
                            wr.WriteElementString("vBCST", ItemBaseSubst)
                            wr.WriteElementString("pICMSST", ItemICMSSubst)
                            wr.WriteElementString("vICMSST", ItemValorSubst)
                            wr.WriteElementString("pCredSN", ItemAliqCredSN)
                            wr.WriteElementString("vCredICMSSN", ItemValorCredSN)
                        End If


                        If ItemTributacao = "202" Or ItemTributacao = "203" Then
                            ' CSOSNs 202 and 203 share ST data without a credit.
                            wr.WriteStartElement("ICMSSN202")
                            wr.WriteElementString("orig", ItemOrigemMercadoria)
                            wr.WriteElementString("CSOSN", ItemTributacao)
                            wr.WriteElementString("modBCST", ItemCalculoBase)
                            If Val(ItemAliqIVA.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("pMVAST", ItemAliqIVA)
                            End If
                            If Val(ItemReducaoBaseICMSSubs.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("pRedBCST", ItemReducaoBaseICMSSubs)
                            End If
                            wr.WriteElementString("vBCST", ItemBaseSubst)
                            wr.WriteElementString("pICMSST", ItemICMSSubst)
                            wr.WriteElementString("vICMSST", ItemValorSubst)
                        End If

                        If ItemTributacao = "500" Then
                            ' CSOSN 500 reports retained ST like CST 60.
                            wr.WriteStartElement("ICMSSN500")
                            wr.WriteElementString("orig", ItemOrigemMercadoria)
                            wr.WriteElementString("CSOSN", ItemTributacao)
                            wr.WriteElementString("vBCSTRet", ItemBaseSubst)
                            wr.WriteElementString("vICMSSTRet", ItemValorSubst)
                        End If

                        If ItemTributacao = "900" Then
                            ' CSOSN 900 writes own ICMS, ST and credit, with ST written whether or
                            ' not MVA is set.
                            wr.WriteStartElement("ICMSSN900")
                            wr.WriteElementString("orig", ItemOrigemMercadoria)
                            wr.WriteElementString("CSOSN", ItemTributacao)
                            wr.WriteElementString("modBC", "3")
                            wr.WriteElementString("vBC", ItemBaseICMS)
                            If Val(ItemReducaoBaseICMS.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("pRedBC", ItemReducaoBaseICMS)
                            End If
                            wr.WriteElementString("pICMS", ItemICMS)
                            wr.WriteElementString("vICMS", ItemValorICMS)

                            wr.WriteElementString("modBCST", ItemCalculoBase)
                            If Val(ItemAliqIVA.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("pMVAST", ItemAliqIVA)
                            End If
                            If Val(ItemReducaoBaseICMSSubs.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("pRedBCST", ItemReducaoBaseICMSSubs)
                            End If
                            wr.WriteElementString("vBCST", ItemBaseSubst)
                            wr.WriteElementString("pICMSST", ItemICMSSubst)
                            wr.WriteElementString("vICMSST", ItemValorSubst)

                            wr.WriteElementString("pCredSN", ItemAliqCredSN)
                            wr.WriteElementString("vCredICMSSN", ItemValorCredSN)

                        End If

                        'Vale Lembrar que não existe mais ICMS52 e ICMS 53 '16/03/2009

                        '                    </ICMSxx>
                        wr.WriteEndElement()
                        '                </ICMS>
                        wr.WriteEndElement()

                        ' A blank IPI CST writes no IPI group.
                        If ItemTributacaoIPI.Trim.Length <> 0 Then
                            '            <IPI>
                            wr.WriteStartElement("IPI")
                            ' The framing code is always "999".
                            wr.WriteElementString("cEnq", "999")
                            'Vale Lembrar que o item CST 50 de IPI só pode ser utilizado quando for industria e não para revendedora.
                            If ItemTributacaoIPI = "00" Or ItemTributacaoIPI = "49" Or ItemTributacaoIPI = "50" Or ItemTributacaoIPI = "99" Then
                                '                <IPITrib>
                                wr.WriteStartElement("IPITrib")
                                wr.WriteElementString("CST", ItemTributacaoIPI)
                                ' The IPI base is the item total.
                                wr.WriteElementString("vBC", ItemValTotal)
                                wr.WriteElementString("pIPI", ItemIPI)
                                wr.WriteElementString("vIPI", ItemValorIPI)
                            Else

                                'Quando for CFOP Igual ao Original não envia os valores, só preenche se for o Caso

                                wr.WriteStartElement("IPINT")
                                wr.WriteElementString("CST", ItemTributacaoIPI)

                                ' IPINT values appear only when preserving the original CFOP in
                                ' conversion mode and the item has IPI value.
                                If PreservaCFOPItemOriginal Then
                                    If NomeRegraConversaoICMS.Trim.Length <> 0 Or NomeRegraConversaoIPI.Trim.Length <> 0 Or NomeRegraConversaoPISCOFINS.Trim.Length <> 0 Then
                                        If Val(ItemValorIPI.Replace(",", ".")) <> 0 Then
                                            wr.WriteElementString("vBC", ItemValTotal)
                                            wr.WriteElementString("pIPI", ItemIPI)
                                            wr.WriteElementString("vIPI", ItemValorIPI)
                                        End If
                                    End If
                                End If


                            End If
                            wr.WriteEndElement()
                            '            </IPI>
                            wr.WriteEndElement()
                        End If

                        ' TrataZerosNaoSignificativos turns a blank base into "0", so this test
                        ' passes for every item that reaches it, and II is written with zero
                        ' values when there is no import data.
                        If ItemBaseII.Trim.Length <> 0 Then
                            wr.WriteStartElement("II")
                            wr.WriteElementString("vBC", ItemBaseII)
                            wr.WriteElementString("vDespAdu", ItemValorDespAdu)
                            wr.WriteElementString("vII", ItemValorII)
                            wr.WriteElementString("vIOF", ItemValorIOFII)
                            wr.WriteEndElement()
                        End If

                    End If

                    ' Any nonzero ISS value writes ISSQN, based on the item total and the issuer's
                    ' city.
                    If Val(ItemValorISS.Replace(",", ".")) <> 0 Then
                        wr.WriteStartElement("ISSQN")
                        wr.WriteElementString("vBC", ItemValTotal)
                        wr.WriteElementString("vAliq", ItemISS)
                        wr.WriteElementString("vISSQN", ItemValorISS)
                        wr.WriteElementString("cMunFG", CXCodigoCidade)
                        wr.WriteElementString("cListServ", ItemCodigoServicoISS)
                        ' A blank ISSQN situation is written as "N".
                        If ItemSitTribISSQN.Trim.Length = 0 Then ItemSitTribISSQN = "N"
                        wr.WriteElementString("cSitTrib", ItemSitTribISSQN)
                        wr.WriteEndElement()
                    End If


                    ' A blank PIS CST writes nothing, except under Status "W", where a non-taxed
                    ' group with CST 04 is written.
                    If ItemTributacaoPIS.Trim.Length = 0 Then
                        If Status = "W" Then
                            wr.WriteStartElement("PIS")
                            wr.WriteStartElement("PISNT")
                            wr.WriteElementString("CST", "04")
                            wr.WriteEndElement()
                            wr.WriteEndElement()
                        End If
                    Else
                        wr.WriteStartElement("PIS")

                        ' And binds tighter than Or, so 01, 02 and 05 always take PISAliq, while
                        ' 50 takes it only in conversion mode.
                        If ItemTributacaoPIS = "01" Or ItemTributacaoPIS = "02" Or ItemTributacaoPIS = "05" Or ItemTributacaoPIS = "50" And (NomeRegraConversaoICMS.Trim.Length <> 0 Or NomeRegraConversaoIPI.Trim.Length <> 0 Or NomeRegraConversaoPISCOFINS.Trim.Length <> 0) Then

                            ' PISAliq
                            Dim PIS_PISAliq_PISNT_CST As String = ItemTributacaoPIS

                            ' CST 05 is written as 01 inside PISAliq, and the ST part goes in a
                            ' separate PISST group.
                            If ItemTributacaoPIS = "05" Then
                                PIS_PISAliq_PISNT_CST = "01"
                            End If

                            wr.WriteStartElement("PISAliq") '<PISAliq><CST>01</CST><vBC/><pPIS/><vPIS/></PISAliq>
                            wr.WriteElementString("CST", PIS_PISAliq_PISNT_CST)
                            wr.WriteElementString("vBC", ItemBaseCalculoPISCOFINS)
                            ' The rate has two decimals, and Format may use the culture's comma,
                            ' hence the Replace: Val("1.65") gives "1.65", and 0 gives "0.00".
                            wr.WriteElementString("pPIS", Format(Val(ItemPIS.Replace(",", ".")), "##########0.00").Replace(",", "."))
                            wr.WriteElementString("vPIS", ItemValorPIS)

                        End If

                        ' CST 03 is quantity-based: the item quantity is the base, and the rate
                        ' has four decimals, e.g. 0.1 gives "0.1000".
                        If ItemTributacaoPIS = "03" Then '<PISQtde><CST>03</CST><qBCProd/><vAliqProd/><vPIS/></PISQtde>
                            wr.WriteStartElement("PISQtde")
                            wr.WriteElementString("CST", ItemTributacaoPIS)
                            wr.WriteElementString("qBCProd", ItemQtde)
                            wr.WriteElementString("vAliqProd", Format(Val(ItemPIS.Replace(",", ".")), "##########0.0000").Replace(",", "."))
                            wr.WriteElementString("vPIS", ItemValorPIS)
                        End If

                        If ItemTributacaoPIS = "04" Or ItemTributacaoPIS = "06" Or ItemTributacaoPIS = "07" Or ItemTributacaoPIS = "08" Or ItemTributacaoPIS = "09" Then
                            wr.WriteStartElement("PISNT")
                            wr.WriteElementString("CST", ItemTributacaoPIS)
                        End If
                        ' A string comparison of two-character codes from "49" to "99" selects
                        ' PISOutr, except 50 in conversion mode, which already went to PISAliq.
                        If (ItemTributacaoPIS >= "49" And ItemTributacaoPIS <= "99") And Not (ItemTributacaoPIS = "50" And (NomeRegraConversaoICMS.Trim.Length <> 0 Or NomeRegraConversaoIPI.Trim.Length <> 0 Or NomeRegraConversaoPISCOFINS.Trim.Length <> 0)) Then 'Se Não Tiver Regra de Conversão de Conta Contábil Podendo Envolver Pis e Cofins Usa o Else

                            wr.WriteStartElement("PISOutr")

                            wr.WriteElementString("CST", ItemTributacaoPIS)
                            ' A zero PIS value reports a zero base instead of the computed base.
                            If Val(ItemValorPIS.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("vBC", ItemBaseCalculoPISCOFINS)
                            Else
                                wr.WriteElementString("vBC", "0.00")
                            End If
                            wr.WriteElementString("pPIS", Format(Val(ItemPIS.Replace(",", ".")), "##########0.00").Replace(",", "."))
                            wr.WriteElementString("vPIS", ItemValorPIS)
                        End If

                        ' Closes the chosen PIS child, then PIS itself.
                        wr.WriteEndElement()  'Close PISAliq/PISQtde/PISNT/PISOutr
                        wr.WriteEndElement()

                        ' PISST is a sibling of PIS, written after PIS is closed.
                        If ItemTributacaoPIS = "05" Then
                            wr.WriteStartElement("PISST")
                            wr.WriteElementString("vBC", ItemBaseCalculoPISCOFINS)
                            wr.WriteElementString("pPIS", Format(Val(ItemPIS.Replace(",", ".")), "##########0.00").Replace(",", "."))
                            wr.WriteElementString("vPIS", ItemValorPIS)
                            wr.WriteEndElement()
                        End If

                    End If

                    ' COFINS follows the same CST rules as PIS, including the Status "W" default
                    ' of 04 for a blank CST.
                    If ItemTributacaoCOFINS.Trim.Length = 0 Then
                        If Status = "W" Then
                            wr.WriteStartElement("COFINS")
                            wr.WriteStartElement("COFINSNT")
                            wr.WriteElementString("CST", "04")
                            wr.WriteEndElement()
                            wr.WriteEndElement()
                        End If
                    Else
                        wr.WriteStartElement("COFINS")

                        ' Same precedence as PIS: 01, 02 and 05 always take COFINSAliq, while 50
                        ' takes it only in conversion mode.
                        If ItemTributacaoCOFINS = "01" Or ItemTributacaoCOFINS = "02" Or ItemTributacaoCOFINS = "05" Or ItemTributacaoCOFINS = "50" And (NomeRegraConversaoICMS.Trim.Length <> 0 Or NomeRegraConversaoIPI.Trim.Length <> 0 Or NomeRegraConversaoPISCOFINS.Trim.Length <> 0) Then ' '50' é "Saída com Suspensão"
                            wr.WriteStartElement("COFINSAliq")

                            Dim COFINS_COFINSAliq_COFINSNT_CST As String = ItemTributacaoCOFINS ' 5=01
                            ' CST 05 is written as 01, with a separate COFINSST group after
                            ' COFINS.
                            If ItemTributacaoCOFINS = "05" Then
                                COFINS_COFINSAliq_COFINSNT_CST = "01"
                            End If

                            '<COFINSAliq><CST>01</CST><vBC/><pCOFINS/><vCOFINS/></COFINSAliq>

                            wr.WriteElementString("CST", COFINS_COFINSAliq_COFINSNT_CST)
                            wr.WriteElementString("vBC", ItemBaseCalculoPISCOFINS)
                            wr.WriteElementString("pCOFINS", Format(Val(ItemCOFINS.Replace(",", ".")), "##########0.00").Replace(",", "."))
                            wr.WriteElementString("vCOFINS", ItemValorCOFINS)

                        End If

                        If ItemTributacaoCOFINS = "03" Then
                            wr.WriteStartElement("COFINSQtde")
                            wr.WriteElementString("CST", ItemTributacaoCOFINS)
                            wr.WriteElementString("qBCProd", ItemQtde)
                            ' The quantity-based COFINS rate has four decimals, like PIS.
                            wr.WriteElementString("vAliqProd", Format(Val(ItemCOFINS.Replace(",", ".")), "##########0.0000").Replace(",", "."))
                            wr.WriteElementString("vCOFINS", ItemValorCOFINS)
                        End If

                        If ItemTributacaoCOFINS = "04" Or ItemTributacaoCOFINS = "06" Or ItemTributacaoCOFINS = "07" Or ItemTributacaoCOFINS = "08" Or ItemTributacaoCOFINS = "09" Then
                            wr.WriteStartElement("COFINSNT")
                            wr.WriteElementString("CST", ItemTributacaoCOFINS)
                        End If

                        ' Codes "49" to "99" take COFINSOutr, except 50 in conversion mode.
                        If (ItemTributacaoCOFINS >= "49" And ItemTributacaoCOFINS <= "99") And Not (ItemTributacaoCOFINS = "50" And (NomeRegraConversaoICMS.Trim.Length <> 0 Or NomeRegraConversaoIPI.Trim.Length <> 0 Or NomeRegraConversaoPISCOFINS.Trim.Length <> 0)) Then ' '50' é "Saída com Suspensão" 'Se Não Tiver Regra de Conversão de Conta Contábil Podendo Envolver Pis e Cofins Usa o Else

                            wr.WriteStartElement("COFINSOutr")

                            wr.WriteElementString("CST", ItemTributacaoCOFINS)
                            If Val(ItemValorCOFINS.Replace(",", ".")) <> 0 Then
                                wr.WriteElementString("vBC", ItemBaseCalculoPISCOFINS)
                            Else
                                wr.WriteElementString("vBC", "0.00")
                            End If
                            wr.WriteElementString("pCOFINS", Format(Val(ItemCOFINS.Replace(",", ".")), "##########0.00").Replace(",", "."))
                            wr.WriteElementString("vCOFINS", ItemValorCOFINS)
                        End If

                        wr.WriteEndElement() ' COFINSAliq/COFINSQtde/COFINSNT/COFINSOutr
                        wr.WriteEndElement()

                        ' COFINSST is a sibling of COFINS, like PISST.
                        If ItemTributacaoCOFINS = "05" Then
                            wr.WriteStartElement("COFINSST")
                            wr.WriteElementString("vBC", ItemBaseCalculoPISCOFINS)
                            wr.WriteElementString("pCOFINS", Format(Val(ItemCOFINS.Replace(",", ".")), "##########0.00").Replace(",", "."))
                            wr.WriteElementString("vCOFINS", ItemValorCOFINS)
                            wr.WriteEndElement()
                        End If

                    End If

                    '            </imposto>
                    wr.WriteEndElement()

                    ' Additional product text goes after imposto, as the last child of det.
                    If ItemInfAdProd.Trim.Length <> 0 Then
                        wr.WriteElementString("infAdProd", ItemInfAdProd)
                    End If

                    '        </det>
                    wr.WriteEndElement()

                Next

                '        <total>
                wr.WriteStartElement("total")

                '            <ICMSTot>
                wr.WriteStartElement("ICMSTot")


                ' Totals come from the note header, not from summing the items, and each is
                ' zero-normalised.
                wr.WriteElementString("vBC", TrataZerosNaoSignificativos(AF.BaseICMS.Replace(",", ".")))

                wr.WriteElementString("vICMS", TrataZerosNaoSignificativos(AF.ValorICMS.Replace(",", ".")))

                wr.WriteElementString("vBCST", TrataZerosNaoSignificativos(AF.BaseICMSSubs.Replace(",", ".")))

                wr.WriteElementString("vST", TrataZerosNaoSignificativos(AF.ValorICMSSubs.Replace(",", ".")))

                wr.WriteElementString("vProd", TrataZerosNaoSignificativos(AF.TotalProduto.Replace(",", ".")))

                wr.WriteElementString("vFrete", TrataZerosNaoSignificativos(AF.ValorFrete.Replace(",", ".")))

                wr.WriteElementString("vSeg", TrataZerosNaoSignificativos(AF.ValorSeguro.Replace(",", ".")))

                wr.WriteElementString("vDesc", TrataZerosNaoSignificativos(AF.Desconto.Replace(",", ".")))


                wr.WriteElementString("vII", TrataZerosNaoSignificativos(AF.TotalValorII.Replace(",", ".")))

                wr.WriteElementString("vIPI", TrataZerosNaoSignificativos(AF.TotalIPI.Replace(",", ".")))

                wr.WriteElementString("vPIS", TrataZerosNaoSignificativos(AF.TotalPIS.Replace(",", ".")))

                wr.WriteElementString("vCOFINS", TrataZerosNaoSignificativos(AF.TotalCOFINS.Replace(",", ".")))

                wr.WriteElementString("vOutro", TrataZerosNaoSignificativos(AF.ValorOutrasTotal.Replace(",", ".")))

                wr.WriteElementString("vNF", TrataZerosNaoSignificativos(AF.ValorTotal.Replace(",", ".")))

                '            </ICMSTot>
                wr.WriteEndElement()

                ' The service totals group appears only with a nonzero service total, which is
                ' written as both vServ and vBC.
                If Val(AF.TotalServicos.Replace(",", ".")) <> 0 Then
                    wr.WriteStartElement("ISSQNtot")
                    wr.WriteElementString("vServ", TrataZerosNaoSignificativos(AF.TotalServicos.Replace(",", ".")))
                    wr.WriteElementString("vBC", TrataZerosNaoSignificativos(AF.TotalServicos.Replace(",", ".")))

                    If Val(AF.ValorISS.Replace(",", ".")) <> 0 Then
                        wr.WriteElementString("vISS", TrataZerosNaoSignificativos(AF.ValorISS.Replace(",", ".")))
                    End If

                    If Val(AF.TotalPISServicos.Replace(",", ".")) <> 0 Then
                        wr.WriteElementString("vPIS", TrataZerosNaoSignificativos(AF.TotalPISServicos.Replace(",", ".")))
                    End If

                    If Val(AF.TotalCOFINSServicos.Replace(",", ".")) <> 0 Then
                        wr.WriteElementString("vCOFINS", TrataZerosNaoSignificativos(AF.TotalCOFINSServicos.Replace(",", ".")))
                    End If
                    wr.WriteEndElement()
                End If

                ' Retentions appear only with a nonzero total, and each retention is written only
                ' when nonzero.
                If Val(AF.TotalRetencoes.Replace(",", ".")) <> 0 Then
                    wr.WriteStartElement("retTrib")

                    If Val(AF.ValorRetidoPIS.Replace(",", ".")) <> 0 Then
                        wr.WriteElementString("vRetPIS", TrataZerosNaoSignificativos(AF.ValorRetidoPIS.Replace(",", ".")))
                    End If

                    If Val(AF.ValorRetidoCOFINS.Replace(",", ".")) <> 0 Then
                        wr.WriteElementString("vRetCOFINS", TrataZerosNaoSignificativos(AF.ValorRetidoCOFINS.Replace(",", ".")))
                    End If

                    If Val(AF.ValorRetidoCSLL.Replace(",", ".")) <> 0 Then
                        wr.WriteElementString("vRetCSLL", TrataZerosNaoSignificativos(AF.ValorRetidoCSLL.Replace(",", ".")))
                    End If

                    If Val(AF.BaseIRRF.Replace(",", ".")) <> 0 Then
                        wr.WriteElementString("vBCIRRF", TrataZerosNaoSignificativos(AF.BaseIRRF.Replace(",", ".")))
                    End If

                    If Val(AF.ValorRetidoIRRF.Replace(",", ".")) <> 0 Then
                        wr.WriteElementString("vIRRF", TrataZerosNaoSignificativos(AF.ValorRetidoIRRF.Replace(",", ".")))
                    End If

                    If Val(AF.BaseRetidoPrev.Replace(",", ".")) <> 0 Then
                        wr.WriteElementString("vBCRetPrev", TrataZerosNaoSignificativos(AF.BaseRetidoPrev.Replace(",", ".")))
                    End If

                    If Val(AF.ValorRetidoPrev.Replace(",", ".")) <> 0 Then
                        wr.WriteElementString("vRetPrev", TrataZerosNaoSignificativos(AF.ValorRetidoPrev.Replace(",", ".")))
                    End If

                    wr.WriteEndElement()
                End If

                '        </total>
                wr.WriteEndElement()

                '    <transp>
                wr.WriteStartElement("transp")

                ' The freight mode comes straight from the note.
                wr.WriteElementString("modFrete", AF.EmitenteTransp)

                ' transporta is always written, even when every field inside is blank.
                wr.WriteStartElement("transporta")
                If AF.CGCTransp.Trim.Length <> 0 Then
                    ' 14 characters gives CNPJ; any other non-blank length goes through MyRight
                    ' with a length of 14 and is written as CPF.
                    If AF.CGCTransp.Trim.Length = 14 Then
                        wr.WriteElementString("CNPJ", AF.CGCTransp.Trim)
                    Else
                        wr.WriteElementString("CPF", Funcoes.MyRight(AF.CGCTransp.Trim, 14))
                    End If
                End If

                If AF.Transportador.Trim.Length <> 0 Then
                    wr.WriteElementString("xNome", AF.Transportador.Trim)
                End If


                ' The carrier IE is stripped like the other registrations and written only when
                ' present.
                Dim transpa_IE As String = AF.IETransp.Trim.Replace(".", "").Replace("-", "").Replace("/", "").Replace(",", "")

                If transpa_IE.Trim.Length <> 0 Then
                    wr.WriteElementString("IE", transpa_IE.ToUpper)
                End If

                If AF.EnderecoTransp.Trim.Length <> 0 Then
                    wr.WriteElementString("xEnder", AF.EnderecoTransp.Trim)
                End If
                If AF.CidadeTransp.Trim.Length <> 0 Then
                    wr.WriteElementString("xMun", AF.CidadeTransp.Trim)
                End If

                If AF.UFTransp.Trim.Length <> 0 Then
                    wr.WriteElementString("UF", AF.UFTransp.Trim)
                End If

                wr.WriteEndElement()

                ' Vehicle data appears only when a plate exists.
                If AF.PlacaTransp.Trim.Length <> 0 Then
                    wr.WriteStartElement("veicTransp")
                    wr.WriteElementString("placa", AF.PlacaTransp.Trim)
                    If AF.UFPlaca.Trim.Length <> 0 Then
                        wr.WriteElementString("UF", AF.UFPlaca.Trim)
                    End If
                    If AF.ANTTPlaca.Trim.Length <> 0 Then
                        wr.WriteElementString("RNTC", AF.ANTTPlaca.Trim)
                    End If

                    wr.WriteEndElement()
                End If

                ' Volumes appear only when the quantity is positive, and weights only when
                ' nonzero, with commas turned into dots.
                If Val(AF.QtdeVolume.Trim) > 0 Then

                    wr.WriteStartElement("vol")

                    If Val(AF.QtdeVolume.Trim) <> 0 Then
                        wr.WriteElementString("qVol", AF.QtdeVolume.Trim)
                    End If

                    If AF.EspecieVolume.Trim.Length <> 0 Then
                        wr.WriteElementString("esp", AF.EspecieVolume.Trim)
                    End If

                    If AF.MarcaVolume.Trim.Length <> 0 Then
                        wr.WriteElementString("marca", AF.MarcaVolume.Trim)
                    End If

                    If AF.NumeroVolume.Trim.Length <> 0 Then
                        wr.WriteElementString("nVol", AF.NumeroVolume.Trim)
                    End If

                    If Val(AF.PesoLiquido.Replace(",", ".")) <> 0 Then
                        wr.WriteElementString("pesoL", AF.PesoLiquido.Replace(",", "."))
                    End If
                    If Val(AF.PesoBruto.Replace(",", ".")) <> 0 Then
                        wr.WriteElementString("pesoB", AF.PesoBruto.Replace(",", "."))
                    End If

                    wr.WriteEndElement()

                End If

                wr.WriteEndElement() ' fecha <transp>


                'Grupo de cobrança com as duplicatas a receber pelo cliente
                If AF.Faturas.Trim.Length <> 0 Then
                    ' Duplicates follow only when AF.Faturas is non-blank.
                    wr.WriteStartElement("cobr")

                    For s As Integer = 0 To DataGridViewFatura.Rows.Count - 1

                        Dim faturaNumero As String = DataGridViewFatura.Rows.Item(s).Cells("Numero").Value.ToString.Trim
                        Dim faturaVencimento As String = DataGridViewFatura.Rows.Item(s).Cells("Vencimento").Value.ToString.Trim
                        Dim faturaValor As String = DataGridViewFatura.Rows.Item(s).Cells("Valor").Value.ToString.Trim


                        'Só envia a duplicata se Numero, Vencimento e Valor estiverem preenchidos
                        If faturaNumero.Trim.Length <> 0 And faturaVencimento.Trim.Length <> 0 And faturaValor.Trim.Length <> 0 Then
                            ' A duplicate is written only when number, due date and value are all
                            ' filled; partial rows are skipped.
                            wr.WriteStartElement("dup")

                            wr.WriteElementString("nDup", faturaNumero.Trim)
                            ' The due date is parsed with CDate, so an invalid date throws and
                            ' ends the run.
                            wr.WriteElementString("dVenc", Format(CDate(faturaVencimento.Trim), "yyyy-MM-dd"))
                            wr.WriteElementString("vDup", TrataZerosNaoSignificativos(faturaValor.Replace(",", ".")))

                            wr.WriteEndElement()
                        End If
                    Next

                    wr.WriteEndElement()
                End If

                ' Starts from the contributor note and passes it through the Simples, CST 60, IBPT
                ' and SUFRAMA text builders in that order.
                Dim MsgCF As String = AF.ObsContribuinte.Trim


                ' Simples text applies when CRT is not "3".
                If CXOptanteSimplesNacional <> "3" Then

                    Dim Aliq_pCredSN_Sem_Repeticao As String = ""
                    Dim Valor_vCredICMSSN_String_Separado_Por_Ponto_e_Virgula As String = ""

                    For i As Integer = 0 To DataSet1.Tables(0).Rows.Count - 1

                        If DataSet1.Tables(0).Rows(i).Item("Tributacao").ToString.Trim = "101" Or DataSet1.Tables(0).Rows(i).Item("Tributacao").ToString.Trim = "201" Then

                            ' Distinct rates are kept through a substring search: rows "2.5",
                            ' "2.5" and "3.1" give "2.5;3.1;".
                            If Aliq_pCredSN_Sem_Repeticao.IndexOf(DataSet1.Tables(0).Rows(i).Item("AliqCredICMSSimplesNac").ToString.Trim) < 0 Then
                                Aliq_pCredSN_Sem_Repeticao = Aliq_pCredSN_Sem_Repeticao & DataSet1.Tables(0).Rows(i).Item("AliqCredICMSSimplesNac").ToString.Trim & ";"
                            End If
                            ' The running sum is re-parsed each time with commas turned into dots,
                            ' because "#0.00" may format with the culture's comma: 10 plus 5.5
                            ' gives "15.50".
                            Valor_vCredICMSSN_String_Separado_Por_Ponto_e_Virgula = Format(Val(Valor_vCredICMSSN_String_Separado_Por_Ponto_e_Virgula.Replace(",", ".")) + (Val(DataSet1.Tables(0).Rows(i).Item("ValorCredICMSSimplesNac").ToString.Replace(",", "."))), "#0.00")

                        End If

                    Next

                    If Not Aliq_pCredSN_Sem_Repeticao.Trim.Length = 0 Then
                        ' Removes the trailing separator; an empty list is left as is.
                        Aliq_pCredSN_Sem_Repeticao = Aliq_pCredSN_Sem_Repeticao.Trim.Substring(0, Aliq_pCredSN_Sem_Repeticao.Trim.Length - 1)
                    End If

                    MsgCF = AF.RetornaObservaoComTextoSimplesNacional(MsgCF, Aliq_pCredSN_Sem_Repeticao, Valor_vCredICMSSN_String_Separado_Por_Ponto_e_Virgula)

                End If


                'Inclusão dos Dados Especificos de ST
                Dim ConteudoObsERJ_vBCST60 As String = ""
                ' Sums the ST base and value of CST 60 and CSOSN 500 rows as formatted text, using
                ' the same comma handling as the Simples credit.
                Dim ConteudoObsERJ_vBCSTRet60 As String = ""

                Dim Valor_vBC_ICMSST60 As Double
                Dim Valor_vST_ICMSST60 As Double

                For i As Integer = 0 To DataSet1.Tables(0).Rows.Count - 1

                    If DataSet1.Tables(0).Rows(i).Item("Tributacao").ToString.Trim = "60" Or DataSet1.Tables(0).Rows(i).Item("Tributacao").ToString.Trim = "500" Then

                        Valor_vBC_ICMSST60 = Val(DataSet1.Tables(0).Rows(i).Item("ValorBaseICMSSubs").ToString.Replace(",", "."))
                        Valor_vST_ICMSST60 = Val(DataSet1.Tables(0).Rows(i).Item("ValorICMSSubs").ToString.Replace(",", "."))

                        ConteudoObsERJ_vBCST60 = Format(Val(ConteudoObsERJ_vBCST60.Replace(",", ".")) + Valor_vBC_ICMSST60, "#0.00")
                        ConteudoObsERJ_vBCSTRet60 = Format(Val(ConteudoObsERJ_vBCSTRet60.Replace(",", ".")) + Valor_vST_ICMSST60, "#0.00")

                    End If

                Next

                ' The sums stay "" when no row qualifies.
                MsgCF = AF.RetornaObservacaoComTextoCST60(MsgCF, ConteudoObsERJ_vBCST60, ConteudoObsERJ_vBCSTRet60)

                Dim DadosIBPTCST60 As DataTable = DataSet1.Tables(0)
                ' The IBPT text builder receives the whole item table.
                MsgCF = AF.RetornaObservacaoComTextoIBPT(MsgCF, DadosIBPTCST60)

                MsgCF = AF.RetornaObservacaoComTextoSuframa(MsgCF, AF.Suframa, AF.SuframaAliqBonif, AF.SuframaValBonif, AF.SuframaAliqDescSefaz, AF.SuframaValDescSefaz, AF.SuframaAliqDescPISCofins, AF.SuframaValDescPISCofins)

                ' infAdic is written only when there is fiscal or contributor text.
                If AF.ObsFisco.Trim.Length <> 0 Or MsgCF.Trim.Length <> 0 Then

                    wr.WriteStartElement("infAdic")

                    If AF.ObsFisco.Trim.Length <> 0 Then
                        wr.WriteElementString("infAdFisco", AF.ObsFisco.Trim)
                    End If

                    If MsgCF.Trim.Length <> 0 Then

                        ' Line breaks become spaces, so "a" CR LF "b" ends up as "a  b".
                        MsgCF = MsgCF.Replace(vbCr, " ").Replace(vbLf, " ")

                        wr.WriteElementString("infCpl", MsgCF.Trim) 'Info Adicionais NFe -Resolução CONFAZ

                    End If

                    wr.WriteEndElement()

                End If

                ' Export data appears only when the boarding UF is set.
                If AF.ExportaUF.Trim.Length <> 0 Then

                    wr.WriteStartElement("exporta")

                    wr.WriteElementString("UFEmbarq", AF.ExportaUF.Trim)
                    wr.WriteElementString("xLocEmbarq", AF.ExportaLocal.Trim)

                    wr.WriteEndElement()

                End If

                '    </infNFe>
                wr.WriteEndElement()

                '</NFe>
                wr.WriteEndElement()

                ' The writer is closed before the file is copied or read back, so all content is
                ' flushed to disk.
                wr.Close()

                ' Moves the file to the inbox when an inbox path is set, differs
                ' case-insensitively from the output path, and Status is not "W"; otherwise the
                ' file is signed in place.
                If PathCaixaEntradaXML.Trim.Length <> 0 And FileNameNFeXML.ToUpper <> (PathCaixaEntradaXML & "\" & NomeArquivoXML.Trim).ToUpper And Status <> "W" Then 'Quando a Origem Já é O Diretório O XML de Destino
                    ' Copies with overwrite, then deletes the source, leaving the
                    ' NomeArquivoSaidaIntegracaoStatusW path without a file.
                    System.IO.File.Copy(FileNameNFeXML, PathCaixaEntradaXML & "\" & NomeArquivoXML.Trim, True)
                    System.IO.File.Delete(FileNameNFeXML)
                Else

                    Dim CertificadoDigital As New System.Security.Cryptography.X509Certificates.X509Certificate2

                    If NomeRegraConversaoICMS.Trim.Length <> 0 Or NomeRegraConversaoIPI.Trim.Length <> 0 Or NomeRegraConversaoPISCOFINS.Trim.Length <> 0 Then
                        Try
                            ' Conversion mode loads the certificate from the DB2 connection. A
                            ' failure shows a message and exits the method; the Finally block
                            ' still closes the connection and writer, and no later rows are
                            ' processed.
                            Funcoes.RecuperaCertificadoPublicoTelveza(CertificadoDigital, "", MySettingsConnectionStringDB2)
                        Catch ex As Exception
                            MsgBox("Erro - Identificacao do Certificado Publico - " & ex.Message, MsgBoxStyle.Exclamation)
                            Exit Sub
                        End Try

                    Else
                        ' Outside conversion mode the signer gets no certificate object, only the
                        ' serial number.
                        CertificadoDigital = Nothing
                    End If

                    Dim Assinante As New NFEAssinaturaDigitalXML(MySettingsCertificadoSerial.Trim, NFEAssinaturaDigitalXML.CertificadoCriterio.PorNroSerial, True, CertificadoDigital)
                    ' Signs the file in place; the reference "#NFe" plus the key must match the Id
                    ' written on infNFe.
                    Assinante.GeraAssinaturaDigitalXML(FileNameNFeXML, FileNameNFeXML, "#NFe" & ChaveAcessoNFE)

                    'Leitura do Arquivo XML para Inclusão dos Itens do Protocolo de Impressão

                    Dim XmlDoc As New Xml.XmlDocument
                    XmlDoc.Load(FileNameNFeXML)
                    ' The NFe node list is taken from the signed file before the writer below
                    ' overwrites that file.
                    Dim XmlEnv As Xml.XmlNodeList = XmlDoc.GetElementsByTagName("NFe")

                    'cria o xml de envio <enviNFe> e inclui a NFe assinada

                    wr = New XmlTextWriter(FileNameNFeXML, asc)

                    ' Overwrites the file with an enviNFe envelope that has no children yet; the
                    ' signed NFe now exists only in XmlDoc.
                    wr.WriteStartDocument()
                    wr.Formatting = Formatting.Indented
                    wr.WriteStartElement("enviNFe", "http://www.portalfiscal.inf.br/nfe")
                    wr.WriteAttributeString("versao", MySettingsleiauteNFe)
                    ' The lot id is the 8-digit note number.
                    wr.WriteElementString("idLote", AF.Numero)
                    wr.WriteEndElement()
                    wr.Close()

                    Dim xmlDoc_NF As New Xml.XmlDocument
                    xmlDoc_NF.Load(FileNameNFeXML)
                    ' Imports a deep copy of the signed NFe; this must happen before
                    ' XmlDoc.LoadXml replaces the document that the node list reads from.
                    xmlDoc_NF.DocumentElement.AppendChild(xmlDoc_NF.ImportNode(XmlEnv.Item(0), True))

                    'Leitura em Memória do Como Seria o Protocolo de Retorno
                    Dim XmlRet As String = ""

                    ' The protNFe block is built from fixed text inside this method, without
                    ' contacting any service.
                    XmlRet = XmlRet & "<protNFe versao='4.00'>"

                    XmlRet = XmlRet & "<infProt Id='Id999999999999999'>"

                    XmlRet = XmlRet & "<tpAmb>1</tpAmb>"
                    XmlRet = XmlRet & "<verAplic>SP_NFE_PL009_V4</verAplic>"
                    ' chNFe uses AF.ChaveAcessoNFE, which holds the integration key copied at the
                    ' start of the row, not the key used for the file name.
                    XmlRet = XmlRet & "<chNFe>" & AF.ChaveAcessoNFE & "</chNFe>"
                    ' The receipt time comes from the emission date, with a fixed -03:00 offset
                    ' appended.
                    XmlRet = XmlRet & "<dhRecbto>" & Format(CDate(AF.DataEmissao), "yyyy-MM-ddTHH:mm:ss") & "-03:00</dhRecbto>"
                    XmlRet = XmlRet & "<nProt>999999999999999</nProt>"
                    XmlRet = XmlRet & "<digVal>7HAa33bwmei5lhIHfxXIfvElHIw=</digVal>"
                    XmlRet = XmlRet & "<cStat>100</cStat>"
                    XmlRet = XmlRet & "<xMotivo>Autorizado o uso da NF-e</xMotivo>"
                    XmlRet = XmlRet & "</infProt>"
                    XmlRet = XmlRet & "</protNFe>"

                    'Inclusão dos Itens Simulando o Retorno da Sefaz

                    XmlDoc.LoadXml(XmlRet)
                    ' LoadXml discards the earlier XmlDoc content; only the protNFe node is read
                    ' from it.
                    Dim XmlRetFakeDaSEFAZ As Xml.XmlNodeList = XmlDoc.GetElementsByTagName("protNFe")
                    xmlDoc_NF.DocumentElement.AppendChild(xmlDoc_NF.ImportNode(XmlRetFakeDaSEFAZ.Item(0), True))
                    ' The final file holds enviNFe with idLote, the signed NFe and the protNFe.
                    xmlDoc_NF.Save(FileNameNFeXML)
                    xmlDoc_NF = Nothing

                End If

            Next

        Catch DbEx As OleDbException
            ' Database errors raised in the loop get a prefix here.
            Throw New Exception("Aviso do Banco de Dados: " & DbEx.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            ' Runs on success, exception and Exit Sub alike.
            If DB.State = ConnectionState.Open Then DB.Close()
            ' A writer still open after a mid-document failure is closed here, leaving a partial
            ' file on disk.
            If wr IsNot Nothing AndAlso wr.WriteState <> WriteState.Closed Then wr.Close()
            wr = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' Trims the value and returns "0" whenever Val reads zero, otherwise the trimmed text
    ''' unchanged: "0.00" and "" give "0", and "12.50" stays "12.50". Callers swap commas for dots
    ''' first, because Val stops at a comma.
    ''' </summary>
    Private Function TrataZerosNaoSignificativos(ByVal Valor As String) As String
        Valor = Trim(Valor)
        If Val(Valor) = 0 Then
            Valor = "0"
        End If
        Return Valor
    End Function

End Class

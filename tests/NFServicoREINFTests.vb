Imports System.Windows.Forms

' frmNFServico as frmMenu opens it, with what frmMenu hands on from the inbox record.
Public Class NFServicoREINFTests

    ''' <summary>
    ''' The inbox CNPJ. It is the prestador in one imported note and the tomador in the other. It is
    ''' also the tomador identification in the exported lines and part of the expected file name.
    ''' </summary>
    Private Const Caixa As String = "12345678000100"

    ''' <summary>
    ''' Builds the form without showing it and sets the public fields frmMenu fills from the inbox
    ''' record. The caller owns the form and disposes it.
    ''' </summary>
    Private Function TelaComoOMenuAbre() As MideFen.frmNFServico
        Dim frm As New MideFen.frmNFServico
        frm.CaixaEntrada = Caixa
        frm.TSPED = "N"
        frm.MySettingsEstaServidorHistorico = "N"
        frm.MySettingsPermNotaServico = "S"
        frm.InscricaoMunicipal = "1234567"
        frm.CodigoCidadeCaixaEntrada = "3509502"
        frm.CodigoGenericoNFServicoPrestado = "SERVPREST"
        frm.CodigoGenericoNFServicoContratado = "SERVCONTR"
        Return frm
    End Function

    ' Mono's folder dialog is a form of its own: this timer answers it with OK on Pasta. Started
    ' before Mensagens.Durante's timer, it ticks first in each pass, so the dialog is answered
    ' before Durante closes what is open.
    Private Function RespondePasta(ByVal Pasta As String) As Timer
        Dim Responde As New Timer With {.Interval = 200}
        AddHandler Responde.Tick, Sub()
                                      For Each Aberto As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                          ' Reads a non-public "owner" field from each open form.
                                          ' The null-conditional gives Nothing on forms without
                                          ' that field, and TypeOf Nothing Is FolderBrowserDialog
                                          ' is False, so other forms are left alone.
                                          Dim Dono = Aberto.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)?.GetValue(Aberto)
                                          If TypeOf Dono Is FolderBrowserDialog Then
                                              CType(Dono, FolderBrowserDialog).SelectedPath = Pasta
                                              ' Setting DialogResult on a modally shown form
                                              ' closes it with that result, so the dialog returns
                                              ' OK with SelectedPath already set to Pasta.
                                              Aberto.DialogResult = DialogResult.OK
                                          End If
                                      Next
                                  End Sub
        ' The timer runs until the caller stops it in its Finally block.
        Responde.Start()
        Return Responde
    End Function

    <Fact>
    Public Sub ImportacaoXMLGinfes_NotaPrestadaETomada_ChegaAoBancoDeDados()
        ' A fresh folder per run holds only the two notes written below, so the import sees
        ' nothing else.
        Dim Pasta As String = Path.Combine(Path.GetTempPath(), "ginfes_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Pasta)
        ' Template fields: {0} is the note number, {1} the prestador's CNPJ, {2} the tomador's
        ' CNPJ.
        Dim Nota As String = "<CompNfse><Nfse><InfNfse><Numero>{0}</Numero><DataEmissao>2024-03-15T10:00:00</DataEmissao>" &
            "<Servico><Valores><ValorServicos>100.00</ValorServicos></Valores><ItemListaServico>1.07</ItemListaServico></Servico>" &
            "<PrestadorServico><IdentificacaoPrestador><Cnpj>{1}</Cnpj></IdentificacaoPrestador></PrestadorServico>" &
            "<TomadorServico><IdentificacaoTomador><CpfCnpj><Cnpj>{2}</Cnpj></CpfCnpj></IdentificacaoTomador></TomadorServico>" &
            "</InfNfse></Nfse></CompNfse>"
        ' Note 1 is issued by the inbox, with Caixa as prestador; note 2 is taken by it, with
        ' Caixa as tomador.
        File.WriteAllText(Path.Combine(Pasta, "prestada.xml"), String.Format(Nota, "1", Caixa, "11111111000111"))
        File.WriteAllText(Path.Combine(Pasta, "tomada.xml"), String.Format(Nota, "2", "11111111000111", Caixa))
        Dim frm = TelaComoOMenuAbre()
        ' Load fills the note's lists before its first database call, which Mono stops.
        For Each Lista As ComboBox In {frm.cmbIND_OPER, frm.cmbIND_EMIT, frm.cmbCOD_SIT, frm.cmbIND_PGTO, frm.cmbCodContribuicao, frm.cmbCodCred}
            Lista.Items.AddRange(New Object() {"0", "1"})
        Next
        Dim Textos As New List(Of String)
        Dim Responde = RespondePasta(Pasta)
        Try
            ' Durante runs the click, notes the text of each message box in Textos and closes the
            ' box.
            Mensagens.Durante(frm, AddressOf frm.btnImportarArquivosXML.PerformClick, Textos)

            ' The import's confirmation prompt must appear, and then the OleDb failure. No
            ' complaint about the municipal registration or service code may come, with the
            ' registration and generic codes set in TelaComoOMenuAbre.
            Assert.Contains(Textos, Function(t) t IsNot Nothing AndAlso t.StartsWith("Importar os XMLs de NFSe"))
            Assert.Contains(Textos, Function(t) t IsNot Nothing AndAlso t.Contains("OleDb"))
            Assert.DoesNotContain(Textos, Function(t) t IsNot Nothing AndAlso (t.Contains("inscrição municipal") Or t.Contains("Código de Serviço")))
        Finally
            Responde.Stop()
            frm.Dispose()
            ' The recursive delete removes the two notes along with the folder.
            Directory.Delete(Pasta, True)
        End Try
    End Sub

    <Fact>
    Public Sub ExportarServicosTomados_ArquivoDeLarguraFixa()
        Dim Pasta As String = Path.Combine(Path.GetTempPath(), "servtomados_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Pasta)
        Dim frm = TelaComoOMenuAbre()
        ' The competence's month and year give the expected file name, with the month unpadded:
        ' "_ServicosTomados_3_2024.Dat".
        frm.txtCompetencia.Value = New Date(2024, 3, 1)
        ' The listing as RFDNFS.PopulaGridNotasA100 shows it: NFServico.MontaDataSet's columns.
        Dim Notas As New DataTable("Tabela")
        For Each Coluna As String In {"IND_OPER", "COD_PART", "RazaoSocial", "endereco", "Nro", "Cod. Servico", "NUM_DOC_EXCLUIR"}
            Notas.Columns.Add(Coluna)
        Next
        Notas.Columns.Add("NUM_DOC", GetType(Long))
        Notas.Columns.Add("DT_DOC", GetType(Date))
        Notas.Columns.Add("VL_DOC", GetType(Decimal))
        Notas.Columns.Add("ISS_RET", GetType(Decimal))
        ' Each row's values follow the column order: the seven text columns first, then NUM_DOC,
        ' DT_DOC, VL_DOC and ISS_RET.
        Notas.Rows.Add("0", "11111111000111", "PRESTADOR A", "RUA A", "10", "7.10", "15", 15, New Date(2024, 3, 10), 1500.55D, 30.01D)
        Notas.Rows.Add("0", "22222222000122", "PRESTADOR B", "RUA B", "20", "7.10", "16", 16, New Date(2024, 3, 11), 200.25D, 0D)
        ' The grid is bound through DefaultView, as the listing binds it.
        frm.DataGridView1.DataSource = Notas.DefaultView
        Dim Textos As New List(Of String)
        Dim Responde = RespondePasta(Pasta)
        Try
            Mensagens.Durante(frm, AddressOf frm.btnExportarServTomados.PerformClick, Textos)

            ' The notes' data comes from NFServico.PopulaNFTS: Mono stops it at NFServico's database
            ' connection, before a line of the file is written.
            Assert.Contains(Textos, Function(t) t IsNot Nothing AndAlso t.Contains("OleDb") AndAlso t.Contains("MideFen.NFServico"))
            ' Because the failure comes before writing, not even an empty file may exist.
            Assert.False(File.Exists(Path.Combine(Pasta, Caixa & "_ServicosTomados_3_2024.Dat")))

            ' Handed PopulaNFTS's notes (a grid bound to its Tabela, as the exports bind it), the writer
            ' puts each field in the layout's width.
            Dim NFTS As New DataTable("Tabela")
            For Each Coluna As String In {"InscricaoMunicipal", "Indicador", "Identificacao", "Nome", "DataInicio", "DataFim", "NUM_DOC", "COD_PART", "razaosocial", "IndicadorPart", "ISS_RET", "A170_DESCR_COMPL"}
                NFTS.Columns.Add(Coluna)
            Next
            NFTS.Columns.Add("DT_DOC", GetType(Date))
            NFTS.Columns.Add("VL_DOC", GetType(Decimal))
            NFTS.Columns.Add("ISS_RETVal", GetType(Decimal))
            ' Row 1 has a retained value of 30.01 and the description "Limpeza". Row 2 has DBNull
            ' as its retained value and an empty description.
            NFTS.Rows.Add("1234567", "2", Caixa, "CAIXA LTDA", "20240301", "20240331", "15", "11111111000111", "PRESTADOR A", "2", "1", "Limpeza", New Date(2024, 3, 10), 1500.55D, 30.01D)
            NFTS.Rows.Add("1234567", "2", Caixa, "CAIXA LTDA", "20240301", "20240331", "16", "22222222000122", "PRESTADOR B", "2", "2", "", New Date(2024, 3, 11), 200.25D, DBNull.Value)
            ' A grid with no parent form has no BindingContext and would create no rows from
            ' DataSource. AllowUserToAddRows False keeps the new-row placeholder out of the
            ' export.
            Dim Grid As New DataGridView With {.AllowUserToAddRows = False, .BindingContext = New BindingContext, .DataSource = NFTS}
            Dim Arquivo As String = Path.Combine(Pasta, "NFTS.txt")
            ' Calls the private writer directly with the file path, the grid and "0", skipping the
            ' NFServico query that Mono stops.
            GetType(MideFen.frmNFServico).GetMethod("ExportaServTomados", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm, {Arquivo, Grid, "0"})
            Dim Linhas = File.ReadAllLines(Arquivo, System.Text.Encoding.Default)
            ' One header line, one line per grid row and one trailer line: 4 lines in all.
            Assert.Equal(4, Linhas.Length)
            ' The header is "1001", then InscricaoMunicipal zero-padded to 8 ("01234567"), then
            ' DataInicio and DataFim as given.
            Assert.Equal("1001" & "01234567" & "20240301" & "20240331", Linhas(0))
            ' The fixed fields of a detail line take 1370 characters, and A170_DESCR_COMPL follows
            ' them unpadded. So row 1 is 1377 long, and row 2, with an empty description, is
            ' exactly 1370.
            Assert.Equal(1370 + "Limpeza".Length, Linhas(1).Length)
            Assert.Equal(1370, Linhas(2).Length)
            ' A detail line starts with "2", then NUM_DOC padded to 8 ("00000015"), then DT_DOC as
            ' year, month and day followed by six zeros.
            Assert.StartsWith("2" & "00000015" & "20240310000000", Linhas(1))
            ' From position 61, 98 characters: 8 zeros, IndicadorPart "2", the 14-digit COD_PART,
            ' and razaosocial left-aligned in 75.
            Assert.Equal("00000000" & "2" & "11111111000111" & "PRESTADOR A".PadRight(75), Linhas(1).Substring(61, 98))
            ' The trailer is "9", then the detail count 2 in 7 digits. Next comes the VL_DOC total
            ' in cents in 15 digits: 1500.55 + 200.25 = 1700.80, written as 170080. Then a zero
            ' field, the ISS_RETVal total 30.01 as 3001 (the DBNull row adds nothing), and another
            ' zero field.
            Assert.Equal("9" & "0000002" & "000000000170080" & "000000000000000" & "000000000003001" & "000000000000000", Linhas(3))
        Finally
            Responde.Stop()
            frm.Dispose()
            Directory.Delete(Pasta, True)
        End Try
    End Sub

    ' The R*Funcoes classes hold an OleDbConnection in a field, which Mono's constructor refuses: the
    ' tests build them with GetUninitializedObject and set the fields the XML writers read. The
    ' event file is written and closed before the signing step, which Mono stops at the database.
    Private Function Evento(Of T)() As T
        ' GetUninitializedObject runs no constructor and no field initializer. Every field starts
        ' as Nothing, zero or False until the test sets it.
        Return CType(System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(T)), T)
    End Function

    Private Function Pai(ByVal Arquivo As String, ByVal Elemento As String) As String
        ' Matches by local name, so the event's namespace need not be given. First throws if the
        ' element is absent.
        Return System.Xml.Linq.XDocument.Load(Arquivo).Descendants().First(Function(x) x.Name.LocalName = Elemento).Parent.Name.LocalName
    End Function

    Private Function Valores(ByVal Arquivo As String, ByVal Elemento As String) As List(Of String)
        ' Returns each matching element's value in document order, or an empty list if none match.
        Return System.Xml.Linq.XDocument.Load(Arquivo).Descendants().Where(Function(x) x.Name.LocalName = Elemento).Select(Function(x) x.Value).ToList()
    End Function

    <Fact>
    Public Sub R1050Alteracao_IdentificaOPeriodoAtualENaoONovo()
        Dim Pasta As String = Path.Combine(Path.GetTempPath(), "r1050_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Pasta)
        Dim R As MideFen.R1050Funcoes = Evento(Of MideFen.R1050Funcoes)()
        ' IND "A" with both the current validity period and the new one set.
        R.CaixaEntrada = Caixa : R.ID = "00001" : R.IND = "A" : R.tpEntLig = "1" : R.cnpjLig = "11111111000111"
        R.iniValid = "2018-03-01" : R.fimValid = "2018-12-01" : R.iniValidNova = "2018-05-01" : R.fimValidNova = "2019-12-01"
        Try
            ' Durante with no owner form still closes any message box the generation raises.
            Mensagens.Durante(Nothing, Sub() R.GeraR1050XML(Pasta, "", ""))

            ' The first iniValid comes from iniValid and the second from iniValidNova, each cut to
            ' year-month.
            Assert.Equal({"2018-03", "2018-05"}, Valores(Pasta & "\Reinf_eve_R1050.xml", "iniValid"))
        Finally
            Directory.Delete(Pasta, True)
        End Try
    End Sub

    <Fact>
    Public Sub R1070Exclusao_PeriodoLidoDoBanco_VaiComoAnoMes()
        Dim Pasta As String = Path.Combine(Path.GetTempPath(), "r1070_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Pasta)
        Dim R As MideFen.R1070Funcoes = Evento(Of MideFen.R1070Funcoes)()
        ' BuscaRegistroIDR1070 reads the periods from datetime columns into text.
        R.CaixaEntrada = Caixa : R.ID = "00001" : R.IND = "E" : R.tpProc = "2" : R.nrProc = "12345"
        ' CStr of a Date gives culture-formatted text, as the database read does. The writer must
        ' still turn it into year-month.
        R.PeriodoDe = CStr(New Date(2018, 3, 1)) : R.PeriodoAte = CStr(New Date(2018, 12, 1))
        Try
            Mensagens.Durante(Nothing, Sub() R.GeraR1070XML(Pasta, "", ""))

            Assert.Equal({"2018-03"}, Valores(Pasta & "\Reinf_eve_R1070.xml", "iniValid"))
            Assert.Equal({"2018-12"}, Valores(Pasta & "\Reinf_eve_R1070.xml", "fimValid"))
        Finally
            Directory.Delete(Pasta, True)
        End Try
    End Sub

    <Fact>
    Public Sub R2020ComProcesso_ProcessoDentroDoTomador()
        Dim Pasta As String = Path.Combine(Path.GetTempPath(), "r2020_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Pasta)
        Dim R As MideFen.R2010Funcoes = Evento(Of MideFen.R2010Funcoes)()
        ' R2010Funcoes writes the R2020 event. Only the header, establishment and principal
        ' process are set; the Itens table has no columns and no rows.
        R.CaixaEntrada = Caixa : R.ID = "00001" : R.indRetif = "1" : R.nrRecibo = "" : R.perApur = "2018-03-01"
        R.nrInsc = Caixa : R.tpProcRetPrinc = "1" : R.nrProcRetPrinc = "12345" : R.tpProcRetAdic = ""
        R.DataSetItens = New System.Data.DataSet
        R.DataSetItens.Tables.Add("Itens")
        Try
            ' The generation fails at a later step, but the event file is already on disk, so its
            ' structure is checked afterwards.
            Assert.ThrowsAny(Of Exception)(Sub() R.GeraR2020XML(Pasta, "", ""))

            Assert.Equal("ideTomador", Pai(Pasta & "\Reinf_eve_R2020.xml", "infoProcRetPr"))
        Finally
            Directory.Delete(Pasta, True)
        End Try
    End Sub

    <Fact>
    Public Sub R2060_EventoDaCPRBComPeriodoEEstabelecimento()
        Dim Pasta As String = Path.Combine(Path.GetTempPath(), "r2060_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Pasta)
        Dim R As MideFen.R2060Funcoes = Evento(Of MideFen.R2060Funcoes)()
        ' perApur is culture-formatted date text here; the file must show it as year-month.
        R.CaixaEntrada = Caixa : R.ID = "00001" : R.indRetif = "1" : R.nrRecibo = "" : R.perApur = CStr(New Date(2018, 3, 1))
        R.tpInsc = "1" : R.nrInsc = Caixa : R.tpInscEstab = "1" : R.nrInscEstab = Caixa
        R.vlrRecBrutaTotal = "1000" : R.vlrCPApurTotal = "45" : R.vlrCPRBSuspTotal = "0"
        R.DataSetItens = New System.Data.DataSet
        R.DataSetItens.Tables.Add("Itens")
        For Each Coluna As String In {"codAtivEcon", "vlrRecBrutaAtiv", "vlrExcRecBruta", "vlrAdicRecBruta", "vlrBcCPRB", "vlrCPRBapur"}
            R.DataSetItens.Tables("Itens").Columns.Add(Coluna)
        Next
        ' One activity row, whose codAtivEcon must reach the file.
        R.DataSetItens.Tables("Itens").Rows.Add("12345678", "1000", "0", "0", "1000", "45")
        Try
            Assert.ThrowsAny(Of Exception)(Sub() R.GeraR2060XML(Pasta, "", ""))

            Assert.Equal({"2018-03"}, Valores(Pasta & "\Reinf_eve_R2060.xml", "perApur"))
            Assert.Equal("evtCPRB", Pai(Pasta & "\Reinf_eve_R2060.xml", "ideEvento"))
            Assert.Equal("ideEstab", Pai(Pasta & "\Reinf_eve_R2060.xml", "vlrCPApurTotal"))
            Assert.Equal({"12345678"}, Valores(Pasta & "\Reinf_eve_R2060.xml", "codAtivEcon"))
            ' tipoCod must sit directly in ideEstab.
            Assert.Equal("ideEstab", Pai(Pasta & "\Reinf_eve_R2060.xml", "tipoCod"))
        Finally
            Directory.Delete(Pasta, True)
        End Try
    End Sub

    <Fact>
    Public Sub R2070PessoaFisica1889_ProcessoJudicialForaDoInfoRRA()
        Dim R As MideFen.R2070Funcoes = Evento(Of MideFen.R2070Funcoes)()
        ' The ID only has to be unique. Nothing is written to a folder; the event text is kept in
        ' XMLEvt.
        R.ID = "r2070_" & Guid.NewGuid.ToString("N") : R.codPgto = "1889" : R.tpInscBenef = "2" : R.CodPagtoClass = ""
        R.GeraR2070XML()

        Dim Xml = System.Xml.Linq.XDocument.Parse(R.XMLEvt)
        ' Single demands exactly one infoProcJud and one infoRRA. Each must be a direct child of
        ' pgtoPF, so infoProcJud cannot sit inside infoRRA.
        Assert.Equal("pgtoPF", Xml.Descendants("infoProcJud").Single().Parent.Name.LocalName)
        Assert.Equal("pgtoPF", Xml.Descendants("infoRRA").Single().Parent.Name.LocalName)
    End Sub

    <Fact>
    Public Sub ValidacaoR4010_PeriodoVazio_VaiParaAsMensagens()
        Dim R4010 As MideFen.R4010Funcoes = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(MideFen.R4010Funcoes))
        R4010.ID = "00001"
        R4010.Ano = "2024"
        R4010.Mes = "03"
        R4010.indRetif = "1"
        R4010.nrRecibo = ""
        ' An empty period cannot match the competence given by Ano and Mes.
        R4010.perApur = ""
        Try
            R4010.ValidaConteudo()
        Catch ex As Exception
            ' the check of the natures of income that follows needs the database
        End Try
        ' The message, double space included, must be in MensagemErro even though validation went
        ' on to fail. So it is recorded before the database check.
        Assert.Contains("Período da Apuração informado não é  mesmo da Competência selecionada.", R4010.MensagemErro)
    End Sub

    <Fact>
    Public Sub GeracaoXMLR4020_ComErro_NaoPrendeOArquivoDoEvento()
        ' Mono's OleDbConnection constructor throws, so R4020Funcoes' field initializers can't run
        ' here; the event's period is read before any database call.
        Dim Pasta As String = Path.Combine(Path.GetTempPath(), "r4020_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Pasta)
        Dim R4020 As MideFen.R4020Funcoes = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(MideFen.R4020Funcoes))
        R4020.ID = "00001"
        R4020.indRetif = "1"
        R4020.nrRecibo = ""
        R4020.perApur = ""
        Try
            ' Throws(Of Exception) accepts only the exact type Exception, not a subclass.
            Assert.Throws(Of Exception)(Function() R4020.GeraR4020XML(Pasta, "", ""))
            ' The next generation writes the same file.
            File.WriteAllText(Path.Combine(Pasta, "Reinf_eve_R4020.xml"), "")
        Finally
            ' The recursive delete takes the rewritten event file with the folder.
            Directory.Delete(Pasta, True)
        End Try
    End Sub

End Class

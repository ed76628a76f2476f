' Imports service invoices from the rows of NFS.TabelaRFDNFS by filling this form's controls and
' calling its own button handlers, so each row is saved through the same path as a manual entry.
' For each row, the form is reset with btnNovo_Click and the invoice direction is chosen. The
' counterparty is stored through Participante, and header amounts and dates are filled. The
' service code and the PIS/COFINS data are resolved through NFServico, and a single item row and a
' contribution code are filled before btnSalvar_Click saves the row and btnRefresh_Click follows.
' modoBackground is held True for the whole import, and service codes that cannot be resolved are
' collected and shown together in Finally. Two smaller handlers locate a note in DataGridView1 by
' number and export that grid to a .Dat file in a folder the user picks.
Partial Public Class frmNFServico

    '----------------------------------------------------------------------------------------------------------------------------------------------------
    'Rotinas Referentes a Importação de Notas Fiscais de Serviços Prestados Através de Planilha Excel
    '----------------------------------------------------------------------------------------------------------------------------------------------------
    'Method Importacao< Rotina de Importação por Planilha >
    Private Sub Salvar_Registros(ByRef NFS As RFDNFS, ByVal GINFesXML As String, ByRef WSServicoNFS As RalvaNia.RalvaNia.WSServicoNFS, ByVal TipoServico As String)
        Dim PerguntaCodProd As Boolean
        ' Collects unresolved service codes, one per line. A row whose code lands here is skipped
        ' without being saved, the loop goes on, and Finally lists them all in one dialog.
        Dim CodigosServicoNaoEncontrados As String
        'Salva os Registros da Tabela no Banco Garantindo que não vai salvar valores Virgens
        Dim e As New System.EventArgs
        CodigosServicoNaoEncontrados = ""
        ' Set for the whole import and cleared only in Finally, so every exit path restores it:
        ' normal end, Exit Sub or a caught exception.
        modoBackground = True
        PerguntaCodProd = False

        Try
            Dim l As Long = 0
            Dim Cabecalho As Boolean = True
            ' One Participante instance built from the three connection strings serves every row.
            Dim objParticipante As New Participante(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)

            l = NFS.TabelaRFDNFS.Rows.Count
            'Preparação do Progresso
            ProgressBar1.Minimum = 0
            ' One progress step per table row. With 40 rows, the label reads "Processando Linha: 1
            ' / 40" up to "40 / 40".
            ProgressBar1.Maximum = l
            ProgressBar1.Value = 0

            'Percorrendo as Linhas e Salvando os Registros:
            Dim CNPJCPFTomador As String
            Dim RazaoSocialTomador As String
            Dim UFTomador As String
            Dim ENDERECOTomador As String
            Dim CEPTOMADOR As String
            Dim CodPaisTomador As String
            Dim PaisTomador As String
            Dim NumeroTomador As String
            Dim ComplementoTomador As String
            Dim CidadeTomador As String
            Dim CidadePrestador As String
            Dim CodServ As String
            Dim CodServ_Generico As String
            Dim QtdItens As String
            Dim DadosContabeisRetornados As String
            Dim CSTPis As String
            Dim CSTCofins As String
            Dim AliqCofins As String
            Dim AliqPis As String
            Dim ContaContabil As String

            For i As Integer = 0 To NFS.TabelaRFDNFS.Rows.Count - 1
                ' The guard keeps Value from passing Maximum. DoEvents lets the label repaint
                ' while the loop holds the UI thread.
                If ProgressBar1.Value + 1 <= ProgressBar1.Maximum Then
                    ProgressBar1.Value = ProgressBar1.Value + 1
                    lblStatus.Text = "Processando Linha: " & ProgressBar1.Value & " / " & ProgressBar1.Maximum
                    Application.DoEvents()
                End If
                ' PerguntarSalvar is cleared on every row before btnNovo_Click is invoked with the
                ' shared EventArgs, so each row starts through the same path as a user pressing
                ' New.
                PerguntarSalvar = False
                btnNovo_Click(btnNovo, e)
                ' The locals are reset per row so nothing from the previous note carries over. The
                ' country is always the fixed code with "BRASIL" because the table supplies none.
                ' Bairro is a class-level field, not one of these locals, and is assigned inside
                ' the direction branches below.
                CNPJCPFTomador = ""
                RazaoSocialTomador = ""
                ENDERECOTomador = ""
                NumeroTomador = ""
                ComplementoTomador = ""
                CidadeTomador = ""
                CidadePrestador = ""
                UFTomador = ""
                CEPTOMADOR = ""
                CodPaisTomador = "1058"
                PaisTomador = "BRASIL"
                CodServ_Generico = ""
                CodServ = ""
                QtdItens = "0"
                DadosContabeisRetornados = ""
                CSTPis = ""
                AliqPis = ""
                CSTCofins = ""
                AliqCofins = ""
                ContaContabil = ""
                ' When GINFesXML is "X", the direction is decided per row by comparing the
                ' provider's CPF/CNPJ with CaixaEntrada. Otherwise it comes from WSServicoNFS and
                ' is the same for all rows.
                If GINFesXML = "X" Then
                    ' The inbox is the provider here, so the counterparty is the taker. In the
                    ' else branch, the provider columns are read into the same *Tomador variables,
                    ' so afterwards they always hold the counterparty. That branch stores the city
                    ' in CidadePrestador and leaves CodServ_Generico empty.
                    If NFS.TabelaRFDNFS.Rows(i)("CPFCNPJPrestador").ToString.Trim = CaixaEntrada Then
                        cmbIND_OPER.SelectedIndex = 1
                        cmbIND_EMIT.SelectedIndex = 0 'Se fomos prestador será de Emissão Propria do Tipo NFS-e
                        CNPJCPFTomador = NFS.TabelaRFDNFS.Rows(i)("CPFCNPJTomador").ToString.Trim
                        RazaoSocialTomador = NFS.TabelaRFDNFS.Rows(i)("RazaoSocialTomador").ToString.Trim
                        ENDERECOTomador = NFS.TabelaRFDNFS.Rows(i)("EnderecoTomador").ToString.Trim
                        NumeroTomador = NFS.TabelaRFDNFS.Rows(i)("NumeroEnderecoTomador").ToString.Trim
                        ComplementoTomador = NFS.TabelaRFDNFS.Rows(i)("ComplementoEnderecoTomador").ToString.Trim
                        Bairro = NFS.TabelaRFDNFS.Rows(i)("BairroTomador").ToString.Trim
                        CidadeTomador = NFS.TabelaRFDNFS.Rows(i)("CidadeTomador").ToString.Trim
                        UFTomador = NFS.TabelaRFDNFS.Rows(i)("UFTomador").ToString.Trim
                        CEPTOMADOR = NFS.TabelaRFDNFS.Rows(i)("CEPTomador").ToString.Trim
                        CodServ_Generico = NFS.TabelaRFDNFS.Rows(i)("CodigoServico").ToString.Trim
                    Else
                        cmbIND_OPER.SelectedIndex = 0
                        cmbIND_EMIT.SelectedIndex = 1 'Se fomos tomadores será de Emissão de Terceiro do tipo NFS-e
                        CNPJCPFTomador = NFS.TabelaRFDNFS.Rows(i)("CPFCNPJPrestador").ToString.Trim
                        RazaoSocialTomador = NFS.TabelaRFDNFS.Rows(i)("RazaoSocialPrestador").ToString.Trim
                        ENDERECOTomador = NFS.TabelaRFDNFS.Rows(i)("EnderecoPrestador").ToString.Trim
                        NumeroTomador = NFS.TabelaRFDNFS.Rows(i)("NumeroEnderecoPrestador").ToString.Trim
                        ComplementoTomador = NFS.TabelaRFDNFS.Rows(i)("ComplementoEnderecoPrestador").ToString.Trim
                        Bairro = NFS.TabelaRFDNFS.Rows(i)("BairroPrestador").ToString.Trim
                        CidadePrestador = NFS.TabelaRFDNFS.Rows(i)("CidadePrestador").ToString.Trim
                        UFTomador = NFS.TabelaRFDNFS.Rows(i)("UFPrestador").ToString.Trim
                        CEPTOMADOR = NFS.TabelaRFDNFS.Rows(i)("CEPPrestador").ToString.Trim
                    End If

                Else
                    ' Issued notes also set the IND_OPER field to 1, and that field is later
                    ' passed to both NFServico lookups. CodigoServico is read only when the table
                    ' has that column; otherwise CodServ_Generico stays empty.
                    If WSServicoNFS = RalvaNia.RalvaNia.WSServicoNFS.NotasEmitidas Then
                        cmbIND_OPER.SelectedIndex = 1
                        cmbIND_EMIT.SelectedIndex = 0
                        IND_OPER = 1
                        CNPJCPFTomador = NFS.TabelaRFDNFS.Rows(i)("CPFCNPJTomador").ToString.Trim
                        RazaoSocialTomador = NFS.TabelaRFDNFS.Rows(i)("RazaoSocialTomador").ToString.Trim
                        ENDERECOTomador = NFS.TabelaRFDNFS.Rows(i)("EnderecoTomador").ToString.Trim
                        NumeroTomador = NFS.TabelaRFDNFS.Rows(i)("NumeroEnderecoTomador").ToString.Trim
                        ComplementoTomador = NFS.TabelaRFDNFS.Rows(i)("ComplementoEnderecoTomador").ToString.Trim
                        Bairro = NFS.TabelaRFDNFS.Rows(i)("BairroTomador").ToString.Trim
                        CidadeTomador = NFS.TabelaRFDNFS.Rows(i)("CidadeTomador").ToString.Trim
                        UFTomador = NFS.TabelaRFDNFS.Rows(i)("UFTomador").ToString.Trim
                        CEPTOMADOR = NFS.TabelaRFDNFS.Rows(i)("CEPTomador").ToString.Trim
                        If NFS.TabelaRFDNFS.Columns.Contains("CodigoServico") Then CodServ_Generico = NFS.TabelaRFDNFS.Rows(i)("CodigoServico").ToString.Trim
                    ElseIf WSServicoNFS = RalvaNia.RalvaNia.WSServicoNFS.NotasRecebidas Then
                        cmbIND_OPER.SelectedIndex = 0
                        cmbIND_EMIT.SelectedIndex = 1 'Se fomos tomadores será de Emissão de Terceiro do tipo NFS-e
                        CNPJCPFTomador = NFS.TabelaRFDNFS.Rows(i)("CPFCNPJPrestador").ToString.Trim
                        RazaoSocialTomador = NFS.TabelaRFDNFS.Rows(i)("RazaoSocialPrestador").ToString.Trim
                        ENDERECOTomador = NFS.TabelaRFDNFS.Rows(i)("EnderecoPrestador").ToString.Trim
                        NumeroTomador = NFS.TabelaRFDNFS.Rows(i)("NumeroEnderecoPrestador").ToString.Trim
                        ComplementoTomador = NFS.TabelaRFDNFS.Rows(i)("ComplementoEnderecoPrestador").ToString.Trim
                        Bairro = NFS.TabelaRFDNFS.Rows(i)("BairroPrestador").ToString.Trim
                        CidadeTomador = NFS.TabelaRFDNFS.Rows(i)("CidadePrestador").ToString.Trim
                        UFTomador = NFS.TabelaRFDNFS.Rows(i)("UFPrestador").ToString.Trim
                        CEPTOMADOR = NFS.TabelaRFDNFS.Rows(i)("CEPPrestador").ToString.Trim
                        If NFS.TabelaRFDNFS.Columns.Contains("CodigoServico") Then CodServ_Generico = NFS.TabelaRFDNFS.Rows(i)("CodigoServico").ToString.Trim
                    End If
                End If

                'Seta a Informação do Tomador:
                Dim BuscaPor As String = ""
                ' Tells SalvarParticipante where the data came from: "XML_GINFES" for XML,
                ' "PLANILHA_NFS" for everything else.
                If GINFesXML = "X" Then
                    BuscaPor = "XML_GINFES"
                Else : BuscaPor = "PLANILHA_NFS"
                End If
                ' The counterparty is saved with the note number. The long run of literals is
                ' positional, so inserting or removing one shifts every argument after it.
                objParticipante.SalvarParticipante(BuscaPor,
                                                   NFS.TabelaRFDNFS.Rows(i)("NumeroNFe").ToString,
                                                   CNPJCPFTomador.Trim, RazaoSocialTomador.Trim,
                                                   ENDERECOTomador.Trim, NumeroTomador.Trim,
                                                   ComplementoTomador.Trim, Bairro.Trim,
                                                   CidadeTomador.Trim, CidadePrestador.Trim,
                                                   CodPaisTomador.Trim, PaisTomador.Trim, CEPTOMADOR.Trim, UFTomador.Trim,
                                                   "", "", "", "", "", "", "", "S", "N", "", "N", "N", "N", "N", "N",
                                                   "N", "N", "N", "", "", "", "", "", "", "", "WS.PMSP", "", "", "", "", "N", "", "", "N", "N", "N")
                ' The participant code on the form is the counterparty's CPF/CNPJ itself.
                txtCOD_PART.Text = CNPJCPFTomador.Trim

                'Popula Grid de Itens
                DataGridItens.Rows.Clear()
                ' The grid was emptied just above, so this leaves exactly one item row, which the
                ' With block below fills as the last row.
                btnNovoItem_Click(btnNovoItem, e)
                txtSER.Text = "1"
                Dim DataCanc As String = IIf(IsDBNull(NFS.TabelaRFDNFS.Rows(i)("DataCancelamento").ToString), "", NFS.TabelaRFDNFS.Rows(i)("DataCancelamento").ToString)
                ' A non-blank DataCancelamento selects situation index 1; a blank one selects 0.
                cmbCOD_SIT.SelectedIndex = IIf(Len(DataCanc.Trim) > 0, 1, 0)
                txtSUB.Text = ""
                txtNUM_DOC.Text = NFS.TabelaRFDNFS.Rows(i)("NumeroNFe").ToString
                txtDiscriminacao.Text = NFS.TabelaRFDNFS.Rows(i)("Discriminacao").ToString

                txtCHV_NFSE.Text = ""
                ' CDate parses with the current culture and throws on an unparsable value. The
                ' Catch then ends the import at this row, while earlier rows stay saved. The same
                ' text feeds the document, execution and payment dates.
                Dim DataEmiss As String = CDate(NFS.TabelaRFDNFS.Rows(i)("DataEmissaoNFe").ToString)
                txtDT_DOC.Text = DataEmiss
                txtDT_EXE_SERV.Text = DataEmiss
                txtDT_PGTO.Text = DataEmiss
                'Calculando Valores:
                txtVL_DOC.Text = Format(Funcoes.MyVal(NFS.TabelaRFDNFS.Rows(i)("ValorServicos").ToString), "#.00")
                cmbIND_PGTO.SelectedIndex = 0
                txtVL_PIS_RET.Text = Format(Funcoes.MyVal(NFS.TabelaRFDNFS.Rows(i)("ValorPIS").ToString), "#.00")
                txtVL_COFINS_RET.Text = Format(Funcoes.MyVal(NFS.TabelaRFDNFS.Rows(i)("ValorCOFINS").ToString), "#.00")
                txtVL_INSS_RET.Text = Format(Funcoes.MyVal(NFS.TabelaRFDNFS.Rows(i)("ValorINSS").ToString), "#.00")
                txtVL_IRRF_RET.Text = Format(Funcoes.MyVal(NFS.TabelaRFDNFS.Rows(i)("ValorIR").ToString), "#.00")
                txtVL_CSLL_RET.Text = Format(Funcoes.MyVal(NFS.TabelaRFDNFS.Rows(i)("ValorCSLL").ToString), "#.00")
                txtVL_ISS.Text = Format(Funcoes.MyVal(NFS.TabelaRFDNFS.Rows(i)("ValorISS").ToString), "#.00")
                txtAliq_Iss.Text = Format(Funcoes.MyVal(NFS.TabelaRFDNFS.Rows(i)("AliquotaServicos").ToString), "#.00")
                ' Only for this CaixaEntrada, IRRF is replaced by 1.5% of the raw ValorServicos.
                ' For example, 1000 gives "15,00" under pt-BR, because "#0.00" keeps the leading
                ' zero.
                If Me.CaixaEntrada = "11222333000181" Then
                    txtVL_IRRF_RET.Text = Format(NFS.TabelaRFDNFS.Rows(i)("ValorServicos") * 0.015, "#0.00")
                End If

                ' These are defaults. The contribution index may be replaced further down when a
                ' combo item matches CodCred.
                cmbCodContribuicao.SelectedIndex = 1
                cmbCOD_ATIV_ECON.SelectedIndex = -1

                ' When the inbox has a generic service code for the note's operation (provided or
                ' contracted) and TipoServico is "P" or "T", the invoice uses that code. If the
                ' product lookup fails here, Exit Sub ends the whole import, though rows saved so
                ' far stay saved and Finally still runs.
                If Not CodigoGenericoNFServico.Trim.Length = 0 And (TipoServico = "P" Or TipoServico = "T") Then
                    ' The NFServico lookup is scoped to the competence year and month and to
                    ' CaixaEntrada. CSTPis, AliqPis, CSTCofins, AliqCofins, ContaContabil and
                    ' DadosContabeisRetornados were blanked at the start of the row, so whatever
                    ' this call leaves in them is what the item row receives.
                    CodServ = CodigoGenericoNFServico
                    Dim objServ As New NFServico(MySettingsConnectionStringMYGASGER,
                                                 MySettingsConnectionStringCENTRALIZADOR,
                                                 ConnectionStringSPED,
                                                 txtCompetencia.Value.Year,
                                                 txtCompetencia.Value.Month,
                                                 Me.CaixaEntrada, Me.TSPED)
                    If Not objServ.BuscaDescricaoProdutos(IndAtiv, RegimeTributario, IND_OPER, CodServ, DadosContabeisRetornados, CSTPis, AliqPis, CSTCofins, AliqCofins, ContaContabil, True, txtCompetencia.Value) Then
                        MsgBox("Código do Produto [" & CodServ & "] não encontrado no Cadastro de Produtos." & vbNewLine, MsgBoxStyle.Exclamation, "MENSAGEM")
                        Exit Sub
                    Else
                        ' The product was found but has no service code, so the row is recorded
                        ' and skipped without saving.
                        If objServ.Cod_Servico.Length = 0 Then
                            CodigosServicoNaoEncontrados &= CodServ & vbNewLine
                            GoTo ProximoRegistro
                        Else
                            txtCod_Servico.Text = objServ.Cod_Servico
                            ' The LostFocus handler is invoked directly with Nothing arguments to
                            ' run what normally happens when the user leaves the field.
                            txtCod_Servico_LostFocus(Nothing, Nothing)
                        End If
                    End If
                Else
                    ' When a generic code exists but TipoServico is neither "P" nor "T", neither
                    ' lookup runs, and the row goes on with CodServ and the tax fields still
                    ' empty. Without a generic code, the row's own code is required, and an empty
                    ' one throws into the Catch and ends the import.
                    If CodigoGenericoNFServico.Trim.Length = 0 Then
                        If CodServ_Generico = "" Then Throw New Exception("Código de Serviço não encontrado!")
                        DadosContabeisRetornados = ""
                        CSTPis = ""
                        AliqPis = ""
                        CSTCofins = ""
                        AliqCofins = ""
                        ContaContabil = ""
                        Dim objServ As New NFServico(MySettingsConnectionStringMYGASGER,
                                                     MySettingsConnectionStringCENTRALIZADOR,
                                                     ConnectionStringSPED,
                                                     txtCompetencia.Value.Year,
                                                     txtCompetencia.Value.Month,
                                                     Me.CaixaEntrada, Me.TSPED)
                        ' Maps the row's service code to a product code in CodServ, passing
                        ' IND_OPER.
                        objServ.BuscaProdutoCodigoServicoPrestadosGISS(CodServ_Generico, CodServ, DadosContabeisRetornados, IND_OPER)
                        If objServ.Cod_Servico.Length = 0 Then
                            CodigosServicoNaoEncontrados &= CodServ_Generico & vbNewLine
                            GoTo ProximoRegistro
                        Else
                            txtCod_Servico.Text = objServ.Cod_Servico
                            ' A failed description lookup records the row's original code, not the
                            ' mapped product code, and skips the row.
                            If Not objServ.BuscaDescricaoProdutos(IndAtiv, RegimeTributario, IND_OPER, CodServ, DadosContabeisRetornados, CSTPis, AliqPis, CSTCofins, AliqCofins, ContaContabil, True, txtCompetencia.Value) Then
                                CodigosServicoNaoEncontrados &= CodServ_Generico & vbNewLine
                                GoTo ProximoRegistro
                            End If
                            txtCod_Servico_LostFocus(Nothing, Nothing)
                        End If
                    End If
                End If

                cmbCodCred.SelectedIndex = 1
                ' The credit combo defaults to index 1. A CST PIS from 70 to 75 selects index 0.
                If CSTPis = "70" Or CSTPis = "71" Or CSTPis = "72" Or CSTPis = "73" Or CSTPis = "74" Or CSTPis = "75" Then cmbCodCred.SelectedIndex = 0
                ' Fills the single item row. The discount is zero, the credit base nature is fixed
                ' at "03", and PIS/COFINS start as the row's own amounts on a zero base.
                With DataGridItens.Rows(DataGridItens.Rows.Count - 1)
                    .Cells("COD_ITEM").Value = CodServ
                    .Cells("DESCR_COMPL").Value = DadosContabeisRetornados.Trim.ToUpper
                    .Cells("VL_ITEM").Value = Format(Funcoes.MyVal(NFS.TabelaRFDNFS.Rows(i)("ValorServicos").ToString), "#.00")
                    .Cells("VL_DESC").Value = "0,00"
                    .Cells("NAT_BC_CRED").Value = "03"
                    .Cells("CST_PIS").Value = CSTPis
                    .Cells("VL_BC_PIS").Value = "0,00"
                    .Cells("ALIQ_PIS").Value = AliqPis
                    .Cells("VL_PIS").Value = Format(Funcoes.MyVal(NFS.TabelaRFDNFS.Rows(i)("ValorPis").ToString), "#.00")
                    .Cells("CST_COFINS").Value = CSTCofins
                    .Cells("ALIQ_COFINS").Value = AliqCofins
                    .Cells("VL_COFINS").Value = Format(Funcoes.MyVal(NFS.TabelaRFDNFS.Rows(i)("ValorCofins").ToString), "#.00")
                    .Cells("COD_CTA").Value = ContaContabil
                    .Cells("COD_CCUS").Value = ""
                    ' A nonzero rate makes the item value the base and recomputes the tax. The
                    ' commas become points because Val reads only "." as a decimal point, and the
                    ' "#.00" text has no grouping, so this works. For example, "1000,00" at 1,65
                    ' gives 16.5, shown as "16,50", and at 7,6 gives "76,00".
                    If Val(AliqPis.Replace(",", ".")) <> 0 Then
                        .Cells("VL_BC_PIS").Value = .Cells("VL_ITEM").Value
                        .Cells("VL_PIS").Value = Format(Val(.Cells("VL_BC_PIS").Value.ToString.Replace(",", ".")) * Val(AliqPis.Replace(",", ".")) / 100, "#0.00")
                    End If
                    If Val(AliqCofins.Replace(",", ".")) <> 0 Then
                        .Cells("VL_BC_COFINS").Value = .Cells("VL_ITEM").Value
                        .Cells("VL_COFINS").Value = Format(Val(.Cells("VL_BC_COFINS").Value.ToString.Replace(",", ".")) * Val(AliqCofins.Replace(",", ".")) / 100, "#0.00")
                    End If

                End With

                ' The credit code depends on the regime and the CSTs. Each test checks PIS, then
                ' COFINS, in the order 02 to 09, and the first test that matches wins. Under "R",
                ' CSTPis "03" with CSTCofins "02" hits the 02 test first and gives "02". Under "P"
                ' the same pair gives "52", and 05 gives "31" in both regimes.
                Dim CodCred As String = ""
                If RegimeTributario = "R" Then
                    If CSTPis = "02" Or CSTCofins = "02" Then
                        CodCred = "02"
                    ElseIf CSTPis = "03" Or CSTCofins = "03" Then
                        CodCred = "03"
                    ElseIf CSTPis = "04" Or CSTCofins = "04" Then
                        CodCred = "02"
                    ElseIf CSTPis = "05" Or CSTCofins = "05" Then
                        CodCred = "31"
                    ElseIf CSTPis = "06" Or CSTCofins = "06" Then
                        CodCred = "02"
                    ElseIf CSTPis = "07" Or CSTCofins = "07" Then
                        CodCred = "02"
                    ElseIf CSTPis = "08" Or CSTCofins = "08" Then
                        CodCred = "02"
                    ElseIf CSTPis = "09" Or CSTCofins = "09" Then
                        CodCred = "02"
                    End If
                ElseIf RegimeTributario = "P" Then
                    If CSTPis = "02" Or CSTCofins = "02" Then
                        CodCred = "52"
                    ElseIf CSTPis = "03" Or CSTCofins = "03" Then
                        CodCred = "53"
                    ElseIf CSTPis = "04" Or CSTCofins = "04" Then
                        CodCred = "52"
                    ElseIf CSTPis = "05" Or CSTCofins = "05" Then
                        CodCred = "31"
                    ElseIf CSTPis = "06" Or CSTCofins = "06" Then
                        CodCred = "52"
                    ElseIf CSTPis = "07" Or CSTCofins = "07" Then
                        CodCred = "52"
                    ElseIf CSTPis = "08" Or CSTCofins = "08" Then
                        CodCred = "52"
                    ElseIf CSTPis = "09" Or CSTCofins = "09" Then
                        CodCred = "52"
                    End If
                End If
                ' Any other CST, or any other regime, falls back to the form's CodContribuicao.
                If CodCred = "" Then CodCred = CodContribuicao
                cmbCodContribuicao.Enabled = True
                ' Matches on the first two characters of each combo item. If none matches, the
                ' index stays at the 1 set earlier.
                For X As Integer = 0 To cmbCodContribuicao.Items.Count - 1
                    If Mid(cmbCodContribuicao.Items(X).ToString, 1, 2) = CodCred Then
                        cmbCodContribuicao.SelectedIndex = X
                        Exit For
                    End If
                Next

                ' Totals are recalculated, and OrigemInformacao is set, before the save handler
                ' runs, so the save sees both.
                CalculaTotalBrutoNota(True)
                OrigemInformacao = "N"
                btnSalvar_Click(btnSalvar, e)
' Both saved rows and skipped rows end up refreshing the form here.
ProximoRegistro:
                btnRefresh_Click(Nothing, Nothing)
            Next i
            ' Shown after the loop even when some rows were skipped. Those rows appear in the
            ' Finally dialog right after this.
            MsgBox("Inclusão Efetuada Com Sucesso", MsgBoxStyle.Exclamation, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "MENSAGEM")
        Finally
            ' Finally runs after a normal end, after the Catch message, and after the Exit Sub in
            ' the lookup branch, so collected codes are shown in every case.
            If Not CodigosServicoNaoEncontrados.Length = 0 Then
                'Faz o Erro Aparecer em Tela:
                Dim fMsg As New frmMsg
                fMsg.TituloTela = "CÓDIGOS DE SERVIÇO NÃO ENCONTRADOS - ATENÇÃO!"
                fMsg.Texto = "Códigos de Serviço não encontrados no cadastro: " & vbNewLine & CodigosServicoNaoEncontrados
                fMsg.ShowDialog()
            End If
            modoBackground = False
            lblStatus.Text = ""
            'Limpa o Progresso
            ProgressBar1.Minimum = 0
            ProgressBar1.Maximum = 0
            ProgressBar1.Value = 0
        End Try
    End Sub

    Private Sub btnProcurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcurar.Click
        Dim Num_Nota As String = ""

        ' InputBox returns an empty string on Cancel, which does nothing, just like an empty
        ' entry.
        Num_Nota = InputBox("Digite o Número da Nota para Pesquisar:", "", "")
        If Not Num_Nota = "" Then
            For J As Integer = 0 To Me.DataGridView1.Rows.Count - 1

                ' A linear scan compares trimmed text, and only the first matching row is used.
                ' When nothing matches, the grid is left as it was.
                If Me.DataGridView1.Rows(J).Cells("NUM_DOC").Value.ToString.Trim = Num_Nota.Trim Then
                    DataGridView1.ClearSelection()
                    ' Scrolls the match to the top, selects only that row, then calls
                    ' Seleciona_Linha with its index.
                    DataGridView1.FirstDisplayedScrollingRowIndex = J
                    DataGridView1.Rows(J).Selected = True
                    Seleciona_Linha(J)
                    Exit For
                End If

            Next J
        End If
    End Sub

    ''' <summary>
    ''' Both export buttons share this handler.
    ''' </summary>
    Private Sub btnExportarServTomados_Click(sender As System.Object, e As System.EventArgs) Handles btnExportarServTomados.Click, btnExportarServTomados_Novo.Click
        Dim FileNameServTomados As String
        Try
            If DataGridView1.Rows.Count = 0 Then
                MsgBox("Não há linhas selecionadas na Grid para serem Exportadas!", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If
            FileNameServTomados = ""
            fbd.Description = "Diretorio Para Salvar o arquivo de Serviços Contratados"
            ' A cancelled folder dialog leaves the name empty, which the next check reports before
            ' exiting.
            If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
                FileNameServTomados = fbd.SelectedPath & "\"
            Else
                FileNameServTomados = ""
            End If

            If FileNameServTomados.Length = 0 Then
                MsgBox("Nenhuma Pasta/Diretorio Selecionado para Gerar o Arquivo de Serviços Contratados!", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If

            ' The name is built as CaixaEntrada_ServicosTomados_month_year.Dat. The month is not
            ' zero-padded, so month 3 gives "_3_".
            FileNameServTomados &= Me.CaixaEntrada & "_ServicosTomados_" & txtCompetencia.Value.Month & "_" & txtCompetencia.Value.Year & ".Dat"
            If FileIO.FileSystem.FileExists(FileNameServTomados) Then
                ' An existing file of the same name is deleted, and the handler waits three
                ' seconds before the export writes the new one.
                FileIO.FileSystem.DeleteFile(FileNameServTomados)
                Threading.Thread.Sleep(3000)
            End If

            ' ExportaServTomados receives the full file path together with the grid DataGridView1.
            If FileNameServTomados.Length > 0 Then ExportaServTomados(FileNameServTomados, DataGridView1)

            MsgBox("Salvo com sucesso!", MsgBoxStyle.Exclamation)
        Catch ex As Exception
            ' Any failure shows the whole exception text, stack trace included.
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "ERROR")
        End Try
    End Sub
End Class

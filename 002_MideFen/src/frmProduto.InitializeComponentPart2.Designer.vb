Partial Class frmProduto
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'btnNovo
        '
        Me.btnNovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(23, 23)
        Me.btnNovo.Tag = "N"
        Me.btnNovo.ToolTipText = "Entrar com Novo Registro"
        '
        'btnSalvar
        '
        Me.btnSalvar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSalvar.Image = My.Resources.Resources.saveHS
        Me.btnSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(23, 23)
        Me.btnSalvar.Tag = "A"
        Me.btnSalvar.ToolTipText = "Salvar o Registro"
        '
        'btnExcluir
        '
        Me.btnExcluir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExcluir.Image = My.Resources.Resources.DeleteHS
        Me.btnExcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(23, 23)
        Me.btnExcluir.Tag = "N"
        Me.btnExcluir.ToolTipText = "Excluir o Registro Selecionado"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 26)
        Me.ToolStripSeparator4.Tag = "N"
        '
        'btnSair
        '
        Me.btnSair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSair.Image = My.Resources.Resources.sair
        Me.btnSair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(23, 23)
        Me.btnSair.Tag = "N"
        Me.btnSair.ToolTipText = "Sair Fechando a Tela"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 26)
        Me.ToolStripSeparator3.Tag = "N"
        '
        'btnOpcoes
        '
        Me.btnOpcoes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpcoes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnExcel, Me.sepCopiarProduto, Me.btnCopiarProduto, Me.btnClonar, Me.ToolStripMenuItem1, Me.btnCadProTSPEDSimplificado, Me.btnGerarCadastro, Me.btnRevisaoTributaria, Me.btnStartup, Me.sepSincronizacao, Me.mnuSincronizacao, Me.btnAtualizaLoteRefVenda, Me.btnDesativarLoteProdutos, Me.btnImpExp, Me.mnuInventario, Me.LabelRodape2, Me.btnConsistencias, Me.LabelRodape3, Me.btnDivergenciaNCMProdNFE, Me.btnDivergenciaNCMProdNFESaida, Me.btnDivergenciaNCMProdSAT, Me.btnDivergenciaNCMProdNFC, Me.btnDivergenciaCESTProdNFE, Me.btnDivergenciaCESTProdSAT, Me.btnDivergenciaCESTProdNFC, Me.btnDivergenciaOrigMerc, Me.btnEANNotaCadastro, Me.LabelRodape4, Me.btnRelatorio0205, Me.ToolStripSeparator6, Me.btnManutencaoTabelasInventario, Me.ManutençõesEspeciaisToolStripMenuItem, Me.LabelRodape6, Me.btnConsultarLogProdutos})
        Me.btnOpcoes.Image = My.Resources.Resources.OptionsHS
        Me.btnOpcoes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpcoes.Name = "btnOpcoes"
        Me.btnOpcoes.Size = New System.Drawing.Size(29, 23)
        Me.btnOpcoes.Tag = "N"
        '
        'btnExcel
        '
        Me.btnExcel.Image = My.Resources.Resources.excel
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(474, 22)
        Me.btnExcel.Text = "Exportar Grid para o Excel"
        '
        'sepCopiarProduto
        '
        Me.sepCopiarProduto.Name = "sepCopiarProduto"
        Me.sepCopiarProduto.Size = New System.Drawing.Size(471, 6)
        '
        'btnCopiarProduto
        '
        Me.btnCopiarProduto.Image = My.Resources.Resources.CopyHS
        Me.btnCopiarProduto.Name = "btnCopiarProduto"
        Me.btnCopiarProduto.Size = New System.Drawing.Size(474, 22)
        Me.btnCopiarProduto.Text = "Copiar a partir do Produto Selecionado"
        '
        'btnClonar
        '
        Me.btnClonar.Image = My.Resources.Resources.CopyHS
        Me.btnClonar.Name = "btnClonar"
        Me.btnClonar.Size = New System.Drawing.Size(474, 22)
        Me.btnClonar.Text = "Clonar Produto de Outra Caixa de Entrada"
        Me.btnClonar.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(471, 6)
        '
        'btnCadProTSPEDSimplificado
        '
        Me.btnCadProTSPEDSimplificado.Name = "btnCadProTSPEDSimplificado"
        Me.btnCadProTSPEDSimplificado.ShowShortcutKeys = False
        Me.btnCadProTSPEDSimplificado.Size = New System.Drawing.Size(474, 22)
        Me.btnCadProTSPEDSimplificado.Text = "(G001) - Manutenção Cadastro Simplificado de Produtos"
        '
        'btnGerarCadastro
        '
        Me.btnGerarCadastro.Name = "btnGerarCadastro"
        Me.btnGerarCadastro.ShowShortcutKeys = False
        Me.btnGerarCadastro.Size = New System.Drawing.Size(474, 22)
        Me.btnGerarCadastro.Text = "(T011) - Geração de Cadastro"
        '
        'btnRevisaoTributaria
        '
        Me.btnRevisaoTributaria.Name = "btnRevisaoTributaria"
        Me.btnRevisaoTributaria.ShowShortcutKeys = False
        Me.btnRevisaoTributaria.Size = New System.Drawing.Size(474, 22)
        Me.btnRevisaoTributaria.Text = "(T012) - Revisão Tributária"
        '
        'btnStartup
        '
        Me.btnStartup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnGerarSolicitacaoReferencial, Me.ToolStripMenuItem6, Me.btnBaixarStartUp, Me.ToolStripMenuItem8, Me.btnSolicitarRevisaoProdutosSelecionados, Me.sepAtalhoTelaSolicitacaoProdutos, Me.btnAtalhoTelaSolicitacaoProdutos})
        Me.btnStartup.Name = "btnStartup"
        Me.btnStartup.Size = New System.Drawing.Size(474, 22)
        Me.btnStartup.Text = "Startup"
        '
        'btnGerarSolicitacaoReferencial
        '
        Me.btnGerarSolicitacaoReferencial.Name = "btnGerarSolicitacaoReferencial"
        Me.btnGerarSolicitacaoReferencial.Size = New System.Drawing.Size(596, 22)
        Me.btnGerarSolicitacaoReferencial.Text = "Encerrar Processo de Setup Solicitando Referenciais Para Produtos Não Revisados (" & _
            "Status S-Startup)"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(593, 6)
        '
        'btnBaixarStartUp
        '
        Me.btnBaixarStartUp.Name = "btnBaixarStartUp"
        Me.btnBaixarStartUp.Size = New System.Drawing.Size(596, 22)
        Me.btnBaixarStartUp.Text = "Baixar Produtos em Startup que já possuem revisão neste Cadastro"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(593, 6)
        '
        'btnSolicitarRevisaoProdutosSelecionados
        '
        Me.btnSolicitarRevisaoProdutosSelecionados.Name = "btnSolicitarRevisaoProdutosSelecionados"
        Me.btnSolicitarRevisaoProdutosSelecionados.Size = New System.Drawing.Size(596, 22)
        Me.btnSolicitarRevisaoProdutosSelecionados.Text = "Solicitar Novamente Revisão dos Produtos Selecionados na GRID com Status ""P"" (Pend" & _
            "ente)"
        '
        'sepAtalhoTelaSolicitacaoProdutos
        '
        Me.sepAtalhoTelaSolicitacaoProdutos.Name = "sepAtalhoTelaSolicitacaoProdutos"
        Me.sepAtalhoTelaSolicitacaoProdutos.Size = New System.Drawing.Size(593, 6)
        '
        'btnAtalhoTelaSolicitacaoProdutos
        '
        Me.btnAtalhoTelaSolicitacaoProdutos.Name = "btnAtalhoTelaSolicitacaoProdutos"
        Me.btnAtalhoTelaSolicitacaoProdutos.Size = New System.Drawing.Size(596, 22)
        Me.btnAtalhoTelaSolicitacaoProdutos.Text = "(T007) - Atalho Tela de Atendimento de Solicitação de Produtos"
        '
        'sepSincronizacao
        '
        Me.sepSincronizacao.Name = "sepSincronizacao"
        Me.sepSincronizacao.Size = New System.Drawing.Size(471, 6)
        '
        'mnuSincronizacao
        '
        Me.mnuSincronizacao.Image = My.Resources.Resources.SychronizeListHS
        Me.mnuSincronizacao.Name = "mnuSincronizacao"
        Me.mnuSincronizacao.Size = New System.Drawing.Size(474, 22)
        Me.mnuSincronizacao.Text = "(T003) - Sincronização de Tabelas ..."
        '
        'btnAtualizaLoteRefVenda
        '
        Me.btnAtualizaLoteRefVenda.Name = "btnAtualizaLoteRefVenda"
        Me.btnAtualizaLoteRefVenda.Size = New System.Drawing.Size(474, 22)
        Me.btnAtualizaLoteRefVenda.Text = "(T013) - Atualizar em Lote Valor Referente a Venda"
        '
        'btnDesativarLoteProdutos
        '
        Me.btnDesativarLoteProdutos.Name = "btnDesativarLoteProdutos"
        Me.btnDesativarLoteProdutos.Size = New System.Drawing.Size(474, 22)
        Me.btnDesativarLoteProdutos.Text = "(T014) - Desativar em Lote Produtos"
        Me.btnDesativarLoteProdutos.Visible = False
        '
        'btnImpExp
        '
        Me.btnImpExp.Image = My.Resources.Resources.MoveToFolderHS
        Me.btnImpExp.Name = "btnImpExp"
        Me.btnImpExp.Size = New System.Drawing.Size(474, 22)
        Me.btnImpExp.Text = "(T004) - Importação/Exportação ( p/ Gestão Cadastro de Produtos Revisado)"
        '
        'mnuInventario
        '
        Me.mnuInventario.Image = My.Resources.Resources.SendToBackHS
        Me.mnuInventario.Name = "mnuInventario"
        Me.mnuInventario.Size = New System.Drawing.Size(474, 22)
        Me.mnuInventario.Text = "(T301) - Inventário ( p/ Gestão Cadastro de Produtos Revisado)"
        '
        'LabelRodape2
        '
        Me.LabelRodape2.Name = "LabelRodape2"
        Me.LabelRodape2.Size = New System.Drawing.Size(471, 6)
        '
        'btnConsistencias
        '
        Me.btnConsistencias.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnVerificarCBNaoNumerico, Me.btnVerificarProdutoComCBDuplicado, Me.btnConsistirCadastroDeProdutosEEANsRelacionados, Me.btnVerificarEANOrfao, Me.ToolStripMenuItem7, Me.btnExcluirProdutoEmitenteOrfaos})
        Me.btnConsistencias.Name = "btnConsistencias"
        Me.btnConsistencias.Size = New System.Drawing.Size(474, 22)
        Me.btnConsistencias.Text = "Consistências e Verificações"
        '
        'btnVerificarCBNaoNumerico
        '
        Me.btnVerificarCBNaoNumerico.Name = "btnVerificarCBNaoNumerico"
        Me.btnVerificarCBNaoNumerico.Size = New System.Drawing.Size(456, 22)
        Me.btnVerificarCBNaoNumerico.Text = "Verificar Produtos com CB e/ou PLU Não Númerico"
        '
        'btnVerificarProdutoComCBDuplicado
        '
        Me.btnVerificarProdutoComCBDuplicado.Name = "btnVerificarProdutoComCBDuplicado"
        Me.btnVerificarProdutoComCBDuplicado.Size = New System.Drawing.Size(456, 22)
        Me.btnVerificarProdutoComCBDuplicado.Text = "Verificar PLUs com CB Duplicados"
        '
        'btnConsistirCadastroDeProdutosEEANsRelacionados
        '
        Me.btnConsistirCadastroDeProdutosEEANsRelacionados.Name = "btnConsistirCadastroDeProdutosEEANsRelacionados"
        Me.btnConsistirCadastroDeProdutosEEANsRelacionados.Size = New System.Drawing.Size(456, 22)
        Me.btnConsistirCadastroDeProdutosEEANsRelacionados.Text = "(T015) - Consistir Cadastro de Produtos e EANs Relacionados"
        '
        'btnVerificarEANOrfao
        '
        Me.btnVerificarEANOrfao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnVerificarEANOrfaoProdutos, Me.ToolStripMenuItem5, Me.btnExcluirEANOrfaoProdutos})
        Me.btnVerificarEANOrfao.Name = "btnVerificarEANOrfao"
        Me.btnVerificarEANOrfao.Size = New System.Drawing.Size(456, 22)
        Me.btnVerificarEANOrfao.Text = "Verificar EANs Relacionados Orfãos de Produtos"
        '
        'btnVerificarEANOrfaoProdutos
        '
        Me.btnVerificarEANOrfaoProdutos.Name = "btnVerificarEANOrfaoProdutos"
        Me.btnVerificarEANOrfaoProdutos.Size = New System.Drawing.Size(258, 22)
        Me.btnVerificarEANOrfaoProdutos.Text = "Verificar EANs Relacionados Orfãos"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(255, 6)
        '
        'btnExcluirEANOrfaoProdutos
        '
        Me.btnExcluirEANOrfaoProdutos.Name = "btnExcluirEANOrfaoProdutos"
        Me.btnExcluirEANOrfaoProdutos.Size = New System.Drawing.Size(258, 22)
        Me.btnExcluirEANOrfaoProdutos.Text = "Excluir EANs Relacionados Orfãos"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(453, 6)
        '
        'btnExcluirProdutoEmitenteOrfaos
        '
        Me.btnExcluirProdutoEmitenteOrfaos.Name = "btnExcluirProdutoEmitenteOrfaos"
        Me.btnExcluirProdutoEmitenteOrfaos.Size = New System.Drawing.Size(456, 22)
        Me.btnExcluirProdutoEmitenteOrfaos.Text = "Excluir Relacionamento Produto Emitente Orfão do Cadastro de Produto"
        '
        'LabelRodape3
        '
        Me.LabelRodape3.Name = "LabelRodape3"
        Me.LabelRodape3.Size = New System.Drawing.Size(471, 6)
        '
        'btnDivergenciaNCMProdNFE
        '
        Me.btnDivergenciaNCMProdNFE.Image = My.Resources.Resources.PrintHS
        Me.btnDivergenciaNCMProdNFE.Name = "btnDivergenciaNCMProdNFE"
        Me.btnDivergenciaNCMProdNFE.Size = New System.Drawing.Size(474, 22)
        Me.btnDivergenciaNCMProdNFE.Text = "(T016) - Listagem NCMs Divergentes x NF-e de Entrada"
        '
        'btnDivergenciaNCMProdNFESaida
        '
        Me.btnDivergenciaNCMProdNFESaida.Name = "btnDivergenciaNCMProdNFESaida"
        Me.btnDivergenciaNCMProdNFESaida.Size = New System.Drawing.Size(474, 22)
        Me.btnDivergenciaNCMProdNFESaida.Text = "(T908) - Listagem NCMs Divergentes x NF-e de Saída"
        '
        'btnDivergenciaNCMProdSAT
        '
        Me.btnDivergenciaNCMProdSAT.Name = "btnDivergenciaNCMProdSAT"
        Me.btnDivergenciaNCMProdSAT.Size = New System.Drawing.Size(474, 22)
        Me.btnDivergenciaNCMProdSAT.Text = "(T909) - Listagem NCM Divergentes Cadastro x SAT"
        '
        'btnDivergenciaNCMProdNFC
        '
        Me.btnDivergenciaNCMProdNFC.Name = "btnDivergenciaNCMProdNFC"
        Me.btnDivergenciaNCMProdNFC.Size = New System.Drawing.Size(474, 22)
        Me.btnDivergenciaNCMProdNFC.Text = "(T910) - Listagem NCM Divergentes Cadastro x NFC-e"
        '
        'btnDivergenciaCESTProdNFE
        '
        Me.btnDivergenciaCESTProdNFE.Name = "btnDivergenciaCESTProdNFE"
        Me.btnDivergenciaCESTProdNFE.Size = New System.Drawing.Size(474, 22)
        Me.btnDivergenciaCESTProdNFE.Text = "(T023) - Listagem CESTs Divergentes Cadastro x NF-e de Entrada e Saída"
        '
        'btnDivergenciaCESTProdSAT
        '
        Me.btnDivergenciaCESTProdSAT.Name = "btnDivergenciaCESTProdSAT"
        Me.btnDivergenciaCESTProdSAT.Size = New System.Drawing.Size(474, 22)
        Me.btnDivergenciaCESTProdSAT.Text = "(T027) - Listagem CESTs Divergentes Cadastro x SAT"
        '
        'btnDivergenciaCESTProdNFC
        '
        Me.btnDivergenciaCESTProdNFC.Name = "btnDivergenciaCESTProdNFC"
        Me.btnDivergenciaCESTProdNFC.Size = New System.Drawing.Size(474, 22)
        Me.btnDivergenciaCESTProdNFC.Text = "(T028) - Listagem CESTs Divergentes Cadastro x NFC-e"
        '
        'btnDivergenciaOrigMerc
        '
        Me.btnDivergenciaOrigMerc.Name = "btnDivergenciaOrigMerc"
        Me.btnDivergenciaOrigMerc.Size = New System.Drawing.Size(474, 22)
        Me.btnDivergenciaOrigMerc.Text = "(T024) - Listagem Origem Mercadoria Divergentes x NF-e de Entrada"
        '
        'btnEANNotaCadastro
        '
        Me.btnEANNotaCadastro.Name = "btnEANNotaCadastro"
        Me.btnEANNotaCadastro.Size = New System.Drawing.Size(474, 22)
        Me.btnEANNotaCadastro.Text = "(T025) - Listagem EANs Divergentes x NF-e de Entrada"
        '
        'LabelRodape4
        '
        Me.LabelRodape4.Name = "LabelRodape4"
        Me.LabelRodape4.Size = New System.Drawing.Size(471, 6)
        '
        'btnRelatorio0205
        '
        Me.btnRelatorio0205.Name = "btnRelatorio0205"
        Me.btnRelatorio0205.Size = New System.Drawing.Size(474, 22)
        Me.btnRelatorio0205.Text = "(T026) - Registro 0205"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(471, 6)
        '
        'btnManutencaoTabelasInventario
        '
        Me.btnManutencaoTabelasInventario.Name = "btnManutencaoTabelasInventario"
        Me.btnManutencaoTabelasInventario.Size = New System.Drawing.Size(474, 22)
        Me.btnManutencaoTabelasInventario.Text = "(T017) - Manutenção Tabelas Classificação Inventário"
        '
        'ManutençõesEspeciaisToolStripMenuItem
        '
        Me.ManutençõesEspeciaisToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnDesativarProdutosEscrituracao, Me.btnDesativarProdutosLote, Me.ToolStripMenuItem2, Me.btnAlteracaoCampoEspecifico, Me.ToolStripMenuItem3, Me.btnLimparCadastroEmLote, Me.btnLimparCadastro, Me.ToolStripMenuItem4, Me.btnProdutosNCMLog, Me.sepTrocaDePLUDePara, Me.btnTrocaDePLUDePara})
        Me.ManutençõesEspeciaisToolStripMenuItem.Name = "ManutençõesEspeciaisToolStripMenuItem"
        Me.ManutençõesEspeciaisToolStripMenuItem.Size = New System.Drawing.Size(474, 22)
        Me.ManutençõesEspeciaisToolStripMenuItem.Text = "Manutenções Especiais ..."
        '
        'btnDesativarProdutosEscrituracao
        '
        Me.btnDesativarProdutosEscrituracao.Name = "btnDesativarProdutosEscrituracao"
        Me.btnDesativarProdutosEscrituracao.Size = New System.Drawing.Size(411, 22)
        Me.btnDesativarProdutosEscrituracao.Text = "(T018) - Desativar Produtos sem Escrituração"
        '
        'btnDesativarProdutosLote
        '
        Me.btnDesativarProdutosLote.Name = "btnDesativarProdutosLote"
        Me.btnDesativarProdutosLote.Size = New System.Drawing.Size(411, 22)
        Me.btnDesativarProdutosLote.Text = "(T022) - Ativar / Desativar Produtos em LOTE"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(408, 6)
        '
        'btnAlteracaoCampoEspecifico
        '
        Me.btnAlteracaoCampoEspecifico.Name = "btnAlteracaoCampoEspecifico"
        Me.btnAlteracaoCampoEspecifico.Size = New System.Drawing.Size(411, 22)
        Me.btnAlteracaoCampoEspecifico.Text = "(T019) - Alteração de Campos Específico para Produtos Filtrados"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(408, 6)
        '
        'btnLimparCadastroEmLote
        '
        Me.btnLimparCadastroEmLote.Name = "btnLimparCadastroEmLote"
        Me.btnLimparCadastroEmLote.Size = New System.Drawing.Size(411, 22)
        Me.btnLimparCadastroEmLote.Text = "(T026) - Eliminar Podutos em LOTE do Cadastro"
        '
        'btnLimparCadastro
        '
        Me.btnLimparCadastro.Name = "btnLimparCadastro"
        Me.btnLimparCadastro.Size = New System.Drawing.Size(411, 22)
        Me.btnLimparCadastro.Text = "(T020) - Eliminar TODO o Cadastro de Produtos (Limpeza)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(408, 6)
        '
        'btnProdutosNCMLog
        '
        Me.btnProdutosNCMLog.Name = "btnProdutosNCMLog"
        Me.btnProdutosNCMLog.Size = New System.Drawing.Size(411, 22)
        Me.btnProdutosNCMLog.Text = "(T021) - Histórico de Mudanças Legais na Codificação NCM"
        '
        'sepTrocaDePLUDePara
        '
        Me.sepTrocaDePLUDePara.Name = "sepTrocaDePLUDePara"
        Me.sepTrocaDePLUDePara.Size = New System.Drawing.Size(408, 6)
        '
        'btnTrocaDePLUDePara
        '
        Me.btnTrocaDePLUDePara.Name = "btnTrocaDePLUDePara"
        Me.btnTrocaDePLUDePara.Size = New System.Drawing.Size(411, 22)
        Me.btnTrocaDePLUDePara.Text = "(T022) - Troca de PLU para Produtos Filtrados"
        '
        'LabelRodape6
        '
        Me.LabelRodape6.Name = "LabelRodape6"
        Me.LabelRodape6.Size = New System.Drawing.Size(471, 6)
        '
        'btnConsultarLogProdutos
        '
        Me.btnConsultarLogProdutos.Image = My.Resources.Resources.FindHS
        Me.btnConsultarLogProdutos.Name = "btnConsultarLogProdutos"
        Me.btnConsultarLogProdutos.Size = New System.Drawing.Size(474, 22)
        Me.btnConsultarLogProdutos.Text = "(L001) - Central de LOG - Produtos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 26)
        Me.ToolStripSeparator2.Tag = "N"
        '
        'btnRetornar
        '
        Me.btnRetornar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRetornar.Image = My.Resources.Resources.Edit_UndoHS
        Me.btnRetornar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRetornar.Name = "btnRetornar"
        Me.btnRetornar.Size = New System.Drawing.Size(23, 23)
        Me.btnRetornar.Tag = "N"
        Me.btnRetornar.ToolTipText = "Retornar o Produto Selecionado"
        '
        'btnLocalizar
        '
        Me.btnLocalizar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLocalizar.Image = My.Resources.Resources.FindHS
        Me.btnLocalizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLocalizar.Name = "btnLocalizar"
        Me.btnLocalizar.Size = New System.Drawing.Size(23, 23)
        Me.btnLocalizar.Tag = "A"
        Me.btnLocalizar.ToolTipText = "Localizar na Grid qualquer informação"
        '
        'SeparadorRetornar
        '
        Me.SeparadorRetornar.Name = "SeparadorRetornar"
        Me.SeparadorRetornar.Size = New System.Drawing.Size(6, 26)
        Me.SeparadorRetornar.Tag = "N"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(37, 23)
        Me.ToolStripLabel1.Tag = "N"
        Me.ToolStripLabel1.Text = "Filtro:"
        '
        'cmbFiltroProduto
        '
        Me.cmbFiltroProduto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFiltroProduto.Name = "cmbFiltroProduto"
        Me.cmbFiltroProduto.Size = New System.Drawing.Size(190, 26)
        Me.cmbFiltroProduto.Tag = "N"
        '
        'txtFiltroProduto
        '
        Me.txtFiltroProduto.MaxLength = 5012
        Me.txtFiltroProduto.Name = "txtFiltroProduto"
        Me.txtFiltroProduto.Size = New System.Drawing.Size(250, 26)
        Me.txtFiltroProduto.Tag = "N"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 26)
        Me.ToolStripSeparator1.Tag = "N"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 26)
        Me.ToolStripSeparator5.Tag = "N"
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = My.Resources.Resources.RefreshDocViewHS
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 23)
        Me.btnRefresh.Tag = "N"
        Me.btnRefresh.ToolTipText = "Atualizar Grid dos Registros"
        '
        'lblCaixaEntrada
        '
        Me.lblCaixaEntrada.AutoSize = False
        Me.lblCaixaEntrada.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblCaixaEntrada.Name = "lblCaixaEntrada"
        Me.lblCaixaEntrada.Size = New System.Drawing.Size(140, 22)
        Me.lblCaixaEntrada.Tag = "B"
        Me.lblCaixaEntrada.Text = "&Caixa Entrada (Origem):"
        Me.lblCaixaEntrada.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnNotificacao
        '
        Me.btnNotificacao.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnNotificacao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNotificacao.Image = My.Resources.Resources.WarningHS
        Me.btnNotificacao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNotificacao.Name = "btnNotificacao"
        Me.btnNotificacao.Size = New System.Drawing.Size(23, 23)
        Me.btnNotificacao.ToolTipText = "Notificação de Mudanças na Legislação"
        '
        'cmbCaixaEntrada
        '
        Me.cmbCaixaEntrada.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCaixaEntrada.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCaixaEntrada.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.cmbCaixaEntrada.MaxDropDownItems = 12
        Me.cmbCaixaEntrada.Name = "cmbCaixaEntrada"
        Me.cmbCaixaEntrada.Size = New System.Drawing.Size(420, 22)
        Me.cmbCaixaEntrada.Tag = "B"
        '
        'cmbUFOrigemProtocolo
        '
        Me.cmbUFOrigemProtocolo.Controls.Add(Me.tabProduto)
        Me.cmbUFOrigemProtocolo.Controls.Add(Me.tabFederal)
        Me.cmbUFOrigemProtocolo.Controls.Add(Me.tabSefaz)
        Me.cmbUFOrigemProtocolo.Controls.Add(Me.tabEAN)
        Me.cmbUFOrigemProtocolo.Controls.Add(Me.tabProdutoEmitente)
        Me.cmbUFOrigemProtocolo.Controls.Add(Me.tabInventario)
        Me.cmbUFOrigemProtocolo.Controls.Add(Me.r0205)
        Me.cmbUFOrigemProtocolo.Controls.Add(Me.tabProdutosAtomicos)
        Me.cmbUFOrigemProtocolo.Location = New System.Drawing.Point(380, 29)
        Me.cmbUFOrigemProtocolo.Name = "cmbUFOrigemProtocolo"
        Me.cmbUFOrigemProtocolo.SelectedIndex = 0
        Me.cmbUFOrigemProtocolo.Size = New System.Drawing.Size(884, 587)
        Me.cmbUFOrigemProtocolo.TabIndex = 45
        '
        'tabProduto
        '
        Me.tabProduto.Controls.Add(Me.lblViaPlan)
        Me.tabProduto.Controls.Add(Me.LogReferenciais)
        Me.tabProduto.Controls.Add(Me.lblAlertaNCMAntigo)
        Me.tabProduto.Controls.Add(Me.btnConsultarNCMFLV)
        Me.tabProduto.Controls.Add(Me.lblAlertaDivergenciaNCM)
        Me.tabProduto.Controls.Add(Me.GroupBox16)
        Me.tabProduto.Controls.Add(Me.GroupBox26)
        Me.tabProduto.Controls.Add(Me.gbFlags)
        Me.tabProduto.Controls.Add(Me.GroupBox14)
        Me.tabProduto.Controls.Add(Me.grpValorRefVenda)
        Me.tabProduto.Controls.Add(Me.GroupBox22)
        Me.tabProduto.Controls.Add(Me.GroupBox6)
        Me.tabProduto.Controls.Add(Me.GroupBox18)
        Me.tabProduto.Controls.Add(Me.GroupBox19)
        Me.tabProduto.Controls.Add(Me.GroupBox20)
        Me.tabProduto.Controls.Add(Me.GroupBox10)
        Me.tabProduto.Controls.Add(Me.GroupBox9)
        Me.tabProduto.Controls.Add(Me.GroupBox8)
        Me.tabProduto.Controls.Add(Me.GroupBox7)
        Me.tabProduto.Controls.Add(Me.grpNCM)
        Me.tabProduto.Location = New System.Drawing.Point(4, 22)
        Me.tabProduto.Name = "tabProduto"
        Me.tabProduto.Padding = New System.Windows.Forms.Padding(3)
        Me.tabProduto.Size = New System.Drawing.Size(876, 561)
        Me.tabProduto.TabIndex = 0
        Me.tabProduto.Text = "Dados Cadastrais"
        Me.tabProduto.UseVisualStyleBackColor = True
        '
        'lblViaPlan
        '
        Me.lblViaPlan.AutoSize = True
        Me.lblViaPlan.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblViaPlan.ForeColor = System.Drawing.Color.Red
        Me.lblViaPlan.Location = New System.Drawing.Point(18, 546)
        Me.lblViaPlan.Name = "lblViaPlan"
        Me.lblViaPlan.Size = New System.Drawing.Size(50, 12)
        Me.lblViaPlan.TabIndex = 138
        Me.lblViaPlan.Text = "Label234"
        Me.lblViaPlan.Visible = False
        '
        'LogReferenciais
        '
        Me.LogReferenciais.Location = New System.Drawing.Point(621, 9)
        Me.LogReferenciais.Name = "LogReferenciais"
        Me.LogReferenciais.Size = New System.Drawing.Size(82, 38)
        Me.LogReferenciais.TabIndex = 137
        Me.LogReferenciais.Tag = ""
        Me.LogReferenciais.Text = "Vigências Referenciais"
        Me.LogReferenciais.UseVisualStyleBackColor = True
        Me.LogReferenciais.Visible = False
        '
        'lblAlertaNCMAntigo
        '
        Me.lblAlertaNCMAntigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlertaNCMAntigo.ForeColor = System.Drawing.Color.Red
        Me.lblAlertaNCMAntigo.Location = New System.Drawing.Point(15, 543)
        Me.lblAlertaNCMAntigo.Name = "lblAlertaNCMAntigo"
        Me.lblAlertaNCMAntigo.Size = New System.Drawing.Size(653, 17)
        Me.lblAlertaNCMAntigo.TabIndex = 136
        Me.lblAlertaNCMAntigo.Text = "NCM e Referencial Antigos a Vigência Atual"
        Me.lblAlertaNCMAntigo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnConsultarNCMFLV
        '
        Me.btnConsultarNCMFLV.ForeColor = System.Drawing.Color.Blue
        Me.btnConsultarNCMFLV.Location = New System.Drawing.Point(241, 251)
        Me.btnConsultarNCMFLV.Name = "btnConsultarNCMFLV"
        Me.btnConsultarNCMFLV.Size = New System.Drawing.Size(212, 23)
        Me.btnConsultarNCMFLV.TabIndex = 95
        Me.btnConsultarNCMFLV.Text = "Consultar CB/EAN PrilaVo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnConsultarNCMFLV.UseVisualStyleBackColor = True
        '
        'lblAlertaDivergenciaNCM
        '
        Me.lblAlertaDivergenciaNCM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlertaDivergenciaNCM.ForeColor = System.Drawing.Color.Red
        Me.lblAlertaDivergenciaNCM.Location = New System.Drawing.Point(8, 363)
        Me.lblAlertaDivergenciaNCM.Name = "lblAlertaDivergenciaNCM"
        Me.lblAlertaDivergenciaNCM.Size = New System.Drawing.Size(660, 17)
        Me.lblAlertaDivergenciaNCM.TabIndex = 135
        Me.lblAlertaDivergenciaNCM.Text = "Revisão de NCM deste Produto com a Indústria produziu divergência aguardando usuá" & _
            "rio"
        Me.lblAlertaDivergenciaNCM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.txtDataReferencia)
        Me.GroupBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox16.Location = New System.Drawing.Point(526, 50)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(342, 42)
        Me.GroupBox16.TabIndex = 92
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Data Referência"
        '
        'txtDataReferencia
        '
        Me.txtDataReferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataReferencia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataReferencia.Location = New System.Drawing.Point(6, 16)
        Me.txtDataReferencia.Name = "txtDataReferencia"
        Me.txtDataReferencia.Size = New System.Drawing.Size(128, 20)
        Me.txtDataReferencia.TabIndex = 90
        Me.txtDataReferencia.Value = New Date(2008, 7, 15, 0, 0, 0, 0)
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.cmbProdANP)
        Me.GroupBox26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox26.Location = New System.Drawing.Point(240, 201)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(306, 45)
        Me.GroupBox26.TabIndex = 102
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "ANP"
        '
        'cmbProdANP
        '
        Me.cmbProdANP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbProdANP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbProdANP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProdANP.FormattingEnabled = True
        Me.cmbProdANP.Location = New System.Drawing.Point(6, 15)
        Me.cmbProdANP.Name = "cmbProdANP"
        Me.cmbProdANP.Size = New System.Drawing.Size(291, 21)
        Me.cmbProdANP.TabIndex = 99
        '
        'gbFlags
        '
        Me.gbFlags.Controls.Add(Me.bntBeneficioEspecial)
        Me.gbFlags.Controls.Add(Me.chkBeneficioEspecial)
        Me.gbFlags.Controls.Add(Me.chkProdInsConsICMS)
        Me.gbFlags.Controls.Add(Me.chkProdutoEssencial)
        Me.gbFlags.Controls.Add(Me.chkBloqueadoImpSPED)
        Me.gbFlags.Controls.Add(Me.chkDesativado)
        Me.gbFlags.Controls.Add(Me.chkflagCombustivel)
        Me.gbFlags.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFlags.Location = New System.Drawing.Point(10, 137)
        Me.gbFlags.Name = "gbFlags"
        Me.gbFlags.Size = New System.Drawing.Size(224, 118)
        Me.gbFlags.TabIndex = 102
        Me.gbFlags.TabStop = False
        Me.gbFlags.Text = "Flags"
        '
        'bntBeneficioEspecial
        '
        Me.bntBeneficioEspecial.Image = My.Resources.Resources.Help
        Me.bntBeneficioEspecial.Location = New System.Drawing.Point(194, 95)
        Me.bntBeneficioEspecial.Name = "bntBeneficioEspecial"
        Me.bntBeneficioEspecial.Size = New System.Drawing.Size(28, 20)
        Me.bntBeneficioEspecial.TabIndex = 140
        Me.bntBeneficioEspecial.UseVisualStyleBackColor = True
        '
        'chkBeneficioEspecial
        '
        Me.chkBeneficioEspecial.AutoSize = True
        Me.chkBeneficioEspecial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBeneficioEspecial.Location = New System.Drawing.Point(5, 97)
        Me.chkBeneficioEspecial.Name = "chkBeneficioEspecial"
        Me.chkBeneficioEspecial.Size = New System.Drawing.Size(113, 17)
        Me.chkBeneficioEspecial.TabIndex = 139
        Me.chkBeneficioEspecial.Text = "Beneficio Especial"
        Me.chkBeneficioEspecial.UseVisualStyleBackColor = True
        '
        'chkProdInsConsICMS
        '
        Me.chkProdInsConsICMS.AutoSize = True
        Me.chkProdInsConsICMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProdInsConsICMS.Location = New System.Drawing.Point(5, 81)
        Me.chkProdInsConsICMS.Name = "chkProdInsConsICMS"
        Me.chkProdInsConsICMS.Size = New System.Drawing.Size(225, 17)
        Me.chkProdInsConsICMS.TabIndex = 101
        Me.chkProdInsConsICMS.Text = "Credito ICMS - Insumo/Consumo/ Art.272 "
        Me.chkProdInsConsICMS.UseVisualStyleBackColor = True
        '
        'chkProdutoEssencial
        '
        Me.chkProdutoEssencial.AutoSize = True
        Me.chkProdutoEssencial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProdutoEssencial.Location = New System.Drawing.Point(5, 65)
        Me.chkProdutoEssencial.Name = "chkProdutoEssencial"
        Me.chkProdutoEssencial.Size = New System.Drawing.Size(206, 17)
        Me.chkProdutoEssencial.TabIndex = 100
        Me.chkProdutoEssencial.Text = "Prod. Essencial C/ Créd. PIS/COFINS"
        Me.chkProdutoEssencial.UseVisualStyleBackColor = True
        '
        'chkBloqueadoImpSPED
        '
        Me.chkBloqueadoImpSPED.AutoSize = True
        Me.chkBloqueadoImpSPED.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBloqueadoImpSPED.Location = New System.Drawing.Point(5, 49)
        Me.chkBloqueadoImpSPED.Name = "chkBloqueadoImpSPED"
        Me.chkBloqueadoImpSPED.Size = New System.Drawing.Size(156, 17)
        Me.chkBloqueadoImpSPED.TabIndex = 99
        Me.chkBloqueadoImpSPED.Text = "Bloquear Importação SPED (Vendas)"
        Me.chkBloqueadoImpSPED.UseVisualStyleBackColor = True
        '
        'chkDesativado
        '
        Me.chkDesativado.AutoSize = True
        Me.chkDesativado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesativado.Location = New System.Drawing.Point(5, 17)
        Me.chkDesativado.Name = "chkDesativado"
        Me.chkDesativado.Size = New System.Drawing.Size(95, 17)
        Me.chkDesativado.TabIndex = 98
        Me.chkDesativado.Text = "DESATIVADO"
        Me.chkDesativado.UseVisualStyleBackColor = True
        '
        'chkflagCombustivel
        '
        Me.chkflagCombustivel.AutoSize = True
        Me.chkflagCombustivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkflagCombustivel.Location = New System.Drawing.Point(5, 33)
        Me.chkflagCombustivel.Name = "chkflagCombustivel"
        Me.chkflagCombustivel.Size = New System.Drawing.Size(93, 17)
        Me.chkflagCombustivel.TabIndex = 95
        Me.chkflagCombustivel.Text = "É Combustivel"
        Me.chkflagCombustivel.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label74)
        Me.GroupBox14.Controls.Add(Me.txtAliqIBPTMun)
        Me.GroupBox14.Controls.Add(Me.Label73)
        Me.GroupBox14.Controls.Add(Me.txtAliqIBPTFedImp)
        Me.GroupBox14.Controls.Add(Me.Label72)
        Me.GroupBox14.Controls.Add(Me.txtAliqIBPTFedNac)
        Me.GroupBox14.Controls.Add(Me.Label71)
        Me.GroupBox14.Controls.Add(Me.txtAliqIBPTEst)
        Me.GroupBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox14.Location = New System.Drawing.Point(552, 137)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(316, 109)
        Me.GroupBox14.TabIndex = 101
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Aliq IBPT (%)"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(6, 64)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(48, 13)
        Me.Label74.TabIndex = 108
        Me.Label74.Text = "Estadual"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAliqIBPTMun
        '
        Me.txtAliqIBPTMun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAliqIBPTMun.Location = New System.Drawing.Point(66, 79)
        Me.txtAliqIBPTMun.MaxLength = 0
        Me.txtAliqIBPTMun.Name = "txtAliqIBPTMun"
        Me.txtAliqIBPTMun.ReadOnly = True
        Me.txtAliqIBPTMun.Size = New System.Drawing.Size(45, 20)
        Me.txtAliqIBPTMun.TabIndex = 107
        Me.txtAliqIBPTMun.Text = "99,99"
        Me.txtAliqIBPTMun.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(64, 64)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(52, 13)
        Me.Label73.TabIndex = 106
        Me.Label73.Text = "Municipal"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAliqIBPTFedImp
        '
        Me.txtAliqIBPTFedImp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAliqIBPTFedImp.Location = New System.Drawing.Point(66, 32)
        Me.txtAliqIBPTFedImp.MaxLength = 0
        Me.txtAliqIBPTFedImp.Name = "txtAliqIBPTFedImp"
        Me.txtAliqIBPTFedImp.ReadOnly = True
        Me.txtAliqIBPTFedImp.Size = New System.Drawing.Size(45, 20)
        Me.txtAliqIBPTFedImp.TabIndex = 105
        Me.txtAliqIBPTFedImp.Text = "99,99"
        Me.txtAliqIBPTFedImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(67, 17)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(41, 13)
        Me.Label72.TabIndex = 104
        Me.Label72.Text = "Fedimp"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAliqIBPTFedNac
        '
        Me.txtAliqIBPTFedNac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAliqIBPTFedNac.Location = New System.Drawing.Point(6, 32)
        Me.txtAliqIBPTFedNac.MaxLength = 0
        Me.txtAliqIBPTFedNac.Name = "txtAliqIBPTFedNac"
        Me.txtAliqIBPTFedNac.ReadOnly = True
        Me.txtAliqIBPTFedNac.Size = New System.Drawing.Size(45, 20)
        Me.txtAliqIBPTFedNac.TabIndex = 103
        Me.txtAliqIBPTFedNac.Text = "99,99"
        Me.txtAliqIBPTFedNac.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(5, 17)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(45, 13)
        Me.Label71.TabIndex = 102
        Me.Label71.Text = "FedNac"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAliqIBPTEst
        '
        Me.txtAliqIBPTEst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAliqIBPTEst.Location = New System.Drawing.Point(6, 79)
        Me.txtAliqIBPTEst.MaxLength = 0
        Me.txtAliqIBPTEst.Name = "txtAliqIBPTEst"
        Me.txtAliqIBPTEst.ReadOnly = True
        Me.txtAliqIBPTEst.Size = New System.Drawing.Size(45, 20)
        Me.txtAliqIBPTEst.TabIndex = 101
        Me.txtAliqIBPTEst.Text = "99,99"
        Me.txtAliqIBPTEst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpValorRefVenda
        '
        Me.grpValorRefVenda.Controls.Add(Me.txtValorRefVenda)
        Me.grpValorRefVenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpValorRefVenda.Location = New System.Drawing.Point(526, 95)
        Me.grpValorRefVenda.Name = "grpValorRefVenda"
        Me.grpValorRefVenda.Size = New System.Drawing.Size(342, 42)
        Me.grpValorRefVenda.TabIndex = 94
        Me.grpValorRefVenda.TabStop = False
        Me.grpValorRefVenda.Text = "Valor Ref. Venda"
        '
        'txtValorRefVenda
        '
        Me.txtValorRefVenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorRefVenda.Location = New System.Drawing.Point(6, 16)
        Me.txtValorRefVenda.MaxLength = 29
        Me.txtValorRefVenda.Name = "txtValorRefVenda"
        Me.txtValorRefVenda.Size = New System.Drawing.Size(128, 20)
        Me.txtValorRefVenda.TabIndex = 46
        Me.txtValorRefVenda.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.txtProdutoRegistroSped)
        Me.GroupBox22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox22.Location = New System.Drawing.Point(389, 5)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(226, 42)
        Me.GroupBox22.TabIndex = 97
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Código Escrituração no SPED"
        '
        'txtProdutoRegistroSped
        '
        Me.txtProdutoRegistroSped.BackColor = System.Drawing.Color.Yellow
        Me.txtProdutoRegistroSped.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProdutoRegistroSped.ForeColor = System.Drawing.Color.Blue
        Me.txtProdutoRegistroSped.Location = New System.Drawing.Point(9, 16)
        Me.txtProdutoRegistroSped.MaxLength = 25
        Me.txtProdutoRegistroSped.Name = "txtProdutoRegistroSped"
        Me.txtProdutoRegistroSped.Size = New System.Drawing.Size(204, 20)
        Me.txtProdutoRegistroSped.TabIndex = 41
        Me.txtProdutoRegistroSped.Text = "AAAAAAAAAA9999999999BBBBZ"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label29)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.txtFatorConvComercial)
        Me.GroupBox6.Controls.Add(Me.txtUnidadeComercial)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.txtUnidadeEstoque)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(240, 137)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(306, 63)
        Me.GroupBox6.TabIndex = 85
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Unidades"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(74, 35)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(15, 13)
        Me.Label29.TabIndex = 72
        Me.Label29.Text = "X"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(209, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 20)
        Me.Label10.TabIndex = 71
        Me.Label10.Text = "="
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(99, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "Fator Conversão"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFatorConvComercial
        '
        Me.txtFatorConvComercial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFatorConvComercial.Location = New System.Drawing.Point(91, 32)
        Me.txtFatorConvComercial.MaxLength = 9
        Me.txtFatorConvComercial.Name = "txtFatorConvComercial"
        Me.txtFatorConvComercial.Size = New System.Drawing.Size(117, 20)
        Me.txtFatorConvComercial.TabIndex = 67
        Me.txtFatorConvComercial.Text = "99.9999"
        Me.txtFatorConvComercial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUnidadeComercial
        '
        Me.txtUnidadeComercial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnidadeComercial.Location = New System.Drawing.Point(228, 32)
        Me.txtUnidadeComercial.MaxLength = 6
        Me.txtUnidadeComercial.Name = "txtUnidadeComercial"
        Me.txtUnidadeComercial.Size = New System.Drawing.Size(72, 20)
        Me.txtUnidadeComercial.TabIndex = 64
        Me.txtUnidadeComercial.Text = "AAAAAA"
        Me.txtUnidadeComercial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(225, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 13)
        Me.Label9.TabIndex = 63
        Me.Label9.Text = "COMERCIAL"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUnidadeEstoque
        '
        Me.txtUnidadeEstoque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnidadeEstoque.Location = New System.Drawing.Point(9, 32)
        Me.txtUnidadeEstoque.MaxLength = 6
        Me.txtUnidadeEstoque.Name = "txtUnidadeEstoque"
        Me.txtUnidadeEstoque.Size = New System.Drawing.Size(63, 20)
        Me.txtUnidadeEstoque.TabIndex = 62
    End Sub

End Class

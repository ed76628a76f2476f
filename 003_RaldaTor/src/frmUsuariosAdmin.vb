' Maintains a user's account across databases. The replicate button checks the form state, joins
' the IDs of the centralizers in lstSim into a pipe-separated list and hands it to
' AtualizarCentralizadores. That method builds a connection string for each centralizer and calls
' AtualizaBaseHistorica, which checks the CPF, then inserts or updates the user record from the
' on-screen address and the permission flags held in ADM. Me.Tag works as shared form state:
' "load" keeps edits from marking the form dirty, and "sujo" blocks replication until changes are
' saved.
Imports HtmlAgilityPack.HtmlWeb
Imports HtmlAgilityPack.HtmlDocument
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Partial Public Class frmUsuariosAdmin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Within this form it is used only to append password-reset trace lines to LoginTrace.TXT.
    ''' </summary>
    Private Funcoes As MideFen.TORROREXMonitorFuncoes
    ''' <summary>
    ''' Supplies the saved permission values copied into every replicated record, mostly as
    ''' "S"/other strings, and performs the password reset.
    ''' </summary>
    Private ADM As MideFen.Seguranca

    Friend WithEvents btnSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtCPF As System.Windows.Forms.TextBox
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents cmbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents lstSim As System.Windows.Forms.ListView
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents txtCfopBloqueio As System.Windows.Forms.TextBox
    Friend WithEvents chkBloqueioAplicacao As System.Windows.Forms.CheckBox
    Friend WithEvents btnReplicarFlagPermissoes As System.Windows.Forms.Button
    Friend WithEvents txtNro As System.Windows.Forms.TextBox
    Friend WithEvents txtComplemento As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoCidade As System.Windows.Forms.TextBox
    Friend WithEvents cmbUF As System.Windows.Forms.ComboBox
    Friend WithEvents txtCEP As System.Windows.Forms.TextBox
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    Friend WithEvents txtBairro As System.Windows.Forms.TextBox
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents txtCRC As System.Windows.Forms.TextBox
    Friend WithEvents txtFAX As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefone As System.Windows.Forms.TextBox
    Friend WithEvents txtCNPJContabilista As System.Windows.Forms.TextBox

    Private Sub btnReplicarFlagPermissoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplicarFlagPermissoes.Click
        ' On the historical server, centralizers are skipped entirely: the record is written once
        ' to the default database, and no success message follows.
        If My.Settings.EstaServidorHistorico = "S" Then
            Call AtualizaBaseHistorica()
            Exit Sub
        End If

        ' Each item's Text in lstSim is a centralizer ID the user is allowed to access; with none
        ' there is nowhere to replicate to.
        If lstSim.Items.Count = 0 Then
            MsgBox("Nenhum Centralizador Permitido para o Usuário", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        ' Tag "sujo" is set by SujarTela_CheckedChanged. Only saved permissions are replicated, so
        ' unsaved edits would be silently lost.
        If Me.Tag = "sujo" Then
            MsgBox("Houve Alerações de Permissões que não Foram Salvas! Impossivel Replicar Permissões.", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' The sender is late-bound and must expose a Name. A call routed from btnSalvar skips both
        ' the warning and the confirmation, because the save has just happened.
        If sender.name <> "btnSalvar" Then
            Dim msg As String = "ATENÇÃO USUÁRIO:" & vbNewLine
            msg = msg & vbNewLine & "Alterações Feitas nas Opções de Permissões Só Serão Replicadas as que estiverem Salvas." & vbNewLine
            msg = msg & vbNewLine & "Tenha certeza de que tenha sido salvo qualquer alteraçao efetuada antes de continuar a execução desta Funcionalidade." & vbNewLine
            MsgBox(msg, MsgBoxStyle.Exclamation, "MENSAGEM")

            If MsgBox("Deseja Replicar as Opções de Permissões Salvas para Todos os Centralizadores Selecionados que Constam Relacionados como Permitidos ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Try
            Dim linha As String = ""
            ' Example: items "10" and "20 " give "10|20|". The Mid below drops the trailing pipe,
            ' leaving "10|20".
            For tt As Integer = 0 To lstSim.Items.Count - 1
                linha = linha & lstSim.Items(tt).Text.Trim & "|"
            Next
            ' Reads as "not empty", so the Mid call never receives a negative length.
            If linha.Trim.Length = 0 = False Then
                linha = Mid(linha, 1, linha.Trim.Length - 1)
                Call AtualizarCentralizadores(btnReplicarFlagPermissoes, linha)
            End If
            ' Reached only if no exception escaped. An exception part-way through stops the loop,
            ' and centralizers already written keep their changes.
            MsgBox("Processamento Concluído Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
        Catch ex As Exception
            MsgBox("Mensagem Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try

    End Sub
    ''' <summary>
    ''' While Tag is "load", changes do not mark the form dirty. Otherwise any change sets "sujo",
    ''' which blocks replication.
    ''' </summary>
    Private Sub SujarTela_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.Tag = "load" Then Exit Sub
        Me.Tag = "sujo"
    End Sub
    ''' <summary>
    ''' The CFOP block field only makes sense while the application block is checked, so its
    ''' visibility follows the check box.
    ''' </summary>
    Private Sub chkBloqueioAplicacao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBloqueioAplicacao.CheckedChanged
        If chkBloqueioAplicacao.Checked Then
            txtCfopBloqueio.Visible = True
        Else
            txtCfopBloqueio.Visible = False
        End If
    End Sub
    Private Sub cmdMunicipio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmbUF.Text.Trim.Length = 0 Then
            MsgBox("Selecione Primeiro o Estado", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Opens a lookup of municipalities filtered by the selected state. The code and name are
        ' copied back only when a selection was made, that is, when SelectedCodigo is non-empty.
        Dim frmNotas1 As New MideFen.frmProdutoReferencial
        frmNotas1.UF = cmbUF.Text
        frmNotas1.Tabela = "TORROREXMunicipio"
        frmNotas1.ConnectionStringDB = My.Settings.ConnectionStringDB
        frmNotas1.ShowDialog()

        If frmNotas1.SelecionadoCodigo.Length = 0 = False Then
            txtCodigoCidade.Text = frmNotas1.SelecionadoCodigo.Trim
            txtCidade.Text = frmNotas1.SelecionadoDescricao.Trim
        End If
    End Sub
    Private Sub btnResetSenha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("Deseja Fazer Reiniciar a Senha do Usuário Selecionado ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Logged before the attempt so the trace records the reset even if AlterarSenhaUsuario
        ' throws. A failure adds a second line with the error text.
        Call Funcoes.GravaLogOperacao("", "", "Validando Login: " & txtCPF.Text.Trim & " - Fazendo o *RESET* da Senha", "LoginTrace.TXT")
        Try
            ' Passes an empty password against ConnectionStringDB2, using the CPF typed in the
            ' form.
            ADM.AlterarSenhaUsuario(My.Settings.ConnectionStringDB2, txtCPF.Text, "")
            MsgBox("Senha Reiniciada Com Sucesso! Será solicitado ao usuário entrar com a nova senha no proximo login!", MsgBoxStyle.Exclamation, "MENSASGEM")
        Catch ex As Exception
            Call Funcoes.GravaLogOperacao("", "", "Validando Login: " & txtCPF.Text.Trim & " - Erro ao fazer o *RESET* da Senha: " & ex.Message, "LoginTrace.TXT")
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "MENSAGEM")
        End Try
    End Sub
    ''' <summary>
    ''' Without an argument it writes to the default database. AtualizarCentralizadores passes one
    ''' connection string per centralizer. The order is fixed: check the CPF, fill every property,
    ''' then insert or update.
    ''' </summary>
    Private Sub AtualizaBaseHistorica(Optional ByVal ConnectionStringDB As String = "")
        If ConnectionStringDB = "" Then ConnectionStringDB = My.Settings.ConnectionStringDB
        Dim UsuariosHist As New MideFen.Usuarios(My.Settings.UsuarioLogin)
        Dim Usuarios As MideFen.Usuarios
        Dim existe As Boolean = False
        Dim OK As Boolean = False
        Dim CPFCadastrado As String = ""

        ' The code reads existe and CPFCadastrado after this call as its results. A non-empty
        ' CPFCadastrado aborts before anything is written.
        UsuariosHist.VerificaExistenciaUsuarioCPF(txtCPF.Text.Trim, existe, OK, CPFCadastrado, ConnectionStringDB)

        If CPFCadastrado.Trim.Length = 0 = False Then
            MsgBox("Na Base Histórica este CPF ja esta associado a outro usuario " & CPFCadastrado & " e não pode ser associado a este usuario " & txtUsuario.Text, MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        Usuarios = New MideFen.Usuarios(My.Settings.UsuarioLogin)
        Usuarios.DB.ConnectionString = ConnectionStringDB
        Usuarios.CPF = txtCPF.Text
        ' The login name is set to the CPF, not to the txtUsuario text.
        Usuarios.Usuario = txtCPF.Text
        Usuarios.Nome = txtNome.Text
        Usuarios.Email = ADM.Email
        ' Status text starting with "A" means active; any other text, including empty, saves the
        ' user as inactive.
        If Mid(cmbStatus.Text, 1, 1) = "A" Then
            Usuarios.Ativo = True
        Else
            Usuarios.Ativo = False
        End If
        ' The ADM flags are stored as "S"/other strings and converted here; any value other than
        ' "S", including empty, becomes False. ManifestacaoDestinatario, CfopBloqueio and
        ' GestaoCompetencia are copied unconverted.
        Usuarios.AbaSPED = IIf(ADM.AbaSPED = "S", True, False)
        Usuarios.DigitarProdutoRelacionado = IIf(ADM.DigitarProdutoRelacionado = "S", True, False)
        Usuarios.BloqueioAplicacao = IIf(ADM.BloqueioAplicacao = "S", True, False)
        Usuarios.CfopBloqueio = ADM.CfopBloqueio
        Usuarios.TrocarStatusNFE = IIf(ADM.TrocarStatusNFE = "S", True, False)
        Usuarios.ExcluirArquivoECF = IIf(ADM.ExcluirArquivoECF = "S", True, False)
        Usuarios.ExcluirNF1 = IIf(ADM.ExcluirNF1 = "S", True, False)
        Usuarios.VerSenha = IIf(ADM.VerSenha = "S", True, False)
        Usuarios.MarcarNFEImpSPED = IIf(ADM.MarcarNFEImpSPED = "S", True, False)
        Usuarios.ManifestacaoDestinatario = ADM.ManifestacaoDestinatario
        Usuarios.NaoPodeImprimirDANFE = IIf(ADM.NaoPodeImprimirDANFE = "S", True, False)
        Usuarios.ManifestacaoCiencia = IIf(ADM.ManifestacaoCiencia = "S", True, False)
        Usuarios.ManifestacaoConfirmacao = IIf(ADM.ManifestacaoConfirmacao = "S", True, False)
        Usuarios.ManifestacaoDesconhecimento = IIf(ADM.ManifestacaoDesconhecimento = "S", True, False)
        Usuarios.ManifestacaoOperNaoRealizada = IIf(ADM.ManifestacaoOperNaoRealizada = "S", True, False)
        Usuarios.RespeitaDataLimite = IIf(ADM.RespeitaDataLimite = "S", True, False)
        Usuarios.SubirXMLAdHoc = IIf(ADM.SubirXMLAdHoc = "S", True, False)
        Usuarios.ConvSintegra = IIf(ADM.ConvSintegra = "S", True, False)
        Usuarios.PermCadastroProdutos = IIf(ADM.PermCadastroProdutos = "S", True, False)
        Usuarios.ClassificarSolicitacao = IIf(ADM.ClassificarSolicitacao = "S", True, False)
        Usuarios.AtenderSolicitacao = IIf(ADM.AtenderSolicitacao = "S", True, False)
        Usuarios.CriarProdutosCAT = IIf(ADM.CriarProdutosCAT = "S", True, False)
        Usuarios.PermNotaServico = IIf(ADM.PermNotaServico = "S", True, False)
        Usuarios.PermSincronizacaoCad = IIf(ADM.PermSincronizacaoCad = "S", True, False)
        Usuarios.PermGestaoProcesso = IIf(ADM.PermGestaoProcesso = "S", True, False)
        Usuarios.PermMovimento = IIf(ADM.PermMovimento = "S", True, False)
        Usuarios.HabilitarFilaTSPED = IIf(ADM.HabilitarFilaTSPED = "S", True, False)
        Usuarios.Intervencao = IIf(ADM.Intervencao = "S", True, False)
        Usuarios.ValidaNCM = IIf(ADM.ValidaNCM = "S", True, False)
        Usuarios.GestaoCompetencia = ADM.GestaoCompetencia
        Usuarios.TicketCompetenciaFechada = IIf(ADM.TicketCompetenciaFechada = "S", True, False)

        ' The address and accountant fields come from the form's text boxes, not from ADM. Each
        ' target record therefore combines current screen contents with saved permissions.
        Usuarios.Endereco = Me.txtEndereco.Text
        Usuarios.Bairro = Me.txtBairro.Text
        Usuarios.Complemento = Me.txtComplemento.Text
        Usuarios.Nro = Me.txtNro.Text
        Usuarios.CEP = Me.txtCEP.Text
        Usuarios.CRC = Me.txtCRC.Text
        Usuarios.CNPJContabilista = Me.txtCNPJContabilista.Text.Trim
        Usuarios.TelefoneContabilista = Me.txtTelefone.Text.Trim
        Usuarios.FAXContabilista = Me.txtFAX.Text.Trim
        Usuarios.CodigoCidade = Me.txtCodigoCidade.Text
        Usuarios.Cidade = Me.txtCidade.Text
        Usuarios.CodigoCidade = Me.txtCodigoCidade.Text
        Usuarios.Cidade = Me.txtCidade.Text
        ' Uses SelectedValue rather than the displayed text, so UF depends on the combo's value
        ' binding.
        Usuarios.UF = Me.cmbUF.SelectedValue
        ' existe decides between insert and update. A False result only shows a message, so the
        ' caller's loop continues and still reports success.
        If existe = False Then
            If Usuarios.IncluirRegistro = False Then
                MsgBox("Inclusão Não Efetuada!", MsgBoxStyle.Information, "MENSAGEM")
            Else

            End If
        Else
            If Usuarios.AlterarRegistro = False Then
                MsgBox("Alteração Não Efetuada!", MsgBoxStyle.Information, "MENSAGEM")
            Else

            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes the user with the saved permissions (ADM) into the base of each centralizer of
    ''' Lista ("ID1|ID2"), as AtualizaBaseHistorica does for the historical base.
    ''' </summary>
    Private Sub AtualizarCentralizadores(ByVal sender As Object, ByVal Lista As String)
        Dim TSPED As New MideFen.TSPED
        For Each Centralizador As String In Lista.Split("|"c)
            ' The connection string is rebuilt from ConnectionStringDB2 for the given centralizer.
            ' An empty result skips that centralizer without any message.
            Dim ConnectionStringDB As String = TSPED.RemontarStringConexaoComCentralizador(My.Settings.ConnectionStringDB2, My.Settings.UsuarioLogin, Centralizador)
            If ConnectionStringDB <> "" Then Call AtualizaBaseHistorica(ConnectionStringDB)
        Next
    End Sub
    Private Sub btnConsultaLOG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The log viewer is restricted to entries whose origin is "GFE_CADUSU", the
        ' user-registration screen's tag.
        Dim Log As New MideFen.frmSPEDConsultaLOG(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB, "")
        Log.OrigemConsulta = "GFE_CADUSU"
        Log.ShowDialog()
    End Sub
    Private Sub btnPermissaoTelas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Needs a CPF and at least one selected grid row. The profile is read from the PerfilUsuario cell
        ' of the first selected row.
        If txtCPF.Text.Trim.Length = 0 Then Exit Sub
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        Dim tmp As New frmTORROREXPermissaoTelas
        tmp.CPF = txtCPF.Text.Trim
        tmp.perfilusu = DataGridView1.SelectedRows(0).Cells("PerfilUsuario").Value
        tmp.ShowDialog()
    End Sub
End Class

' Supports the product form in four ways: it syncs the query base date from the validity-start
' combo, opens the product review dialog, builds a text describing the SPED import lookup order,
' and locks the include-deactivated checkbox for some filters. The review dialog only opens after
' a permission check and two other guards pass. It receives this form's connection strings and
' context values through property assignments before being shown modally, so it works on the same
' databases and inbox. The handlers read shared form state such as EfetivamenteTemPRD,
' ManutencaoProibida and EstaServidorHistorico.
Imports System.Data.SqlClient
Imports REST_REQUEST_CONSULTA_PDF_Renderer
Imports System.Web.Services.Protocols
Imports TORROREXCripto
Imports RestSharp

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    Private Sub cmbVigenciaInicio_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbVigenciaInicio.SelectedIndexChanged
        ' Does nothing while EfetivamenteTemPRD is True.
        If EfetivamenteTemPRD Then Exit Sub

        ' The late-bound sender.name check limits the handler to events raised by
        ' cmbVigenciaInicio itself.
        If sender.name <> "cmbVigenciaInicio" Then Exit Sub

        ' Text that is not a date, such as an empty combo, leaves the base date unchanged.
        If Not IsDate(cmbVigenciaInicio.Text) Then Exit Sub

        txtDataBaseConsulta.Text = cmbVigenciaInicio.Text

        ' Calls the tax button's handler directly, with that button as sender, so taxes are
        ' refreshed for the new date as if the user had clicked it.
        Me.btnVerImpostos_Click(btnVerImpostos, e)

    End Sub

    Private Sub btnGerarCadastro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGerarCadastro.Click
        Dim _Security As Seguranca
        ' An exception during the permission check is shown and ends the handler, so a failed
        ' check counts the same as a denial.
        Try
            _Security = New Seguranca(MySettingsUsuarioLogin)
            ' The clicked button is passed as sender, so authorization is judged for this specific
            ' control and the user's profile.
            If Not _Security.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        ' Only the exact value "S" marks the historical database connection.
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Maintenance is refused when the selected inbox is not the one used as the product
        ' reference for all the others.
        If ManutencaoProibida Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine & _
                    "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        Dim frmProdutoGerarCadastro As New frmProdutoGerarCadastro
        frmProdutoGerarCadastro.Text = "Revisão de Produtos -    (" & Me.CaixaEntrada & ")"
        ' The dialog gets no state of its own; every connection and context value it needs is
        ' copied from this form before it is shown.
        frmProdutoGerarCadastro.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        frmProdutoGerarCadastro.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
        frmProdutoGerarCadastro.ConnectionStringSPED = ConnectionStringSPED
        frmProdutoGerarCadastro.NomeDatabaseSPED = NomeDatabaseSPED
        frmProdutoGerarCadastro.PRD = PRD
        frmProdutoGerarCadastro.INTE = INTE
        frmProdutoGerarCadastro.TSPED = Me.TSPED
        frmProdutoGerarCadastro.WSProducaoPRD = WSProducaoPRD
        frmProdutoGerarCadastro.CaixaEntrada = Me.CaixaEntrada
        frmProdutoGerarCadastro.CaixaEntradaBaseRelacionaProduto = CaixaEntradaBaseRelacionaProduto
        frmProdutoGerarCadastro.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        frmProdutoGerarCadastro.IndAtiv = IndAtiv
        frmProdutoGerarCadastro.UF = UF
        ' DoEvents lets the wait cursor repaint before the modal dialog blocks; this method does
        ' not restore the cursor afterwards.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        frmProdutoGerarCadastro.ShowDialog()

    End Sub

    Private Function MontaTutorialPesquisaImportacaoSPED() As String
        Dim Retorno As String = ""

        Dim TutorialPesquisa As String = ""

        ' The literal-match step is always listed first; the steps that follow are added only for
        ' numeric codes.
        TutorialPesquisa = "1a. Pesquisa - Se no DOC, estiver LITERALMENTE igual a qualquer um dos codigos na grid acima, será escriturado o Produto: " & txtProdutoRegistroSped.Text.Trim

        If IsNumeric(txtCB.Text) Then
            ' Val followed by Format "#0" drops leading zeros, so a barcode of "0007891" is
            ' described as 7891.
            TutorialPesquisa = TutorialPesquisa.ToString & vbNewLine & vbNewLine & "2a. Pesquisa - Se Não localizou na 1a. Pesquisa o Produto será pesquisado SEM Zeros localizando como se este CB fosse: " & Format(Val(txtCB.Text.Trim), "#0") & ", e será escriturado o Produto: " & txtProdutoRegistroSped.Text.Trim
            If IsNumeric(txtProduto.Text) Then
                TutorialPesquisa = TutorialPesquisa.ToString & vbNewLine & vbNewLine & "3a. Pesquisa - Se Não localizou na 2a. Pesquisa o Produto será pesquisado SEM Zeros localizando como se este PLU fosse: " & Format(Val(txtProduto.Text.Trim), "#0") & ", e será escriturado o Produto: " & txtProdutoRegistroSped.Text.Trim
            End If
        ElseIf IsNumeric(txtProduto.Text) Then
            ' When the barcode is not numeric but the PLU is, the PLU search becomes the second
            ' step instead of the third.
            TutorialPesquisa = TutorialPesquisa.ToString & vbNewLine & vbNewLine & "2a. Pesquisa - Se Não localizou na 1a. Pesquisa o Produto será pesquisado SEM Zeros localizando como se este PLU: " & Format(Val(txtProduto.Text.Trim), "#0") & ", e será escriturado o Produto: " & txtProdutoRegistroSped.Text.Trim
        End If

        Retorno = TutorialPesquisa.ToString
        Return Retorno
    End Function


    Private Sub cmbFiltroProduto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFiltroProduto.SelectedIndexChanged
        ' Captions must match exactly, including the colons and angle brackets.
        If cmbFiltroProduto.Text = "Código Padrão (PLU):" Or _
            cmbFiltroProduto.Text = "Código Barra (EAN):" Or _
            cmbFiltroProduto.Text = "Código Escrit. SPED:" Or _
            cmbFiltroProduto.Text = "Origem Mercadoria:" Or _
            cmbFiltroProduto.Text = "<PLU dif. Código Escrit. Sped>" Or _
            cmbFiltroProduto.Text = "<EANs Relacionados>" Or _
            cmbFiltroProduto.Text = "<gerar startup>" Or _
            cmbFiltroProduto.Text = "<somente desativados>" Then
            ' The checkbox is also unchecked, so a hidden choice cannot affect these filters; in
            ' the Else branch it is re-enabled but left unchecked.
            Me.chkIncluirDesativados.Enabled = False
            Me.chkIncluirDesativados.Checked = False
        Else
            Me.chkIncluirDesativados.Enabled = True
        End If
    End Sub
End Class

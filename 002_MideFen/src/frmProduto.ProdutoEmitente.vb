' Partial form code for the product registration screen. It reformats tax and value boxes when
' they lose focus and checks the validity dates. It also copies the loaded product into a new item
' keyed by the ECF movement code, and picks and checks an issuer through the participant lookup.
' Issuer-to-product links are kept in the ProdutoEmitente table over the SPED OleDb connection,
' and the two grids are reloaded after each save. Write paths first check the form-level flags
' EstaServidorHistorico, ManutencaoProibida and MySettingsDigitarProdutoRelacionado, in that
' order, and stop with a message on the first that fails.
Imports RalvaNia
Imports System.Data.OleDb
Imports RestSharp
Imports RestSharp.Deserializers
Imports System
Imports System.Windows.Forms.ComboBox
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.Office.Interop
Imports System.Net.Mail
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Drawing.Printing

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

#Region "Campos com Atualizações Imediatas"

    ''' <summary>
    ''' Shared LostFocus handler that picks the format by control name, read late-bound through
    ''' sender. The value and rate boxes listed in the first test get three decimals. Every other
    ''' listed box falls to the last branch and gets two decimals, including txtLPresPISAliq and the
    ''' two Monofasico boxes. Commas become dots before Funcoes.MyVal, so typed text such as 12,5 is
    ''' read as twelve and a half before it is formatted.
    ''' </summary>
    Private Sub FormataValores_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLRealPISValor.LostFocus, txtLPresPISValor.LostFocus, txtLRealPISAliq.LostFocus, txtLPresPISAliq.LostFocus, txtLRealPISAliqSaida.LostFocus, txtLPresPISMonofasico.LostFocus, txtLRealPISMonofasico.LostFocus, txtLRealCOFINSValor.LostFocus, txtLPresCOFINSValor.LostFocus, txtLRealCOFINSAliq.LostFocus, txtLRealCOFINSAliqSaida.LostFocus
        If sender.name = "txtLRealPISValor" Or sender.name = "txtLPresPISValor" Or sender.name = "txtLRealCOFINSValor" Or sender.name = "txtLPresCOFINSValor" Or sender.name = "txtLRealPISAliq" Or sender.name = "txtLRealPISAliqSaida" Or sender.name = "txtLRealCOFINSAliq" Or sender.name = "txtLRealCOFINSAliqSaida" Then
            ' Pattern "#####0.000" always shows at least one integer digit and exactly three
            ' decimals, so 12.5 is shown as 12.500 with the culture's decimal separator.
            sender.Text = Strings.Format(Funcoes.MyVal(sender.Text.Replace(",", ".")), "#####0.000")
        ElseIf sender.name = "txtVigenciaFinal" Then
            ' Rebuilds a ddMMyyyy digit string as dd/MM/yyyy by cutting at positions 2 and 4; the
            ' rebuilt text is assigned only when the current text already passes IsDate.
            Dim teste As String = sender.Text.Substring(0, 2) & "/" & sender.Text.Substring(2, 2) & "/" & sender.Text.Substring(4)
            If IsDate(sender.Text) Then
                sender.Text = teste
            End If
        Else
            sender.Text = Strings.Format(Funcoes.MyVal(sender.Text.Replace(",", ".")), "###########0.00")
        End If
    End Sub

    ''' <summary>
    ''' Runs when the end-date box loses focus and checks the start date first, then the end date,
    ''' then their order. Each failing check shows a message, resets the offending box to its empty
    ''' mask and stops.
    ''' </summary>
    Private Sub ValidaDatas_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVigenciaFinal.LostFocus
        ' The mask text "__/__/____" counts as an empty start date and is not validated.
        If cmbVigenciaInicio.Text <> "__/__/____" Then
            If Not IsDate(cmbVigenciaInicio.Text) Then
                MsgBox("Data Inicio Vigência Inválida!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "MENSAGEM")
                cmbVigenciaInicio.Text = "__/__/____"
                Exit Sub
            End If
        End If
        ' The empty end date is compared as "  /  /", the mask text with blanks, while a failed
        ' check writes the underscore mask back.
        If txtVigenciaFinal.Text <> "  /  /" Then
            If Not IsDate(txtVigenciaFinal.Text) Then
                MsgBox("Data Final Vigência Inválida!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "MENSAGEM")
                txtVigenciaFinal.Text = "__/__/____"
                Exit Sub
            End If
        End If
        If IsDate(cmbVigenciaInicio.Text) And IsDate(txtVigenciaFinal.Text) Then
            ' Compares both texts after Strings.Format with "yyyyMMdd". When the start is greater,
            ' both boxes are cleared, so the user must enter the range again.
            If Strings.Format(cmbVigenciaInicio.Text, "yyyyMMdd") > Strings.Format(txtVigenciaFinal.Text, "yyyyMMdd") Then
                MsgBox("Data Final Vigência Deve Ser Maior ou Igual a Data Inicial!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "MENSAGEM")
                cmbVigenciaInicio.Text = "__/__/____"
                txtVigenciaFinal.Text = "__/__/____"
            End If
        End If

    End Sub

#End Region

#Region "Copiar Dados Movimento ECF"

    ''' <summary>
    ''' Turns the loaded product into a template for a new item coded by the ECF movement code
    ''' (PLUdaECF). It refuses on the historic database, in a blocked inbox, with no product loaded,
    ''' or when that code already exists. After the user confirms, it overwrites the code,
    ''' description fields and SPED fields, then reuses the normal save handler.
    ''' </summary>
    Private Sub btnCopiarProduto_Click(sender As Object, e As EventArgs) Handles btnCopiarProduto.Click
        Dim Msg As String
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        If ManutencaoProibida Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbCrLf & _
                   "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        If txtProduto.Text.Trim.Length = 0 Then
            MsgBox("Nenhum Produto Foi Selecionado Para Ser Copiado", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        Dim Produto As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)

        Dim DescricaoProduto As String = ""
        Dim PLUProduto As String = ""
        Dim Fonte = ""

        ' SelectItem returns a non-empty value when the ECF code is already registered, and that
        ' returned value is what the message shows. An empty return is what lets the copy go on.
        PLUProduto = Produto.SelectItem(PLUdaECF.Trim, False, DescricaoProduto, Fonte, False, "")
        If Not PLUProduto.Trim.Length = 0 Then
            MsgBox("Código do Produto Vindo do Movimento da ECF Já Está Cadastrado com a Descrição: " & PLUProduto, MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        Msg = "ATENÇÃO: Este Produto será copiado gerando um novo Item no Cadastro onde os seguintes campos serão Trocados:" & vbCrLf
        Msg = Msg & vbCrLf & "Código Padrão Geral (PLU) : " & PLUdaECF
        Msg = Msg & vbCrLf & "Descrição : " & DescricaoECF
        Msg = Msg & vbCrLf & "Descrição Fiscal ECF: " & DescricaoECF
        Msg = Msg & vbCrLf & "Apelido : " & DescricaoECF
        Msg = Msg & vbCrLf & "Código Escrituração no SPED : " & PLUdaECF
        Msg = Msg & vbCrLf & vbCrLf & "Confirma ?"

        If MsgBox(Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub

        ' All other fields still hold the source product's data, so only these boxes differ in the
        ' new item; the SPED storage code is fixed to "01".
        txtProduto.Text = PLUdaECF
        txtDescricao.Text = DescricaoECF
        txtDescricaoFiscal.Text = DescricaoECF
        txtApelido.Text = DescricaoECF
        txtProdutoRegistroSped.Text = txtProduto.Text
        txtArmazemSped.Text = "01"
        ' Unlocks the code box before btnSalvar_Click runs with the same sender and event
        ' arguments.
        txtProduto.ReadOnly = False

        btnSalvar_Click(sender, e)

        'Finalizando o Processo
        txtProdutoRegistroSped.Text = txtProduto.Text
    End Sub

#End Region

#Region "Eventos e Funções Relacionados ao Cadastro de Participante"

    ''' <summary>
    ''' Opens the participant registration in prompt mode as a modal dialog, passing this form's
    ''' connection strings, user, inbox and historic flag.
    ''' </summary>
    Private Sub lnkCadParticipante_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCadParticipante.LinkClicked
        'Abre o Formulário de Cadastro de Participante e Retorna o Código do Participante (CNPJ/CPF)
        Dim frmTORROREXParticipante As New frmTORROREXParticipante
        frmTORROREXParticipante.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        frmTORROREXParticipante.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
        frmTORROREXParticipante.MySettingsIDCentralizador = MySettingsIDCentralizador
        frmTORROREXParticipante.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        frmTORROREXParticipante.EstaServidorHistorico = EstaServidorHistorico

        frmTORROREXParticipante.Text = "Cadastro de Participantes -    (" & Me.CaixaEntrada & ")"
        frmTORROREXParticipante.CaixaEntrada = Me.CaixaEntrada
        frmTORROREXParticipante.ConnectionStringSPED = ConnectionStringSPED
        frmTORROREXParticipante.PromptNomePassado = ""
        frmTORROREXParticipante.ModoPrompt = True
        frmTORROREXParticipante.ShowDialog()

        ' Only a non-empty returned code is used. The LostFocus validation is then called
        ' directly, because setting Text from code does not raise LostFocus.
        If Not frmTORROREXParticipante.PromptCodigoRetorno.Trim.Length = 0 Then
            txtCnpjCpf.Text = frmTORROREXParticipante.PromptCodigoRetorno.Trim
            txtCnpjCpf_LostFocus(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Looks the typed CNPJ/CPF up through Participante.SelectItem and shows the result in
    ''' lblCOD_PART. An empty result is treated as an unknown participant: the box is cleared and
    ''' refocused. An empty box skips the lookup entirely.
    ''' </summary>
    Private Sub txtCnpjCpf_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCnpjCpf.LostFocus

        If txtCnpjCpf.Text.Trim.Length = 0 Then Return

        Dim Participante As New Participante(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, MySettingsConnectionStringCENTRALIZADOR)

        lblCOD_PART.Text = Participante.SelectItem(txtCnpjCpf.Text.Trim)

        If lblCOD_PART.Text.Trim.Length = 0 Then
            MsgBox("CÓDIGO DO PARTICIPANTE inválido!", MsgBoxStyle.Information, "MENSAGEM")
            txtCnpjCpf.Text = ""
            txtCnpjCpf.Focus()
        End If

    End Sub

#End Region

#Region "Manutenção no Produto do Emitente (Outro CNPJ Emitindo NFe com Mais Descritivo)"

    ''' <summary>
    ''' Clears the issuer-product entry boxes for a new link. The historic and permission checks and
    ''' the final focus apply only when the sender's name is btnNovoProdutoEmitente. Any other
    ''' caller, such as a prompt form, gets the reset without those checks and without moving focus.
    ''' </summary>
    Private Sub btnNovoProdutoEmitente_Click(sender As Object, e As EventArgs) Handles btnNovoProdutoEmitente.Click
        If EstaServidorHistorico = "S" And sender.name = "btnNovoProdutoEmitente" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        If Not MySettingsDigitarProdutoRelacionado = "S" And sender.name = "btnNovoProdutoEmitente" Then
            MsgBox("Voce Não Tem Permissão Para Esta Funcionalidade", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        txtCnpjCpf.Text = ""
        txtProdutoEmitente.Text = ""
        txtUnidadeCompra.Text = ""
        ' Default conversion factor is one, written with a comma decimal and six places like the
        ' stored format.
        txtFatorConvEstoque.Text = "1,000000"
        txtUsoNFEntrada.Text = ""
        chkProdutoEmitenteDesativado.Checked = False

        If sender.name = "btnNovoProdutoEmitente" Then
            'Foco so entraria se estiver dentro de uma GUI e não de um Formulário de Prompt
            txtCnpjCpf.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Saves one issuer-product link after the write gates and field checks. The checks need a
    ''' CNPJ/CPF, an issuer product code, a purchase unit, a non-zero factor and a use code from 1
    ''' to 7. Any existing row with the same key is deleted, a new row is inserted, and both grids
    ''' are then reloaded.
    ''' </summary>
    Private Sub btnSalvarProdutoEmitente_Click(sender As Object, e As EventArgs) Handles btnSalvarProdutoEmitente.Click

        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If ManutencaoProibida Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbCrLf & _
                   "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If
        If Not MySettingsDigitarProdutoRelacionado = "S" Then
            MsgBox("Voce Não Tem Permissão Para Esta Funcionalidade", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If txtCnpjCpf.Text.Trim.Length = 0 Then
            MsgBox("CNPJ/CPF do Emitente Não Informado", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        If txtProdutoEmitente.Text.Trim.Length = 0 Then
            MsgBox("Código do Produto do Emitente Não Informado", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        If txtUnidadeCompra.Text.Trim.Length = 0 Then
            MsgBox("Unidade de Compra do Produto do Emitente Não Informado", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        ' Val reads only dot decimals, hence the comma swap: "1,5" becomes 1.5. Both "0,000" and
        ' an empty box give 0 and are rejected.
        If Val(txtFatorConvEstoque.Text.Replace(",", ".")) = 0 Then
            MsgBox("Fator de Conversão da Unidade de Compra para Estoque Não Informado", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        ' Use code must lie in 1 through 7; an empty box gives Val = 0 and "8" gives 8, and both
        ' are refused.
        If Val(txtUsoNFEntrada.Text) <= 0 Or Val(txtUsoNFEntrada.Text) > 7 Then
            MsgBox("Aplicação Uso Item para o Relacionamento Inválido", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        If MsgBox("Deseja Incluir Este Relacionamento?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim mySqlConnection As New OleDbConnection
        Dim mySqlCommand As New OleDbCommand
        mySqlConnection.ConnectionString = ConnectionStringSPED
        mySqlCommand.Connection = mySqlConnection

        Try
            If mySqlConnection.State = ConnectionState.Closed Then
                mySqlConnection.Open()
            End If

            Dim Achei As Boolean = False : Dim sSQL As String

            ' The key of a link is the fixed cnpjcpfMandatorio value, the issuer CNPJ/CPF and the
            ' issuer's product code. Reading one row is enough to know that the key is present.
            sSQL = "select * from ProdutoEmitente"
            sSQL = sSQL + " where cnpjcpfMandatorio = '99999999999999'"
            sSQL = sSQL + " and cnpjcpf = ?"
            sSQL = sSQL + " and ProdutoEmitente = ?"
            mySqlCommand.CommandText = sSQL
            mySqlCommand.Parameters.Clear()
            mySqlCommand.Parameters.AddWithValue("cnpjcpf", txtCnpjCpf.Text)
            mySqlCommand.Parameters.AddWithValue("ProdutoEmitente", txtProdutoEmitente.Text.Trim)
            Dim myDataReader As OleDbDataReader = mySqlCommand.ExecuteReader
            If myDataReader.Read Then
                Achei = True
            End If
            myDataReader.Close()

            ' Delete followed by insert makes the save replace an existing link instead of failing
            ' on a duplicate. The new row takes all current values, including a fresh relation
            ' time and the current user.
            If Achei Then
                sSQL = "delete ProdutoEmitente "
                sSQL = sSQL + " where cnpjcpfMandatorio = '99999999999999'"
                sSQL = sSQL + " and cnpjcpf = ?"
                sSQL = sSQL + " and ProdutoEmitente = ?"
                mySqlCommand.CommandText = sSQL
                mySqlCommand.Parameters.Clear()
                mySqlCommand.Parameters.AddWithValue("cnpjcpf", txtCnpjCpf.Text)
                mySqlCommand.Parameters.AddWithValue("ProdutoEmitente", txtProdutoEmitente.Text.Trim)
                mySqlCommand.ExecuteNonQuery()
            End If

            ' OleDb binds "?" markers by position, not by name. The seven AddWithValue calls below
            ' must stay in the same order as the seven markers. FatorConvEstoque is inlined
            ' through Funcoes.SQLDecimal and has no marker, and the relation time comes from
            ' GetDate() on the database server.
            sSQL = "insert into ProdutoEmitente ("
            sSQL = sSQL + "cnpjcpf,"
            sSQL = sSQL + "ProdutoEmitente,"
            sSQL = sSQL + "cnpjcpfMandatorio,"
            sSQL = sSQL + "Produto,"
            sSQL = sSQL + "DataHoraRelacionamento,"
            sSQL = sSQL + "Usuario,"
            sSQL = sSQL + "UsuarioAlteracao,"
            sSQL = sSQL + "UnidadeCompra,"
            sSQL = sSQL + "FatorConvEstoque,"
            sSQL = sSQL + "UsoNFEntrada,"
            sSQL = sSQL + "Desativado"
            sSQL = sSQL + ") values ("
            sSQL = sSQL + "?,"
            sSQL = sSQL + "?,"
            sSQL = sSQL + "'99999999999999',"
            sSQL = sSQL + "?,"
            sSQL = sSQL + "GetDate(),"
            sSQL = sSQL + "?,"
            sSQL = sSQL + "?,"
            sSQL = sSQL + "?,"
            sSQL = sSQL + Funcoes.SQLDecimal(txtFatorConvEstoque.Text.Trim) + ","
            sSQL = sSQL + "?,"
            sSQL = sSQL + "?)"
            mySqlCommand.CommandText = sSQL
            mySqlCommand.Parameters.Clear()
            mySqlCommand.Parameters.AddWithValue("cnpjcpf", txtCnpjCpf.Text.Trim)
            mySqlCommand.Parameters.AddWithValue("ProdutoEmitente", txtProdutoEmitente.Text.Trim)
            mySqlCommand.Parameters.AddWithValue("Produto", txtProduto.Text.Trim)
            mySqlCommand.Parameters.AddWithValue("Usuario", MySettingsUsuarioLogin)
            mySqlCommand.Parameters.AddWithValue("UsuarioAlteracao", MySettingsUsuarioLogin)
            mySqlCommand.Parameters.AddWithValue("UnidadeCompra", txtUnidadeCompra.Text.Trim)
            mySqlCommand.Parameters.AddWithValue("UsoNFEntrada", txtUsoNFEntrada.Text.Trim)
            ' The Desativado column stores "S" for a checked box and "N" otherwise.
            mySqlCommand.Parameters.AddWithValue("Desativado", CStr(IIf(chkProdutoEmitenteDesativado.Checked = True, "S", "N")))
            mySqlCommand.ExecuteNonQuery()

            '--> Atualiza View no Grid
            Dim ProdutosEmitente As New ProdutoEmitente(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            ' Grid reload, shared with the refresh button. PopulaGridImpExp fills both grids for
            ' the current product under the "CadProduto" mode, and each grid is then formatted by
            ' this form.
            ProdutosEmitente.CaixaEntrada = Me.CaixaEntrada
            ProdutosEmitente.UsarBaseFisicaSPED = UsarBaseFisicaSPED
            ProdutosEmitente.PopulaGridImpExp(DataGridView1, DataGridView2, "CadProduto", "", txtProduto.Text, "")
            Me.FormataDataGridProdutoEmitente(DataGridView1)
            Me.FormataDataGridProdutoEmitente(DataGridView2)

            MsgBox("Inclusão Efetuada Com Sucesso", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            If mySqlConnection.State = ConnectionState.Open Then
                mySqlConnection.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Reloads both issuer-product grids for the product code in txtProduto. With no product loaded
    ''' it only shows a message.
    ''' </summary>
    Private Sub btnRefreshProdutoEmitente_Click(sender As Object, e As EventArgs) Handles btnRefreshProdutoEmitente.Click
        If txtProduto.Text.Trim.Length = 0 Then
            MsgBox("Selecione Primeiro um Produto", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        '--> Atualiza View no Grid
        Dim ProdutosEmitente As New ProdutoEmitente(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        ProdutosEmitente.CaixaEntrada = Me.CaixaEntrada
        ProdutosEmitente.UsarBaseFisicaSPED = UsarBaseFisicaSPED
        ProdutosEmitente.PopulaGridImpExp(DataGridView1, DataGridView2, "CadProduto", "", txtProduto.Text, "")
        Me.FormataDataGridProdutoEmitente(DataGridView1)
        Me.FormataDataGridProdutoEmitente(DataGridView2)
    End Sub
#End Region

End Class

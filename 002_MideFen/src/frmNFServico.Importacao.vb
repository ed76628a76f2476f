' Partial form code for the service-invoice screen that imports municipal service notes into the
' selected inbox (CaixaEntrada) and keeps the tax fields on the form in step. Each import button
' runs the same gate of permission, history-database and confirmation checks. It then builds an
' NFSCidades object, copies TSPED and the SPED connection string onto it, and passes the form and
' its tax settings to one of its Processa methods. The GISS path first loads an Excel sheet into
' DataGridView1 through ImportarPlanilhaGrid. Changing the competence date re-reads the period
' status and sets the shared OperacaoProibida flag, while the retention and ISS handlers recompute
' values from txtVL_DOC.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports RestSharp
Imports RestSharp.Authenticators

Partial Public Class frmNFServico
    Inherits System.Windows.Forms.Form

    ' Variáveis Privadas

    ' Variáveis Públicas


    Private Sub txtCompetencia_ValueChanged(sender As Object, e As EventArgs) Handles txtCompetencia.ValueChanged
        ' With no SPED connection string the whole status check is skipped, and OperacaoProibida
        ' keeps whatever value it already had.
        If ConnectionStringSPED.Trim.Length = 0 Then
            Exit Sub
        End If
        Dim Competencia As DateTime
        Dim Ano, Mes As String
        Competencia = Me.txtCompetencia.Value
        ' Year and month are padded to four and two digits, so March 2024 becomes "2024" and "03"
        ' before being passed to RetornarStatusCompetencia.
        Ano = Format(Competencia.Year, "0000")
        Mes = Format(Competencia.Month, "00")
        ' The flag is reset before the checks so that a period blocked earlier does not block this
        ' one; only the federal and municipal checks below set it back to True.
        OperacaoProibida = False
        If Me.TSPED = "S" Then
            Dim Status As New TSPEDCompetencia(MySettingsConnectionStringCENTRALIZADOR)
            Dim StatusCompetenciaFederal As String = ""
            Dim StatusCompetenciaEstadual As String = ""
            Dim StatusCompetenciaMunicipal As String = ""
            ' The three statuses come back through the string arguments; the code below treats "A"
            ' as open and a municipal "F" as closed.
            Status.RetornarStatusCompetencia(Me.CaixaEntrada, Ano, Mes, StatusCompetenciaFederal, StatusCompetenciaEstadual, StatusCompetenciaMunicipal, "")
            ' For competences from 01/04/2018 on, the status label and menu are shown and any
            ' municipal status other than "A" is warned about; for earlier periods both are
            ' hidden.
            If Me.txtCompetencia.Value >= Format(CType("01/04/2018", Date), "dd/MM/yyyy") Then
                Me.lblStatusCompetencia.Visible = True
                Me.mnuCompetencia.Visible = True
                If StatusCompetenciaMunicipal <> "A" Then
                    ' In background mode the warning is suppressed, but the flags and the label
                    ' are still updated.
                    If modoBackground = False Then MsgBox("Competência " + Me.txtCompetencia.Text + " de Notas de Serviço já fechada/encerrada. Nenhum valor poderá ser calculado.", MsgBoxStyle.Exclamation, "MENSAGEM")
                End If
            Else
                Me.mnuCompetencia.Visible = False
                Me.lblStatusCompetencia.Visible = False

            End If
            ' A federal status other than "A" blocks calculation, while a municipal status that is
            ' neither "A" nor "F" only raises the warning above and does not block.
            If StatusCompetenciaFederal <> "A" Then
                OperacaoProibida = True
                If modoBackground = False Then MsgBox("Competência " + Me.txtCompetencia.Text + " Federal já fechada/encerrada. Nenhum valor poderá ser calculado.", MsgBoxStyle.Exclamation, "MENSAGEM")
            End If
            ' Only "F" marks the municipal period as closed; any other value, including an empty
            ' one, shows the label as open.
            If StatusCompetenciaMunicipal = "F" Then
                OperacaoProibida = True
                Me.lblStatusCompetencia.Text = "Competência Fechada"
                Me.lblStatusCompetencia.ForeColor = Color.Red

            Else
                Me.lblStatusCompetencia.Text = "Competência Aberta"
                Me.lblStatusCompetencia.ForeColor = Color.ForestGreen
            End If
        End If
    End Sub

    Private Sub NFSe(sender As Object, e As EventArgs) Handles btnNFSe.Click

        ' This permission check and the history-database check below open every import handler in
        ' this file, so a denied user never reaches the confirmation prompt.
        If MySettingsPermNotaServico <> "S" Then
            MsgBox("Voce Não Tem Permissão Para Manutenção de Notas de Serviço.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If
        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        ' Import is offered only for inboxes with city code 3550308; any other city stops here
        ' before any object is built.
        If CodigoCidadeCaixaEntrada <> "3550308" Then
            MsgBox("Não Existe Importação para o Municipio da Caixa de Entrada", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim msg As String
        msg = "Importar as Notas Fiscais de Serviço para a Caixa de Entrada selecionada como especificado:" + vbNewLine
        ' sender.text is resolved late bound, so the sender must expose a Text property, such as
        ' the clicked button.
        msg = msg + vbNewLine + "Opção Selecionada no Menu: ( " & sender.text & " )"
        msg = msg + vbNewLine + "Pesquisa o Código do Produto no campo Apelido do Cadastro" + vbNewLine
        msg = msg + vbNewLine + vbNewLine + "Continua?"
        If MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Year, month and inbox are passed to the constructor as empty strings; the inbox reaches
        ' ProcessaNFSe as an argument instead.
        Dim Cid As NFSCidades = New NFSCidades(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, "", "", "")
        Cid.TSPED = Me.TSPED
        Cid.ConnectionStringSPED = ConnectionStringSPED
        If CodigoCidadeCaixaEntrada = "3550308" Then
            Cid.ProcessaNFSe(Me, Me.CaixaEntrada, InscricaoMunicipal, IndAtiv, RegimeTributario, CodigoGenericoNFServico, IND_OPER)
        End If


    End Sub

    ''' <summary>
    ''' One handler serves both the rendered-services and taken-services buttons; the control that
    ''' fired decides IND_OPER further down.
    ''' </summary>
    Private Sub GISS(sender As Object, e As EventArgs) Handles btnPrestados.Click, btnTomados.Click

        If MySettingsPermNotaServico <> "S" Then
            MsgBox("Voce Não Tem Permissão Para Manutenção de Notas de Serviço.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If
        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If


        If MsgBox("Iniciar o Processo de Importação da GISS para a Caixa de Entrada Selecionada?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim ArquivoGISS As String = ""
        Dim IND_OPER As String = ""
        Dim msg As String
        Me.ofd.DefaultExt = "XLS"
        ' The *.XLS* pattern accepts both .xls and .xlsx files.
        Me.ofd.Filter = "Planilha Excel|*.XLS*"

        If Me.ofd.ShowDialog() = DialogResult.OK Then
            ArquivoGISS = Me.ofd.FileName
            msg = "Deseja Importar para a Grid os Dados da Planilha como especificado:" + vbNewLine
            msg += vbNewLine + "Origem: " & ArquivoGISS
            msg += vbNewLine + "Dados na Aba: [Plan1$]"
            msg += vbNewLine + "Excel Versão: 2007" + vbNewLine
            msg += vbNewLine + "Opção Selecionada no Menu: ( " & sender.text & " )"
            msg += vbNewLine + "Serviços Tomados (Entradas): Pesquisa o Código do Produto no campo Lei 116/03 do Cadastro" + vbNewLine
            msg += vbNewLine + "Serviços Prestados (Saídas): Pesquisa o Código do Produto no campo Apelido do Cadastro" + vbNewLine
            msg += vbNewLine + vbNewLine + "Continua?"
            If MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If
            ' The grid is filled before ProcessaGISS runs. A read error is reported inside
            ' ImportarPlanilhaGrid and not rethrown, so the flow still goes on to the processing
            ' call.
            Me.ImportarPlanilhaGrid(Me.DataGridView1, ArquivoGISS)
        Else
            ' Cancelling the file dialog ends the import without building NFSCidades.
            Exit Sub
        End If

        IND_OPER = 0
        ' The operation code is chosen by the control's name: 1 for btnPrestados (exits) and 0
        ' otherwise (entries), so renaming that button changes the result.
        If sender.name = "btnPrestados" Then
            IND_OPER = 1
        End If

        ' Unlike the NFSe path, this constructor receives the competence year and month from
        ' txtCompetencia and the inbox.
        Dim Cid As NFSCidades = New NFSCidades(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, Me.ConnectionStringSPED, Me.txtCompetencia.Value.Year, Me.txtCompetencia.Value.Month, Me.CaixaEntrada)
        Cid.TSPED = Me.TSPED
        Cid.ConnectionStringSPED = ConnectionStringSPED
        Cid.ProcessaGISS(Me, Me.CaixaEntrada, IndAtiv, RegimeTributario, IND_OPER, ArquivoGISS, CodigoGenericoNFServico, IND_OPER)

    End Sub
    ''' <summary>
    ''' The source, rows and columns are cleared first so that the columns of the new DataSet
    ''' replace any earlier layout. The sheet is read through the ACE OLEDB 12.0 provider with
    ''' HDR=YES, so the first row of Plan1 supplies the column names.
    ''' </summary>
    Private Sub ImportarPlanilhaGrid(ByRef dgv As DataGridView, PathPlanilha As String)

        dgv.DataSource = Nothing
        dgv.Rows.Clear()
        dgv.Columns.Clear()

        Dim myXLS As New OleDbConnection
        Dim myXLSCommand As New OleDbCommand


        Dim strConexao As String
        Dim dataAdapter As OleDbDataAdapter
        strConexao = "Provider=Microsoft.ACE.OLEDB.12.0;Extended Properties=""Excel 12.0;HDR=YES"";Data Source=" & PathPlanilha.Trim & ";"
        dataAdapter = New OleDbDataAdapter("SELECT * FROM [Plan1$]", strConexao)

        Dim ds As New DataSet()
        Try
            ' The data adapter opens and closes the connection itself; the rows land in the
            ' DataSet table "Tabela", which the grid then binds to as its DataMember.
            dataAdapter.Fill(ds, "Tabela")
            dgv.DataSource = ds
            dgv.DataMember = "Tabela"
        Catch erro As Exception
            ' On failure the grid stays empty, because it was cleared at the start.
            MsgBox("Erro na leitura do XLS: " + erro.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub
    Private Sub NFTS(sender As Object, e As EventArgs) Handles btnNFTS.Click

        If MySettingsPermNotaServico <> "S" Then
            MsgBox("Voce Não Tem Permissão Para Manutenção de Notas de Serviço.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If
        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        ' As with NFSe, the import is limited to city code 3550308.
        If CodigoCidadeCaixaEntrada <> "3550308" Then
            MsgBox("Não Existe Importação para o Municipio da Caixa de Entrada", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        Dim msg As String
        msg = "Importar as Notas Fiscais Paulistanas NFTS para a Caixa de Entrada selecionada como especificado:" + vbNewLine
        msg = msg + vbNewLine + "Opção Selecionada no Menu: ( " & sender.text & " )"
        msg = msg + vbNewLine + "Pesquisa o Código do Produto no campo Apelido do Cadastro" + vbNewLine
        msg = msg + vbNewLine + vbNewLine + "Continua?"
        If MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' All constructor arguments are empty strings; only the SPED and CENTRALIZADOR connection
        ' strings are set afterwards, so the MYGASGER connection is not given to this object.
        Dim Cid As NFSCidades = New NFSCidades("", "", "", "", "", "")
        Cid.TSPED = Me.TSPED
        Cid.ConnectionStringSPED = ConnectionStringSPED
        Cid.ConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
        ' NFTS are notes of services taken, so they take the contracted-services generic code.
        If CodigoCidadeCaixaEntrada = "3550308" Then
            Cid.ProcessaNFTS(Me, Me.CaixaEntrada, InscricaoMunicipal, IndAtiv, RegimeTributario, CodigoGenericoNFServicoContratado, IND_OPER)
        End If


    End Sub


    ''' <summary>
    ''' Unlike NFSe and NFTS there is no city-code check, so this import is offered for any inbox.
    ''' </summary>
    Private Sub NFSeCONTMATIC(sender As Object, e As EventArgs) Handles btnNFSeCONTMATIC.Click

        If MySettingsPermNotaServico <> "S" Then
            MsgBox("Voce Não Tem Permissão Para Manutenção de Notas de Serviço.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If
        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim msg As String
        msg = "Importar as Notas Fiscais de Serviço para a Caixa de Entrada selecionada como especificado:" + vbNewLine
        msg = msg + vbNewLine + "Opção Selecionada no Menu: ( " & sender.text & " )"
        msg = msg + vbNewLine + "Pesquisa o Código do Produto no campo Apelido do Cadastro" + vbNewLine
        msg = msg + vbNewLine + vbNewLine + "Continua?"
        If MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim Cid As NFSCidades = New NFSCidades(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, "", "", "")
        Cid.TSPED = Me.TSPED
        Cid.ConnectionStringSPED = ConnectionStringSPED
        ' DATA receives the picker's displayed text, so its format follows the control's format
        ' setting. The call also passes CodContribuicao, which the other imports do not.
        Cid.DATA = Me.txtCompetencia.Text
        Cid.ProcessaNFSeCONTMATIC(Me, Me.CaixaEntrada, IndAtiv, RegimeTributario, CodigoGenericoNFServico, CodContribuicao, IND_OPER)

    End Sub


    Private Sub txtCod_Servico_LostFocus(sender As Object, e As EventArgs) Handles txtCod_Servico.LostFocus
        ' A focus-loss event always supplies its control as sender, so execution continues past
        ' this point only when the method is called directly with Nothing.
        If Not sender Is Nothing Then

            Exit Sub
        End If
        ' Both fields are cleared before the lookup because the lookups below fill them through
        ' their arguments.
        Me.ProdutoServico = ""
        Me.DescricaoProduto = ""
        If Me.txtCod_Servico.Text.Trim <> "" Then
            Dim NFS As NFServico

            Try
                NFS = New NFServico(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, Me.ConnectionStringSPED, Me.txtCompetencia.Value.Year, Me.txtCompetencia.Value.Month, Me.CaixaEntrada, Me.TSPED)
                If sender Is Nothing Then
                    ' The existing item is looked up by inbox, competence year and month, the
                    ' first letter of the operation type, the participant and the document number.
                    ' When no item is found, control jumps to Novo.
                    If NFS.VerificaItemNFServico(Me.CaixaEntrada, Me.txtCompetencia.Value.Year, Me.txtCompetencia.Value.Month, Mid(Me.cmbTipoOperacao.Text, 1, 1), Me.txtCOD_PART.Text, Me.txtNUM_DOC.Text, Me.ProdutoServico, Me.DescricaoProduto) = True Then
                        Me.lblProdutoServico.Text = Me.ProdutoServico.Trim + " - " + Me.DescricaoProduto.Trim
                    Else
                        GoTo Novo
                    End If

                Else
                    ' When the service code is not found, the method exits before the grid is
                    ' touched, so the items stay as they were.
                    If NFS.BuscaProdutoCodigoServico(Me.txtCod_Servico.Text.Trim, Me.ProdutoServico, Me.DescricaoProduto, Me.IND_OPER) = False Then
                        MsgBox("Código de Serviço não localizado!", MsgBoxStyle.Critical, "MENSAGEM")
                        Exit Sub
                    End If
                    Me.lblProdutoServico.Text = Me.ProdutoServico.Trim + " - " + Me.DescricaoProduto.Trim

                End If

Novo:
                ' The resolved product is applied to the items grid through AlterarItem, and
                ' FormataDataGridItens then reformats the grid.
                If Not Me.DataGridItens.DataSource Is Nothing Or Me.txtCod_Servico.Text.Trim <> "" Then

                    Dim ds As DataSet

                    ds = Me.DataGridItens.DataSource()

                    Me.AlterarItem(Me.ProdutoServico, "A")
                Else
                    Me.btnNovoItem_Click(Nothing, Nothing)

                End If

                Me.FormataDataGridItens()

            Catch erro As Exception
                ' Any exception from the lookup or the grid update is shown as a message, and the
                ' product label may keep its previous text.
                MsgBox(erro.Message, MsgBoxStyle.Critical, "MENSAGEM")
                Exit Sub

            End Try
        End If
    End Sub


    Private Sub txtVL_PIS_RET_LostFocus(sender As Object, e As EventArgs) Handles txtVL_COFINS_RET.LostFocus, txtVL_PIS_RET.LostFocus, txtVL_CSLL_RET.LostFocus
        ' The PCC total is recomputed when any of the three fields loses focus. Commas are turned
        ' into points because Val only reads a point as the decimal separator, so "1,50", "4,60"
        ' and "3,00" sum to 9.10.
        Me.txtTotalPCC.Text = Format(Val(Me.txtVL_PIS_RET.Text.Replace(",", ".")) + Val(Me.txtVL_COFINS_RET.Text.Replace(",", ".")) + Val(Me.txtVL_CSLL_RET.Text.Replace(",", ".")), "###########0.00")
    End Sub

    ''' <summary>
    ''' Checking the box turns off manual retentions and fills PIS, COFINS and CSLL at 0.65%, 3% and
    ''' 1% of txtVL_DOC. For example, 1000,00 gives 6.50, 30.00 and 10.00, with a total of 46.50.
    ''' </summary>
    Private Sub chkCalculaRetencao_CheckedChanged(sender As Object, e As EventArgs) Handles chkCalculaRetencao.CheckedChanged
        If Me.chkCalculaRetencao.Checked = True Then

            Me.chkRetencoesManuais.Checked = False
            Me.txtVL_PIS_RET.Enabled = True
            Me.txtVL_COFINS_RET.Enabled = True
            Me.txtVL_CSLL_RET.Enabled = True
            Me.txtTotalPCC.Enabled = True
            Me.txtVL_PIS_RET.Text = Format(Val(Me.txtVL_DOC.Text.Replace(",", ".")) * 0.0065, "###########0.00")
            Me.txtVL_COFINS_RET.Text = Format(Val(Me.txtVL_DOC.Text.Replace(",", ".")) * 0.03, "###########0.00")
            Me.txtVL_CSLL_RET.Text = Format(Val(Me.txtVL_DOC.Text.Replace(",", ".")) * 0.01, "###########0.00")
            Me.txtTotalPCC.Text = Format(Val(Me.txtVL_PIS_RET.Text.Replace(",", ".")) + Val(Me.txtVL_COFINS_RET.Text.Replace(",", ".")) + Val(Me.txtVL_CSLL_RET.Text.Replace(",", ".")), "###########0.00")
        Else
            ' Unchecking the box disables the three fields and the total, then zeroes them, so the
            ' total below works out to 0.00.
            Me.txtVL_PIS_RET.Enabled = False
            Me.txtVL_COFINS_RET.Enabled = False
            Me.txtVL_CSLL_RET.Enabled = False
            Me.txtTotalPCC.Enabled = False
            Me.txtVL_PIS_RET.Text = "0.00"
            Me.txtVL_COFINS_RET.Text = "0.00"
            Me.txtVL_CSLL_RET.Text = "0.00"
            Me.txtTotalPCC.Text = Format(Val(Me.txtVL_PIS_RET.Text.Replace(",", ".")) + Val(Me.txtVL_COFINS_RET.Text.Replace(",", ".")) + Val(Me.txtVL_CSLL_RET.Text.Replace(",", ".")), "###########0.00")
        End If
    End Sub

    Private Sub txtAliq_Iss_TextChanged(sender As Object, e As EventArgs) Handles txtAliq_Iss.TextChanged
        ' ISS is txtVL_DOC times the rate divided by 100, recomputed on every change to the rate
        ' text; for example, 200 at rate "5" gives 10.00. A change to txtVL_DOC alone does not
        ' refresh it here.
        Me.txtVL_ISS.Text = Format(Val(Me.txtVL_DOC.Text.Replace(",", ".")) * (Val(Me.txtAliq_Iss.Text.Replace(",", ".")) / 100), "###########0.00")

    End Sub


End Class

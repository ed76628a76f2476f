' Rebuilds the import/export grid for whichever register is picked in cmbCadastro, in the Importar
' or Exportar mode picked in cmbImpExp. The refresh button clears DataGridView1 and then runs one
' register branch. That branch checks the description filters, gathers options through message
' boxes and input boxes, builds the matching data class from the three connection strings, and
' lets it fill the grid. Every path that is not cancelled ends in one shared tail: it applies
' stored column customisation for exports, calls FormataDataGridView and writes the row count. The
' branches read form state such as CaixaEntrada, PRD, TSPED, IndAtiv and TelaOrigem, and the
' full-export branches also write CaixaEntradaUF and strSqlectSQL.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient
Partial Public Class frmImpExp
    Inherits System.Windows.Forms.Form

#Region "Rotinas Acessorias"

    ''' <summary>
    ''' Handles the refresh button by reloading the grid for the chosen register. Any path that
    ''' stops early with Exit Sub leaves the grid empty, because the grid is cleared before the
    ''' register is examined. Any exception raised by the data classes ends in a single message box.
    ''' The outer Finally puts the cursor back to Default on every exit, including early exits and
    ''' errors.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        ' Stays False unless an Exportar branch gets a Yes to its "only active products" question.
        ' It is passed to the Produtos, Federais, SEFAZ, full-export and simplified loaders, and
        ' the other registers ignore it.
        Dim bSomenteAtivos As Boolean = False

        Try

            ' The data source has to be detached first, because a bound DataGridView will not let
            ' its Rows collection be cleared. Clearing Columns as well means the next source does
            ' not inherit columns generated for the previous register.
            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.Columns.Clear()

            ' Register names are compared as exact strings, so the combo box entries must match
            ' these literals character for character, accents and dash types included.
            If cmbCadastro.Text = "Participante" Then

                ' An export of participants needs both the start and the end description filter.
                ' An import needs neither.
                If Me.cmbImpExp.Text = "Exportar" Then
                    If txtLikeInicio.Text.Trim.Length = 0 Or txtLikeFinal.Text.Trim.Length = 0 Then
                        MsgBox("Entre com o Filtro Inicial e Final para a Pesquisa", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Sub
                    End If
                End If

                Dim cParticipante As New Participante(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                ' The trailing True and the two empty strings are passed unchanged to the loader,
                ' which decides how to treat them.
                cParticipante.PopulaGridImpExp(Me.DataGridView1, cmbImpExp.Text, txtLikeInicio.Text, txtLikeFinal.Text, True, "", "")

            ElseIf cmbCadastro.Text = "Plano de Contas Contábil" Then

                ' Unlike most registers, the chart of accounts fills a DataSet rather than the
                ' grid directly. The grid is then bound to the table named below, so that table
                ' name must exist in the DataSet the loader fills.
                Dim tabelas As New System.Data.DataSet

                Dim PlanoContas As New PlanoContasReferencial(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                PlanoContas.PopulaGridImpExp(tabelas, cmbImpExp.Text)
                
                Me.DataGridView1.DataSource = tabelas
                Me.DataGridView1.DataMember = "TabPlanoContasReferencial"

            ElseIf cmbCadastro.Text = "Produtos" Then

                If Me.cmbImpExp.Text = "Exportar" Then
                    ' This question comes before the filter check. In Exportar mode, answering it
                    ' and then leaving a filter blank still ends the routine without loading
                    ' anything.
                    If MsgBox("Deseja Exportar Somente os Produtos Ativos? (s) - Sim OU (n) - Todos Os Produtos", vbQuestion + vbYesNo + vbCritical, "MENSAGEM") = vbYes Then
                        bSomenteAtivos = True
                    End If
                    If txtLikeInicio.Text.Trim.Length = 0 Or txtLikeFinal.Text.Trim.Length = 0 Then
                        MsgBox("Filtro Inicial e Final Para Descrição é Obrigatório", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Sub
                    End If
                End If

                Dim cProdutos As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                ' The NCM chapter and item combos are trimmed before they are passed, so a blank
                ' selection reaches the loader as an empty string.
                cProdutos.PopulaGridImpExp(Me.DataGridView1, cmbImpExp.Text, cmbNCMCapitulo.Text.Trim, cmbNCMItem.Text.Trim, txtLikeInicio.Text, txtLikeFinal.Text, Me.CaixaEntrada, bSomenteAtivos)

            ElseIf cmbCadastro.Text = "Produtos x Emitentes" Then

                ' An export of Produtos x Emitentes offers two paths. A Yes builds the
                ' relationships still missing, over a date range, and then jumps straight to the
                ' shared tail. A No continues to the ordinary load after this block.
                If Me.cmbImpExp.Text = "Exportar" Then

                    If (MsgBox("Deseja Gerar Dados de Relacionamentos Ainda " & _
                               "INEXISTENTES na Produtos x Emitentes?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.Yes) Then

                        Dim strDataIni As String = ""
                        Dim strDataFin As String = ""

                        MsgBox("Atenção!" & vbCrLf & _
                               "Se o Intervalo de Datas for Grande, Poderá Resultar em Lentidão na Pesquisa!" & vbCrLf & vbCrLf & _
                               "Voce Deverá Informar as Datas Desejadas a Seguir...", MsgBoxStyle.Exclamation, "MENSAGEM")

                        ' Keeps asking until both dates pass IsDate. A blank answer to either
                        ' prompt, which is also what Cancel returns, abandons the whole refresh.
                        ' An invalid end date restarts from the start-date prompt. For example, a
                        ' start of "10/01/2023" followed by an end of "31/02/2023" fails IsDate,
                        ' shows "Data Inválida!" and asks for the start date again.
                        While True
                            strDataIni = ""
                            strDataFin = ""
                            strDataIni = InputBox("Entre com a Data Inicial no formato dd/MM/aaaa", "Data")
                            If strDataIni.Trim.Length = 0 Then
                                Exit Sub
                            End If
                            If IsDate(strDataIni) = False Then
                                MsgBox("Data Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Else
                                strDataFin = InputBox("Entre com a Data Final no formato dd/MM/aaaa", "Data")
                                If strDataFin.Trim.Length = 0 Then
                                    Exit Sub
                                End If
                                If IsDate(strDataFin) = False Then
                                    MsgBox("Data Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM")
                                Else
                                    Exit While
                                End If
                            End If
                        End While
                        MsgBox("Esta Operação Poderá Levar Alguns Minutos Significativos Dependendo Do Volume de Itens a Serem Pesquisados. A Faixa de Itens das Notas a Serem Verificados se Restringem as Datas Digitadas!", MsgBoxStyle.Information, "MENSAGEM")
                        ' The form is repainted right away so the wait cursor shows before the
                        ' long search starts. The outer Finally restores the cursor even if the
                        ' loader throws.
                        Me.Cursor = Cursors.WaitCursor
                        Me.Refresh()

                        ' The loader needs CaixaEntrada, PRD and UsarBaseFisicaSPED set before the
                        ' call. The literal "Inexistente" takes the place of the Importar/Exportar
                        ' text and selects the missing-relationship mode.
                        Dim cProdutosEx As New ProdutoEmitente(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                        cProdutosEx.CaixaEntrada = Me.CaixaEntrada
                        cProdutosEx.PRD = Me.PRD
                        cProdutosEx.UsarBaseFisicaSPED = Me.UsarBaseFisicaSPED
                        cProdutosEx.PopulaGridImpExp(Me.DataGridView1, Nothing, "Inexistente", Me.TelaOrigem, strDataIni, strDataFin)
                        Me.Cursor = Cursors.Default
                        Me.Refresh()
                        ' The validate button is enabled only on this missing-relationship path.
                        ' The GoTo then skips the second ProdutoEmitente load below, so the grid
                        ' keeps the generated rows.
                        btnValidar.Enabled = True
                        GoTo AplicaCustomizacao

                    Else
                        ' When the caller is "GADGETS", the warning about loading without a
                        ' description range is not shown.
                        If Me.TelaOrigem <> "GADGETS" Then
                            If txtLikeInicio.Text.Trim.Length = 0 Or txtLikeFinal.Text.Trim.Length = 0 Then
                                If (MsgBox("Deseja Prosseguir Sem Especificar Faixa Inicial e Final das Descrições ?" & vbCrLf & _
                                           "(se não especificar a operação poderá ser demorada dependendo da quantidade de itens)", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No) Then
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If

                ' This load runs for Importar, and for Exportar when the user declined to generate
                ' missing relationships. It uses the same property setup as the
                ' missing-relationship load, but passes the mode text and the description filters
                ' instead.
                Dim cProdutosEm2 As New ProdutoEmitente(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                cProdutosEm2.CaixaEntrada = Me.CaixaEntrada
                cProdutosEm2.PRD = Me.PRD
                cProdutosEm2.UsarBaseFisicaSPED = Me.UsarBaseFisicaSPED
                cProdutosEm2.PopulaGridImpExp(Me.DataGridView1, Nothing, cmbImpExp.Text, Me.TelaOrigem, txtLikeInicio.Text, txtLikeFinal.Text)

            ElseIf cmbCadastro.Text = "Produtos x EAN Relacionados" Then
                Dim cProdutoEAN As New ProdutosEAN(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                cProdutoEAN.PopulaGridImpExp(Me.DataGridView1, cmbImpExp.Text, Me.CaixaEntrada)

            ElseIf cmbCadastro.Text = "Produtos com CB e/ou PLU Não Númerico" Then

                ' This register exists only as an export. An import of these products has to go
                ' through the plain "Produtos" register.
                If cmbImpExp.Text <> "Exportar" Then
                    MsgBox("Utilize a Opção 'Produtos'", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If

                Dim cProdutoInvalidos As New ProdutosInvalidos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                cProdutoInvalidos.PopulaGridImpExp(Me.DataGridView1, cmbImpExp.Text)

            ElseIf cmbCadastro.Text = "Impostos Federais" Then

                ' Set only by the CB/description question below, which is asked in both modes.
                Dim bIncluiDesc As Boolean = False
                If cmbImpExp.Text = "Exportar" Then
                    If MsgBox("Deseja Exportar Somente os Produtos Ativos?", vbQuestion + vbYesNo + vbCritical, "MENSAGEM") = vbYes Then
                        bSomenteAtivos = True
                    End If
                    If txtLikeInicio.Text.Trim.Length = 0 Or txtLikeFinal.Text.Trim.Length = 0 Then
                        MsgBox("Filtro Inicial e Final Para Descrição é Obrigatório", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Sub
                    End If
                End If
                ' The optional CB and Descrição columns are only for display. The warning tells
                ' the user to delete them from the sheet before it is used to update data through
                ' an import.
                If MsgBox("Deseja Incluir as Colunas de CB e Descrição ?", vbQuestion + vbYesNo, "MENSAGEM") = vbYes Then
                    bIncluiDesc = True
                    MsgBox("ATENÇÃO: Se Esta Planilha for utilizada para importar atualizando informações, as colunas CB e Descrição Deverão ser Excluidas antes da Planilha para Importação!", MsgBoxStyle.Exclamation, "MENSAGEM")
                End If

                Dim cProdutosFiscal As New ProdutosFederal(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                ' IndAtiv is both set as a property and passed as an argument, and the loader
                ' receives both.
                cProdutosFiscal.IndAtiv = Me.IndAtiv
                cProdutosFiscal.PopulaGridImpExp(Me.DataGridView1, cmbImpExp.Text, cmbNCMCapitulo.Text.Trim, cmbNCMItem.Text.Trim, _
                                                 txtLikeInicio.Text, txtLikeFinal.Text, chkFiltroImpostosCom.Checked, chkFiltroImpostosSem.Checked, _
                                                 bIncluiDesc, Me.IndAtiv, bSomenteAtivos)

            ElseIf cmbCadastro.Text = "Impostos SEFAZ" Then

                ' This branch follows the same steps as the federal-tax branch: active-only
                ' question, mandatory filters for export, then the optional CB/Descrição columns.
                Dim bIncluiDesc As Boolean = False
                If cmbImpExp.Text = "Exportar" Then
                    If MsgBox("Deseja Exportar Somente os Produtos Ativos?", vbQuestion + vbYesNo + vbCritical, "MENSAGEM") = vbYes Then
                        bSomenteAtivos = True
                    End If
                    If txtLikeInicio.Text.Trim.Length = 0 Or txtLikeFinal.Text.Trim.Length = 0 Then
                        MsgBox("Filtro Inicial e Final Para Descrição é Obrigatório", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Sub
                    End If
                End If

                If MsgBox("Deseja Incluir as Colunas de CB e Descrição ?", vbQuestion + vbYesNo, "MENSAGEM") = vbYes Then
                    bIncluiDesc = True
                    MsgBox("ATENÇÃO: Se Esta Planilha for utilizada para importar atualizando informações, as colunas CB e Descrição Deverão ser Excluidas antes da Planilha para Importação!", MsgBoxStyle.Exclamation, "MENSAGEM")
                End If

                Dim cProdutosSefaz As New ProdutosSefaz(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                cProdutosSefaz.IndAtiv = Me.IndAtiv
                cProdutosSefaz.PopulaGridImpExp(Me.DataGridView1, cmbImpExp.Text, cmbNCMCapitulo.Text.Trim, cmbNCMItem.Text.Trim, _
                                                txtLikeInicio.Text, txtLikeFinal.Text, chkFiltroImpostosCom.Checked, chkFiltroImpostosSem.Checked, _
                                                bIncluiDesc, Me.IndAtiv, bSomenteAtivos)

            ElseIf cmbCadastro.Text = "Cadastro Ativo Imobilizado" Then
                Dim cCadAtivoImobilizado As New CadastroAtivoImobilizado(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                ' The empty string is passed as-is. Which filter, if any, it stands for is decided
                ' inside the loader.
                cCadAtivoImobilizado.PopulaGridImpExp(Me.DataGridView1, cmbImpExp.Text, "")

            ElseIf cmbCadastro.Text = "Parametros Fiscais PIS/COFINS" Then

                ' The fiscal-rule classes take CaixaEntrada and IndAtiv through their
                ' constructors, not through properties, and then only need the mode to fill the
                ' grid.
                Dim cRegraClassificacaoFiscalFedral As New RegrasFiscaisClassificacaoFederal(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada, Me.IndAtiv)
                cRegraClassificacaoFiscalFedral.PopulaGridImpExp(Me.DataGridView1, cmbImpExp.Text)

            ElseIf cmbCadastro.Text = "Parametros Fiscais IPI" Then

                Dim cRegraClassificacaoFiscalIPI As New RegrasFiscaisClassificacaoIPI(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada, Me.IndAtiv)
                cRegraClassificacaoFiscalIPI.PopulaGridImpExp(Me.DataGridView1, cmbImpExp.Text)

            ElseIf cmbCadastro.Text = "Parametros Fiscais ICMS" Then

                Dim cRegraClassificacaoFiscalSefaz As New RegrasFiscaisClassificacaoSefaz(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada, Me.IndAtiv)
                cRegraClassificacaoFiscalSefaz.PopulaGridImpExp(Me.DataGridView1, cmbImpExp.Text)

            ElseIf cmbCadastro.Text = "Parametros Fiscais ICMS-SN" Then

                Dim cRegraClassificacaoFiscalSefazSN As New RegrasFiscaisClassificacaoSefazSN(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, Me.CaixaEntrada, Me.IndAtiv)
                cRegraClassificacaoFiscalSefazSN.PopulaGridImpExp(Me.DataGridView1, cmbImpExp.Text)

            ElseIf cmbCadastro.Text.Contains("Produtos + Federais + SEFAZ") Or _
                    cmbCadastro.Text = "Produtos - Layout HipCom" Or _
                    cmbCadastro.Text = "Produtos - Dados Fiscais Layout Arius" Or _
                          cmbCadastro.Text = "Produtos x CB + Federais + SEFAZ" Or cmbCadastro.Text = "Revisão Tributária – Atacado LP" Or _
                          cmbCadastro.Text = "Revisão Tributária – Industria LP" Or cmbCadastro.Text = "Revisão Tributária – Varejo LP" Or _
                                 cmbCadastro.Text = "Revisão Tributária - Simples Nacional" Or _
                          cmbCadastro.Text = "Revisão Tributária – Atacado LR" Or cmbCadastro.Text = "Revisão Tributária – Industria LR" Or cmbCadastro.Text = "Revisão Tributária – Varejo LR" Then

                ' Every register in this group is export-only. The steps run in this order:
                ' active-only question, filter check, tax base date, confirmation. A blank or
                ' rejected answer at any step ends the routine.
                If cmbImpExp.Text <> "Exportar" Then
                    MsgBox("Para o Cadastro Completo (Produtos + Federais + SEFAZ ou Produtos x CB + Federais + SEFAZ) somente Funcionalidade de Exportação", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
                If MsgBox("Deseja Exportar Somente os Produtos Ativos?", vbQuestion + vbYesNo + vbCritical, "MENSAGEM") = vbYes Then
                    bSomenteAtivos = True
                End If
                If txtLikeInicio.Text.Trim.Length = 0 Or txtLikeFinal.Text.Trim.Length = 0 Then
                    MsgBox("Filtro Inicial e Final Para Descrição é Obrigatório", MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                End If

                Dim strdtBaseImposto As String = ""
                ' The date entered here is the point in time at which the tax data is viewed, and
                ' it is passed to every loader in this group. An empty or unparseable entry stops
                ' the export.
                strdtBaseImposto = InputBox("EntreData Básica para Visão dos Impostos" & vbCrLf & vbCrLf & _
                                            "(formato dd/MM/aaaa)", "DATA IMPOSTOS", "")

                If strdtBaseImposto.Trim.Length = 0 Then
                    MsgBox("Data Não Informada. Exportação Não Será Possível!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
                If IsDate(strdtBaseImposto) = False Then
                    MsgBox("Data Informada Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
                If MsgBox("Confirma Exportação com Impostos Referenciados em " & strdtBaseImposto & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = vbNo Then Exit Sub

                ' A single Produtos instance serves every loader in the group. It is configured
                ' with PRD, TSPED and the active-only choice before the UF lookup runs.
                Dim cProdutosxCBFix As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                cProdutosxCBFix.PRD = PRD
                cProdutosxCBFix.TSPED = Me.TSPED
                cProdutosxCBFix.SomenteAtivos = bSomenteAtivos

                '-------------------------------------
                'Grid com Somente Codigo Externo FIX 
                '================================================================================================================
                Dim CxConn As New OleDbConnection
                ' Looks up the UF of the current CaixaEntrada in the centralizer database. On a
                ' database or other error the user sees the message and the export stops. The
                ' Finally closes the connection on every path.
                Try
                    Dim CxCmd As New OleDbCommand
                    Dim strSQL As String = ""

                    CxConn.ConnectionString = MySettingsConnectionStringCENTRALIZADOR

                    CxCmd.Connection = CxConn
                    If CxConn.State = ConnectionState.Closed Then CxConn.Open()

                    ' OleDb binds parameters by position, so the single ? placeholder takes the
                    ' one value added below, whatever name it is given.
                    strSQL = vbTab & "SELECT UF FROM TORROREXCaixaEntrada WHERE Identificacao = ?"
                    CxCmd.CommandText = strSQL
                    ' Concatenating with an empty string turns a Nothing CaixaEntrada into an
                    ' empty string, so the parameter is never given a Nothing value.
                    CxCmd.Parameters.AddWithValue("@Identificacao", Me.CaixaEntrada & "")
                    Dim drCx As OleDbDataReader = CxCmd.ExecuteReader
                    ' If several rows match, the last one wins. If none match, CaixaEntradaUF
                    ' keeps whatever value it already had.
                    While drCx.Read
                        Me.CaixaEntradaUF = drCx("UF").ToString
                    End While
                    drCx.Close()
                    If CxConn.State = ConnectionState.Open Then CxConn.Close()

                Catch ex1 As OleDbException
                    MsgBox("Erro No Banco de Dados: " & ex1.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM DE ERRO")
                    Exit Sub
                Catch ex1 As Exception
                    MsgBox(ex1.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM DE ERRO")
                    Exit Sub
                Finally
                    If CxConn.State <> ConnectionState.Closed Then CxConn.Close()
                End Try
                '================================================================================================================

                Dim bIncluiDescEx As Boolean = False

                ' Only these two registers get the CB/description columns. The Revisão Tributária
                ' loaders always receive False here, and the Arius and HipCom loaders do not take
                ' the flag at all.
                If cmbCadastro.Text = "Produtos x CB + Federais + SEFAZ" Or cmbCadastro.Text = "Produtos + Federais + SEFAZ (Simplificado)" Then bIncluiDescEx = True

                ' "Produtos x CB + Federais + SEFAZ" does not contain the substring "Produtos +
                ' Federais + SEFAZ", because "x CB" sits between the words. That is why it is
                ' tested separately. It is also the only loader in the group given CaixaEntradaUF.
                If cmbCadastro.Text.Contains("Produtos + Federais + SEFAZ") Or cmbCadastro.Text = "Produtos x CB + Federais + SEFAZ" Then

                    ' Each loader in this chain fills the grid and returns a string, which is
                    ' stored in the form field strSqlectSQL.
                    strSqlectSQL = cProdutosxCBFix.PopulaGridProdutos_Sefaz_Federal_Export(Me.DataGridView1, strdtBaseImposto, _
                        cmbNCMCapitulo.Text.Trim, cmbNCMItem.Text.Trim, txtLikeInicio.Text, txtLikeFinal.Text, bIncluiDescEx, _
                        Me.IndAtiv, Me.CaixaEntradaUF)

                ElseIf cmbCadastro.Text = "Revisão Tributária – Industria LR" Then
                    strSqlectSQL = cProdutosxCBFix.PopulaGridRevisaoTributariaIndustriaLR(Me.DataGridView1, strdtBaseImposto, _
                        cmbNCMCapitulo.Text.Trim, cmbNCMItem.Text.Trim, txtLikeInicio.Text, txtLikeFinal.Text, bIncluiDescEx, _
                        Me.IndAtiv)

                ElseIf cmbCadastro.Text = "Revisão Tributária – Atacado LR" Then
                    strSqlectSQL = cProdutosxCBFix.PopulaGridRevisaoTributariaAtacadoLR(Me.DataGridView1, strdtBaseImposto, _
                        cmbNCMCapitulo.Text.Trim, cmbNCMItem.Text.Trim, txtLikeInicio.Text, txtLikeFinal.Text, bIncluiDescEx, _
                        Me.IndAtiv)

                ElseIf cmbCadastro.Text = "Revisão Tributária – Varejo LR" Then
                    strSqlectSQL = cProdutosxCBFix.PopulaGridRevisaoTributariaVarejoLR(Me.DataGridView1, strdtBaseImposto, _
                        cmbNCMCapitulo.Text.Trim, cmbNCMItem.Text.Trim, txtLikeInicio.Text, txtLikeFinal.Text, bIncluiDescEx, _
                        Me.IndAtiv)

                ElseIf cmbCadastro.Text = "Revisão Tributária – Atacado LP" Then
                    strSqlectSQL = cProdutosxCBFix.PopulaGridRevisaoTributariaAtacadoLP(Me.DataGridView1, strdtBaseImposto, _
                        cmbNCMCapitulo.Text.Trim, cmbNCMItem.Text.Trim, txtLikeInicio.Text, txtLikeFinal.Text, bIncluiDescEx, _
                        Me.IndAtiv)

                ElseIf cmbCadastro.Text = "Revisão Tributária – Industria LP" Then
                    strSqlectSQL = cProdutosxCBFix.PopulaGridRevisaoTributariaIndustriaLP(Me.DataGridView1, strdtBaseImposto, _
                        cmbNCMCapitulo.Text.Trim, cmbNCMItem.Text.Trim, txtLikeInicio.Text, txtLikeFinal.Text, bIncluiDescEx, _
                        Me.IndAtiv)

                ElseIf cmbCadastro.Text = "Revisão Tributária – Varejo LP" Then
                    strSqlectSQL = cProdutosxCBFix.PopulaGridRevisaoTributariaVarejoLP(Me.DataGridView1, strdtBaseImposto, _
                        cmbNCMCapitulo.Text.Trim, cmbNCMItem.Text.Trim, txtLikeInicio.Text, txtLikeFinal.Text, bIncluiDescEx, _
                        Me.IndAtiv)

                ElseIf cmbCadastro.Text = "Revisão Tributária - Simples Nacional" Then
                    strSqlectSQL = cProdutosxCBFix.PopulaGridRevisaoTributariaSimplesNacional(Me.DataGridView1, strdtBaseImposto, _
                        cmbNCMCapitulo.Text.Trim, cmbNCMItem.Text.Trim, txtLikeInicio.Text, txtLikeFinal.Text, bIncluiDescEx, _
                        Me.IndAtiv)

                ElseIf cmbCadastro.Text = "Produtos - Dados Fiscais Layout Arius" Then
                    strSqlectSQL = cProdutosxCBFix.PopulaGridLayoutArius(Me.DataGridView1, strdtBaseImposto, cmbNCMCapitulo.Text.Trim, _
                                                                         cmbNCMItem.Text.Trim, txtLikeInicio.Text, txtLikeFinal.Text, _
                                                                         Me.IndAtiv)
                ElseIf cmbCadastro.Text = "Produtos - Layout HipCom" Then
                    ' HipCom also needs CaixaEntrada and RegimeEspecialICMS2, which no other
                    ' loader in the group receives.
                    strSqlectSQL = cProdutosxCBFix.PopulaGridLayoutHipCom(Me.DataGridView1, strdtBaseImposto, cmbNCMCapitulo.Text.Trim, _
                                                                          cmbNCMItem.Text.Trim, txtLikeInicio.Text, txtLikeFinal.Text, _
                                                                          Me.IndAtiv, Me.CaixaEntrada, Me.RegimeEspecialICMS2)
                End If
            ElseIf cmbCadastro.Text.Contains("Produtos Simplificado para Clientes Sem Revisão") Then
                ' Starts as the current date and time converted to text. In Importar mode that
                ' value is passed unchanged. In Exportar mode it is replaced by the date the user
                ' types.
                Dim strDataRef As String = Now
                If cmbImpExp.Text = "Exportar" Then
                    If MsgBox("Deseja Exportar Somente os Produtos Ativos?", vbQuestion + vbYesNo + vbCritical, "MENSAGEM") = vbYes Then
                        bSomenteAtivos = True
                    End If
                    If txtLikeInicio.Text.Trim.Length = 0 Or txtLikeFinal.Text.Trim.Length = 0 Then
                        MsgBox("Filtro Inicial e Final Para Descrição é Obrigatório", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Sub
                    End If
                    strDataRef = InputBox("Entre Data Básica para Visão dos Impostos" & vbCrLf & vbCrLf & _
                                                "(formato dd/MM/aaaa)", "DATA IMPOSTOS", "")
                    ' A blank entry is not exited on here. It shows this message, then fails
                    ' IsDate below, so the invalid-date message also appears before the routine
                    ' ends.
                    If strDataRef.Trim.Length = 0 Then MsgBox("Data Não Informada. Exportação Não Será Possível!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    If IsDate(strDataRef) = False Then
                        MsgBox("Data Informada Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM")
                        Exit Sub
                    End If

                    If MsgBox("Confirma Exportação com Impostos Referenciados em " & strDataRef & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = vbNo Then Exit Sub

                End If

                ' The simplified product export reuses the Produtos class with the same PRD, TSPED
                ' and active-only setup as the full export, but it skips the UF lookup.
                Dim cViaBreve As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                cViaBreve.PRD = PRD
                cViaBreve.TSPED = TSPED
                cViaBreve.SomenteAtivos = bSomenteAtivos

                strSqlectSQL = cViaBreve.PopulaGridProdutosSimplesClientesSemrevisao(Me.DataGridView1, strDataRef, cmbNCMCapitulo.Text.Trim, _
                                                                                     cmbNCMItem.Text.Trim, txtLikeInicio.Text, txtLikeFinal.Text, _
                                                                                     Me.IndAtiv, Me.cmbImpExp.Text)
            End If

' Every branch that did not exit early reaches this label, and the missing-relationship path jumps
' here directly.
AplicaCustomizacao:
            ' Customisation is skipped entirely when the caller is "SomenteExportarINTE".
            If Me.TelaOrigem <> "SomenteExportarINTE" Then
                Dim strSQL As String = ""
                Dim cCustimizacao As New Customizacao(ConnectionStringSPED)
                ' Customisation values are looked up only for exports, keyed by "1" and the
                ' register name trimmed and upper-cased. For an import strSQL stays empty, so
                ' CustomizaGrid is never called.
                If cmbImpExp.Text = "Exportar" Then
                    strSQL = cCustimizacao.TrazValoresReferencia("1", cmbCadastro.Text.Trim.ToUpper)
                End If
                If strSQL.Trim.Length <> 0 Then
                    cCustimizacao.CustomizaGrid(Me.DataGridView1, "1", strSQL)
                End If
            End If

            ' Formatting runs after any customisation, so it is applied to the grid's final column
            ' set.
            FormataDataGridView()

            ' The label shows "0 linhas." for an empty grid. Otherwise it shows the grid's row
            ' count, for example "125 linhas."
            If DataGridView1.Rows.Count = 0 Then
                lblContador.Text = "0 linhas."
            Else
                lblContador.Text = DataGridView1.Rows.Count & " linhas."
            End If

        Catch ex As Exception
            ' Every unhandled error from the branches, customisation or formatting ends up here.
            ' Whatever the grid already held is left in place.
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub

#End Region

End Class

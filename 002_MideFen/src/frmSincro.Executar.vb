' Runs the manual synchronization chosen on the form and holds helpers for building SQL text from
' data rows. btnExecutar_Click first validates the selection, then handles the tax options: it can
' fill the product box from a query, or read a date from it. It asks for the confirmations needed
' and sends the work either to SincronizaBasesRelacionadas or to a MideFen.Produtos instance built
' from the three stored connection strings. Each path yields a Boolean that decides the final
' message. The CheckedChanged handler resets the tax controls whenever one of its listed options
' changes, and btnExecutar_Click relies on that reset when it turns the tax option on itself.
Imports TORROREXMonitorRegras
Imports TORROREXMonitorFuncoes
Imports System.Data.SqlClient

Partial Public Class frmSincro
    Inherits System.Windows.Forms.Form

#Region "Variáveis Privadas"

#End Region

#Region "Propriedades Públicas"

#End Region

#Region "Métodos Privados"

    Private Sub btnExecutar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecutar.Click

        ' Any run is refused when the connection is flagged as the historical database, before any
        ' other check or prompt.
        If Me.EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim SQL As String = ""
        Dim Produtos As MideFen.Produtos
        Dim ProdFLV As MideFen.Produtos
        Dim DataImpostoProduto As String = ""

        ' At least one option or one of the two tax checkboxes must be selected, otherwise nothing
        ' runs.
        If Not (Me.optParticipantes.Checked Or
                Me.optPlanoContasReferencial.Checked Or
                Me.optGeneroItens.Checked Or
                Me.optNCM.Checked Or
                Me.optCFOP.Checked Or
                Me.optProdutoEmitente.Checked Or
                Me.optProduto.Checked Or
                Me.optObservacoes.Checked Or
                Me.optImpostos.Checked Or
                Me.optFLV.Checked Or
                Me.optRegrasDePara.Checked Or
                Me.optFeriados.Checked Or
                Me.CkSemImpostos.Checked Or
                Me.CkSincPlanilha.Checked) Then
            MsgBox("Selecione Uma Opção Para a Execução", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Setting optImpostos first matters: if it was not checked, its CheckedChanged handler
        ' clears chkFederal, chkSefaz and txtProduto, so those are set again afterwards. With both
        ' checkboxes ticked, this block runs first and unticks CkSincPlanilha, so the block below
        ' is skipped.
        If Me.CkSemImpostos.Checked Then
            Me.optImpostos.Checked = True
            Me.chkFederal.Checked = True
            Me.chkSefaz.Checked = True
            Me.txtProduto.Text = "<SEM>"
            Me.CkSincPlanilha.Checked = False
        End If

        If Me.CkSincPlanilha.Checked Then
            Me.optImpostos.Checked = True
            Me.chkFederal.Checked = True
            Me.chkSefaz.Checked = True
            Me.txtProduto.Text = "<SEM>"
            Me.CkSemImpostos.Checked = False
        End If

        If Me.optImpostos.Checked Then

            ' Reached only with optImpostos checked; the two shortcut blocks above always tick
            ' both tax boxes, so this message appears only for a plain tax selection.
            If Not Me.chkFederal.Checked And Not Me.chkSefaz.Checked And Not Me.CkSincPlanilha.Checked Then
                MsgBox("Selecione Pelo Menos Uma opção de Impostos Para Ser Sincronizado", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If

            ' "<SEM>", case-insensitive, asks RetornaListaSemImpostos for the products lacking the
            ' chosen taxes. The returned text replaces the box content and is later passed to
            ' SincronizaImpostos3 as the product argument.
            If Me.txtProduto.Text.ToUpper().Trim() = "<SEM>" Then
                Produtos = New MideFen.Produtos(Me.MySettingsConnectionStringMYGASGER,
                Me.MySettingsConnectionStringCENTRALIZADOR,
                Me.MySettingsConnectionStringSPED)
                SQL = Produtos.RetornaListaSemImpostos(Me.chkFederal.Checked,
                Me.chkSefaz.Checked,
                Me.UF,
                Me.CkSincPlanilha.Checked)

                If SQL.Trim.Length = 0 Then
                    MsgBox("Nenhum Produto Encontrado Sem o Imposto Selecionado", MsgBoxStyle.Information, "MENSAGEM")
                    Exit Sub
                Else
                    Me.txtProduto.Text = SQL
                End If
            ElseIf Me.txtProduto.Text.Trim.Length > 0 Then
                ' Counts slashes with the 1-based Mid, hence the loop from 1 to Length. Exactly
                ' two slashes means the text is treated as a date rather than a product entry; any
                ' other count leaves the text untouched.
                Dim NumBarras As Integer = 0
                For i As Integer = 1 To Me.txtProduto.Text.Length
                    If Mid(Me.txtProduto.Text, i, 1) = "/" Then NumBarras = NumBarras + 1
                Next i

                If NumBarras = 2 Then
                    If Not IsDate(Me.txtProduto.Text) Then
                        MsgBox("Possivel Data Informada Não é Valida.", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Sub
                    End If

                    ' The date is normalized to yyyy/MM/dd and passed to SincronizaImpostos3
                    ' separately. The box is cleared below, so the sync then receives an empty
                    ' product text.
                    DataImpostoProduto = Format(CDate(Me.txtProduto.Text), "yyyy/MM/dd")

                    ' Both sides are fixed-width yyyyMMdd digit strings, so plain string
                    ' comparison orders them the same as the dates and rejects only days after
                    ' today.
                    If Format(CDate(DataImpostoProduto), "yyyyMMdd") > Format(Now, "yyyyMMdd") Then
                        MsgBox("Data Deve Ser Menor ou Igual ao Dia de Hoje.", MsgBoxStyle.Information, "MENSAGEM")
                        Exit Sub
                    Else
                        Me.txtProduto.Text = ""
                    End If
                End If
            End If

            ' When TSPED is "S", the user must confirm the import queue is stopped; No is the
            ' default button and cancels the run.
            If Me.TSPED = "S" Then
                MsgBox("ATENÇÂO:" & vbCrLf & vbCrLf &
                       "Ao Sincronizar Impostos tenha certeza de que a Fila do Robo de Importação esteja Parada!",
                       MsgBoxStyle.Information, "MENSAGEM")

                If MsgBox("Voce Confima que a Fila do Robo de Importação Esta Parada?",
                          MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

        End If

        If Me.optProduto.Checked Then
            ' Only when the sync group is visible and enabled: after the refresh, a disabled
            ' btnAtivar blocks the product sync.
            If Me.grpTORROREXSpedSinc.Visible And Me.grpTORROREXSpedSinc.Enabled Then
                Call btnRefresh_Click(sender, e)
                If Not Me.btnAtivar.Enabled Then
                    MsgBox("ATENÇÃO: " & vbCrLf & vbCrLf &
                           "Para Garantir que sua Sincronização Não Seja Perdida com informação Anterior Já em Mãos do Robo em Andamento, interrompa o Robo para a Sincronização Manual.",
                           MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
            End If
            ' This advisory shows for every product sync and does not stop it.
            MsgBox("ATENÇÃO: " & vbCrLf & vbCrLf &
                   "Se seu objetivo é sincronizar também Impostos Federal/Sefaz, faça primeiro a Sincronização de Impostos e em Seguida a Sincronização de Produtos.",
                   MsgBoxStyle.Exclamation, "MENSAGEM")
        End If

        If MsgBox("Executar a Sincronização Selecionada?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.Yes Then

            ' DoEvents lets the wait cursor paint before the long synchronous work starts on the
            ' UI thread.
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Stays False unless a branch runs and reports success, which gives the interrupted
            ' message.
            Dim goOK As Boolean = False

            ' Branches are checked in this fixed order and only the first checked option runs. The
            ' two tax checkboxes reach the optImpostos branch because they forced that option on.
            If Me.optParticipantes.Checked Then
                goOK = SincronizaBasesRelacionadas(Me.optParticipantes, Me.NomeDatabaseSPED)
            ElseIf Me.optGeneroItens.Checked Then
                goOK = SincronizaBasesRelacionadas(Me.optGeneroItens, Me.NomeDatabaseSPED)
            ElseIf Me.optNCM.Checked Then
                goOK = SincronizaBasesRelacionadas(Me.optNCM, Me.NomeDatabaseSPED)
            ElseIf Me.optCFOP.Checked Then
                goOK = SincronizaBasesRelacionadas(Me.optCFOP, Me.NomeDatabaseSPED)
            ElseIf Me.optProdutoEmitente.Checked Then
                goOK = SincronizaBasesRelacionadas(Me.optProdutoEmitente, Me.NomeDatabaseSPED)
            ElseIf Me.optProduto.Checked Then
                goOK = SincronizaBasesRelacionadas(Me.optProduto, Me.NomeDatabaseSPED)
            ElseIf Me.optObservacoes.Checked Then
                goOK = SincronizaBasesRelacionadas(Me.optObservacoes, Me.NomeDatabaseSPED)

            ElseIf Me.optImpostos.Checked Then
                Produtos = New MideFen.Produtos(Me.MySettingsConnectionStringMYGASGER,
                                                         Me.MySettingsConnectionStringCENTRALIZADOR,
                                                         Me.MySettingsConnectionStringSPED)
                ' The False argument and lblStatus are passed as is; the date argument is empty
                ' unless a valid past-or-today date was typed.
                goOK = Produtos.SincronizaImpostos3(Me.chkFederal.Checked,
                                           Me.chkSefaz.Checked,
                                           Me.MySettingsUsuarioLogin,
                                           False,
                                           DataImpostoProduto,
                                           Me.txtProduto.Text,
                                           Me.lblStatus)

            ElseIf Me.optRegrasDePara.Checked Then
                goOK = SincronizaBasesRelacionadas(Me.optRegrasDePara, Me.NomeDatabaseSPED)

            ElseIf Me.optPlanoContasReferencial.Checked Then
                goOK = SincronizaBasesRelacionadas(Me.optPlanoContasReferencial, Me.NomeDatabaseSPED)

            ElseIf Me.optFLV.Checked Then
                ProdFLV = New MideFen.Produtos(Me.MySettingsConnectionStringMYGASGER,
                                                                  Me.MySettingsConnectionStringCENTRALIZADOR,
                                                                  Me.MySettingsConnectionStringSPED)
                ' The FLV include gets the progress controls, the inbox, the centralizer id and
                ' the delete checkbox state directly from the form.
                goOK = ProdFLV.IncluirFLVITWorks(Me.IndAtiv,
                                                 Me.PRD, Me.TSPED,
                                                 Me.NomeDatabaseSPED,
                                                 Me.lblStatus,
                                                 Me.ProgressBar,
                                                 Me.lblProgressBar,
                                                 Me.CaixaEntrada,
                                                 Me.MySettingsIDCentralizador,
                                                 Me.MySettingsUsuarioLogin, Me.chkFLVDel.Checked)

            ElseIf Me.optFeriados.Checked Then
                goOK = SincronizaBasesRelacionadas(Me.optFeriados, Me.NomeDatabaseSPED)

            End If

            ' The status label and cursor are restored whatever the outcome, before the result
            ' message.
            lblStatus.Text = "Status:"
            Me.Cursor = Cursors.Default
            Application.DoEvents()

            If Not goOK Then
                MsgBox("Processamento Interrompido!", MsgBoxStyle.Information, "MENSAGEM")
            Else
                MsgBox("Processo Concluído Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Finds the column whose name matches Campo without regard to case and turns that row's
    ''' trimmed value into SQL literal text. DateTime values become yyyy/MM/dd HH:mm:ss passed
    ''' through Funcoes.aspas, or NULL when empty. String values go through Funcoes.aspas, and any
    ''' other type through Funcoes.SQLDecimal. If no column matches, the result is an empty string.
    ''' </summary>
    Private Function MyQuotes(ByVal Campo As String, ByRef colunas As System.Data.DataColumnCollection, ByRef registro As System.Data.DataRow) As String
        MyQuotes = ""
        Dim Retorno As String = ""
        For Campos As Integer = 0 To colunas.Count - 1
            If colunas(Campos).ToString.ToUpper = Campo.ToUpper Then
                Retorno = registro(Campos).ToString.Trim
                If colunas(Campos).DataType.Name = "DateTime" Then
                    If Retorno.Length > 0 Then
                        Retorno = Funcoes.aspas(Format(CDate(Retorno), "yyyy/MM/dd HH:mm:ss"))
                    Else
                        Retorno = "NULL"
                    End If
                ElseIf colunas(Campos).DataType.Name = "String" Then
                    Retorno = Funcoes.aspas(Retorno)
                Else
                    Retorno = Funcoes.SQLDecimal(Retorno)
                End If
                ' Only the first column with a matching name is used.
                Exit For
            End If
        Next
        MyQuotes = Retorno
    End Function

    ''' <summary>
    ''' Adds extra column text only when the target table is Produtos, compared without regard to
    ''' case; other tables leave both strings unchanged.
    ''' </summary>
    Private Sub InsereColunasEspecificas(ByVal TabelaDestino As String,
                                         ByVal Operacao As String,
                                         ByRef registro As System.Data.DataRow,
                                         ByRef SQLInsert As String,
                                         ByRef SQLValues As String)
        'Para Coluna Especificas
        If TabelaDestino.ToUpper = "Produtos".ToUpper Then
            ' For insert, the column name and the value built from the row's Produto column are
            ' appended to the two separate lists. Each starts with a comma, so both strings must
            ' already hold earlier items.
            If Operacao = "I" Then
                SQLInsert = SQLInsert + ",ProdutoReferencialSPED"
                SQLValues = SQLValues + "," & Funcoes.aspas(registro("Produto").ToString.Trim)
            ElseIf Operacao = "U" Then
                SQLValues = SQLValues + "," & "ProdutoReferencialSPED = " & Funcoes.aspas(registro("Produto").ToString.Trim)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fires on every state change of the six listed options, including when one becomes unchecked,
    ''' so a single switch between two of them runs this twice.
    ''' </summary>
    Private Sub optOpcoesPublicas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optGeneroItens.CheckedChanged, _
                                                                                                                     optNCM.CheckedChanged, _
                                                                                                                     optCFOP.CheckedChanged, _
                                                                                                                     optProdutoEmitente.CheckedChanged, _
                                                                                                                     optImpostos.CheckedChanged, _
                                                                                                                     optProduto.CheckedChanged

        ' The tax checkboxes and product box are always cleared, and are enabled only while
        ' optImpostos is checked.
        Me.chkFederal.Checked = False
        Me.chkSefaz.Checked = False

        Me.chkFederal.Enabled = Me.optImpostos.Checked
        Me.chkSefaz.Enabled = Me.optImpostos.Checked

        Me.txtProduto.Enabled = Me.optImpostos.Checked
        Me.txtProduto.Text = ""

        ' The warning appears only for the run where optImpostos is the checked one. This includes
        ' when btnExecutar_Click checks it through the tax shortcut boxes.
        If Me.optImpostos.Checked Then
            MsgBox("ATENÇÃO! " & "Produtos sem o Código Referencial de Impostos do SPED (validado) no Cadastro, NÃO RECEBERÃO SINCRONIZAÇÃO e ALTERAÇÃO AUTOMÁTICA de nossa Matriz de Impostos." & vbCrLf & vbCrLf &
                   "A manutenção dos mesmos deverá ser feito diretamente nesta Base de Dados do SPED através das Funções de Exportação/Importação!", MsgBoxStyle.Exclamation, "MENSAGEM")
        End If

    End Sub

#End Region

End Class

' Handlers for a note-list form's toolbar: XML export of the grid rows to a chosen folder,
' one-shot search filters, and an FCI-absence report. The filter handlers share four form-level
' fields (FiltroRazaoSocial, NumeroEspecifico, ChaveEspecifica, ProdutoEfetivado) that
' btnRefresh_Click reads. Each handler clears all four, sets one from user input, calls
' btnRefresh_Click and then clears it again, so each filter lasts for a single reload. The report
' handler queries the database directly, copies the rows into a typed report table and shows it in
' a modal viewer.
Imports MideFen

Partial Public Class frmNF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for a folder and two options, shows them for confirmation, then hands the grid rows to
    ''' ArquivoNFE for writing. Cancelling the folder dialog or answering No jumps to FimGeracao
    ''' without exporting.
    ''' </summary>
    Private Sub btnExportarXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportarXML.Click

        Dim PastaXML As String = ""
        Dim dlgPastaXML As New FolderBrowserDialog
        dlgPastaXML.Description = "Diretorio Para Salvar os XMLs a Serem Gravados"
        If dlgPastaXML.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The chosen folder is passed on with a trailing backslash. A cancelled dialog leaves
            ' the path empty, which the next check rejects.
            PastaXML = dlgPastaXML.SelectedPath & "\"
        Else
            PastaXML = ""
        End If
        If PastaXML.Trim.Length = 0 Then
            MsgBox("Nenhuma Pasta/Diretório Selecionado para Gerar os XMLs!", MsgBoxStyle.Information, "MENSAGEM")
            GoTo FimGeracao
        End If

        Dim bExcluirArquivos As Boolean = False
        ' The default button is No, so pressing Enter keeps files already in the folder.
        If MsgBox("Deseja excluir arquivos anteriormente criados na pasta selecionada ?",
                  vbQuestion Or vbYesNo Or vbDefaultButton2, "INFORMAÇÃO DA GERAÇÃO") = MsgBoxResult.Yes Then bExcluirArquivos = True

        Dim bGerarArquivoComNomeSimplificado As Boolean = False
        Dim mensagem As String = "Deseja Criar Cada Arquivo XML com Nome Simplificado?"
        If MsgBox(mensagem,
                  vbQuestion Or vbYesNo Or vbDefaultButton2, "INFORMAÇÃO DA GERAÇÃO") = MsgBoxResult.Yes Then bGerarArquivoComNomeSimplificado = True

        Dim StatusNFE As String = ""
        If Mid(cmbStatus.Text, 1, 1) = "W" Then
            StatusNFE = "W"
        ElseIf Mid(cmbStatus.Text, 1, 1) = "4" Then
            StatusNFE = "4"
        ElseIf Mid(cmbStatus.Text, 1, 1) = "7" Then
            StatusNFE = "7"
        ElseIf Mid(cmbStatus.Text, 1, 1) = "E" Then
            StatusNFE = "E"
        End If

        Dim Existiram As Boolean = False
        Dim msg, msgConfirm As String
        msgConfirm = "Parametros:" & vbNewLine
        msgConfirm = msgConfirm & "  - Pasta onde será Gerado os XMLs: " & PastaXML.Trim & vbNewLine
        msgConfirm = msgConfirm & "  - Excluir arquivos anteriores: " & IIf(bExcluirArquivos = True, "SIM", "NÃO") & vbNewLine
        msgConfirm = msgConfirm & "  - Nome Simplificado para os XMLs: " & IIf(bGerarArquivoComNomeSimplificado = True, "SIM", "NÃO") & vbNewLine

        msgConfirm = msgConfirm & vbNewLine & "Confirma a Geração dos XMLs dos Registros Selecionados?"

        ' Summarises the folder and both Yes/No answers so the user sees all choices before
        ' anything is written.
        If MsgBox(msgConfirm,
                  vbQuestion Or vbYesNo, "INFORMAÇÃO DA GERAÇÃO") = MsgBoxResult.No Then GoTo FimGeracao

        Me.Cursor = Cursors.WaitCursor
        Try
            Dim objArquivoNFE As New ArquivoNFE
            ' Passes the whole grid, this form's Identificacao and the three chosen options; the
            ' choice of rows is left to ArquivoNFE.
            objArquivoNFE.NF_MontaArquivoXMLOriginal(Me.DataGridView1, Me.Identificacao, PastaXML, bExcluirArquivos, bGerarArquivoComNomeSimplificado)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            ' Exit Sub inside Catch still runs Finally, so the wait cursor is restored on failure
            ' too.
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
        End Try
' Jump target for the paths that stop before any export starts.
FimGeracao:
    End Sub

    ''' <summary>
    ''' Clears all four filter fields first, so no earlier filter is still set when the list
    ''' reloads; the key is cleared after its one reload, so later refreshes list the period again.
    ''' </summary>
    Private Sub btnChaveAcesso_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChaveAcesso.Click

        FiltroRazaoSocial = ""
        NumeroEspecifico = ""
        ChaveEspecifica = ""
        ProdutoEfetivado = ""

        ChaveEspecifica = InputBox("Entre Com a Chave de Acesso da NFE para Pesquisar:", "Filtrar Chave de Acesso NFE")
        ' A blank or whitespace-only entry, or Cancel (empty string), stops here before any
        ' reload.
        If ChaveEspecifica.Trim = "" Then
            ChaveEspecifica = ""
            MsgBox("Chave Inválida Ou Não Informada", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        btnRefresh_Click(sender, e)

        ChaveEspecifica = ""

        ' Reached after the filter is cleared; an empty grid means the key matched nothing in the
        ' current date range and movement type.
        If DataGridView1.Rows.Count = 0 Then
            ' Resetting the cursor, repainting and pumping messages lets the form redraw its empty
            ' grid before the modal box blocks it.
            Me.Cursor = Cursors.Default
            Me.Refresh()
            Application.DoEvents()
            MsgBox("Não Há Registros para o Número Informado Nesta Faixa de Data e Tipo de Movimento Específicados !", MsgBoxStyle.Exclamation, "MENSAGEM")
        Else
        End If
    End Sub

    ''' <summary>
    ''' Same one-shot pattern as the access-key search, but filtered by product code or barcode held
    ''' in ProdutoEfetivado.
    ''' </summary>
    Private Sub btnProdEfetivado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProdEfetivado.Click

        FiltroRazaoSocial = ""
        NumeroEspecifico = ""
        ChaveEspecifica = ""
        ProdutoEfetivado = ""

        ProdutoEfetivado = InputBox("Entrar com o Cod. do Produto ou EAN para Pesquisar", "Filtrar Produto Efetivado ou EAN NFE")
        ' Only an exactly empty string, which includes Cancel, is rejected; the input is not
        ' trimmed before the test.
        If ProdutoEfetivado.ToString = "" Then
            ProdutoEfetivado = ""
            MsgBox("Código Inválido Ou Não Informado", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        btnRefresh_Click(sender, e)

        ' Cleared right after the single reload so later refreshes list the whole period again.
        ProdutoEfetivado = ""

        If DataGridView1.Rows.Count = 0 Then
            Me.Cursor = Cursors.Default
            Me.Refresh()
            Application.DoEvents()
            MsgBox("Não Há Registros para o Código Informado Nesta Faixa de Data e Tipo de Movimento Específicados !", MsgBoxStyle.Exclamation, "MENSAGEM")
        Else
        End If
    End Sub

    ''' <summary>
    ''' As btnChaveAcesso: one refresh filtered by the note number (NumeroEspecifico) or by the
    ''' company name (FiltroRazaoSocial), which btnRefresh_Click reads; the filter is then cleared.
    ''' </summary>
    Private Sub btnNumero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNumero.Click, btnFiltroRazao.Click
        FiltroRazaoSocial = ""
        NumeroEspecifico = ""
        ChaveEspecifica = ""
        ProdutoEfetivado = ""
        ' One handler serves both buttons; the sender decides which filter field is filled.
        If sender Is btnNumero Then
            NumeroEspecifico = InputBox("Entre Com o Número da Nota para Pesquisar:", "Filtrar Número da Nota", "")
            ' Val reads leading digits, so "123abc" gives 123 and is accepted, while "abc", "0" or
            ' an empty entry give 0 and are rejected.
            If Val(NumeroEspecifico) = 0 Then
                NumeroEspecifico = ""
                MsgBox("Número Inválido Ou Não Informado", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If
        Else
            FiltroRazaoSocial = InputBox("Entre Com a Razão Social para Pesquisar:", "Filtrar Razão Social")
            If FiltroRazaoSocial.Trim = "" Then
                MsgBox("Razão Social Não Informada", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If
        End If
        btnRefresh_Click(sender, e)
        NumeroEspecifico = ""
        FiltroRazaoSocial = ""
    End Sub

    ''' <summary>
    ''' Builds a report of note items whose FCI field is empty, for the Identificacao inbox and the
    ''' chosen date range.
    ''' </summary>
    Private Sub mnuAusenciaFCI_Click(sender As Object, e As EventArgs) Handles mnuAusenciaFCI.Click

        ' With And, both dates are parsed, and the report is refused only when both From and To
        ' fall before the fixed cutoff; a range that ends on or after it is allowed.
        If Convert.ToDateTime(txtDe.Text) < Convert.ToDateTime("01/12/2017") And Convert.ToDateTime(txtAte.Text) < Convert.ToDateTime("01/12/2017") Then
            MsgBox("Relatório só pode ser gerado com competência a partir de 01/12/2017!")
            Exit Sub
        End If

        If MsgBox("Deseja Gerar o Relatório de Ausências de FCI?", vbYesNo + vbQuestion, "MENSAGEM") = vbNo Then Exit Sub

        Dim conexao As New System.Data.OleDb.OleDbConnection
        Dim command As New System.Data.OleDb.OleDbCommand

        Dim sql As String = ""

        Try
            conexao.ConnectionString = My.Settings.ConnectionStringDB
            command.Connection = conexao
            If conexao.State = ConnectionState.Closed Then conexao.Open()

            Dim DataDe, DataAte As String
            ' The picker values are formatted year-first before Funcoes.SQLDate builds the BETWEEN
            ' bounds from them.
            DataDe = Format(txtDe.Value, "yyyy/MM/dd")
            DataAte = Format(txtAte.Value, "yyyy/MM/dd")

            sql = "SELECT"
            sql &= " n.CaixaEntrada,"
            sql &= " n.CNPJCPFEmitente,"
            sql &= " RazaoSocial = a.RazaoSocial,"
            sql &= " Atividade = case	a.Ativ39ICMS"
            sql &= " 					when 'A' then 'Atacado'"
            sql &= " 					when 'V' then 'Varejo'"
            sql &= " 					when 'I' then 'Indústria' end,"
            sql &= " MAX(n.DataEmissao) as DataEmissao,"
            sql &= " MAX(n.Numero) as Numero,"
            sql &= " MAX(n.Serie) as Serie,"
            sql &= " p.Produto,"
            sql &= " p.Descricao,"
            sql &= " i.OrigemMercadoria,"
            sql &= " i.FCI"
            sql &= " FROM	Produtos p WITH (NOLOCK), RFDNota1 n WITH (NOLOCK)"
            sql &= " LEFT JOIN Participante a ON (a.CnpjCpf = n.CNPJCPFEmitente),"
            sql &= " RFDNota1Item i WITH (NOLOCK) "
            sql &= " WHERE n.CaixaEntrada      = ?"
            ' OLE DB binds "?" markers by position, not by name, so this parameter must be added
            ' in the same order as its marker. If Identificacao is Nothing, an empty string is
            ' bound.
            command.Parameters.AddWithValue("@CaixaEntrada", If(Identificacao, ""))
            sql &= " AND	n.CaixaEntrada		= i.CaixaEntrada"
            sql &= " AND	n.CNPJCPFEmitente	= i.CNPJCPFEmitente"
            sql &= " AND	n.Serie				= i.Serie"
            sql &= " AND	n.Numero			= i.Numero"
            sql &= " AND	p.CnpjCpfMandatorio	= '99999999999999'"
            sql &= " AND	p.Produto			= i.CodigoProdutoEfetivado"
            sql &= " and i.OrigemMercadoria in ('3', '5', '8')"
            ' Keeps only items whose FCI has zero length, restricted to the origin codes listed
            ' just above.
            sql &= " and LEN(i.FCI) = 0 "
            sql &= " AND	n.DataEmissao BETWEEN " & Funcoes.SQLDate(DataDe, "S", "smalldatetime") & " AND " & Funcoes.SQLDate(DataAte, "S", "smalldatetime")
            ' Grouping includes Numero but not Serie or DataEmissao, so notes sharing a number and
            ' product merge. For example, note 100 series 1 and note 100 series 2 become one row
            ' showing series 2 and the later emission date.
            sql &= " GROUP BY n.Numero, p.Descricao, p.Produto, p.CB, n.CaixaEntrada, n.CNPJCPFEmitente, a.RazaoSocial, a.Ativ39ICMS,i.OrigemMercadoria,i.FCI"
            sql &= " ORDER BY n.Numero"

            command.CommandText = sql

            Dim Ds As New DataSet
            Dim da As New System.Data.OleDb.OleDbDataAdapter
            da.SelectCommand = command
            ' The single result set lands in "Tabela", which is Tables(0) in the loop below.
            da.Fill(Ds, "Tabela")

            Dim dt As New MideFen.Relatorio.Ausencias_FCIDataTable
            With dt
                .Namespace = "AusenciasFCI"
            End With

            Dim linha As MideFen.Relatorio.Ausencias_FCIRow
            For i As Integer = 0 To Ds.Tables(0).Rows.Count - 1
                linha = dt.NewRow
                linha.CaixaEntrada = Ds.Tables(0).Rows(i).Item("CaixaEntrada").ToString.Trim
                linha.CNPJCPFEmitente = Ds.Tables(0).Rows(i).Item("CNPJCPFEmitente").ToString.Trim
                linha.RazaoSocial = Ds.Tables(0).Rows(i).Item("RazaoSocial").ToString.Trim
                linha.Atividade = Ds.Tables(0).Rows(i).Item("Atividade").ToString.Trim
                ' The emission date is parsed from its text form and stored as a dd/MM/yyyy string
                ' in the typed row.
                linha.DataEmissao = Format(CDate(Ds.Tables(0).Rows(i).Item("DataEmissao").ToString.Trim), "dd/MM/yyyy")
                linha.Numero = Ds.Tables(0).Rows(i).Item("Numero").ToString.Trim
                linha.Serie = Ds.Tables(0).Rows(i).Item("Serie").ToString.Trim
                linha.Produto = Ds.Tables(0).Rows(i).Item("Produto").ToString.Trim
                linha.Descricao = Ds.Tables(0).Rows(i).Item("Descricao").ToString.Trim
                linha.OrigemMercadoria = Ds.Tables(0).Rows(i).Item("OrigemMercadoria").ToString.Trim
                linha.FCI = Ds.Tables(0).Rows(i).Item("FCI").ToString.Trim
                dt.Rows.Add(linha)
            Next
            Dim dst As New DataSet
            dst.Tables.Add(dt)
            Dim rpt As New rpt_Ausencia_FCI
            ' Report formula text must be a quoted literal, so the value is wrapped in single
            ' quotes and apostrophes are removed from the name so they cannot end the literal
            ' early.
            rpt.DataDefinition.FormulaFields("CaixaEntrada").Text = "'" & Identificacao & " - " & NomeIdentificacao.Replace("'", "").Trim & "'"
            rpt.DataDefinition.FormulaFields("Periodo").Text = "'" & txtDe.Value & " a " & txtAte.Value & "'"
            rpt.SetDataSource(dst)
            Dim vwr = New rptViewer()
            vwr.rptDocument = rpt
            ' Modal, so the connection stays open until the viewer is closed.
            vwr.ShowDialog()
        Catch exOle As System.Data.OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & exOle.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub

        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            ' Runs on every exit path, including the Exit Sub in both Catch blocks, and closes the
            ' connection only if it was opened.
            If conexao.State = ConnectionState.Open Then conexao.Close()
        End Try
    End Sub
End Class

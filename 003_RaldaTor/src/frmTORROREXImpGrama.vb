' Runs a date-ranged tax audit for the CaixaEntrada value against a database and shows its totals
' and detail rows. Refresh checks the range, clears the screen, then runs the grouping, auditing
' and report stored procedures in a fixed order over one shared connection and command, fills the
' total boxes from the report's first row, and ends with a further report call. Clicking one of
' the three coloured pictures loads that colour's detail rows into the grid. The grid then gets
' three image columns, headings, and cell colours marking where the document's tax values differ
' from the reference ones. The connection is opened at the start of each action and closed in its
' Finally block, and CaixaEntrada goes with every call, so the caller sets it before the form is
' used.
Imports System.Data.OleDb

Public Class frmTORROREXImpGrama
    ''' <summary>
    ''' Supplies aspas, applied to every stored-procedure argument, MyVal, used wherever texts are
    ''' summed, divided or compared as numbers, and ExportToExcel.
    ''' </summary>
    Dim Funcoes As New MideFen.TORROREXMonitorFuncoes
    ''' <summary>
    ''' One connection for the whole form; its connection string is set on Load, and each action
    ''' opens it if closed and closes it in Finally.
    ''' </summary>
    Dim DB As New OleDbConnection
    ''' <summary>
    ''' Shared by every call, so CommandText and CommandTimeout carry over from one call to the
    ''' next, and each step sets what it needs before running.
    ''' </summary>
    Dim cmd As New OleDbCommand
    ''' <summary>
    ''' Holds the totals row; it is closed before the shared command runs again on the same
    ''' connection.
    ''' </summary>
    Dim RS As OleDbDataReader
    Dim SQL As String = ""
    Public CaixaEntrada As String = ""

    ''' <summary>
    ''' Points the shared command at the connection; the connection itself is only opened later, per
    ''' action.
    ''' </summary>
    Private Sub RaldaTorArq_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DB.ConnectionString = My.Settings.ConnectionStringDB
        cmd.Connection = DB
        ' Setting txtDe raises its ValueChanged, which copies it into txtAte, so txtAte must be
        ' set after it; e.g. on the 15th the range becomes the 1st to the 14th.
        txtDe.Value = CDate("01/" + Format(Now, "MM/yyyy"))
        txtAte.Value = Now.AddDays(-1)
        LimpaTela()
    End Sub

    ''' <summary>
    ''' The calls run in a fixed order: group, audit, totals ('C'), then the 'D' report. An
    ''' exception at any step skips the remaining ones, while the earlier ones have already run.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Compares the parsed texts of the two pickers; an equal start and end is accepted, so a
        ' single day is a valid range.
        If CDate(txtAte.Text) < CDate(txtDe.Text) Then
            MsgBox("Data Final Deve Ser Maior ou Igual a Data Final!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        ' Empties the totals and grid so values from an earlier run are not shown beside a failed
        ' or partial one.
        LimpaTela()

        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor appear before the blocking database work starts.
        System.Windows.Forms.Application.DoEvents()
        Try
            ' Opened only if closed, since the Finally below closes it after every run.
            If DB.State = ConnectionState.Closed Then DB.Open()

            lblMensagem.Text = "Selecionando Itens e Agrupando Impostos..."
            ' Repaints the progress label before the synchronous call blocks the UI thread.
            System.Windows.Forms.Application.DoEvents()

            ' Dates are sent as yyyy/MM/dd text, whatever the pickers display; every step gets the
            ' same range and CaixaEntrada.
            SQL = "Exec PrIMPGRAMAAgrupaItem "
            SQL += "@CaixaEntrada = " & Funcoes.aspas(CaixaEntrada) & ","
            SQL += "@DataInicio = " & Funcoes.aspas(Format(txtDe.Value, "yyyy/MM/dd")) & ","
            SQL += "@DataFinal = " & Funcoes.aspas(Format(txtAte.Value, "yyyy/MM/dd"))

            ' Sixty-second limit per call; the totals call below has no timeout of its own and
            ' runs with the value left by the audit step.
            cmd.CommandTimeout = 60
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            lblMensagem.Text = "Auditando os Impostos dos Itens Selecionados ..."
            System.Windows.Forms.Application.DoEvents()

            ' Same range as the grouping step, plus the logged-in user from settings.
            SQL = "Exec PrIMPGRAMAAuditaItem "
            SQL += "@CaixaEntrada = " & Funcoes.aspas(CaixaEntrada) & ","
            SQL += "@Usuario = " & Funcoes.aspas(My.Settings.UsuarioLogin) & ","
            SQL += "@DataInicio = " & Funcoes.aspas(Format(txtDe.Value, "yyyy/MM/dd")) & ","
            SQL += "@DataFinal = " & Funcoes.aspas(Format(txtAte.Value, "yyyy/MM/dd"))

            cmd.CommandTimeout = 60
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            lblMensagem.Text = "Calculando Valores Totais ..."
            System.Windows.Forms.Application.DoEvents()

            ' Function 'C' returns the totals as a row; only the first row is read.
            SQL = "Exec PrIMPGRAMARelatorio "
            SQL += "@Funcao = " & Funcoes.aspas("C") & ","
            SQL += "@CaixaEntrada = " & Funcoes.aspas(CaixaEntrada) & ","
            SQL += "@DataInicio = " & Funcoes.aspas(Format(txtDe.Value, "yyyy/MM/dd")) & ","
            SQL += "@DataFinal = " & Funcoes.aspas(Format(txtAte.Value, "yyyy/MM/dd"))

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' With no row, the boxes keep the empty values LimpaTela gave them and no average
            ' ticket is computed.
            If RS.Read = True Then
                txtQtdeTotalXMLEmitidosSAT.Text = RS("QtdeTotalXMLEmitidosSAT")
                txtQtdeTotalXMLEmitidosNFC.Text = RS("QtdeTotalXMLEmitidosNFC")
                txtQtdeTotalXMLEmitidosNFE.Text = RS("QtdeTotalXMLEmitidosNFE")

                txtQtdeProdutosVermelho.Text = RS("QtdeProdutosVermelho")
                txtQtdeProdutosAmarelo.Text = RS("QtdeProdutosAmarelo")
                txtQtdeProdutosVerde.Text = RS("QtdeProdutosVerde")
                ' The total is built from the three colour fields of the same row rather than
                ' taken from a separate column.
                txtQtdeProdutos.Text = RS("QtdeProdutosVermelho") + RS("QtdeProdutosAmarelo") + RS("QtdeProdutosVerde")

                txtQtdeNCMVermelho.Text = RS("QtdeNCMVermelho")
                txtQtdeNCMAmarelo.Text = RS("QtdeNCMAmarelo")
                txtQtdeNCMVerde.Text = RS("QtdeNCMVerde")
                txtQtdeNCM.Text = RS("QtdeNCMVermelho") + RS("QtdeNCMAmarelo") + RS("QtdeNCMVerde")

                txtValTotLiqVermelho.Text = RS("ValTotLiqVermelho")
                txtValTotLiqAmarelo.Text = RS("ValTotLiqAmarelo")
                txtValTotLiqVerde.Text = RS("ValTotLiqVerde")
                txtValTotLiq.Text = RS("ValTotLiqVermelho") + RS("ValTotLiqAmarelo") + RS("ValTotLiqVerde")

                ' Net revenue repeats the net total; it is the numerator of the average ticket
                ' below.
                txtValTotRecLiq.Text = txtValTotLiq.Text

                ' Average ticket is net revenue divided by the document count of all three kinds;
                ' e.g. 1500.00 over 10 + 5 + 15 = 30 documents gives 50.00. With no documents the
                ' division is skipped and 0.00 is shown.
                If Funcoes.MyVal(txtQtdeTotalXMLEmitidosSAT.Text) + Funcoes.MyVal(txtQtdeTotalXMLEmitidosNFC.Text) + Funcoes.MyVal(txtQtdeTotalXMLEmitidosNFE.Text) <> 0 Then
                    txtValorMedioTicket.Text = Format(Funcoes.MyVal(txtValTotRecLiq.Text) / (Funcoes.MyVal(txtQtdeTotalXMLEmitidosSAT.Text) + Funcoes.MyVal(txtQtdeTotalXMLEmitidosNFC.Text) + Funcoes.MyVal(txtQtdeTotalXMLEmitidosNFE.Text)), "#0.00")
                Else
                    txtValorMedioTicket.Text = Format(0, "#0.00")
                End If
            End If
            ' The reader must be closed before the shared command runs again, because the command
            ' cannot execute while a reader opened on it is still open.
            RS.Close()

            ' Function 'D' is run for its effect only; nothing it returns is read.
            SQL = "Exec PrIMPGRAMARelatorio "
            SQL += "@Funcao = " & Funcoes.aspas("D") & ","
            SQL += "@CaixaEntrada = " & Funcoes.aspas(CaixaEntrada) & ","
            SQL += "@DataInicio = " & Funcoes.aspas(Format(txtDe.Value, "yyyy/MM/dd")) & ","
            SQL += "@DataFinal = " & Funcoes.aspas(Format(txtAte.Value, "yyyy/MM/dd"))

            cmd.CommandTimeout = 60
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Any failure, database or other, is shown by its message; boxes filled before the
            ' failure keep their values.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "MENSAGEM")
        Finally
            ' Runs on success and on failure, closing the connection, restoring the cursor and
            ' clearing the progress text.
            If DB.State = ConnectionState.Open Then DB.Close()
            Me.Cursor = Cursors.Default
            lblMensagem.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' A new start date clears the results and moves the end date to it, which in turn raises
    ''' txtAte_ValueChanged; the user then moves the end date forward if needed.
    ''' </summary>
    Private Sub txtDe_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDe.ValueChanged
        LimpaTela()
        txtAte.Value = txtDe.Value
    End Sub

    Private Sub txtAte_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAte.ValueChanged
        ' Clears results so the totals on screen belong to the range currently in the pickers.
        LimpaTela()
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        ' Releases the form and its controls right after closing.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Resets every results field and removes all grid columns, including the three image columns
    ''' FormataGridNFE adds.
    ''' </summary>
    Private Sub LimpaTela()
        lblMensagem.Text = ""

        DataGridView1.Columns.Clear()

        ' Columns are cleared before the boxes are checked, so the CheckedChanged handler finds no
        ' columns and returns early instead of looking them up by name.
        chkSefaz.Checked = True
        chkFederal.Checked = True

        txtQtdeTotalXMLEmitidosSAT.Text = ""
        txtQtdeTotalXMLEmitidosNFC.Text = ""
        txtQtdeTotalXMLEmitidosNFE.Text = ""

        txtQtdeProdutosVermelho.Text = ""
        txtQtdeProdutosAmarelo.Text = ""
        txtQtdeProdutosVerde.Text = ""
        txtQtdeProdutos.Text = ""

        txtQtdeNCMVermelho.Text = ""
        txtQtdeNCMAmarelo.Text = ""
        txtQtdeNCMVerde.Text = ""
        txtQtdeNCM.Text = ""

        txtValTotLiqVermelho.Text = ""
        txtValTotLiqAmarelo.Text = ""
        txtValTotLiqVerde.Text = ""
        txtValTotLiq.Text = ""

        txtValTotRecLiq.Text = ""
        txtValorMedioTicket.Text = ""
    End Sub

    Private Sub pbxVerde_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxVerde.Click, pbxVermelho.Click, pbxAmarelo.Click
        Dim Farol As String = ""
        Dim QtdeProdutos As Integer = 0

        If sender.name = "pbxVerde" Then
            Farol = "VERDE"
            QtdeProdutos = Val(txtQtdeProdutosVerde.Text)
        ElseIf sender.name = "pbxAmarelo" Then
            Farol = "AMARELO"
            QtdeProdutos = Val(txtQtdeProdutosAmarelo.Text)
        ElseIf sender.name = "pbxVermelho" Then
            Farol = "VERMELHO"
            QtdeProdutos = Val(txtQtdeProdutosVermelho.Text)
        End If

        ' Val of an empty box is 0, so a click before any refresh, or on a colour with no items,
        ' only shows the message.
        If QtdeProdutos = 0 Then
            MsgBox("Não Existem Itens Classificados Nesta Cor!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        Else
            Try
                ' Same order as LimpaTela: columns go first, so re-checking the boxes does not
                ' reach the column lookups.
                DataGridView1.Columns.Clear()
                chkSefaz.Checked = True
                chkFederal.Checked = True

                If DB.State = ConnectionState.Closed Then DB.Open()

                SQL = "Exec PrIMPGRAMARelatorio "
                SQL += "@Funcao = " & Funcoes.aspas("S") & ","
                SQL += "@CaixaEntrada = " & Funcoes.aspas(CaixaEntrada) & ","
                SQL += "@DataInicio = " & Funcoes.aspas(Format(txtDe.Value, "yyyy/MM/dd")) & ","
                SQL += "@DataFinal = " & Funcoes.aspas(Format(txtAte.Value, "yyyy/MM/dd")) & ","
                SQL += "@Farol = " & Funcoes.aspas(Farol)

                ' The detail query runs with no time limit (0); the shared command keeps this
                ' until Refresh sets 60 again.
                cmd.CommandTimeout = 0
                cmd.CommandText = SQL

                ' The adapter runs the shared command on the already-open connection; binding a
                ' DataView lets the grid generate one column per result field.
                Dim GridDataSet As New DataSet
                Dim DataAdapter1 As New OleDbDataAdapter
                DataAdapter1.SelectCommand = cmd
                DataAdapter1.Fill(GridDataSet, "Tabela")
                Dim CustomerDataView As New DataView(GridDataSet.Tables(0))

                DataGridView1.DataSource = CustomerDataView

                ' Formatting looks up the result columns by name, so it runs only when the query
                ' returned columns. A result lacking one of those names makes the lookup return
                ' Nothing and the property access throw, which the handlers below report.
                If DataGridView1.Columns.Count > 0 Then
                    FormataGridNFE()
                End If

            Catch ex As OleDbException
                MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Exclamation, "MENSAGEM")
                ' Exit Sub still runs Finally, so the connection is closed.
                Exit Sub
            Catch ex As Exception
                MsgBox("Mensagem do Processamento: " & ex.Message, MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            Finally
                If DB.State = ConnectionState.Open Then DB.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Adds three unbound image columns shown first, fills them and the mismatch colours, then sets
    ''' headings, alignment, sizing and the grid's read-only look. Farol, FarolSefaz and
    ''' FarolFederal are hidden but stay in the grid, because PopularImagensDataGridView reads them.
    ''' </summary>
    Private Sub FormataGridNFE()
        Dim oColumn As New DataGridViewImageColumn
        oColumn.Name = "Imagem"
        oColumn.HeaderText = ""
        DataGridView1.Columns.Add(oColumn)
        DataGridView1.Columns("Imagem").DisplayIndex = 0

        Dim oColumn1 As New DataGridViewImageColumn
        oColumn1.Name = "ImagemSefaz"
        oColumn1.HeaderText = ""
        DataGridView1.Columns.Add(oColumn1)
        DataGridView1.Columns("ImagemSefaz").DisplayIndex = 1

        Dim oColumn2 As New DataGridViewImageColumn
        oColumn2.Name = "ImagemFederal"
        oColumn2.HeaderText = ""
        DataGridView1.Columns.Add(oColumn2)
        DataGridView1.Columns("ImagemFederal").DisplayIndex = 2

        ' Images are filled as soon as the image columns exist, before the headings are set.
        PopularImagensDataGridView()

        DataGridView1.Columns("Imagem").HeaderText = "GERAL"
        DataGridView1.Columns("Imagem").Width = 50

        DataGridView1.Columns("ImagemSefaz").HeaderText = "SEFAZ"
        DataGridView1.Columns("ImagemSefaz").Width = 50

        DataGridView1.Columns("ImagemFederal").HeaderText = "FEDERAL"
        DataGridView1.Columns("ImagemFederal").Width = 60

        DataGridView1.Columns("Farol").HeaderText = "Cor"
        DataGridView1.Columns("Farol").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView1.Columns("DataEmissao").HeaderText = "Emissão"
        DataGridView1.Columns("DataEmissao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("DOC").HeaderText = "Documento"
        DataGridView1.Columns("DOC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("ChaveAcesso").HeaderText = "Chave DOC Exemplo"
        DataGridView1.Columns("ChaveAcesso").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("CodigoProduto").HeaderText = "Codigo do Produto"
        DataGridView1.Columns("CodigoProduto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView1.Columns("EAN").HeaderText = "EAN do Produto"
        DataGridView1.Columns("EAN").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView1.Columns("NCM").HeaderText = "NCM Nota"
        DataGridView1.Columns("NCM").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("NCMPrilaVo").HeaderText = "NCM PrilaVo"
        DataGridView1.Columns("NCMPrilaVo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("Descricao").HeaderText = "Descrição"
        DataGridView1.Columns("Descricao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView1.Columns("ProdutoReferencialSPED").HeaderText = "Referencial PrilaVo"
        DataGridView1.Columns("ProdutoReferencialSPED").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView1.Columns("flagNCMInexistente").HeaderText = "NCM Inexistente na TIPI"
        DataGridView1.Columns("flagNCMInexistente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("TributacaoICMS").HeaderText = "CST ICMS Nota"
        DataGridView1.Columns("TributacaoICMS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("ICMS").HeaderText = "% ICMS Nota"
        DataGridView1.Columns("ICMS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("ReducaoBaseICMS").HeaderText = "% Redução ICMS Nota"
        DataGridView1.Columns("ReducaoBaseICMS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("CEST").HeaderText = "CEST Nota"
        DataGridView1.Columns("CEST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("SaidaCST").HeaderText = "CST ICMS PrilaVo"
        DataGridView1.Columns("SaidaCST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("SaidaICMSAliq").HeaderText = "% ICMS PrilaVo"
        DataGridView1.Columns("SaidaICMSAliq").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("SaidaICMSAliqReducao").HeaderText = "% Redução ICMS PrilaVo"
        DataGridView1.Columns("SaidaICMSAliqReducao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("SaidaCSTECF").HeaderText = "CST ICMS Cons. Final PrilaVo"
        DataGridView1.Columns("SaidaCSTECF").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("SaidaICMSAliqECF").HeaderText = "% ICMS Cons. Final PrilaVo"
        DataGridView1.Columns("SaidaICMSAliqECF").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Chr(10) puts a line break in the heading text.
        DataGridView1.Columns("SaidaCEST").HeaderText = "CEST" & Chr(10) & "PrilaVo"
        DataGridView1.Columns("SaidaCEST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("TributacaoIPI").HeaderText = "CST IPI Nota"
        DataGridView1.Columns("TributacaoIPI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("IPI").HeaderText = "% IPI Nota"
        DataGridView1.Columns("IPI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("TributacaoPISCOFINS").HeaderText = "CST PIS/COFINS Nota"
        DataGridView1.Columns("TributacaoPISCOFINS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("PIS").HeaderText = "% PIS Nota"
        DataGridView1.Columns("PIS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("COFINS").HeaderText = "% COFINS Nota"
        DataGridView1.Columns("COFINS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("CSTIpi").HeaderText = "CST IPI PrilaVo"
        DataGridView1.Columns("CSTIpi").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("IPISaida").HeaderText = "% IPI" & Chr(10) & "PrilaVo"
        DataGridView1.Columns("IPISaida").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("CSTPisCofins").HeaderText = "CST PIS/COFINS PrilaVo"
        DataGridView1.Columns("CSTPisCofins").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns("PISSaida").HeaderText = "% PIS PrilaVo"
        DataGridView1.Columns("PISSaida").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns("COFINSSaida").HeaderText = "% COFINS PrilaVo"
        DataGridView1.Columns("COFINSSaida").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Hidden columns keep their values, so the colour text stays available to the image pass
        ' and the export.
        DataGridView1.Columns("Farol").Visible = False
        DataGridView1.Columns("FarolSefaz").Visible = False
        DataGridView1.Columns("FarolFederal").Visible = False

        ' Frozen keeps CodigoProduto and every column before it in display order fixed during
        ' horizontal scrolling.
        DataGridView1.Columns("CodigoProduto").Frozen = True

        ' Cells holding null display as empty text.
        DataGridView1.DefaultCellStyle.NullValue = ""

        Dim i As Integer
        ' Every header is centred; each column other than the three image columns sizes to its
        ' displayed cells, while the image columns keep the fixed widths set above.
        For i = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            If DataGridView1.Columns(i).Name <> "Imagem" And DataGridView1.Columns(i).Name <> "ImagemSefaz" And DataGridView1.Columns(i).Name <> "ImagemFederal" Then
                If i = DataGridView1.ColumnCount - 1 Then
                    DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                Else
                    DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                End If
            End If
        Next

        DataGridView1.ScrollBars = ScrollBars.Both
        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        ' Users cannot add, delete or resize rows or columns; with ReadOnly set below, the grid
        ' only displays and selects.
        DataGridView1.AllowUserToResizeColumns = False
        DataGridView1.AllowUserToResizeRows = False

        Dim dataGridViewCellStyle2 As New DataGridViewCellStyle
        ' Alternating rows get a light blue background.
        dataGridViewCellStyle2.BackColor = Color.FromArgb(216, 228, 248)
        DataGridView1.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle2
        DataGridView1.MultiSelect = True
        DataGridView1.ReadOnly = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.RowHeadersVisible = False
    End Sub

    ''' <summary>
    ''' A header click sorts the bound rows, so the image cells and mismatch colours are computed
    ''' again for the new row order.
    ''' </summary>
    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        PopularImagensDataGridView()
    End Sub

    ''' <summary>
    ''' Shared by both check boxes: the sender's name decides whether the SEFAZ group (ICMS and CEST
    ''' columns) or the Federal group (IPI, PIS and COFINS columns) is shown or hidden, each with
    ''' its image column.
    ''' </summary>
    Private Sub chkFiltrarColunas_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSefaz.CheckedChanged, chkFederal.CheckedChanged
        ' Without a loaded grid the named columns do not exist, so nothing is done.
        If DataGridView1.Columns.Count = 0 Then
            Exit Sub
        End If

        If sender.name = "chkSefaz" Then
            DataGridView1.Columns("ImagemSefaz").Visible = chkSefaz.Checked
            DataGridView1.Columns("TributacaoICMS").Visible = chkSefaz.Checked
            DataGridView1.Columns("ICMS").Visible = chkSefaz.Checked
            DataGridView1.Columns("ReducaoBaseICMS").Visible = chkSefaz.Checked
            DataGridView1.Columns("CEST").Visible = chkSefaz.Checked
            DataGridView1.Columns("SaidaCST").Visible = chkSefaz.Checked
            DataGridView1.Columns("SaidaICMSAliq").Visible = chkSefaz.Checked
            DataGridView1.Columns("SaidaICMSAliqReducao").Visible = chkSefaz.Checked
            DataGridView1.Columns("SaidaCSTECF").Visible = chkSefaz.Checked
            DataGridView1.Columns("SaidaICMSAliqECF").Visible = chkSefaz.Checked
            DataGridView1.Columns("SaidaCEST").Visible = chkSefaz.Checked
        End If

        If sender.name = "chkFederal" Then
            DataGridView1.Columns("ImagemFederal").Visible = chkFederal.Checked
            DataGridView1.Columns("TributacaoIPI").Visible = chkFederal.Checked
            DataGridView1.Columns("IPI").Visible = chkFederal.Checked
            DataGridView1.Columns("TributacaoPISCOFINS").Visible = chkFederal.Checked
            DataGridView1.Columns("PIS").Visible = chkFederal.Checked
            DataGridView1.Columns("COFINS").Visible = chkFederal.Checked
            DataGridView1.Columns("CSTIpi").Visible = chkFederal.Checked
            DataGridView1.Columns("IPISaida").Visible = chkFederal.Checked
            DataGridView1.Columns("CSTPisCofins").Visible = chkFederal.Checked
            DataGridView1.Columns("PISSaida").Visible = chkFederal.Checked
            DataGridView1.Columns("COFINSSaida").Visible = chkFederal.Checked
        End If
    End Sub

    ''' <summary>
    ''' Asks first, because exporting a large grid may take a long time.
    ''' </summary>
    Private Sub btnExportarGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportarGrid.Click
        Dim RespMsgBox As MsgBoxResult
        RespMsgBox = MsgBox("Dependendo do Numero de Linhas x Colunas Esta Operação Pode Levar Algum Tempo." & vbCrLf & vbCrLf & "Exportar?" _
                            , MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM")
        If RespMsgBox = MsgBoxResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        ' Exports the grid through the helper; the wait cursor stays while it runs.
        Funcoes.ExportToExcel(DataGridView1, "", False, False)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sets the three images from each row's Farol, FarolSefaz and FarolFederal text and tints
    ''' cells where the document value differs from the reference value. Colours map to ImageList1
    ''' positions: VERMELHO 0, AMARELO 1, VERDE 2, AZUL 3, LARANJA 4; any other text leaves the
    ''' image cell as it was. Salmon marks CST, rate and missing-NCM differences; LemonChiffon marks
    ''' CEST and NCM differences.
    ''' </summary>
    Private Sub PopularImagensDataGridView()
        Dim row As DataGridViewRow
        For Each row In DataGridView1.Rows
            If Not row.IsNewRow Then
                ' Database nulls arrive as DBNull, whose ToString is empty, so they match no
                ' colour.
                If row.Cells("Farol").Value.ToString.Trim = "VERMELHO" Then
                    row.Cells("Imagem").Value = ImageList1.Images(0)
                ElseIf row.Cells("Farol").Value.ToString.Trim = "AMARELO" Then
                    row.Cells("Imagem").Value = ImageList1.Images(1)
                ElseIf row.Cells("Farol").Value.ToString.Trim = "VERDE" Then
                    row.Cells("Imagem").Value = ImageList1.Images(2)
                ElseIf row.Cells("Farol").Value.ToString.Trim = "AZUL" Then
                    row.Cells("Imagem").Value = ImageList1.Images(3)
                ElseIf row.Cells("Farol").Value.ToString.Trim = "LARANJA" Then
                    row.Cells("Imagem").Value = ImageList1.Images(4)
                End If

                If row.Cells("FarolSefaz").Value.ToString.Trim = "VERMELHO" Then
                    row.Cells("ImagemSefaz").Value = ImageList1.Images(0)
                ElseIf row.Cells("FarolSefaz").Value.ToString.Trim = "AMARELO" Then
                    row.Cells("ImagemSefaz").Value = ImageList1.Images(1)
                ElseIf row.Cells("FarolSefaz").Value.ToString.Trim = "VERDE" Then
                    row.Cells("ImagemSefaz").Value = ImageList1.Images(2)
                ElseIf row.Cells("FarolSefaz").Value.ToString.Trim = "AZUL" Then
                    row.Cells("ImagemSefaz").Value = ImageList1.Images(3)
                ElseIf row.Cells("FarolSefaz").Value.ToString.Trim = "LARANJA" Then
                    row.Cells("ImagemSefaz").Value = ImageList1.Images(4)
                End If

                If row.Cells("FarolFederal").Value.ToString.Trim = "VERMELHO" Then
                    row.Cells("ImagemFederal").Value = ImageList1.Images(0)
                ElseIf row.Cells("FarolFederal").Value.ToString.Trim = "AMARELO" Then
                    row.Cells("ImagemFederal").Value = ImageList1.Images(1)
                ElseIf row.Cells("FarolFederal").Value.ToString.Trim = "VERDE" Then
                    row.Cells("ImagemFederal").Value = ImageList1.Images(2)
                ElseIf row.Cells("FarolFederal").Value.ToString.Trim = "AZUL" Then
                    row.Cells("ImagemFederal").Value = ImageList1.Images(3)
                ElseIf row.Cells("FarolFederal").Value.ToString.Trim = "LARANJA" Then
                    row.Cells("ImagemFederal").Value = ImageList1.Images(4)
                End If

                ' Rows with IndFinal "NORMAL" have their ICMS CST and rate compared against
                ' SaidaCST and SaidaICMSAliq. Rows with any other IndFinal value are compared
                ' against SaidaCSTECF and SaidaICMSAliqECF.
                If row.Cells("IndFinal").Value.ToString.Trim = "NORMAL" Then
                    ' CSTs are compared as trimmed text, so "00" and "0" count as different.
                    If Not row.Cells("TributacaoICMS").Value.ToString.Trim = row.Cells("SaidaCST").Value.ToString.Trim Then
                        row.Cells("TributacaoICMS").Style.BackColor = Color.Salmon
                        row.Cells("SaidaCST").Style.BackColor = Color.Salmon
                    End If

                    ' Rates are compared through Funcoes.MyVal rather than as text.
                    If Not Funcoes.MyVal(row.Cells("ICMS").Value.ToString.Trim) = Funcoes.MyVal(row.Cells("SaidaICMSAliq").Value.ToString.Trim) Then
                        row.Cells("ICMS").Style.BackColor = Color.Salmon
                        row.Cells("SaidaICMSAliq").Style.BackColor = Color.Salmon
                    End If
                Else
                    If Not row.Cells("TributacaoICMS").Value.ToString.Trim = row.Cells("SaidaCSTECF").Value.ToString.Trim Then
                        row.Cells("TributacaoICMS").Style.BackColor = Color.Salmon
                        row.Cells("SaidaCSTECF").Style.BackColor = Color.Salmon
                    End If

                    If Not Funcoes.MyVal(row.Cells("ICMS").Value.ToString.Trim) = Funcoes.MyVal(row.Cells("SaidaICMSAliqECF").Value.ToString.Trim) Then
                        row.Cells("ICMS").Style.BackColor = Color.Salmon
                        row.Cells("SaidaICMSAliqECF").Style.BackColor = Color.Salmon
                    End If
                End If

                ' CEST differences use the lighter tint.
                If Not row.Cells("CEST").Value.ToString.Trim = row.Cells("SaidaCEST").Value.ToString.Trim Then
                    row.Cells("CEST").Style.BackColor = Color.LemonChiffon
                    row.Cells("SaidaCEST").Style.BackColor = Color.LemonChiffon
                End If

                If Not row.Cells("TributacaoIPI").Value.ToString.Trim = row.Cells("CSTIpi").Value.ToString.Trim Then
                    row.Cells("TributacaoIPI").Style.BackColor = Color.Salmon
                    row.Cells("CSTIpi").Style.BackColor = Color.Salmon
                End If

                If Not Funcoes.MyVal(row.Cells("IPI").Value.ToString.Trim) = Funcoes.MyVal(row.Cells("IPISaida").Value.ToString.Trim) Then
                    row.Cells("IPI").Style.BackColor = Color.Salmon
                    row.Cells("IPISaida").Style.BackColor = Color.Salmon
                End If

                ' Passes when the document's PIS/COFINS CST appears anywhere inside the reference
                ' text; e.g. "01" inside "01/02" is not tinted. An empty document CST is contained
                ' in any text and is never tinted.
                If Not row.Cells("CSTPisCofins").Value.ToString.Trim.Contains(row.Cells("TributacaoPISCOFINS").Value.ToString.Trim) Then
                    row.Cells("TributacaoPISCOFINS").Style.BackColor = Color.Salmon
                    row.Cells("CSTPisCofins").Style.BackColor = Color.Salmon
                End If

                If Not Funcoes.MyVal(row.Cells("PIS").Value.ToString.Trim) = Funcoes.MyVal(row.Cells("PISSaida").Value.ToString.Trim) Then
                    row.Cells("PIS").Style.BackColor = Color.Salmon
                    row.Cells("PISSaida").Style.BackColor = Color.Salmon
                End If

                If Not Funcoes.MyVal(row.Cells("COFINS").Value.ToString.Trim) = Funcoes.MyVal(row.Cells("COFINSSaida").Value.ToString.Trim) Then
                    row.Cells("COFINS").Style.BackColor = Color.Salmon
                    row.Cells("COFINSSaida").Style.BackColor = Color.Salmon
                End If

                ' Here the document NCM must contain the reference NCM, the opposite direction
                ' from the PIS/COFINS test; e.g. "22021000" contains "2202" and is not tinted.
                If Not row.Cells("NCM").Value.ToString.Trim.Contains(row.Cells("NCMPrilaVo").Value.ToString.Trim) Then
                    row.Cells("NCM").Style.BackColor = Color.LemonChiffon
                    row.Cells("NCMPrilaVo").Style.BackColor = Color.LemonChiffon
                End If

                ' Only "S" tints the flag cell; any other value leaves it untinted.
                If row.Cells("flagNCMInexistente").Value.ToString.Trim = "S" Then
                    row.Cells("flagNCMInexistente").Style.BackColor = Color.Salmon
                End If
            End If
        Next
    End Sub
End Class

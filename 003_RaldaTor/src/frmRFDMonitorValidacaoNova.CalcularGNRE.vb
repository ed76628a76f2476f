' Checks an incoming electronic invoice's items before opening a GNRE calculation window, and
' keeps the installment grid, XML output folder and item filter controls consistent. The GNRE
' button works in two phases. First it validates every item row and stops with one message per
' problem found. Then, on one open OleDb connection, it updates or inserts each item's product
' relationship row in ProdutoEmitente, and it hands a copy of the grid's table to
' frmRFDCalculoGNRE. The UsarBaseFisicaSPED flag set at load decides which database that write
' uses and whether rows are scoped by CaixaEntrada. Installment edits and deletions rebuild
' txtFaturas from the grid each time.
Imports System.Data.OleDb

Partial Public Class frmRFDMonitorValidacaoNova
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the TipoCertificado of a certificate that is valid right now for this inbox, and
    ''' returns "" when no row matches or the query fails.
    ''' </summary>
    Private Function RetornaTipoCertificado() As String

        Dim TipoCertificado As String
        Dim sSQL As String
        Dim da As OleDbDataAdapter
        Dim ds As DataSet
        Dim dr As OleDbDataReader
        Dim CNPJ As String
        Dim ArquivoCertificadoPortal As Byte()
        Dim cn As New OleDbConnection
        Dim com As New OleDbCommand

        ' Default result, kept when no row is read or when an exception is caught, because the
        ' error is only shown in a message box.
        TipoCertificado = ""

        sSQL = ""

        ' Uses its own connection, opened here and closed in Finally whatever the outcome.
        cn.ConnectionString = ConnectionStringDB2
        com.Connection = cn
        com.CommandTimeout = 60
        Try


            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            CNPJ = ""
            ArquivoCertificadoPortal = {}

            ' Both date conditions keep only certificates valid at this moment. The subquery picks
            ' the smallest CNPJ among those for the inbox, and top 1 takes a single row of that
            ' CNPJ, so several valid certificates resolve to the lowest CNPJ.
            sSQL = "select top 1 * from RFDCertificadosPublicosClientes with (nolock)"
            sSQL = sSQL & " where DataFinalValidade >= getdate()"
            sSQL = sSQL & " and DataInicioValidade <= getdate()"
            sSQL = sSQL & " and CaixaEntrada = ?"
            sSQL = sSQL & " and CNPJ = (select min(CNPJ) from RFDCertificadosPublicosClientes with (nolock)"
            sSQL = sSQL & " where DataFinalValidade >= getdate()"
            sSQL = sSQL & " and DataInicioValidade <= getdate()"
            sSQL = sSQL & " and CaixaEntrada = ?" & ")"
            com.CommandText = sSQL
            ' OleDb placeholders are positional, so the same first eight characters of
            ' Identificacao are added twice, once for the outer CaixaEntrada and once for the
            ' subquery's. For example, an Identificacao of "ABCDEFGHIJ" filters on "ABCDEFGH".
            com.Parameters.AddWithValue("?", Mid(Me.Identificacao, 1, 8))
            com.Parameters.AddWithValue("?", Mid(Me.Identificacao, 1, 8))
            dr = com.ExecuteReader
            If dr.Read Then

                TipoCertificado = dr("TipoCertificado").ToString.Trim
            End If
            dr.Close()


        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try

        Return TipoCertificado

    End Function
    ''' <summary>
    ''' Removes the selected installment after a confirmation that defaults to No, then regenerates
    ''' txtFaturas from the grid. The text is rebuilt even when the user answers No.
    ''' </summary>
    Private Sub btnExcluirFatura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluirFatura.Click

        'Excluir linha selecionada do grid
        If Me.DataGridFaturas.Rows.Count > 0 Then
            ' The new-row placeholder at the bottom of an editable grid cannot be removed, so it
            ' is skipped.
            If Not DataGridFaturas.CurrentRow.IsNewRow Then
                If MsgBox("Excluir Linha?", vbQuestion + vbYesNo + vbDefaultButton2, "MENSAGEM") = vbYes Then

                    Me.DataGridFaturas.Rows.RemoveAt(Me.DataGridFaturas.CurrentCell.RowIndex)

                End If
            End If
            txtFaturas.Text = Funcoes.FaturaAjustaParaStringPodendoTrocaNumeroFaturaNFE(DataGridFaturas, "", "") 'gera string da(s) fatura(s) 08/01/2011
        End If

    End Sub

    ''' <summary>
    ''' Validates the selected invoice, records product relationships for its items and opens the
    ''' GNRE calculation window. Any validation failure or database error ends the handler before
    ''' the window is shown.
    ''' </summary>
    Private Sub btnCalcularGNRE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcularGNRE.Click

        Dim cm As OleDbCommand
        Dim ds As DataSet
        Dim cn As OleDbConnection
        Dim frm As frmRFDCalculoGNRE
        Dim ret As Double
        Dim Mercadoria As String
        Dim Msg As String
        Dim ProdutosForaPadrão As String
        Dim UsoNFEntrada As String
        Dim ValorST As String
        Dim FinalidadeNFE As String
        Dim CFOPIncorreta As String
        Dim ProdutosNaoSTTributo As String
        Dim dr As OleDbDataReader
        Dim sSQL As String
        Dim Passou As Boolean
        Dim i As Integer
        Dim CodigoProduto As String
        Dim FatorConvEstoque As String
        Dim Produto As String
        Dim FatorConvEstoqueServer As String
        Dim UsoNFEntradaServer As String
        Dim RelacionamentoOK As Boolean
        Dim RelacionamentoAlteradoServer As Boolean
        Dim IcmsSTLiberado As Boolean



        ' Or evaluates every operand, so a missing emitter, series or number, or an empty item
        ' grid, stops the handler here.
        If txtCNPJCPFEmitente.Text.Trim.Length = 0 Or
           txtSerie.Text.Trim.Length = 0 Or
           txtNumero.Text.Trim.Length = 0 Or
           Me.DataGridItens.Rows.Count = 0 Then

            MsgBox("Nenhuma Nota com Itens Foi Selecionada!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub

        End If

        ' IsDate follows the current culture, so the accepted formats depend on the machine's
        ' regional settings.
        If Not IsDate(txtDataEntradaSaidaApuracao.Text) Then

            MsgBox("Data de Entrada Não Informada!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub

        End If

        CodigoProduto = ""
        ' Runs the shared ICMS-ST comparison over the item grid before its cells are inspected
        ' below. It reads the date from txtDataEntradaSaida, which the apuração date handlers keep
        ' equal to the visible box.
        Funcoes.CalculaValorICMSSTComparaGNRE(Me.MySettingsConnectionStringSPED,
                                              Me.IndAtiv,
                                              Me.txtDataEntradaSaida.Text,
                                              Me.UFCaixaEntrada,
                                              txtCNPJCPFEmitente.Text.Trim,
                                              txtUFEmitente.Text.Trim,
                                              Me.DataGridItens,
                                              CodigoProduto,
                                              False)

        UsoNFEntrada = ""
        ProdutosForaPadrão = ""
        Msg = ""
        CFOPIncorreta = ""
        ValorST = ""
        FinalidadeNFE = ""
        ProdutosNaoSTTributo = ""

        Passou = False

        ' Each check appends a value and a trailing comma to its list, so a non-empty list means
        ' at least one row failed that check.
        For i = 0 To Me.DataGridItens.Rows.Count - 1

            'Testes dos Itens

            If Me.DataGridItens.Rows(i).Cells("CodigoProdutoEfetivado").Value.ToString.Trim.Length = 0 Then
                UsoNFEntrada = UsoNFEntrada & Me.DataGridItens.Rows(i).Cells("CodigoProduto").Value.ToString.Trim & ","
            End If

            ' Val returns 0 for an empty or non-numeric UsoNFEntrada, so blanks are flagged too.
            If Val(Me.DataGridItens.Rows(i).Cells("UsoNFEntrada").Value.ToString.Trim) = 0 Then
                ProdutosForaPadrão = ProdutosForaPadrão & Me.DataGridItens.Rows(i).Cells("UsoNFEntrada").Value.ToString.Trim & ","
            End If

            If Mid(Me.DataGridItens.Rows(i).Cells("CFOPItem").Value.ToString.Trim, 1, 2) = "69" Then
                CFOPIncorreta = CFOPIncorreta & Me.DataGridItens.Rows(i).Cells("CodigoProdutoEfetivado").Value.ToString.Trim & ","
            End If

            If Me.DataGridItens.Rows(i).Cells("FinalidadeNFE").Value.ToString.Trim = "4" Then
                FinalidadeNFE = FinalidadeNFE & Me.DataGridItens.Rows(i).Cells("FinalidadeNFE").Value.ToString.Trim & ","
            End If

            ' One row with CST 60 is enough to set Passou. Codes of rows with any other CST are
            ' collected only for the message shown when no row has it.
            If Me.DataGridItens.Rows(i).Cells("CSTUsadoCalculo").Value.ToString.Trim = "60" Then
                Passou = True
            Else
                ProdutosNaoSTTributo = ProdutosNaoSTTributo & Me.DataGridItens.Rows(i).Cells("CodigoProdutoEfetivado").Value.ToString.Trim & ","
            End If

        Next

        ' Any collected problem, no CST 60 item, or an inbox state equal to the emitter's state
        ' blocks the calculation. Each applicable message is shown in turn, and the handler exits
        ' before anything is written.
        If UsoNFEntrada.Trim.Length <> 0 Or
            ProdutosForaPadrão.Trim.Length <> 0 Or
            ValorST.Trim.Length <> 0 Or
            FinalidadeNFE.Trim.Length <> 0 Or
            CFOPIncorreta.Trim.Length <> 0 Or
            Passou = False Or
            Me.UFCaixaEntrada = Me.UFEmitente Then

            Msg = ""

            If UsoNFEntrada.Trim.Length <> 0 Then
                Msg = "Inconsistências dos Itens:"
                ' Drops the trailing comma, so "P1,P2," becomes "P1,P2".
                UsoNFEntrada = UsoNFEntrada.Trim.Substring(0, UsoNFEntrada.Trim.Length - 1)
                Msg = Msg & vbCrLf & vbCrLf & "Código(s) do(s) produto(s) a ser(em) efetivado(s) inválido(s) para o(s) produto(s): " & UsoNFEntrada
                MsgBox(Msg, MsgBoxStyle.Exclamation, "MENSAGEM")
            End If

            If ProdutosForaPadrão.Trim.Length <> 0 Then
                Msg = "Inconsistências dos Itens:"
                ProdutosForaPadrão = ProdutosForaPadrão.Trim.Substring(0, ProdutosForaPadrão.Trim.Length - 1)
                Msg = Msg & vbCrLf & vbCrLf & "UsoNFEntrada do(s) produto(s) a ser(em) efetivado(s) inválido(s) para o(s) produto(s): " & ProdutosForaPadrão
                MsgBox(Msg, MsgBoxStyle.Exclamation, "MENSAGEM")
            End If

            If Me.UFCaixaEntrada = Me.UFEmitente Then
                Msg = Msg & vbCrLf & vbCrLf & "Calculo da GNRE somente para notas InterEstaduais!"
                MsgBox(Msg, MsgBoxStyle.Exclamation, "MENSAGEM")
            End If

            If ValorST.Trim.Length <> 0 Then

                Msg = "Inconsistências dos Itens:"
                ValorST = ValorST.Trim.Substring(0, ValorST.Trim.Length - 1)
                Msg = Msg & vbCrLf & vbCrLf & "O valor de ST do(s) produto(s) a ser(em) efetivado(s) inválido(s)! Produtos: " & ValorST
                MsgBox(Msg, MsgBoxStyle.Exclamation, "MENSAGEM")

            End If

            If FinalidadeNFE.Trim.Length <> 0 Then

                Msg = "Finalidade da NFE inválido! Finalidade " & Me.DataGridItens.Rows(0).Cells("FinalidadeNFE").Value.ToString.Trim
                MsgBox(Msg, MsgBoxStyle.Exclamation, "MENSAGEM")

            End If

            If CFOPIncorreta.Trim.Length <> 0 Then

                Msg = "Inconsistências dos Itens:"
                CFOPIncorreta = CFOPIncorreta.Trim.Substring(0, CFOPIncorreta.Trim.Length - 1)
                Msg = Msg & vbCrLf & vbCrLf & "CFOP Inválida! Produtos: " & CFOPIncorreta
                MsgBox(Msg, MsgBoxStyle.Exclamation, "MENSAGEM")

            End If


            If Passou = False Then

                Msg = "Inconsistências dos Itens:"
                ' The grid has at least one row here, and with Passou false every row appended at
                ' least a comma, so there is always a last character to drop.
                ProdutosNaoSTTributo = ProdutosNaoSTTributo.Trim.Substring(0, ProdutosNaoSTTributo.Trim.Length - 1)
                Msg = Msg & vbCrLf & vbCrLf & "Produtos não Pertencem a Substituição Tributaria." & vbCrLf & "Código dos Produtos: " & ProdutosNaoSTTributo
                MsgBox(Msg, MsgBoxStyle.Exclamation, "MENSAGEM")

            End If

            Exit Sub

        End If

        sSQL = ""
        ' Second phase: relationship rows are written only after every check above has passed.
        cn = New OleDbConnection
        cm = New OleDbCommand


        ' The SPED base is used only when the flag is set and the XML type is NFE. Every other
        ' case writes through ConnectionStringDBCentralizador.
        If UsarBaseFisicaSPED And TipoXML = "NFE" Then
            cn.ConnectionString = MySettingsConnectionStringSPED
        Else
            'Retirar pois efetivando tem que ser na base física senão efetivo semprte grava relacionamento
            cn.ConnectionString = ConnectionStringDBCentralizador
        End If

        cm.Connection = cn
        cm.CommandTimeout = 60
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            'Efetivação do produto
            For i = 0 To Me.DataGridItens.Rows.Count - 1

                ' Reset for each row, so a row that fails the filled-field test leaves sSQL empty
                ' and the previous row's statement is not re-run at the bottom of the loop.
                sSQL = ""
                Produto = ""
                FatorConvEstoqueServer = ""
                UsoNFEntradaServer = ""
                RelacionamentoOK = False

                ' Rows missing the emitter, product code, unit or effective code are skipped
                ' without any write.
                If txtCNPJCPFEmitente.Text.Trim.Length <> 0 And Me.DataGridItens.Rows(i).Cells("CodigoProduto").Value.ToString.Trim.Length <> 0 And Me.DataGridItens.Rows(i).Cells("Unidade").Value.ToString.Trim.Length <> 0 And
                    Me.DataGridItens.Rows(i).Cells("CodigoProdutoEfetivado").Value.ToString.Trim.Length <> 0 Then


                    ' Parameters are cleared before each statement, because one command object is
                    ' reused for the select and then the update or insert of every row.
                    cm.Parameters.Clear()
                    sSQL = "select Produto, FatorConvEstoque = isnull(FatorConvEstoque,0), UsoNFEntrada"
                    sSQL = sSQL & " from ProdutoEmitente with (NOLOCK)"
                    ' cnpjcpfMandatorio is matched against this same literal in the select, the
                    ' update's where clause and the insert's values, so all three address the same
                    ' key.
                    sSQL = sSQL & " where cnpjcpfMandatorio = '99999999999999'"
                    sSQL = sSQL & " and cnpjcpf = ?"
                    ' Each AddWithValue follows the "?" it fills, which keeps the positional
                    ' parameters in the order the placeholders appear in sSQL.
                    cm.Parameters.AddWithValue("?", txtCNPJCPFEmitente.Text)
                    sSQL = sSQL & " and ProdutoEmitente = ?"
                    cm.Parameters.AddWithValue("?", Me.DataGridItens.Rows(i).Cells("CodigoProduto").Value.ToString.Trim)
                    If UsarBaseFisicaSPED = False Then 'Semprer usar base fisica 07/04/2010
                        ' When rows are scoped by inbox, MinhaCaixaEntradaBaseRelacionaProduto is
                        ' used if filled, otherwise Identificacao, with Nothing becoming "". The
                        ' update and insert below repeat the same choice.
                        If Me.MinhaCaixaEntradaBaseRelacionaProduto.Trim.Length = 0 Then
                            sSQL = sSQL & " and CaixaEntrada = ?"
                            cm.Parameters.AddWithValue("?", If(Me.Identificacao, ""))
                        Else
                            sSQL = sSQL & " and CaixaEntrada = ?"
                            cm.Parameters.AddWithValue("?", Me.MinhaCaixaEntradaBaseRelacionaProduto)
                        End If
                    End If

                    cm.CommandText = sSQL
                    dr = cm.ExecuteReader
                    ' A row found means the relationship already exists and will be updated. Its
                    ' stored values are kept to detect whether it changed.
                    If dr.Read Then

                        RelacionamentoOK = True

                        Produto = dr("Produto").ToString.Trim
                        FatorConvEstoqueServer = dr("FatorConvEstoque").ToString.Trim
                        UsoNFEntradaServer = dr("UsoNFEntrada").ToString.Trim

                    End If
                    ' The reader is closed before the update or insert runs, since the connection
                    ' cannot execute another command while a reader is open on it.
                    dr.Close()

                    cm.Parameters.Clear()
                    If RelacionamentoOK = True Then

                        RelacionamentoAlteradoServer = False

                        ' The comparison ignores case and surrounding blanks, and uses only the
                        ' first 25 characters of the effective code, the same slice written below.
                        ' For example, a stored "abc" against a grid "ABC " counts as unchanged.
                        ' Any difference in product, conversion factor or UsoNFEntrada marks the
                        ' row as altered.
                        If Not (Produto.Trim.ToUpper = Mid(Me.DataGridItens.Rows(i).Cells("CodigoProdutoEfetivado").Value.ToString.Trim, 1, 25).ToUpper.Trim) Or
                            Not (Funcoes.SQLDecimal(FatorConvEstoqueServer) = Funcoes.SQLDecimal(Me.DataGridItens.Rows(i).Cells("FatorConvEstoque").Value.ToString.Trim)) Or
                            Not (UsoNFEntradaServer = Me.DataGridItens.Rows(i).Cells("UsoNFEntrada").Value.ToString.Trim) Then

                            RelacionamentoAlteradoServer = True
                        End If

                        'Já existe cadastro, apenas Alterar
                        sSQL = "update ProdutoEmitente set "
                        sSQL = sSQL & "Produto = ?" & ","
                        ' Only the first 25 characters of the effective code are stored.
                        cm.Parameters.AddWithValue("?", Mid(Me.DataGridItens.Rows(i).Cells("CodigoProdutoEfetivado").Value.ToString.Trim, 1, 25))
                        sSQL = sSQL & "DataHoraRelacionamento = GetDate(),"
                        sSQL = sSQL & "Usuario = ?" & ","
                        cm.Parameters.AddWithValue("?", If(Me.MySettingsUsuarioLogin, ""))
                        sSQL = sSQL & "UnidadeCompra = ?" & ","
                        cm.Parameters.AddWithValue("?", Me.DataGridItens.Rows(i).Cells("Unidade").Value.ToString.Trim)
                        ' The conversion factor and the invoice number are concatenated as
                        ' literals, not parameters, so no "?" is added for them and the parameter
                        ' positions stay aligned.
                        sSQL = sSQL & "FatorConvEstoque = " & Funcoes.SQLDecimal(Me.DataGridItens.Rows(i).Cells("FatorConvEstoque").Value.ToString.Trim) & ","
                        sSQL = sSQL & "UsoNFEntrada = ?" & ","
                        cm.Parameters.AddWithValue("?", DataGridItens.Rows(i).Cells("UsoNFEntrada").Value.ToString.Trim)
                        ' Val gives 0 when the number box has no leading digits.
                        sSQL = sSQL & "UltimoNFE = " & Val(txtNumero.Text) & ","
                        sSQL = sSQL & "Microcomputador = ?"
                        cm.Parameters.AddWithValue("?", If(Me.WorkStation, ""))
                        ' UsuarioAlteracao is set only when the relationship actually changed. An
                        ' unchanged update still refreshes the user, time, unit, factor and last
                        ' invoice number.
                        If RelacionamentoAlteradoServer = True Then
                            sSQL = sSQL & ", UsuarioAlteracao = ?"
                            cm.Parameters.AddWithValue("?", If(Me.MySettingsUsuarioLogin, ""))
                        End If

                        sSQL = sSQL & " where cnpjcpfMandatorio = '99999999999999'"
                        sSQL = sSQL & " and cnpjcpf = ?"
                        cm.Parameters.AddWithValue("?", txtCNPJCPFEmitente.Text)
                        sSQL = sSQL & " and ProdutoEmitente = ?"
                        cm.Parameters.AddWithValue("?", Me.DataGridItens.Rows(i).Cells("CodigoProduto").Value.ToString.Trim)
                        If UsarBaseFisicaSPED = False Then
                            If Me.MinhaCaixaEntradaBaseRelacionaProduto.Trim.Length = 0 Then
                                'Não coloco Número da Nota para poder ser Atualizado !!!
                                sSQL = sSQL & " and CaixaEntrada = ?"
                                cm.Parameters.AddWithValue("?", If(Me.Identificacao, ""))
                            Else
                                sSQL = sSQL & " and CaixaEntrada = ?"
                                cm.Parameters.AddWithValue("?", Me.MinhaCaixaEntradaBaseRelacionaProduto)
                            End If
                        End If
                    Else

                        'insere novo cadastro
                        sSQL = "insert into ProdutoEmitente ("
                        sSQL = sSQL & "cnpjcpf,"
                        sSQL = sSQL & "ProdutoEmitente,"
                        sSQL = sSQL & "cnpjcpfMandatorio,"
                        sSQL = sSQL & "Produto,"
                        sSQL = sSQL & "DataHoraRelacionamento,"
                        sSQL = sSQL & "Usuario,"
                        sSQL = sSQL & "UsuarioAlteracao,"
                        sSQL = sSQL & "UnidadeCompra,"
                        sSQL = sSQL & "FatorConvEstoque,"
                        sSQL = sSQL & "UsoNFEntrada,"
                        sSQL = sSQL & "UltimoNFE,"
                        sSQL = sSQL & "Microcomputador,"
                        sSQL = sSQL & "Desativado"
                        ' The CaixaEntrada column is listed under the same condition that appends
                        ' its value at the end, so the column and value counts match.
                        If UsarBaseFisicaSPED = False Then
                            sSQL = sSQL & ",CaixaEntrada"
                        End If
                        sSQL = sSQL & ") values ("
                        sSQL = sSQL & "?" & ","
                        cm.Parameters.AddWithValue("?", txtCNPJCPFEmitente.Text)
                        sSQL = sSQL & "?" & ","
                        cm.Parameters.AddWithValue("?", Me.DataGridItens.Rows(i).Cells("CodigoProduto").Value.ToString.Trim)
                        sSQL = sSQL & "'99999999999999',"
                        sSQL = sSQL & "?" & ","
                        cm.Parameters.AddWithValue("?", Mid(Me.DataGridItens.Rows(i).Cells("CodigoProdutoEfetivado").Value.ToString.Trim, 1, 25))
                        sSQL = sSQL & "GetDate(),"
                        sSQL = sSQL & "?" & ","
                        ' A new row records the login as both Usuario and UsuarioAlteracao.
                        cm.Parameters.AddWithValue("?", If(Me.MySettingsUsuarioLogin, ""))
                        sSQL = sSQL & "?" & ","
                        cm.Parameters.AddWithValue("?", If(Me.MySettingsUsuarioLogin, ""))
                        sSQL = sSQL & "?" & ","
                        cm.Parameters.AddWithValue("?", Me.DataGridItens.Rows(i).Cells("Unidade").Value.ToString.Trim)
                        sSQL = sSQL & Funcoes.SQLDecimal(Me.DataGridItens.Rows(i).Cells("FatorConvEstoque").Value.ToString.Trim) & ","
                        sSQL = sSQL & "?" & ","
                        cm.Parameters.AddWithValue("?", DataGridItens.Rows(i).Cells("UsoNFEntrada").Value.ToString.Trim)
                        sSQL = sSQL & Val(txtNumero.Text) & ","
                        sSQL = sSQL & "?" & ","
                        cm.Parameters.AddWithValue("?", If(WorkStation, ""))
                        sSQL = sSQL & "?"
                        ' New relationships are inserted with Desativado set to "N".
                        cm.Parameters.AddWithValue("?", "N")
                        If UsarBaseFisicaSPED = False Then
                            If Me.MinhaCaixaEntradaBaseRelacionaProduto.Trim.Length = 0 Then
                                sSQL = sSQL & "," & "?"
                                cm.Parameters.AddWithValue("?", If(Identificacao, ""))
                            Else
                                sSQL = sSQL & "," & "?"
                                cm.Parameters.AddWithValue("?", Me.MinhaCaixaEntradaBaseRelacionaProduto)
                            End If
                        End If
                        sSQL = sSQL & ")"

                    End If

                End If

                ' Pauses 10 ms per row, so a grid of 100 items adds about one second.
                Threading.Thread.Sleep(10)

                ' Rows skipped above leave sSQL empty, so nothing is executed for them.
                If sSQL.Length <> 0 Then
                    cm.CommandText = sSQL
                    cm.ExecuteNonQuery()
                End If

            Next

        Catch ex As Exception
            ' A failed statement stops the loop. Rows already written stay written because no
            ' transaction is used, and the GNRE window is not opened. Finally still closes the
            ' connection after Exit Sub.
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try

        frm = New frmRFDCalculoGNRE
        ' The cast requires the grid's DataSource to be a DataSet. The dialog gets a copy of its
        ' first table, so changes made there do not reach this grid.
        ds = DataGridItens.DataSource
        frm.Tabela = ds.Tables(0).Copy
        frm.Text = "(05) - Visualizar Conteúdo da NFe"
        frm.MySettingsConnectionStringSPED = MySettingsConnectionStringSPED
        frm.IndAtiv = IndAtiv
        frm.CaixaEntrada = Identificacao
        frm.NomeCaixaEntrada = NomeCaixaEntrada
        frm.UFCaixaEntrada = UFCaixaEntrada
        frm.CNPJCPFEmitente = txtCNPJCPFEmitente.Text.Trim
        frm.RazaoSocialEmitente = txtRazaoSocialEmitente.Text.Trim
        frm.UFEmitente = txtUFEmitente.Text.Trim
        frm.DataEmissaoNFE = DataEmissaoNFE.Trim
        frm.DataEntradaSaidaApuracao = txtDataEntradaSaidaApuracao.Text
        frm.Serie = txtSerie.Text.Trim
        frm.NumeroNFE = txtNumero.Text.Trim
        ' The window is modal, so the handler ends only when it is closed.
        frm.ShowDialog()

    End Sub
    ''' <summary>
    ''' Keeps txtDataEntradaSaida in step with the visible date, because the ICMS-ST comparison in
    ''' the GNRE button reads txtDataEntradaSaida.
    ''' </summary>
    Private Sub txtDataEntradaSaidaApuracao_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataEntradaSaidaApuracao.TextChanged
        txtDataEntradaSaida.Text = txtDataEntradaSaidaApuracao.Text
    End Sub


    ''' <summary>
    ''' Repeats the copy when focus leaves the box.
    ''' </summary>
    Private Sub txtDataEntradaSaidaApuracao_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataEntradaSaidaApuracao.Leave
        txtDataEntradaSaida.Text = txtDataEntradaSaidaApuracao.Text 'Para efetivar produto na base do server como usuário de master
    End Sub
    ''' <summary>
    ''' Checking the box asks for the folder for validated XMLs and stores it with a trailing
    ''' backslash.
    ''' </summary>
    Private Sub chkSalvarXML_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalvarXML.CheckedChanged

        ' The label is cleared first, so unchecking always leaves no folder.
        lblPathSalvarXML.Text = ""

        If chkSalvarXML.Checked Then

            fbd.Description = "Diretorio Para Salvar os XMLs Validados"
            If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then

                lblPathSalvarXML.Text = fbd.SelectedPath & "\"

            Else
                MsgBox("Nenhuma Pasta/Diretório Selecionado para Gerar os XMLs!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "MENSAGEM")
                ' Unchecking here fires this handler again with Checked false, which only clears
                ' the label.
                chkSalvarXML.Checked = False
            End If

        End If


    End Sub
    Private Sub chkFiltroEANTrib_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFiltroEANTrib.CheckedChanged

        ' Both the EAN and the taxable EAN of the current item must be filled. Otherwise the box
        ' is unchecked and nothing else changes.
        If EANCorrente.Trim.Length = 0 Then
            ' Setting Checked to False re-enters this handler. The EAN is still empty, so that
            ' call unchecks again with no change and returns.
            Me.chkFiltroEANTrib.Checked = False
            Exit Sub
        End If

        If EANTribCorrente.Trim.Length = 0 Then
            Me.chkFiltroEANTrib.Checked = False
            Exit Sub
        End If

        ' While this filter is on, the NCM and description filters are switched off and locked,
        ' and the description text is cleared. Turning it off re-enables the two boxes, but this
        ' handler does not re-enable txtFiltroDesc.
        If chkFiltroEANTrib.Checked Then
            Me.chkFiltroNCM.Checked = False
            Me.chkFiltroDesc.Checked = False
            Me.txtFiltroDesc.Text = ""
            Me.chkFiltroNCM.Enabled = False
            Me.chkFiltroDesc.Enabled = False
            Me.txtFiltroDesc.Enabled = False
        Else
            Me.chkFiltroNCM.Enabled = True
            Me.chkFiltroDesc.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' On load, fills cmbC112_UF through CriaComboUF and a two-item code combo with values "0" and
    ''' "1", then selects the first modality. It works out UsarBaseFisicaSPED and finally resets the
    ''' screen.
    ''' </summary>
    Private Sub frmRFDMonitorValidacaoNova_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Funcoes.CriaComboUF(cmbC112_UF, False)
        Dim Combo As New MideFen.ComboItem
        Combo.add("0-Documento Estadual Arrecadação", "0")
        Combo.add("1–GNRE", "1")
        Combo.Bind(cmbC112_COD_DA)
        cmbModalidade.SelectedIndex = 0
        ' This flag decides, in the GNRE button, which connection the product relationships use
        ' and whether they are filtered by CaixaEntrada.
        UsarBaseFisicaSPED = Funcoes.UsarBaseFisicaSPED(MySettingsPRD, MySettingsINTE, MySettingsTSPED, NomeDatabaseSPED)
        LimparTela()
    End Sub

    ''' <summary>
    ''' A typed due date must be a dd/mm/aaaa date and a value a number, as the installment text
    ''' is rebuilt from the grid after each accepted cell.
    ''' </summary>
    Private Sub DataGridFaturas_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridFaturas.CellValidating
        ' Only cells being typed in are checked. Values set from code are not validated here.
        If Not DataGridFaturas.IsCurrentCellInEditMode Then Exit Sub
        Dim Valor As String = e.FormattedValue.ToString.Trim
        Dim Erro As String = ""
        ' Empty cells are accepted. A date must be exactly 10 characters long, so "1/2/2011" is
        ' rejected even though IsDate accepts it.
        If DataGridFaturas.Columns(e.ColumnIndex).Name = "Vencimento" And Valor.Length <> 0 And (Valor.Length <> 10 Or Not IsDate(Valor)) Then
            Erro = "Data Inválida e Deve Ser No Formato dd/mm/aaaa"
        ElseIf DataGridFaturas.Columns(e.ColumnIndex).Name = "Valor" And Valor.Length <> 0 And Not IsNumeric(Valor) Then
            Erro = "Valor Inválido"
        End If
        ' Assigning an empty string clears an earlier error mark once the value is valid.
        DataGridFaturas.Rows(e.RowIndex).ErrorText = Erro
        If Erro.Length <> 0 Then
            ' Cancel keeps the cell in edit mode until a valid value is entered.
            e.Cancel = True
            Exit Sub
        End If
        ' The trimmed text is written back before the installment string is rebuilt from all rows.
        DataGridFaturas.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Valor
        txtFaturas.Text = Funcoes.FaturaAjustaParaStringPodendoTrocaNumeroFaturaNFE(DataGridFaturas, "", "")
    End Sub

End Class

Imports System.Data.OleDb

Partial Public Class TSPED
    ''' <summary>
    ''' Fila de NF-e (RFDTurboSpedTicket, a grid de PopularGridNFE): com Acao "A" os tickets
    ''' selecionados voltam a Pendente (E) para nova validação. Um erro é mostrado e dá False.
    ''' </summary>
    Function ReenviarTicketStatusPendenteNFE(ByVal ConnectionStringDB2 As String, ByRef DataGridView1 As System.Windows.Forms.DataGridView, ByVal Acao As String) As Boolean
        ' Each selected ticket gets its own UPDATE with no transaction, so an error partway
        ' through leaves the earlier tickets already back at 'E' while the function returns False.
        Dim cn As New OleDbConnection(ConnectionStringDB2)
        Dim cm As New OleDbCommand
        cm.Connection = cn
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Only selected rows are used. With an Acao other than "A" nothing is updated, and the
            ' function still returns True.
            For iRow As Integer = 0 To DataGridView1.SelectedRows.Count - 1
                If Acao = "A" Then
                    cm.CommandText = "update RFDTurboSpedTicket set Status = 'E', DataHoraValidacao = NULL, LogResultadoProcessamento = NULL WHERE Ticket = ?"
                    cm.Parameters.Clear()
                    ' Val reads the leading number of the cell text, so "00123" becomes 123 and a
                    ' non-numeric ticket becomes 0.
                    cm.Parameters.AddWithValue("@Ticket", Val(DataGridView1.SelectedRows(iRow).Cells("Ticket").Value.ToString))
                    cm.ExecuteNonQuery()
                End If
            Next
            Return True
        Catch ex As Exception
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Return False
        Finally
            ' The connection is closed on every path, including after the error message.
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Tickets "Falta Relacionamento (X)": põe na grid os itens das NF-e das chaves (lista
    ''' ChavesTicket, 'chave','chave',...) cujo produto do emitente ainda não tem relacionamento em
    ''' ProdutoEmitente, para a tela informar Produto, Uso Item (Aplicacao) e fator de conversão.
    ''' </summary>
    Function GerarProdutoEmitenteFaltante(ByRef DataGridView1 As System.Windows.Forms.DataGridView, ByVal ConnectionStringDB As String, ByVal CaixaEntrada As String, ByVal ChavesTicket As String) As Boolean
        Dim cn As New OleDbConnection(ConnectionStringDB)
        Dim cm As New OleDbCommand
        Dim Marcas As String = ""
        cm.Connection = cn
        ' OLE DB binds "?" by position, and the inbox placeholder comes before the IN list in the
        ' SQL. That is why this parameter must be added before any key. A Nothing inbox is sent as
        ' "".
        cm.Parameters.AddWithValue("@CaixaEntrada", If(CaixaEntrada, ""))
        ' Each non-blank key adds one "?" to Marcas and one parameter, in the same order. For
        ' example, " 'K1','K2'" gives Marcas "?,?" and the parameters K1 and K2, because spaces
        ' and then quotes are trimmed.
        For Each Chave As String In ChavesTicket.Split(","c)
            If Chave.Trim.Length <> 0 Then
                Marcas &= IIf(Marcas.Length = 0, "?", ",?")
                cm.Parameters.AddWithValue("@Chave", Chave.Trim.Trim("'"c))
            End If
        Next
        ' With no usable key the IN list would be empty. The function returns False before opening
        ' the connection, and the grid keeps its old contents.
        If Marcas.Length = 0 Then Return False
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Distinct applies to all selected columns. The same emitter product therefore appears
            ' twice if its EAN, description or unit differ between notes. FatorConvEstoque starts
            ' as the text '1.000000', and Aplicacao and Produto start empty for the user to fill.
            cm.CommandText = "select distinct Emitente = n.CNPJCPFEmitente, EAN = i.EAN, ProdutoEmitente = i.CodigoProduto," &
                             " Descricao = i.Descricao, UnidadeCompra = i.Unidade, FatorConvEstoque = '1.000000'," &
                             " Aplicacao = '', Produto = ''" &
                             " from RFDNota1 n (nolock), RFDNota1Item i (nolock)" &
                             " where i.CaixaEntrada = n.CaixaEntrada and i.CNPJCPFEmitente = n.CNPJCPFEmitente" &
                             " and i.Serie = n.Serie and i.Numero = n.Numero" &
                             " and n.CaixaEntrada = ? and n.ChaveAcessoNFE in (" & Marcas & ")" &
                             " and not exists ( select 1 from ProdutoEmitente pe (nolock)" &
                             " where pe.cnpjcpfMandatorio = '99999999999999'" &
                             " and pe.CnpjCpf = n.CNPJCPFEmitente and pe.ProdutoEmitente = i.CodigoProduto )"
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter(cm)
            da.Fill(ds, "Tabela")
            ' Clearing the binding and columns first lets the grid build its columns fresh from
            ' the new table instead of keeping columns from an earlier binding.
            DataGridView1.DataSource = Nothing
            DataGridView1.Columns.Clear()
            DataGridView1.DataSource = ds.Tables(0)
            Return True
        Catch ex As Exception
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Return False
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Grava em ProdutoEmitente, como em frmProduto (mandatório '99999999999999', apaga e inclui),
    ''' as linhas da grid de GerarProdutoEmitenteFaltante que têm Produto ("código  |  descrição").
    ''' </summary>
    Function SalvarProdutoEmitenteFaltante(ByRef DataGridView1 As System.Windows.Forms.DataGridView, ByVal ConnectionStringDB As String, ByVal UsuarioLogin As String) As Boolean
        Dim cn As New OleDbConnection(ConnectionStringDB)
        Dim cm As New OleDbCommand
        cm.Connection = cn
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' All grid rows are processed, not only selected ones. Rows are saved one by one
            ' without a transaction.
            For Each Linha As System.Windows.Forms.DataGridViewRow In DataGridView1.Rows
                ' Only the text before the first "|" is kept, so "123  |  PARAFUSO" gives "123".
                ' Rows whose Produto is empty are skipped.
                Dim Produto As String = Linha.Cells("Produto").Value.ToString.Split("|"c)(0).Trim
                If Produto.Length = 0 Then Continue For
                Dim Emitente As String = Linha.Cells("Emitente").Value.ToString.Trim
                Dim ProdutoEmitente As String = Linha.Cells("ProdutoEmitente").Value.ToString.Trim

                cm.Parameters.Clear()
                ' Deleting before inserting replaces any existing relation for this emitter and
                ' product, so saving twice does not duplicate it. A failure between the two
                ' statements leaves the pair with no relation.
                cm.CommandText = "delete ProdutoEmitente where cnpjcpfMandatorio = '99999999999999' and cnpjcpf = ? and ProdutoEmitente = ?"
                cm.Parameters.AddWithValue("@cnpjcpf", Emitente)
                cm.Parameters.AddWithValue("@ProdutoEmitente", ProdutoEmitente)
                cm.ExecuteNonQuery()

                cm.Parameters.Clear()
                cm.CommandText = "insert into ProdutoEmitente (cnpjcpf, ProdutoEmitente, cnpjcpfMandatorio, Produto, DataHoraRelacionamento," &
                                 " Usuario, UsuarioAlteracao, UnidadeCompra, FatorConvEstoque, UsoNFEntrada)" &
                                 " values (?, ?, '99999999999999', ?, GetDate(), ?, ?, ?, ?, ?)"
                cm.Parameters.AddWithValue("@cnpjcpf", Emitente)
                cm.Parameters.AddWithValue("@ProdutoEmitente", ProdutoEmitente)
                cm.Parameters.AddWithValue("@Produto", Produto)
                cm.Parameters.AddWithValue("@Usuario", If(UsuarioLogin, ""))
                cm.Parameters.AddWithValue("@UsuarioAlteracao", If(UsuarioLogin, ""))
                cm.Parameters.AddWithValue("@UnidadeCompra", Linha.Cells("UnidadeCompra").Value.ToString.Trim)
                ' Val reads only "." as a decimal point, so commas are turned into dots first.
                ' "1,5" becomes 1.5, and non-numeric text becomes 0.
                cm.Parameters.AddWithValue("@FatorConvEstoque", Val(Linha.Cells("FatorConvEstoque").Value.ToString.Trim.Replace(",", ".")))
                ' The grid's Aplicacao column is stored in the UsoNFEntrada column.
                cm.Parameters.AddWithValue("@UsoNFEntrada", Linha.Cells("Aplicacao").Value.ToString.Trim)
                cm.ExecuteNonQuery()
            Next
            ' True is returned even when no row had a Produto and nothing was written.
            Return True
        Catch ex As Exception
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Return False
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Function
End Class

' Deletes a product's tax rows and writes audit rows through a shared OleDb connection DB and
' command cmd. ExcluirImpostos... removes the product's ProdutosSefaz and ProdutosFederal rows in
' two databases, clears its reference code and logs the change. The two GravaLog methods add rows
' to SpedSinc log tables. Every statement goes through ExecutarComando, which fills the "?"
' markers of the SQL text by position.
Imports System.Data.OleDb
Imports System.Data
Imports System.Windows.Forms

Partial Public Class Produtos

    ''' <summary>
    ''' OleDb ignores parameter names and fills each "?" by position, so valores must follow the
    ''' order of the markers in comando. A Nothing value is sent as an empty string, not as a
    ''' database null.
    ''' </summary>
    Private Sub ExecutarComando(ByVal comando As String, ByVal ParamArray valores As String())
        cmd.CommandText = comando
        cmd.Parameters.Clear()
        For Each valor As String In valores
            cmd.Parameters.AddWithValue("?", If(valor, String.Empty))
        Next
        Try
            cmd.ExecuteNonQuery()
        Finally
            ' Clearing in Finally leaves cmd with no stale parameters even when ExecuteNonQuery
            ' throws, so the next statement starts clean.
            cmd.Parameters.Clear()
        End Try
    End Sub

    Public Sub ExcluirImpostosProdutoComNcmDiferenteConsinco_DORMENIA_VIEWS(ByVal Produto As String)
        Try
            ' DB is opened only if closed, and the Finally below closes it however the method
            ' exits.
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' The fixed cnpjcpfMandatorio literal and the product select the rows. Both tax tables
            ' are cleared first in the connected database, then in the [12345678000100] database,
            ' one statement at a time.
            SQL = "delete ProdutosSefaz"
            SQL = SQL & " where cnpjcpfMandatorio = " & Funcoes.aspas("99999999999999")
            SQL = SQL & " and Produto = ?"
            ExecutarComando(SQL, Produto)

            SQL = "delete ProdutosFederal"
            SQL = SQL & " where cnpjcpfMandatorio = " & Funcoes.aspas("99999999999999")
            SQL = SQL & " and Produto = ?"
            ExecutarComando(SQL, Produto)

            SQL = "delete [12345678000100].dbo.ProdutosSefaz"
            SQL = SQL & " where cnpjcpfMandatorio = " & Funcoes.aspas("99999999999999")
            SQL = SQL & " and Produto = ?"
            ExecutarComando(SQL, Produto)

            SQL = "delete [12345678000100].dbo.ProdutosFederal"
            SQL = SQL & " where cnpjcpfMandatorio = " & Funcoes.aspas("99999999999999")
            SQL = SQL & " and Produto = ?"
            ExecutarComando(SQL, Produto)

            ' Values go in marker order: the login fills UsuarioAlteracao, then Produto fills the
            ' where clause. Swapping them would compare Produto against the login.
            SQL = "update [12345678000100].dbo.Produtos set "
            SQL = SQL & " ProdutoReferencialSPED = '',"
            SQL = SQL & " DataCadastramento = GETDATE(),"
            SQL = SQL & " UsuarioAlteracao = ?"
            SQL = SQL & " where cnpjcpfMandatorio = " & Funcoes.aspas("99999999999999")
            SQL = SQL & " and Produto = ?"
            ExecutarComando(SQL, MySettingsUsuarioLogin, Produto)

            ' Descricao is not a parameter of this method, so the log gets whatever it holds at
            ' call time. cmd arrives with no parameters, because ExecutarComando has cleared them.
            GravarLOGProduto(cmd, Produto, Descricao, MySettingsUsuarioLogin, "Excluído pelo SpedSinc por ter NCM X NCM enviado pela Consinco.", "E", False)

        Catch ex As System.Data.OleDb.OleDbException
            ' This handler comes before the general one, so database errors get their own prefix.
            ' Only the message is kept; the original exception is not passed on as an inner
            ' exception.
            Dim MensagemGravar As String
            MensagemGravar = ex.Message
            Throw New System.Exception("Aviso do Banco de Dados: " & MensagemGravar)
        Catch ex As System.Exception
            Dim strMsg As String
            strMsg = ex.Message()
            Throw New System.Exception("Mensagem do Processamento: " & strMsg)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    Public Sub GravaLogSpedSincVIEWProdutos(ByVal Produto As String, ByVal Descricao As String, ByVal AcaoExecutada As String, ByVal ComandoSQL As String, ByVal Caducado As Boolean)
        ' A True Caducado skips the log entirely, without touching DB.
        If Caducado = True Then
            Exit Sub
        End If
        Try
            ' This method keeps the current ConnectionString and never closes DB, so it writes to
            ' whatever database DB targets at the time.
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "insert SPEDSINCProdutos_log ("
            SQL = SQL & " Produto,"
            SQL = SQL & " Descricao,"
            SQL = SQL & " AcaoExecutada,"
            SQL = SQL & " DataHora,"
            SQL = SQL & " Usuario,"
            SQL = SQL & " SQL"
            SQL = SQL & " ) VALUES ("
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            ' DataHora comes from the server clock and Usuario is always 'SpedSinc'. The four
            ' markers take Produto, Descricao, AcaoExecutada and ComandoSQL, in that order.
            SQL = SQL & "GETDATE(),"
            SQL = SQL & "'SpedSinc',"
            SQL = SQL & "?)"
            ExecutarComando(SQL, Produto, Descricao, AcaoExecutada, ComandoSQL)
        Catch ex As System.Exception
            Throw New System.Exception("Erro ao Gravar Log SpedSinc Produtos: " & ex.Message)
        End Try
    End Sub

    Public Sub GravaLogSpedSincVIEWProdutosEmitente(ByVal cnpjcpf As String, ByVal ProdutoEmitente As String, ByVal Produto As String, _
                                                    ByVal UnidadeCompra As String, ByVal FatorConvEstoque As String, ByVal UsoNFEntrada As String, _
                                                    ByVal UltimoNFE As String, ByVal Desativado As String, ByVal ComandoSQL As String, ByVal Caducado As Boolean)

        If Caducado = True Then
            Exit Sub
        End If

        Try
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "insert SPEDSINCProdutoEmitente_Log ("
            SQL = SQL & " cnpjcpf,"
            SQL = SQL & " ProdutoEmitente,"
            SQL = SQL & " Produto,"
            SQL = SQL & " UnidadeCompra,"
            SQL = SQL & " FatorConvEstoque,"
            SQL = SQL & " UsoNFEntrada,"
            SQL = SQL & " UltimoNFE,"
            SQL = SQL & " Desativado,"
            SQL = SQL & " DataHora,"
            SQL = SQL & " Usuario,"
            SQL = SQL & " SQL"
            SQL = SQL & " ) VALUES ("
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            ' FatorConvEstoque goes into the text through Funcoes.SQLDecimal rather than a marker,
            ' so it is left out of the value list. The eight markers take cnpjcpf,
            ' ProdutoEmitente, Produto and UnidadeCompra, then UsoNFEntrada, UltimoNFE, Desativado
            ' and ComandoSQL.
            SQL = SQL & Funcoes.SQLDecimal(FatorConvEstoque) & ","
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "?,"
            SQL = SQL & "GETDATE(),"
            SQL = SQL & "'SpedSinc',"
            SQL = SQL & "?)"
            ExecutarComando(SQL, cnpjcpf, ProdutoEmitente, Produto, UnidadeCompra, UsoNFEntrada, UltimoNFE, Desativado, ComandoSQL)
        Catch ex As System.Exception
            ' Every failure, OleDb ones included, is rethrown with this one prefix, and the
            ' Finally still closes DB.
            Throw New System.Exception("Erro ao Gravar Log SpedSinc Produto Emitente: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

End Class

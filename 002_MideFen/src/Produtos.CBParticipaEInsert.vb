Imports System.Data.OleDb
Imports DocumentFormat.OpenXml.Office2013.Excel
Imports TORROREXCripto
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class Produtos


    ''' <summary>
    ''' Looks for other products that already use barcode CB, running a series of lookups on
    ''' Produtos and ProdutosCB. Each hit rewrites or extends Msg. The result is "" when nothing
    ''' matched; otherwise it is text naming the clashing product(s). Consistencia calls this for
    ''' the main EAN and for each related code, and treats any non-blank result as a conflict.
    ''' </summary>
    Public Function CBParticipaOutrosProdutos(Produto As String,
                                              CB As String,
                                              VincularCaixaEntradaProdutosCB As String,
                                              CaixaEntrada As String) As String
        Dim Msg As String = ""

        ' A blank or all-space barcode returns "" at once, before the connection is touched.
        If CB.Trim.Length = 0 Then
            Return ""
        End If

        Try
            ' The object's DB connection is pointed at the SPED database here. Finally closes it
            ' whenever it is open, so it ends closed even if it was open on entry.
            Me.DB.ConnectionString = Me.ConnectionStringSPED
            If Me.DB.State = ConnectionState.Closed Then Me.DB.Open()

            ' First lookup: another active, unblocked product whose own CB equals the barcode.
            ' Example: with Produto "100" and CB "7891234567895", if product "200" holds that CB,
            ' Msg becomes "[*200*] - <descrição> - CB: 7891234567895".
            Me.SQL = "SELECT * FROM Produtos (nolock)"
            Me.SQL += " where cnpjcpfMandatorio = '99999999999999'"
            Me.SQL += " and Produto <> ?"
            Me.SQL += " and   CB = ?"
            Me.SQL += " and   isnull(BloqueadoImpSped, 'N') <> 'S'"
            Me.SQL += " and   isnull(Desativado, 'N') <> 'S'"
            Me.cmd.CommandText = Me.SQL
            Me.cmd.Parameters.Clear()
            ' OleDb binds "?" markers by position, not by name. The AddWithValue calls must
            ' therefore follow the order of the markers in the SQL text.
            Me.cmd.Parameters.AddWithValue("@Produto", Produto)
            Me.cmd.Parameters.AddWithValue("@CB", CB)
            Me.RS = Me.cmd.ExecuteReader
            If Me.RS.Read Then
                Msg = "[*" & Me.RS("Produto").ToString.Trim & "*] - " & Me.RS("Descricao").ToString.Trim.Replace(vbLf, "") & " - CB: " & Me.RS("CB").ToString.Trim.Replace(vbLf, "")
            End If
            Me.RS.Close()

            ' Second lookup: the barcode is bound to both markers. This finds a product whose code
            ' equals the barcode and which carries a different, non-blank CB. A hit replaces the
            ' message from the first lookup.
            Me.SQL = "SELECT * FROM Produtos (nolock)"
            Me.SQL += " where cnpjcpfMandatorio = '99999999999999'"
            Me.SQL += " and Produto = ?"
            Me.SQL += " and   CB <>  ?"
            Me.SQL += " and  Isnull(CB,'') <> ''"
            Me.SQL += " and   isnull(BloqueadoImpSped, 'N') <> 'S'"
            Me.SQL += " and   isnull(Desativado, 'N') <> 'S'"
            Me.cmd.CommandText = Me.SQL
            Me.cmd.Parameters.Clear()
            Me.cmd.Parameters.AddWithValue("@ProdutoCB", CB)
            Me.cmd.Parameters.AddWithValue("@CB", CB)
            Me.RS = Me.cmd.ExecuteReader
            If Me.RS.Read Then
                Msg = "[*" & Me.RS("Produto").ToString.Trim & "*] - " & Me.RS("Descricao").ToString.Trim.Replace(vbLf, "") & " - CB: " & Me.RS("CB").ToString.Trim.Replace(vbLf, "")
            End If
            Me.RS.Close()

            ' Third lookup: a product other than Produto whose code and CB both equal the barcode.
            ' A hit again replaces Msg.
            Me.SQL = "SELECT * FROM Produtos (nolock)"
            Me.SQL += " where cnpjcpfMandatorio = '99999999999999'"
            Me.SQL += " and Produto <>?"
            Me.SQL += " and   Produto = ?"
            Me.SQL += " and   CB = ?"
            Me.SQL += " and   isnull(BloqueadoImpSped, 'N') <> 'S'"
            Me.SQL += " and   isnull(Desativado, 'N') <> 'S'"
            Me.cmd.CommandText = Me.SQL
            Me.cmd.Parameters.Clear()
            Me.cmd.Parameters.AddWithValue("@Produto", Produto)
            Me.cmd.Parameters.AddWithValue("@ProdutoCB", CB)
            Me.cmd.Parameters.AddWithValue("@CB", CB)
            Me.RS = Me.cmd.ExecuteReader
            If Me.RS.Read Then
                Msg = "[*" & Me.RS("Produto").ToString.Trim & "*] - " & Me.RS("Descricao").ToString.Trim.Replace(vbLf, "") & " - CB: " & Me.RS("CB").ToString.Trim.Replace(vbLf, "")
            End If
            Me.RS.Close()

            ' The third query runs a second time with its parameters still bound. A hit appends a
            ' second line holding only the code and description.
            Me.cmd.CommandText = Me.SQL
            Me.RS = Me.cmd.ExecuteReader
            If Me.RS.Read Then
                Msg = Msg & vbCrLf & "[*" & Me.RS("Produto").ToString.Trim & "*] - " & Me.RS("Descricao").ToString.Trim.Replace(vbLf, "")
            End If
            Me.RS.Close()

            ' The ProdutosCB lookup adds one "[*code*]" line for each row where another product
            ' has this barcode.
            Me.SQL = "SELECT * FROM ProdutosCB (nolock)"
            Me.SQL += " where cnpjcpfMandatorio = '99999999999999'"
            Me.SQL += " and Produto <>?"
            Me.SQL += " and   CB = ?"
            Me.cmd.Parameters.Clear()
            Me.cmd.Parameters.AddWithValue("@Produto", Produto)
            Me.cmd.Parameters.AddWithValue("@CB", CB)
            ' The CaixaEntrada marker is appended last. Its parameter, added after the other two,
            ' therefore stays in positional order.
            If VincularCaixaEntradaProdutosCB = "S" Then
                Me.SQL += " and CaixaEntrada = ?"
                Me.cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            End If

            Me.cmd.CommandText = Me.SQL
            Me.RS = Me.cmd.ExecuteReader
            Dim CabecalhoOutroPLU As Boolean = False
            Do While Me.RS.Read
                ' On the first row only, the header is put directly in front of whatever the
                ' earlier lookups left in Msg.
                If Not CabecalhoOutroPLU Then Msg = "EAN Informado já existe cadastrado em outro PLU" & Msg
                CabecalhoOutroPLU = True
                Msg = Msg & vbCrLf & "[*" & Me.RS("Produto").ToString.Trim & "*]"
            Loop
            Me.RS.Close()

            ' Last lookup: an active product other than Produto whose code is the barcode.
            ' BloqueadoImpSped is not filtered here. A hit replaces all the text built so far with
            ' a single message.
            Me.SQL = "SELECT * FROM Produtos (nolock)"
            Me.SQL += " where cnpjcpfMandatorio = '99999999999999'"
            Me.SQL += " and   Produto = ?"
            Me.SQL += " and   Produto <> ?"
            Me.SQL += " and   isnull(Desativado, 'N') <> 'S'"
            Me.cmd.CommandText = Me.SQL
            Me.cmd.Parameters.Clear()
            Me.cmd.Parameters.AddWithValue("@ProdutoCB", CB)
            Me.cmd.Parameters.AddWithValue("@Produto", Produto)
            Me.RS = Me.cmd.ExecuteReader
            If Me.RS.Read Then
                Msg = "EAN Informado já existe cadastrado com PLU[*" & Me.RS("Produto").ToString.Trim & "*] - " & Me.RS("Descricao").ToString.Trim.Replace(vbLf, "")
            End If
            Me.RS.Close()

        Catch ex1 As OleDbException
            ' Errors are returned as the message. Callers that test for a non-blank result
            ' therefore treat a failed lookup as a conflict as well.
            Msg = "Mensagem do Banco de Dados: " & "Erro No Banco de Dados: " & ex1.Message
        Catch ex2 As Exception
            Msg = "Mensagem: " & ex2.Message
        Finally
            ' The parameters are cleared so the next use of cmd starts with none.
            Me.cmd.Parameters.Clear()
            If Me.DB.State = ConnectionState.Open Then Me.DB.Close()
        End Try

        Return Msg

    End Function

    ''' <summary>
    ''' Builds the text of an INSERT for this product into NomeTabela. It returns either the column
    ''' list alone or, when AproveitaVALUES is True, the list plus a VALUES clause filled from this
    ''' object's fields.
    ''' </summary>
    Public Function MontaStringINSERTProdutos(NomeTabela As String,
                                              AproveitaVALUES As Boolean,
                                              TSPED As String
                                            ) As String
        Dim linha As String = ""

        linha = ""
        linha += "INSERT INTO " & NomeTabela & " ("
        linha += "cnpjcpfMandatorio,"
        linha += "Produto,"
        linha += "CB,"
        linha += "Apelido,"
        linha += "ValorRefVenda,"
        linha += "QtdeUnitICMSValorPauta,"
        linha += "ProdutoRegistroSped,"
        linha += "Descricao,"
        linha += "DescricaoFiscal,"
        linha += "UnidadeEstoque,"
        linha += "UnidadeComercial,"
        linha += "FatorConvComercial,"
        linha += "TipoItem,"
        linha += "GeneroItem,"
        linha += "CodigoServico,"
        linha += "CodigoServicoPrestados,"
        linha += "OrigemMercadoria,"
        linha += "ContaContabil,"
        linha += "ContaContabilEntradas,"
        linha += "EX_IPI,"
        linha += "Capitulo,"
        linha += "Item,"
        linha += "DataCriacao,"
        linha += "UsuarioCriacao,"

        linha += "IndicadorPropriedade,"
        linha += "CnpjCpfPropriedade,"
        linha += "ProdutoReferencialSPED,"
        linha += "FlagCombustivel,"
        linha += "BloqueadoImpSPED,"
        linha += "cProdANP,"
        linha += "FormulacaoDireta,"
        linha += "Desativado,"
        linha += "NaoSincBuffer,"
        linha += "IgnorarDivergICMS,"
        linha += "ArmazemSped,"
        linha += "DataCadastramento,"
        linha += "UsuarioAlteracao,"
        linha += "DataAlteracaoTela,"
        linha += "UsuarioAlteracaoTela,"
        linha += "ProdutoEssencial,"
        ' The ICMS credit column is included only when the lookup for CaixaEntrada returns True.
        ' The seven classification columns appear only when TSPED is "S".
        If Funcoes.VerificaProdutoInsumoConsumoCreditoICMS(Me.ConnectionStringSPED, Me.CaixaEntrada) Then linha += "ProdutoInsumoConsumoCreditoICMS,"
        If TSPED = "S" Then
            linha += "FlagGenerico,"
            linha += "FlagControlaEstoque,"
            linha += "Departamento,"
            linha += "Setor,"
            linha += "Grupo,"
            linha += "SubGrupo,"
            linha += "Familia,"
        End If
        ' FlagJaUsadoSPED is always the last column, which is why it has no trailing comma.
        linha += "FlagJaUsadoSPED"
        linha += ") "

        ' Without VALUES, the result ends with ") " so the caller can append its own VALUES or
        ' SELECT.
        If AproveitaVALUES = False Then
            Return linha
        End If

        ' The values follow the column order above exactly. Each optional block repeats the same
        ' condition, so both lists have the same count.
        linha = linha & "VALUES ("
        ' This fixed cnpjcpfMandatorio is the same constant that CBParticipaOutrosProdutos filters
        ' on.
        linha = linha & Funcoes.aspas("99999999999999") & ","
        linha = linha & Funcoes.aspas(Produto) & ","
        linha = linha & Funcoes.aspas(Me.CB) & ","
        linha = linha & Funcoes.aspas(Apelido) & ","
        ' Text goes through Funcoes.aspas and numbers through Funcoes.SQLDecimal. Both are
        ' embedded as literals in the statement.
        linha = linha & Funcoes.SQLDecimal(ValorRefVenda) & ","
        linha = linha & Funcoes.SQLDecimal(QtdeUnitICMSValorPauta) & ","
        linha = linha & Funcoes.aspas(ProdutoRegistroSped) & ","
        ' Descriptions are trimmed and stripped of line feeds, the same treatment
        ' CBParticipaOutrosProdutos applies when it reads them back.
        linha = linha & Funcoes.aspas(Descricao.Trim.Replace(vbLf, "")) & ","
        linha = linha & Funcoes.aspas(DescricaoFiscal.Trim.Replace(vbLf, "")) & ","
        linha = linha & Funcoes.aspas(UnidadeEstoque) & ","
        linha = linha & Funcoes.aspas(UnidadeComercial) & ","
        linha = linha & Funcoes.SQLDecimal(FatorConvComercial) & ","
        linha = linha & Funcoes.aspas(TipoItem) & ","
        linha = linha & Funcoes.aspas(GeneroItem) & ","
        linha = linha & Funcoes.aspas(CodigoServico) & ","
        linha = linha & Funcoes.aspas(CodigoServicoPrestados) & ","
        linha = linha & Funcoes.aspas(OrigemMercadoria) & ","
        linha = linha & Funcoes.aspas(ContaContabil) & ","
        linha = linha & Funcoes.aspas(ContaContabilEntradas) & ","
        linha = linha & Funcoes.aspas(EX_IPI) & ","
        linha = linha & Funcoes.aspas(Capitulo) & ","
        ' The ItemNCM field fills the column named Item.
        linha = linha & Funcoes.aspas(ItemNCM) & ","
        ' Dates come from the server's GETDATE(), and each user column takes
        ' MySettingsUsuarioLogin.
        linha = linha & "GETDATE()," 'DataCriacao
        linha = linha & Funcoes.aspas(Me.MySettingsUsuarioLogin) & "," 'UsuarioCriacao

        linha = linha & Funcoes.aspas(IndicadorPropriedade) & ","
        linha = linha & Funcoes.aspas(CnpjCpfPropriedade) & ","
        linha = linha & Funcoes.aspas(ProdutoReferencialSPED) & ","
        linha = linha & Funcoes.aspas(FlagCombustivel) & ","
        linha = linha & Funcoes.aspas(BloqueadoImpSPED) & ","
        linha = linha & Funcoes.aspas(cProdANP) & ","
        linha = linha & Funcoes.aspas(FormulacaoDireta) & ","
        linha = linha & Funcoes.aspas(Desativado) & ","
        linha = linha & Funcoes.aspas(NaoSincBuffer) & ","
        linha = linha & Funcoes.aspas(IgnorarDivergICMS) & ","
        linha = linha & Funcoes.aspas(ArmazemSped) & ","
        linha = linha & "GETDATE()," 'DataCadastramento
        linha = linha & Funcoes.aspas(Me.MySettingsUsuarioLogin) & "," 'UsuarioAlteracao
        linha = linha & "GETDATE()," 'DataAlteracaoTela
        linha = linha & Funcoes.aspas(Me.MySettingsUsuarioLogin) & "," 'UsuarioAlteracaoTela
        linha = linha & Funcoes.aspas(ProdutoEssencial) & ","
        ' VerificaProdutoInsumoConsumoCreditoICMS is called again here. It must give the same
        ' answer as it did for the column list, or the column and value counts will differ.
        If Funcoes.VerificaProdutoInsumoConsumoCreditoICMS(Me.ConnectionStringSPED, Me.CaixaEntrada) Then linha = linha & Funcoes.aspas(ProdutoInsumoConsumoCreditoICMS) & ","
        If TSPED = "S" Then
            linha = linha & Funcoes.aspas(FlagGenerico) & ","
            linha = linha & Funcoes.aspas(FlagControlaEstoque) & ","
            linha = linha & Funcoes.aspas(Departamento) & ","
            linha = linha & Funcoes.aspas(Setor) & ","
            linha = linha & Funcoes.aspas(Grupo) & ","
            linha = linha & Funcoes.aspas(SubGrupo) & ","
            linha = linha & Funcoes.aspas(Familia) & ","
        End If
        linha = linha & Funcoes.aspas(FlagJaUsadoSPED) & ")"

        Return linha

    End Function
End Class

Imports System.IO
Public Class CadProdTSPEDSimplificado
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Connection shared by every method except ImportarArquivoPVA_ProdutosSimplificado and
    ''' ImportarPlanilhaGrid, which use their own. Each method reassigns its ConnectionString on
    ''' entry. OleDb only allows that while the connection is closed, so every method closes it in
    ''' Finally, and two calls must never overlap.
    ''' </summary>
    Private DB As New OleDb.OleDbConnection
    ''' <summary>
    ''' Bound to DB here and rebound in each method. CommandText and Parameters are overwritten for
    ''' every statement, so any reader opened on this command must be closed before the command runs
    ''' the next statement.
    ''' </summary>
    Private cmd As New OleDb.OleDbCommand
    Private objTran As OleDb.OleDbTransaction
    ''' <summary>
    ''' Reader for the current SELECT. Every method closes it before issuing the next statement
    ''' through the shared command, because the same connection carries both.
    ''' </summary>
    Private RS As OleDb.OleDbDataReader
    ''' <summary>
    ''' Scratch buffer for the statement being built. Each method rebuilds it from the start, so
    ''' after a call it holds only the last statement that was run.
    ''' </summary>
    Private SQL As String
    ''' <summary>
    ''' Filled once by the constructor. The CENTRALIZADOR string serves most methods and the
    ''' MYGASGER string is read only by PesquisarInternetNCM. MostraProdutosCBRelacionados reaches a
    ''' database given by name through the CENTRALIZADOR connection.
    ''' </summary>
    Private ConnectionStringSPED As String = ""
    Private ConnectionStringCENTRALIZADOR As String = ""
    Private ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' Filled by PopularGridCadastroProdutos into the table "Tabela" and bound to the grid. Fill
    ''' appends to an existing table, so rows from earlier calls remain unless the caller clears the
    ''' table first.
    ''' </summary>
    Public DataSet As New DataSet
    Public PRD As String = ""
    Public SPEDX As String = ""
    Public GGETX As String = ""
    Public GCD As String = ""
    Public GCDDataValidade As String = ""
    Public INTE As String = ""
    Public TSPED As String = ""
    Public INTENativ As String = ""
    Public NomeCaixaEntrada As String = ""
    Public DefaulUsoNFEntrada As String = ""
    Public IndAtivSPEDFederal As String = ""
    ''' <summary>
    ''' Written to IndAtivProd of ProdutosSefaz and ProdutosFederal by SalvarCadastroProdutos. It is
    ''' also part of the Sefaz match key, so it must be set before saving or new rows are inserted
    ''' under an empty value.
    ''' </summary>
    Public IndAtiv As String = ""
    Public OptanteSimplesNacional As String = ""
    ''' <summary>
    ''' UF used by SalvarCadastroProdutos both to find and to write ProdutosSefaz rows; a different
    ''' value here makes the save create a separate row set per UF.
    ''' </summary>
    Public UFCaixaEntrada As String = ""
    Public RegimeTributario As String = ""
    Public NomeRegraConversaoICMS As String = ""
    Public NomeRegraConversaoIPI As String = ""
    Public CodContribuicao As String = ""
    Public InscricaoMunicipal As String = ""
    Public CodigoCidadeCaixaEntrada As String = ""
    Public CodIncTrib As String = ""
    Public IndAproCred As String = ""
    Public CodTipoCont As String = ""
    Public BlocoP As String = ""
    Public IgnorarSPEDSefaz As Boolean = False
    Public CaixaEntradaBaseRelacionaProduto As String = ""
    Public CNAE As String = ""
    Public CodigoGenerioNFServico As String = ""
    Public COD_AJ_APUR As String
    Public COD_AJ_APUR_ENTRADA As String
    Public COD_AJ_APUR_13 As String
    Public CodRecM205 As String
    Public CodRecM605 As String
    Public Nome As String
    Public Endereco As String
    Public Nro As String
    Public Bairro As String
    Public Cidade As String
    Public UF As String
    Public IE As String
    Public Identificacao As String
    Public Telefone As String
    ''' <summary>
    ''' Login recorded in UsuarioAlteracao on every save. It is used for UsuarioCriacao only when
    ''' that column is still null.
    ''' </summary>
    Public MySettingsUsuarioLogin As String = ""

    ''' <summary>
    ''' Only stores the three connection strings and binds the shared command; no connection is
    ''' opened until a method runs.
    ''' </summary>
    Public Sub New(_ConnectionStringMYGASGER As String, _ConnectionStringCENTRALIZADOR As String, _ConnectionStringSPED As String)
        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        cmd.Connection = DB
    End Sub

    ''' <summary>
    ''' Returns every CB linked to the product as one string, each value preceded by a line break.
    ''' For CBs "789" and "123" the result is vbNewLine &amp; "789" &amp; vbNewLine &amp; "123".
    ''' With no match, or on an error that has been shown in a message box, the result stays "".
    ''' </summary>
    Public Function MostraProdutosCBRelacionados(Produto As String, CaixaEntrada As String, NomeDatabaseSPED As String) As String
        MostraProdutosCBRelacionados = ""

        DB.ConnectionString = ConnectionStringCENTRALIZADOR
        cmd.Connection = DB

        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            SQL = "select CB"
            ' The database name cannot be sent as a parameter, so it is wrapped by
            ' NomeBancoDelimitado before being concatenated into the three-part table name.
            SQL = SQL & " from  " & NomeBancoDelimitado(NomeDatabaseSPED) & "..ProdutosCB with (nolock)"
            SQL = SQL & " where cnpjcpfMandatorio = '99999999999999'"
            ' OleDb parameters are positional: the single "?" here is filled by the one
            ' AddWithValue below, whatever name is given to it.
            SQL = SQL & " and Produto = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", Produto)
            RS = cmd.ExecuteReader
            While RS.Read
                MostraProdutosCBRelacionados = MostraProdutosCBRelacionados & vbNewLine & RS("CB").ToString.Trim()
            End While
            RS.Close()
        Catch ex As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' Clearing the parameters in Finally keeps this value from being carried into the next
            ' statement run on the shared command.
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Returns the name as a bracketed SQL Server identifier. One outer pair of brackets is removed
    ''' first, so an already delimited name is not wrapped twice. "Sped" gives "[Sped]"; "[A]]B]" is
    ''' unwrapped to "A]B" and then re-escaped to "[A]]B]". Nothing or blanks give "[]".
    ''' </summary>
    Private Function NomeBancoDelimitado(Nome As String) As String
        Dim N As String = If(Nome, "").Trim()
        If N.Length >= 2 AndAlso N.StartsWith("[") AndAlso N.EndsWith("]") Then
            ' Undoing the "]]" escape here before re-escaping below keeps a name that was
            ' delimited once from being escaped twice.
            N = N.Substring(1, N.Length - 2).Replace("]]", "]")
        End If
        Return "[" & N.Replace("]", "]]") & "]"
    End Function
    ''' <summary>
    ''' Loads the parameter row for the inbox and expands its three pipe-separated lists into one
    ''' grid row per position. ListaLike "A%|B%", ListaPi "1|3" and ListaPf "2|4" give the rows
    ''' (A%,1,2) and (B%,3,4). Returns True once the grid is bound, even when no parameter row
    ''' exists, in which case the grid is empty.
    ''' </summary>
    Public Function PopularGridProdMascaraECF(ByRef DataGridView1 As DataGridView, CaixaEntrada As String) As Boolean
        PopularGridProdMascaraECF = False

        DB.ConnectionString = ConnectionStringCENTRALIZADOR
        cmd.Connection = DB
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            Dim ListaPf As String = ""
            Dim ListaPi As String = ""
            Dim ListaLike As String = ""
            SQL = "select * from TORROREXGadgetParametro"
            SQL = SQL & " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' At most one parameter row per inbox is expected. Only the first row read is used,
            ' and without a row all three lists stay "".
            If RS.Read Then
                ListaPi = RS("ListaPi").ToString.Trim
                ListaPf = RS("ListaPf").ToString.Trim
                ListaLike = RS("ListaLike").ToString.Trim
            End If
            RS.Close()

            Dim DT As New DataTable
            Dim DR As DataRow
            DT.Columns.Add("ListaLike")
            DT.Columns.Add("ListaPi")
            DT.Columns.Add("ListaPf")
            ' The Like list decides how many rows are built. ListaPi and ListaPf must have at
            ' least as many segments; otherwise the index lookup throws, the generic handler shows
            ' it, and the method returns False.
            If ListaLike.Trim.Length <> 0 Then
                Dim ArrayLike() As String = ListaLike.Split("|")
                Dim ArrayListaPi() As String = ListaPi.Split("|")
                Dim ArrayListaPf() As String = ListaPf.Split("|")

                For i = 0 To ArrayLike.Length - 1
                    ' Positions with a blank Like entry are skipped entirely, together with their
                    ' Pi and Pf values at the same index.
                    If ArrayLike(i).Trim.Length <> 0 Then
                        DR = DT.NewRow
                        DR("ListaLike") = ArrayLike(i).Trim
                        DR("ListaPi") = ArrayListaPi(i).Trim
                        DR("ListaPf") = ArrayListaPf(i).Trim
                        DT.Rows.Add(DR)
                    End If
                Next
            End If
            DataGridView1.DataSource = DT
            PopularGridProdMascaraECF = True
        Catch ex As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Writes the grid back into the three pipe-separated lists read by PopularGridProdMascaraECF.
    ''' The same row order in all three lists keeps each Like, Pi and Pf together. It creates the
    ''' inbox's parameter row when missing and then updates it. Returns False after showing any
    ''' error, including a cell whose Value is Nothing.
    ''' </summary>
    Public Function SalvarCadProdMascaraECF(ByRef DataGridView1 As DataGridView, CaixaEntrada As String) As Boolean
        SalvarCadProdMascaraECF = False

        DB.ConnectionString = ConnectionStringCENTRALIZADOR
        cmd.Connection = DB
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            Dim ListaPf As String = ""
            Dim ListaPi As String = ""
            Dim ListaLike As String = ""
            ' Every value gets a trailing "|". Two rows with Pi 1 and 3 build "1|3|", which the
            ' block below trims to "1|3".
            For i = 0 To DataGridView1.Rows.Count - 1
                ListaPi = ListaPi & DataGridView1.Rows(i).Cells("ListaPi").Value.ToString.Trim & "|"
                ListaPf = ListaPf & DataGridView1.Rows(i).Cells("ListaPf").Value.ToString.Trim & "|"
                ListaLike = ListaLike & DataGridView1.Rows(i).Cells("ListaLike").Value.ToString.Trim & "|"
            Next
            ' Mid with length Trim.Length - 1 drops only the final "|". An empty grid leaves all
            ' three lists "", which the update then stores as empty.
            If ListaLike.Trim.Length <> 0 Then
                ListaPi = Mid(ListaPi, 1, ListaPi.Trim.Length - 1)
                ListaPf = Mid(ListaPf, 1, ListaPf.Trim.Length - 1)
                ListaLike = Mid(ListaLike, 1, ListaLike.Trim.Length - 1)
            End If
            Dim Existe As Boolean = False
            SQL = "select 1 from TORROREXGadgetParametro"
            SQL = SQL & " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            Existe = RS.Read
            RS.Close()
            ' The parameter row is inserted with only its key, so the single update below can fill
            ' the lists whether or not the row existed before. The insert and update are not in a
            ' transaction.
            If Not Existe Then
                SQL = "insert TORROREXGadgetParametro (CaixaEntrada) values (" & Funcoes.aspas(CaixaEntrada) & ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            End If
            SQL = "update TORROREXGadgetParametro set "
            SQL = SQL & "ListaPi = " & Funcoes.aspas(ListaPi) & ","
            SQL = SQL & "ListaPf = " & Funcoes.aspas(ListaPf) & ","
            SQL = SQL & "ListaLike = " & Funcoes.aspas(ListaLike)
            SQL = SQL & " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SalvarCadProdMascaraECF = True
        Catch ex As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    Public Function PesquisarPalavraNCM(CaixaEntrada As String, Palavra As String) As String
        PesquisarPalavraNCM = ""

        DB.ConnectionString = ConnectionStringCENTRALIZADOR
        cmd.Connection = DB

        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            ' max() always returns exactly one row, and it is NULL when nothing matches. RS.Read
            ' is then true, and the DBNull value turns into "" through ToString.
            SQL = "select NCM = max(NCM) from Produtos (nolock)"
            SQL = SQL & " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL = SQL & " and isnull(NCM,'') <> ''"
            ' The pattern requires the word followed by a space at the start of the description.
            ' "OLEO" matches "OLEO DIESEL" but not "OLEOSO" or "OLEO" on its own. When several
            ' products match, the largest NCM text wins.
            SQL = SQL & " and Descricao like '" & Replace(Palavra, "'", "''") & " %'"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then
                PesquisarPalavraNCM = RS("NCM").ToString.Trim
            End If
            RS.Close()
        Catch ex As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Looks up the NCM for an EAN in EFDCOLECAO over the MYGASGER connection, ignoring rows
    ''' without ProdutoReferencialSPED. The first row returned is used, in no stated order. The
    ''' result is "" when nothing is found.
    ''' </summary>
    Public Function PesquisarInternetNCM(EAN As String) As String
        PesquisarInternetNCM = ""

        DB.ConnectionString = ConnectionStringMYGASGER
        cmd.Connection = DB

        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            SQL = "select NCM from EFDCOLECAO (nolock)"
            SQL = SQL & " WHERE EAN =" & Funcoes.aspas(EAN)
            SQL = SQL & " AND isnull(ProdutoReferencialSPED,'') <> ''"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then
                PesquisarInternetNCM = RS("NCM").ToString.Trim
                ' Only an 8-character NCM is accepted. A value such as "2710.19" (7 characters) is
                ' discarded and "" is returned.
                If PesquisarInternetNCM.Trim.Length <> 8 Then
                    PesquisarInternetNCM = ""
                End If
            End If
            RS.Close()
        Catch ex As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Validates the whole grid first. Then, for each row, it updates Produtos and upserts one
    ''' ProdutosSefaz row and one ProdutosFederal row. No transaction wraps the loop, so rows saved
    ''' before a failing row stay saved while the rest are skipped. Returns True only when every row
    ''' was processed.
    ''' </summary>
    Public Function SalvarCadastroProdutos(ByRef DataGridView1 As DataGridView, Identificacao As String, ByRef lblStatusProgressBar As ToolStripProgressBar) As Boolean
        SalvarCadastroProdutos = False

        DB.ConnectionString = ConnectionStringCENTRALIZADOR
        cmd.Connection = DB

        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            Dim ExisteRegistroSemCodigoProduto As Boolean = False
            Dim ExisteRegistroSemUnidade As Boolean = False
            Dim ExisteRegistroComCestZerado As Boolean = False

            ' Each of the three scans stops at the first offending row. Only the presence of a
            ' problem is reported, not which rows have it.
            For i = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim.Length = 0 Or DataGridView1.Rows(i).Cells("Descricao").Value.ToString.Trim.Length = 0 Then
                    ExisteRegistroSemCodigoProduto = True
                    Exit For
                End If
            Next

            For i = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(i).Cells("Unidade").Value.ToString.Trim.Length = 0 Then
                    ExisteRegistroSemUnidade = True
                    Exit For
                End If
            Next

            For i = 0 To DataGridView1.Rows.Count - 1
                ' Only non-empty CEST values are checked. The trimmed text is compared with the
                ' number 0, so VB converts it to a number and "0" and "0000000" both count as
                ' zeroed.
                If DataGridView1.Rows(i).Cells("CEST").Value.ToString.Length > 0 Then
                    If DataGridView1.Rows(i).Cells("CEST").Value.ToString.Trim = 0 Then
                        ExisteRegistroComCestZerado = True
                        Exit For
                    End If
                End If
            Next

            If ExisteRegistroSemCodigoProduto Or ExisteRegistroSemUnidade Or ExisteRegistroComCestZerado Then
                Dim Mensagem As String = "ERRO: As Seguintes Inconsistencias Foram Detectadas:" & vbNewLine
                If ExisteRegistroSemCodigoProduto Then
                    Mensagem = Mensagem & vbNewLine & " -> Itens Sem Código de Produto e/ou Descrição"
                End If
                If ExisteRegistroSemUnidade Then
                    Mensagem = Mensagem & vbNewLine & " -> Itens Sem Unidade"
                End If
                If ExisteRegistroComCestZerado Then
                    Mensagem = Mensagem & vbNewLine & " -> Itens Com CEST Zerado"
                End If
                MsgBox(Mensagem & vbNewLine & vbNewLine & "Os Dados Não Serão Salvos", MsgBoxStyle.Critical, "MENSAGEM")
                ' Exit Function keeps the default False, and Finally still closes the connection
                ' before returning.
                Exit Function
            End If

            ' Maximum equals the row count, so the +1 per row below ends exactly at Maximum.
            lblStatusProgressBar.Maximum = DataGridView1.Rows.Count
            lblStatusProgressBar.Value = 0
            lblStatusProgressBar.Visible = True

            For i = 0 To DataGridView1.Rows.Count - 1
                lblStatusProgressBar.Value += 1
                ' DoEvents lets the form repaint the progress bar during the long loop. It also
                ' lets the user interact with the grid while it is being read.
                Application.DoEvents()

                ' Moving the current cell scrolls the grid to the row being saved. This also ends
                ' any pending edit on the previous cell.
                DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells("Produto")

                ' Only an existing product row is updated; a product code with no row in Produtos
                ' silently changes nothing here, though its Sefaz and Federal rows below are still
                ' written.
                SQL = "UPDATE Produtos SET "
                SQL += "cnpjcpfMandatorio = " & Funcoes.aspas("99999999999999") & ","
                SQL += "Produto = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim) & ","
                SQL += "EAN = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("EAN").Value.ToString.Trim) & ","
                SQL += "Descricao = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("Descricao").Value.ToString.Trim) & ","
                ' DescricaoFiscal keeps the first 29 characters of the description and Apelido the
                ' first 30.
                SQL += "DescricaoFiscal = " & Funcoes.aspas(Mid(DataGridView1.Rows(i).Cells("Descricao").Value.ToString.Trim, 1, 29)) & ","
                SQL += "Apelido = " & Funcoes.aspas(Mid(DataGridView1.Rows(i).Cells("Descricao").Value.ToString.Trim, 1, 30)) & ","
                SQL += "Unidade = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("Unidade").Value.ToString.Trim) & ","
                SQL += "UnidadeEstoque = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("Unidade").Value.ToString.Trim) & ","
                SQL += "UnidadeComercial = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("Unidade").Value.ToString.Trim) & ","
                SQL += "NCM = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("NCM").Value.ToString.Trim) & ","
                ' The NCM is split into prefixes. "27101921" gives GeneroItem "27", capitulo
                ' "2710" and item "1921". PopularGridCadastroProdutos rebuilds NCM from capitulo +
                ' item when NCM is null.
                SQL += "GeneroItem = " & Funcoes.aspas(Microsoft.VisualBasic.Left(DataGridView1.Rows(i).Cells("NCM").Value.ToString.Trim, 2)) & ","
                SQL += "capitulo = " & Funcoes.aspas(Microsoft.VisualBasic.Left(DataGridView1.Rows(i).Cells("NCM").Value.ToString.Trim, 4)) & ","
                SQL += "item = " & Funcoes.aspas(Microsoft.VisualBasic.Right(DataGridView1.Rows(i).Cells("NCM").Value.ToString.Trim, 4)) & ","
                SQL += "TipoItem = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("TipoItem").Value.ToString.Trim) & ","
                SQL += "AliqIPI = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("AliqIPI").Value.ToString.Trim) & ","
                SQL += "Sinc = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("Sinc").Value.ToString.Trim) & ","
                SQL += "flagCombustivel = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("flagCombustivel").Value.ToString.Trim) & ","
                SQL += "cProdANP = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("cProdANP").Value.ToString.Trim) & ","
                SQL += "ContaContabil = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("ContaContabil").Value.ToString.Trim) & ","
                SQL += "ContaContabilEntradas = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("ContaContabilEntradas").Value.ToString.Trim) & ","
                SQL += "FatorConvComercial = " & Funcoes.SQLDecimal(1) & ","
                SQL += "EX_IPI = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("EX_IPI").Value.ToString.Trim) & ","
                SQL += "DataCadastramento = GETDATE(),"
                ' The isnull wrappers keep the first creation date and creator and replace only
                ' the alteration fields. DataCadastramento is refreshed on every save.
                SQL += "DataCriacao = isnull(DataCriacao, GETDATE()),"
                SQL += "UsuarioCriacao = isnull(UsuarioCriacao, " & Funcoes.aspas(MySettingsUsuarioLogin) & "),"
                SQL += "UsuarioAlteracao = " & Funcoes.aspas(MySettingsUsuarioLogin) & ","
                SQL += "ArmazemSped = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("ArmazemSped").Value.ToString.Trim) & ","
                SQL += "IndicadorPropriedade = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("IndicadorPropriedade").Value.ToString.Trim) & ","
                SQL += "Desativado = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("Desativado").Value.ToString.Trim)
                ' Produto is read-only in the grid (see FormataGridCadProd), so this key always
                ' matches the row that was loaded.
                SQL += " WHERE Produto = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim)
                SQL += " AND cnpjcpfMandatorio = '99999999999999'"

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                ' A Sefaz row is matched on product, the fixed mandatory code, UF, IndAtiv and
                ' both vigência dates. Because the dates are part of the key, changing a row's
                ' period inserts a new row and leaves the old period in place.
                SQL = "SELECT 1 FROM ProdutosSefaz"
                SQL += " where Produto = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim)
                SQL += " and cnpjcpfMandatorio = '99999999999999'"
                SQL += " and UF = " & Funcoes.aspas(UFCaixaEntrada)
                SQL += " and IndAtivProd = " & Funcoes.aspas(IndAtiv)
                ' An empty start date is stored and matched as 01-01-2010, and an empty end date
                ' as 31-12-2050. The same defaults must be used in the lookup, the update and the
                ' insert, or a row saved with defaults would not be found again.
                If DataGridView1.Rows(i).Cells("VigenciaInicioSefaz").Value.ToString.Length = 0 Then
                    SQL += " and VigenciaInicio = " & Funcoes.SQLDate("01-01-2010", "S", "DATE")
                Else
                    SQL += " and VigenciaInicio = " & Funcoes.SQLDate(DataGridView1.Rows(i).Cells("VigenciaInicioSefaz").Value.ToString.Trim, "S", "DATE")
                End If
                If DataGridView1.Rows(i).Cells("VigenciaFinalSefaz").Value.ToString.Length = 0 Then
                    SQL += " and VigenciaFinal = " & Funcoes.SQLDate("31-12-2050", "S", "DATE")
                Else
                    SQL += " and VigenciaFinal = " & Funcoes.SQLDate(DataGridView1.Rows(i).Cells("VigenciaFinalSefaz").Value.ToString.Trim, "S", "DATE")
                End If
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader

                ' The UPDATE or INSERT text is only built while the reader is still open. It is
                ' executed after RS.Close below, because the shared command cannot run a new
                ' statement while its reader is open.
                If RS.Read Then
                    SQL = "UPDATE ProdutosSefaz SET "
                    SQL += "cnpjcpfMandatorio = " & Funcoes.aspas("99999999999999") & ","
                    SQL += "Produto = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim) & ","
                    SQL += "UF = " & Funcoes.aspas(UFCaixaEntrada) & ","
                    If DataGridView1.Rows(i).Cells("VigenciaInicioSefaz").Value.ToString.Length = 0 Then
                        SQL += "VigenciaInicio = " & Funcoes.SQLDate("01-01-2010", "S", "DATE") & ","
                    Else
                        SQL += "VigenciaInicio = " & Funcoes.SQLDate(DataGridView1.Rows(i).Cells("VigenciaInicioSefaz").Value.ToString.Trim, "S", "DATE") & ","
                    End If
                    If DataGridView1.Rows(i).Cells("VigenciaFinalSefaz").Value.ToString.Length = 0 Then
                        SQL += "VigenciaFinal = " & Funcoes.SQLDate("31-12-2050", "S", "DATE") & ","
                    Else
                        SQL += "VigenciaFinal = " & Funcoes.SQLDate(DataGridView1.Rows(i).Cells("VigenciaFinalSefaz").Value.ToString.Trim, "S", "DATE") & ","
                    End If
                    SQL += "IndAtivProd = " & Funcoes.aspas(IndAtiv) & ","
                    SQL += "CSTInd = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("CSTInd").Value.ToString.Trim) & ","
                    SQL += "CSTVar = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("CSTVar").Value.ToString.Trim) & ","
                    SQL += "CST = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("CST").Value.ToString.Trim) & ","
                    SQL += "ICMSAliqOpeInt = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("ICMSAliqOpeInt").Value.ToString.Trim) & ","
                    SQL += "ICMSAliqOpeIntVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("ICMSAliqOpeIntVar").Value.ToString.Trim) & ","
                    SQL += "ICMSAliqOpeIntAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("ICMSAliqOpeIntAtc").Value.ToString.Trim) & ","
                    SQL += "ICMSReducOpeInt = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("ICMSReducOpeInt").Value.ToString.Trim) & ","
                    SQL += "ICMSReducOpeIntVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("ICMSReducOpeIntVar").Value.ToString.Trim) & ","
                    SQL += "ICMSReducOpeIntAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("ICMSReducOpeIntAtc").Value.ToString.Trim) & ","
                    SQL += "SaidaICMSAliqReducao = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("SaidaICMSAliqReducao").Value.ToString.Trim) & ","
                    SQL += "SaidaCST = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("SaidaCST").Value.ToString.Trim) & ","
                    SQL += "SaidaLeiICMS = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("SaidaLeiICMS").Value.ToString.Trim) & ","
                    SQL += "SaidaCSTECF = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("SaidaCSTECF").Value.ToString.Trim) & ","
                    SQL += "SaidaICMSAliqECF = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("SaidaICMSAliqECF").Value.ToString.Trim) & ","
                    SQL += "CEST = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("CEST").Value.ToString.Trim)
                    SQL += " where Produto = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim)
                    SQL += " and cnpjcpfMandatorio = '99999999999999'"
                    SQL += " and UF = " & Funcoes.aspas(UFCaixaEntrada)
                    SQL += " and IndAtivProd = " & Funcoes.aspas(IndAtiv)
                    If DataGridView1.Rows(i).Cells("VigenciaInicioSefaz").Value.ToString.Length = 0 Then
                        SQL += " and VigenciaInicio = " & Funcoes.SQLDate("01-01-2010", "S", "DATE")
                    Else
                        SQL += " and VigenciaInicio = " & Funcoes.SQLDate(DataGridView1.Rows(i).Cells("VigenciaInicioSefaz").Value.ToString.Trim, "S", "DATE")
                    End If
                    If DataGridView1.Rows(i).Cells("VigenciaFinalSefaz").Value.ToString.Length = 0 Then
                        SQL += " and VigenciaFinal = " & Funcoes.SQLDate("31-12-2050", "S", "DATE")
                    Else
                        SQL += " and VigenciaFinal = " & Funcoes.SQLDate(DataGridView1.Rows(i).Cells("VigenciaFinalSefaz").Value.ToString.Trim, "S", "DATE")
                    End If

                Else
                    SQL = "insert ProdutosSefaz ("
                    SQL += "cnpjcpfMandatorio,"
                    SQL += "Produto,"
                    SQL += "UF,"
                    SQL += "VigenciaInicio,"
                    SQL += "VigenciaFinal,"
                    SQL += "IndAtivProd,"
                    SQL += "CSTInd,"
                    SQL += "CSTVar,"
                    SQL += "CST,"
                    SQL += "ICMSAliqOpeInt,"
                    SQL += "ICMSAliqOpeIntVar,"
                    SQL += "ICMSAliqOpeIntAtc,"
                    SQL += "ICMSReducOpeInt,"
                    SQL += "ICMSReducOpeIntVar,"
                    SQL += "ICMSReducOpeIntAtc,"
                    SQL += "SaidaICMSAliqReducao,"
                    SQL += "SaidaCST,"
                    SQL += "SaidaLeiICMS,"
                    SQL += "SaidaCSTECF,"
                    SQL += "SaidaICMSAliqECF,"
                    SQL += "CEST"
                    SQL += ") values ("
                    SQL += Funcoes.aspas("99999999999999") & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(UFCaixaEntrada) & ","
                    If DataGridView1.Rows(i).Cells("VigenciaInicioSefaz").Value.ToString.Length = 0 Then
                        SQL += Funcoes.SQLDate("01-01-2010", "S", "DATE") & ","
                    Else
                        SQL += Funcoes.SQLDate(DataGridView1.Rows(i).Cells("VigenciaInicioSefaz").Value.ToString.Trim, "S", "DATE") & ","
                    End If
                    If DataGridView1.Rows(i).Cells("VigenciaFinalSefaz").Value.ToString.Length = 0 Then
                        SQL += Funcoes.SQLDate("31-12-2050", "S", "DATE") & ","
                    Else
                        SQL += Funcoes.SQLDate(DataGridView1.Rows(i).Cells("VigenciaFinalSefaz").Value.ToString.Trim, "S", "DATE") & ","
                    End If
                    SQL += Funcoes.aspas(IndAtiv) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("CSTInd").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("CSTVar").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("CST").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("ICMSAliqOpeInt").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("ICMSAliqOpeIntVar").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("ICMSAliqOpeIntAtc").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("ICMSReducOpeInt").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("ICMSReducOpeIntVar").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("ICMSReducOpeIntAtc").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("SaidaICMSAliqReducao").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("SaidaCST").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("SaidaLeiICMS").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("SaidaCSTECF").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("SaidaICMSAliqECF").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("CEST").Value.ToString.Trim) & ")"
                End If
                RS.Close()
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                ' The Federal row follows the same pattern as the Sefaz row above, but its key has
                ' no UF or IndAtiv, only product, the fixed mandatory code and the Federal
                ' vigência dates with the same empty-date defaults.
                SQL = "SELECT 1 FROM ProdutosFederal"
                SQL += " where Produto = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim)
                SQL += " and cnpjcpfMandatorio = '99999999999999'"
                If DataGridView1.Rows(i).Cells("VigenciaInicioFederal").Value.ToString.Length = 0 Then
                    SQL += " and VigenciaInicio = " & Funcoes.SQLDate("01-01-2010", "S", "DATE")
                Else
                    SQL += " and VigenciaInicio = " & Funcoes.SQLDate(DataGridView1.Rows(i).Cells("VigenciaInicioFederal").Value.ToString.Trim, "S", "DATE")
                End If
                If DataGridView1.Rows(i).Cells("VigenciaFinalFederal").Value.ToString.Length = 0 Then
                    SQL += " and VigenciaFinal = " & Funcoes.SQLDate("31-12-2050", "S", "DATE")
                Else
                    SQL += " and VigenciaFinal = " & Funcoes.SQLDate(DataGridView1.Rows(i).Cells("VigenciaFinalFederal").Value.ToString.Trim, "S", "DATE")
                End If
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader

                If RS.Read Then
                    SQL = "UPDATE ProdutosFederal SET "
                    SQL += "cnpjcpfMandatorio = " & Funcoes.aspas("99999999999999") & ","
                    SQL += "Produto = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim) & ","
                    If DataGridView1.Rows(i).Cells("VigenciaInicioFederal").Value.ToString.Length = 0 Then
                        SQL += "VigenciaInicio = " & Funcoes.SQLDate("01-01-2010", "S", "DATE") & ","
                    Else
                        SQL += "VigenciaInicio = " & Funcoes.SQLDate(DataGridView1.Rows(i).Cells("VigenciaInicioFederal").Value.ToString.Trim, "S", "DATE") & ","
                    End If
                    If DataGridView1.Rows(i).Cells("VigenciaFinalFederal").Value.ToString.Length = 0 Then
                        SQL += "VigenciaFinal = " & Funcoes.SQLDate("31-12-2050", "S", "DATE") & ","
                    Else
                        SQL += "VigenciaFinal = " & Funcoes.SQLDate(DataGridView1.Rows(i).Cells("VigenciaFinalFederal").Value.ToString.Trim, "S", "DATE") & ","
                    End If
                    SQL += "IndAtivProd = " & Funcoes.aspas(IndAtiv) & ","
                    SQL += "NatRecPIS = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("NatRecPIS").Value.ToString.Trim) & ","
                    SQL += "NatRecCofins = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("NatRecPIS").Value.ToString.Trim) & ","
                    SQL += "CSTCofins = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("CSTCofins").Value.ToString.Trim) & ","
                    SQL += "CSTPIS = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("CSTPIS").Value.ToString.Trim) & ","
                    SQL += "CSTPisSaida = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("CSTPisSaida").Value.ToString.Trim) & ","
                    SQL += "CSTCofinsSaida = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("CSTCofinsSaida").Value.ToString.Trim) & ","
                    SQL += "CSTPisSaidaLP = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("CSTPisSaidaLP").Value.ToString.Trim) & ","
                    SQL += "CSTCofinsSaidaLP = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("CSTCofinsSaidaLP").Value.ToString.Trim) & ","
                    SQL += "LRealPISMonofasico = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LRealPISMonofasico").Value.ToString.Trim) & ","
                    SQL += "LRealCOFINSMonofasico = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LRealCOFINSMonofasico").Value.ToString.Trim) & ","
                    SQL += "LRealPISAliqSaida = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LRealPISAliqSaida").Value.ToString.Trim) & ","
                    SQL += "LRealCOFINSAliqSaida = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LRealCOFINSAliqSaida").Value.ToString.Trim) & ","
                    SQL += "LPresPISMonofasico = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LPresPISMonofasico").Value.ToString.Trim) & ","
                    SQL += "LPresCOFINSMonofasico = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LPresCOFINSMonofasico").Value.ToString.Trim) & ","
                    SQL += "LPresPISAliq = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LPresPISAliq").Value.ToString.Trim) & ","
                    SQL += "LPresCOFINSAliq = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LPresCOFINSAliq").Value.ToString.Trim) & ","
                    SQL += "LRealPISAliq = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LRealPISAliq").Value.ToString.Trim) & ","
                    SQL += "LRealCOFINSAliq = " & Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LRealCOFINSAliq").Value.ToString.Trim)
                    SQL += " where Produto = " & Funcoes.aspas(DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim)
                    SQL += " and cnpjcpfMandatorio = '99999999999999'"
                    If DataGridView1.Rows(i).Cells("VigenciaInicioFederal").Value.ToString.Length = 0 Then
                        SQL += " and VigenciaInicio = " & Funcoes.SQLDate("01-01-2010", "S", "DATE")
                    Else
                        SQL += " and VigenciaInicio = " & Funcoes.SQLDate(DataGridView1.Rows(i).Cells("VigenciaInicioFederal").Value.ToString.Trim, "S", "DATE")
                    End If
                    If DataGridView1.Rows(i).Cells("VigenciaFinalFederal").Value.ToString.Length = 0 Then
                        SQL += " and VigenciaFinal = " & Funcoes.SQLDate("31-12-2050", "S", "DATE")
                    Else
                        SQL += " and VigenciaFinal = " & Funcoes.SQLDate(DataGridView1.Rows(i).Cells("VigenciaFinalFederal").Value.ToString.Trim, "S", "DATE")
                    End If

                Else
                    SQL = "insert ProdutosFederal ("
                    SQL += "cnpjcpfMandatorio,"
                    SQL += "Produto,"
                    SQL += "VigenciaInicio,"
                    SQL += "VigenciaFinal,"
                    SQL += "IndAtivProd,"
                    SQL += "NatRecPIS,"
                    SQL += "NatRecCofins,"
                    SQL += "CSTCofins,"
                    SQL += "CSTPIS,"
                    SQL += "CSTPisSaida,"
                    SQL += "CSTCofinsSaida,"
                    SQL += "CSTPisSaidaLP,"
                    SQL += "CSTCofinsSaidaLP,"
                    SQL += "LRealPISMonofasico,"
                    SQL += "LRealCOFINSMonofasico,"
                    SQL += "LRealPISAliqSaida,"
                    SQL += "LRealCOFINSAliqSaida,"
                    SQL += "LPresPISMonofasico,"
                    SQL += "LPresCOFINSMonofasico,"
                    SQL += "LPresPISAliq,"
                    SQL += "LPresCOFINSAliq,"
                    SQL += "LRealPISAliq,"
                    SQL += "LRealCOFINSAliq"
                    SQL += ") values ("
                    SQL += Funcoes.aspas("99999999999999") & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim) & ","
                    If DataGridView1.Rows(i).Cells("VigenciaInicioFederal").Value.ToString.Length = 0 Then
                        SQL += Funcoes.SQLDate("01-01-2010", "S", "DATE") & ","
                    Else
                        SQL += Funcoes.SQLDate(DataGridView1.Rows(i).Cells("VigenciaInicioFederal").Value.ToString.Trim, "S", "DATE") & ","
                    End If
                    If DataGridView1.Rows(i).Cells("VigenciaFinalFederal").Value.ToString.Length = 0 Then
                        SQL += Funcoes.SQLDate("31-12-2050", "S", "DATE") & ","
                    Else
                        SQL += Funcoes.SQLDate(DataGridView1.Rows(i).Cells("VigenciaFinalFederal").Value.ToString.Trim, "S", "DATE") & ","
                    End If
                    SQL += Funcoes.aspas(IndAtiv) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("NatRecPIS").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("NatRecPIS").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("CSTCofins").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("CSTPIS").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("CSTPisSaida").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("CSTCofinsSaida").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("CSTPisSaidaLP").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(i).Cells("CSTCofinsSaidaLP").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LRealPISMonofasico").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LRealCOFINSMonofasico").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LRealPISAliqSaida").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LRealCOFINSAliqSaida").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LPresPISMonofasico").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LPresCOFINSMonofasico").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LPresPISAliq").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LPresCOFINSAliq").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LRealPISAliq").Value.ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(i).Cells("LRealCOFINSAliq").Value.ToString.Trim) & ")"
                End If
                RS.Close()
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            Next

            ' Reached only after every row's three statements succeeded. Any exception leaves the
            ' result False after the message is shown.
            SalvarCadastroProdutos = True
        Catch ex As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
            ' Hidden here so the bar also disappears after a failure partway through the loop.
            lblStatusProgressBar.Visible = False
        End Try
    End Function
    ''' <summary>
    ''' Builds one grid row per product joined with its Sefaz and Federal tax rows, filtered by the
    ''' chosen Filtro and its ValorFiltro, and binds the grid to DataSet "Tabela". A product with
    ''' several vigência rows appears once per Sefaz and Federal combination. The PRD parameter
    ''' hides the class field of the same name.
    ''' </summary>
    Public Sub PopularGridCadastroProdutos(ByRef DataGridView1 As DataGridView, Identificacao As String, Filtro As String, ValorFiltro As String,
                                            Atividade As String, Ind_Ativ As String, UF As String, PRD As String)
        DataGridView1.Columns.Clear()
        ' The comma-separated value is parsed for the "Produto Específico" filter. Entries whose
        ' Val is 0 are dropped, so "101, 0, abc,205" keeps "101" and "205", each passed through
        ' Funcoes.aspas and followed by a comma.
        Dim ArrayPis() As String = ValorFiltro.Split(",")
        Dim ListaPis As String = ""
        For i = 0 To ArrayPis.Length - 1
            If Val(ArrayPis(i).Trim) <> 0 Then
                ListaPis = ListaPis & Funcoes.aspas(ArrayPis(i).Trim) & ","
            End If
        Next
        ' Quotes are doubled after ListaPis has been built from the raw text. The inline filters
        ' below concatenate ValorFiltro directly into quoted SQL literals.
        ValorFiltro = ValorFiltro.Replace("'", "''")

        DB.ConnectionString = ConnectionStringCENTRALIZADOR
        cmd.Connection = DB

        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = " select "
            SQL += " VigenciaInicioSefaz = s.VigenciaInicio, "
            SQL += " VigenciaFinalSefaz = s.VigenciaFinal, "
            SQL += " VigenciaInicioFederal = f.VigenciaInicio, "
            SQL += " VigenciaFinalFederal = f.VigenciaFinal, "
            SQL += " p.Produto, "
            ' Null columns fall back to related data: EAN to CB, Unidade to UnidadeEstoque, and
            ' NCM to capitulo + item. The grid therefore can show values that are not stored in
            ' those columns yet, and SalvarCadastroProdutos writes them back.
            SQL += " EAN = ISNULL(EAN,CB),"
            SQL += " Descricao,"
            SQL += " Unidade = isnull(Unidade,UnidadeEstoque),"
            SQL += " NCM = isnull(NCM, p.capitulo + p.item),"
            SQL += " TipoItem,"
            SQL += " s.CSTInd,"
            SQL += " ICMSAliqOpeInt,"
            SQL += " ICMSReducOpeInt,"
            SQL += " s.CST,"
            SQL += " ICMSAliqOpeIntAtc,"
            SQL += " ICMSReducOpeIntAtc,"
            SQL += " s.CSTVar,"
            SQL += " ICMSAliqOpeIntVar,"
            SQL += " ICMSReducOpeIntVar,"
            SQL += " SaidaICMSAliqReducao,"
            SQL += " SaidaCST,"
            SQL += " SaidaLeiICMS,"
            SQL += " SaidaCSTECF,"
            SQL += " SaidaICMSAliqECF,"
            SQL += " s.CEST,"
            SQL += " NatRecPIS,"
            SQL += " CSTCofins,"
            SQL += " CSTPIS,"
            SQL += " CSTPisSaida,"
            SQL += " CSTCofinsSaida,"
            SQL += " CSTPisSaidaLP,"
            SQL += " CSTCofinsSaidaLP,"
            SQL += " LRealPISMonofasico,"
            SQL += " LRealCOFINSMonofasico,"
            SQL += " LRealPISAliqSaida,"
            SQL += " LRealCOFINSAliqSaida,"
            SQL += " LPresPISMonofasico,"
            SQL += " LPresCOFINSMonofasico,"
            SQL += " LRealPISAliq = ISNULL(LRealPISAliq,0),"
            SQL += " LRealCOFINSAliq = ISNULL(LRealCOFINSAliq,0),"
            SQL += " LPresPISAliq,"
            SQL += " LPresCOFINSAliq,"
            SQL += " AliqIPI,"
            SQL += " EX_IPI,"
            SQL += " Sinc,"
            SQL += " flagCombustivel,"
            SQL += " ArmazemSped,"
            SQL += " IndicadorPropriedade,"
            SQL += " Desativado = isnull(p.Desativado,'N'),"
            SQL += " cProdANP,"
            SQL += " ContaContabil,"
            SQL += " ContaContabilEntradas,"
            ' FlagSalvar is a constant 'N' column; this query never marks rows for saving.
            SQL += " FlagSalvar = 'N' "
            SQL += " from Produtos p (nolock)"
            ' The left joins keep products that have no tax rows at all. Their s.* and f.* columns
            ' come back null and are saved with the default vigência dates.
            SQL += " left join ProdutosSefaz s (nolock) on (p.Produto = s.Produto and p.cnpjcpfMandatorio = s.cnpjcpfMandatorio)"
            SQL += " left join ProdutosFederal f (nolock) on (f.Produto = p.Produto and f.cnpjcpfMandatorio = p.cnpjcpfMandatorio)"
            SQL += " where 1 = 1 "
            ' isnull(x, value) = value accepts both rows that match and rows where the joined side
            ' is missing. Products without Sefaz or Federal data are therefore not excluded by
            ' IndAtiv or UF.
            SQL += " and isnull(s.IndAtivProd," & Funcoes.aspas(Ind_Ativ) & ") = " & Funcoes.aspas(Ind_Ativ)
            SQL += " and isnull(f.IndAtivProd," & Funcoes.aspas(Ind_Ativ) & ") = " & Funcoes.aspas(Ind_Ativ)
            SQL += " and isnull(s.UF," & Funcoes.aspas(UF) & ") = " & Funcoes.aspas(UF)
            If Filtro.Trim <> "<todos>" Then
                If Filtro.Trim = "Sem NCM" Then
                    SQL += " and isnull(NCM,'') = ''"
                ElseIf Filtro.Trim = "NCM" Then
                    SQL += " and NCM like '" & ValorFiltro.Trim & "%'"
                ElseIf Filtro.Trim = "Sem CST de PIS/COFINS" Then
                    SQL += " and ( isnull(CSTCofins,'') = '' "
                    SQL += " OR isnull(CSTPIS,'') = ''"
                    SQL += " OR isnull(CSTPisSaida,'') = ''"
                    SQL += " OR isnull(CSTCofinsSaida,'') = '' )"
                ElseIf Filtro.Trim = "Produto Específico" Then
                    ' When no valid product code was parsed, no IN clause is added, so this filter
                    ' then returns every product.
                    If ListaPis.Trim.Length <> 0 Then
                        ListaPis = Mid(ListaPis, 1, ListaPis.Trim.Length - 1)
                        SQL += " AND p.Produto IN (" & ListaPis & ")"
                    End If
                ElseIf Filtro.Trim = "EAN Específico" Then
                    SQL += " and EAN= '" & ValorFiltro.Trim & "'"
                ElseIf Filtro.Trim = "Parte da Descrição" Then
                    SQL += " and Descricao like '%" & ValorFiltro.Trim & "%'"
                ElseIf Filtro.Trim = "Com NCM Inexistentes na TIPI" Then
                    ' Keeps products whose NCM has no TIPI row for the given Atividade. A null NCM
                    ' never equals a TIPI NCM, so it is also kept.
                    SQL += " and not exists ( select 1 from TIPI t (nolock)"
                    SQL += " where t.Atividade = " & Funcoes.aspas(Atividade)
                    SQL += " and  t.NCM =p.NCM)"
                ElseIf Filtro.Trim = "NatRec" Then
                    SQL += " and isnull(NatRecPIS,'') = '" & ValorFiltro.Trim & "'"
                ElseIf Filtro.Trim = "CST" Then
                    SQL += " and isnull(s.CST,'') = '" & ValorFiltro.Trim & "'"
                ElseIf Filtro.Trim = "CSTSaida" Then
                    SQL += " and ( isnull(CSTSaida,'') = '" & ValorFiltro.Trim & "'"
                    SQL += " OR isnull(CSTPISSaida,'') = '" & ValorFiltro.Trim & "'"
                    SQL += " OR isnull(CSTCOFINSSaida,'') = '" & ValorFiltro.Trim & "')"
                ElseIf Filtro.Trim = "Tipo Item" Then
                    SQL += " and isnull(TipoItem,'') = '" & ValorFiltro.Trim & "'"
                ElseIf Filtro.Trim = "Conta Contabil Saídas" Then
                    SQL += " and isnull(ContaContabil,'') = '" & ValorFiltro.Trim & "'"
                ElseIf Filtro.Trim = "Conta Contabil Entradas" Then
                    SQL += " and isnull(ContaContabilEntradas,'') = '" & ValorFiltro.Trim & "'"
                ElseIf Filtro.Trim = "Sem Conta Contabil Saídas" Then
                    SQL += " and ISNULL(p.ContaContabil,'') = ''"
                ElseIf Filtro.Trim = "Sem Conta Contabil Entradas" Then
                    SQL += " and ISNULL(p.ContaContabilEntradas,'') = ''"
                ElseIf Filtro.Trim = "Sem imposto Sefaz" Then
                    SQL += " and s.VigenciaInicio is null "
                ElseIf Filtro.Trim = "Sem imposto Federal" Then
                    SQL += " and f.VigenciaInicio is null "
                End If
            End If
            ' PRD "S" restricts the list to products whose ProdutoReferencialSPED equals this
            ' fixed literal.
            If PRD = "S" Then
                SQL += " AND ISNULL(ProdutoReferencialSPED,'') = '12345678.999'"
            End If
            SQL += " order by p.Produto"
            cmd.CommandText = SQL
            ' A timeout of 0 makes OleDb wait without limit, since this unfiltered join can run
            ' long.
            cmd.CommandTimeout = 0
            Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
            da.SelectCommand = cmd
            ' The adapter runs the command on the already open shared connection. The grid is
            ' bound to the DataSet member so edits land in the same table.
            da.Fill(DataSet, "Tabela")
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "Tabela"
        Catch ex As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Sets editing rules and display text for the grid filled by PopularGridCadastroProdutos. It
    ''' expects a "Produto" column to exist, and a "Sinc" column when PodeMudarFlagSinc is True. It
    ''' shows an information message on every call.
    ''' </summary>
    Public Sub FormataGridCadProd(ByRef DataGridView1 As DataGridView, Formato As String, PodeMudarFlagSinc As Boolean)

        ' Shows DBNull cells as blank instead of the grid's default null text.
        DataGridView1.DefaultCellStyle.NullValue = ""
        ' Produto is the key of every UPDATE and lookup in SalvarCadastroProdutos, so it must not
        ' be edited in the grid.
        DataGridView1.Columns("Produto").ReadOnly = True

        For i = 0 To DataGridView1.ColumnCount - 1
            If i = DataGridView1.ColumnCount - 1 Then
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Else
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
        Next
        If PodeMudarFlagSinc Then
            DataGridView1.Columns("Sinc").ReadOnly = False
        End If

        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        ' Rows cannot be added or deleted here because saving only updates or upserts by product.
        ' A row added in the grid would have no Produtos row to update.
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = True
        DataGridView1.AllowUserToResizeRows = False

        Dim alternatingCellStyle As New DataGridViewCellStyle()
        alternatingCellStyle.BackColor = Color.FromArgb(216, 228, 248)
        DataGridView1.AlternatingRowsDefaultCellStyle = alternatingCellStyle

        DataGridView1.MultiSelect = True
        DataGridView1.ReadOnly = False
        DataGridView1.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        DataGridView1.RowHeadersVisible = True

        ' Only header captions change; the column names used by SalvarCadastroProdutos stay the
        ' same, so the saving code is unaffected.
        If DataGridView1.Columns.Contains("ContaContabil") Then
            DataGridView1.Columns("ContaContabil").HeaderText = "ContaContabilSaidas"
        End If

        If DataGridView1.Columns.Contains("CST") Then
            DataGridView1.Columns("CST").HeaderText = "CSTVar"
        End If

        If DataGridView1.Columns.Contains("NatRecPIS") Then
            DataGridView1.Columns("NatRecPIS").HeaderText = "NatRec"
        End If
        If DataGridView1.Columns.Contains("CSTPis") Then
            DataGridView1.Columns("CSTPis").HeaderText = "CST Pis Entrada"
        End If
        If DataGridView1.Columns.Contains("CSTCofins") Then
            DataGridView1.Columns("CSTCofins").HeaderText = "CST Cofins Entrada"
        End If

        If DataGridView1.Columns.Contains("ContaContabil") Then
            DataGridView1.Columns("ContaContabil").HeaderText = "ContaContabilSaidas"
        End If

        Dim M As String = "ATENÇÃO:"

        M += vbNewLine
        M += vbNewLine & "Ao Salvar estes registros, a Alíquota Final de ICMS receberá" & vbNewLine &
        "o valor da Alíquota 'cheia' se não houver especificado um" & vbNewLine &
        "valor para a respectiva Alíquota de Redução."

        MsgBox(M, MsgBoxStyle.Information, "MENSAGEM")
    End Sub
    ''' <summary>
    ''' Pastes tab-separated clipboard text into the grid, starting at the first entry of
    ''' SelectedCells. Each line fills one row and each tab-separated piece fills the next column to
    ''' the right. Pasting "A&lt;tab&gt;B" and "C&lt;tab&gt;D" at row 2, column 1 fills (2,1)=A,
    ''' (2,2)=B, (3,1)=C, (3,2)=D. With no cell selected, Item(0) throws.
    ''' </summary>
    Public Sub PasteData(ByRef dgv As DataGridView)
        Dim s = Clipboard.GetText
        Dim lines() As String = s.Split(Environment.NewLine)
        Dim cells() As String
        Dim iRow, iCol, y As Integer

        iRow = dgv.SelectedCells.Item(0).RowIndex
        iCol = dgv.SelectedCells.Item(0).ColumnIndex


        For l = 0 To lines.Length - 1
            ' Empty lines are skipped without moving to the next grid row.
            If lines(l) <> "" Then
                cells = lines(l).Split(vbTab)
                y = iCol
                For c = 0 To cells.Length - 1
                    ' Pieces beyond the last column of the grid are dropped for that line only.
                    If y > dgv.ColumnCount - 1 Then
                        Exit For
                    End If
                    ' The paste stops completely once the lines run past the last grid row; rows
                    ' are never added.
                    If iRow > dgv.Rows.Count - 1 Then
                        Exit Sub
                    End If
                    ' Leading whitespace is removed from each piece before it is stored; trailing
                    ' whitespace is kept.
                    dgv.Rows(iRow).Cells(y).Value = cells(c).TrimStart
                    y += 1
                Next c
                iRow += 1
            End If
        Next l

    End Sub
    ''' <summary>
    ''' Reads an inventory text file of pipe-separated records in two passes. The first pass checks
    ''' that the file belongs to the inbox, reads the period and counts lines. The second builds one
    ''' grid row per H010 record, looking up each product's description. On a validation failure it
    ''' shows a message and leaves the grid empty.
    ''' </summary>
    Public Sub ImportarArquivoPVA_ProdutosSimplificado(ByRef Form As frmCadProdSimplificado, ByRef DataGridView1 As DataGridView, PathARQUIVO As String, CaixaEntrada As String)
        ' The DataSource is cleared first because Rows.Clear throws on a data-bound grid.
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()

        Dim TORROREXMonitorFuncoes As New TORROREXMonitorFuncoes
        ' Local connection, command, reader and SQL hide the class fields, so this import leaves
        ' the shared connection untouched.
        Dim DB As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Dim ArrayColunas() As String
        Dim RS As OleDb.OleDbDataReader
        Dim SQL As String = ""
        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            cmd.Connection = DB
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            Dim qtdRegistros As Long = 0
            Dim AnoPVA As String = ""
            Dim MesPVA As String = ""
            Dim CNPJ As String = ""
            Dim ExisteRegistro0000 As Boolean = False
            Dim ExisteRegistroH010 As Boolean = False
            ' ASCII decoding turns any non-ASCII byte into "?". Descriptions and text fields with
            ' accented characters are altered in the grid.
            Using leitorLinhas As New IO.StreamReader(PathARQUIVO, System.Text.Encoding.ASCII)
                Do Until leitorLinhas.EndOfStream = True
                    qtdRegistros += 1
                    ' Each record starts with "|", so index 0 is empty and index 1 holds the
                    ' record code. A line with fewer than two pieces throws and ends the import
                    ' through the handler.
                    ArrayColunas = leitorLinhas.ReadLine.Split("|")
                    ' Only the first 0000 record is checked. Field 7 must equal the inbox code
                    ' exactly, and field 6 is only shown in the rejection message.
                    If ArrayColunas(1).ToString.Trim = "0000" And Not ExisteRegistro0000 Then
                        If ArrayColunas(7).ToString.Trim <> CaixaEntrada Then
                            MsgBox("Arquivo é do Emitente " & ArrayColunas(6).ToString.Trim & " e não pertence à Caixa de Entrada Selecionada.", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Sub
                        End If
                        CNPJ = ArrayColunas(7).ToString.Trim
                        ' Field 4 is read as day, month, year text: characters 3–4 give the month
                        ' and characters 5–8 the year, both kept as strings.
                        AnoPVA = Mid(ArrayColunas(4).ToString.Trim, 5, 4)
                        MesPVA = Mid(ArrayColunas(4).ToString.Trim, 3, 2)
                        ExisteRegistro0000 = True
                    ElseIf ArrayColunas(1).ToString.Trim = "H010" And Not ExisteRegistroH010 Then
                        ExisteRegistroH010 = True
                    End If
                Loop
                leitorLinhas.Close()
            End Using
            ' The file must contain both a 0000 and at least one H010 record; the Exit Sub still
            ' runs Finally, which resets the status controls.
            If Not ExisteRegistro0000 Or Not ExisteRegistroH010 Then
                MsgBox("Arquivo Inválido! Um dos Registros é inexistente: 0000, H010", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
            Form.lblStatusProgressBar.Minimum = 0
            ' The line count from the first pass sets the bar's range, so the per-line increment
            ' below reaches exactly Maximum.
            Form.lblStatusProgressBar.Maximum = qtdRegistros

            Dim DT As New DataTable
            DT.Columns.Add("AnoPVA")
            DT.Columns.Add("MesPVA")
            DT.Columns.Add("Produto")
            DT.Columns.Add("Descricao")
            DT.Columns.Add("UNID")
            DT.Columns.Add("QTD")
            DT.Columns.Add("VL_UNIT")
            DT.Columns.Add("VL_ITEM")
            DT.Columns.Add("IND_PROP")
            DT.Columns.Add("COD_PART")
            DT.Columns.Add("TXT_COMPL")
            DT.Columns.Add("COD_CTA")
            DT.Columns.Add("VL_ITEM_IR")
            DT.Columns.Add("FlagSalvar")
            Dim DR As DataRow
            Using leitorLinhas As New IO.StreamReader(PathARQUIVO, System.Text.Encoding.ASCII)
                Do Until leitorLinhas.EndOfStream = True
                    Form.lblStatusProgressBar.Value += 1
                    Form.lblStatus.Text = "Processando Linha: " & Form.lblStatusProgressBar.Value & " / " & Form.lblStatusProgressBar.Maximum
                    System.Windows.Forms.Application.DoEvents()
                    ArrayColunas = leitorLinhas.ReadLine.Split("|")
                    ' Only H010 lines produce rows. Every other record is read and skipped, but it
                    ' still advances the progress bar.
                    If ArrayColunas(1).ToString.Trim = "H010" Then
                        DR = DT.NewRow
                        DR("AnoPVA") = AnoPVA
                        DR("MesPVA") = MesPVA
                        DR("Produto") = ArrayColunas(2).ToString.Trim
                        ' The placeholder stays when Produtos has no row for the item code, which
                        ' makes unknown products visible in the grid.
                        DR("Descricao") = "{PRODUTO NÃO ENCONTRADO NA BASE DE DADOS}"
                        SQL = "SELECT Descricao FROM Produtos WITH (NOLOCK) WHERE Produto = " & TORROREXMonitorFuncoes.aspas(ArrayColunas(2).ToString.Trim)
                        cmd.CommandText = SQL
                        RS = cmd.ExecuteReader
                        If RS.Read Then
                            DR("Descricao") = RS("Descricao").ToString.Trim
                        End If
                        RS.Close()
                        DR("UNID") = ArrayColunas(3).ToString.Trim
                        DR("QTD") = ArrayColunas(4).ToString.Trim
                        DR("VL_UNIT") = ArrayColunas(5).ToString.Trim
                        DR("VL_ITEM") = ArrayColunas(6).ToString.Trim
                        DR("IND_PROP") = ArrayColunas(7).ToString.Trim
                        ' COD_PART is filled with the 0000 record's field 7 rather than with field
                        ' 8 of the H010 line.
                        DR("COD_PART") = CNPJ
                        DR("TXT_COMPL") = ArrayColunas(9).ToString.Trim
                        DR("COD_CTA") = ArrayColunas(10).ToString.Trim
                        ' Field 11 is read only when the line splits into exactly 12 pieces;
                        ' otherwise VL_ITEM_IR stays empty.
                        If ArrayColunas.Length = 12 Then
                            DR("VL_ITEM_IR") = ArrayColunas(11).ToString.Trim
                        End If
                        ' Every imported row starts flagged "S", unlike the "N" set by
                        ' PopularGridCadastroProdutos.
                        DR("FlagSalvar") = "S"
                        DT.Rows.Add(DR)
                    End If
                Loop
            End Using
            DataGridView1.DataSource = DT
        Catch ex As Exception
            ' Any failure, including a short H010 line that has no field 10, is shown here. The
            ' grid stays unbound because the DataSource is assigned only after both passes.
            MsgBox(ex.Message)
        Finally
            Form.lblStatus.Text = ""
            Form.lblStatusProgressBar.Minimum = 0
            Form.lblStatusProgressBar.Maximum = 0
            Form.lblStatusProgressBar.Value = 0
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Loads every column of the worksheet named "Plan1" into the grid. The sheet's first row
    ''' supplies the column names under the usual Excel provider settings returned by
    ''' RetornaProviderExcel.
    ''' </summary>
    Public Sub ImportarPlanilhaGrid(ByRef DataGridView1 As DataGridView, PathARQUIVO As String)
        ' The DataSource is cleared first because Rows.Clear throws on a bound grid.
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()
        Dim TORROREXMonitorFuncoes As New TORROREXMonitorFuncoes
        Dim strConn As String = TORROREXMonitorFuncoes.RetornaProviderExcel(PathARQUIVO)
        Dim adpt As New Data.OleDb.OleDbDataAdapter("SELECT * FROM [Plan1$]", strConn)
        Dim ds As New DataSet
        Try
            ' Fill opens and closes the adapter's own connection. A missing sheet or an unreadable
            ' file is shown as a message, and the grid stays empty.
            adpt.Fill(ds, "Tabela")
            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "Tabela"
        Catch ex As Exception
            MsgBox("Erro Na Leitura do XLS: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub
End Class

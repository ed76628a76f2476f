' Maintains the product register through OleDb. It deletes a product and its related rows after
' checking whether its code was already used in SPED records, counts CB entries awaiting
' divergence review, and reads referential product data from the MYGASGER database. It also lists
' or deletes ProdutosCB rows that have no matching product, and closes pending product requests
' while logging them. ExcluirRegistros, PopulaGridEANsRelacionadosOrfaosProdutos,
' DeletarEANsRelacionadosOrfaosProdutos and BaixarStartUpSolicitacaoProduto share the class's DB
' connection, cmd command, SQL and RS fields. Each of them sets DB's connection string, opens it
' and closes it in Finally, so overlapping calls on one instance would share that state. The other
' lookups build and close their own connection.
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Windows.Forms


Partial Public Class Produtos

    ''' <summary>
    ''' Removes Produto from six tables in one transaction and then writes a log entry. Either
    ''' everything commits or nothing does. Any failure reaches the caller as a new Exception that
    ''' carries only the original message behind a prefix.
    ''' </summary>
    Public Sub ExcluirRegistros(ByVal IndAtiv As String)

        Try

            ' The Catch blocks roll back only when objTran is set. A failure during the SPED
            ' checks, which run before BeginTransaction, therefore skips the rollback.
            objTran = Nothing

            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' The flag must equal this exact label text. Any other value skips all four usage
            ' checks and goes straight to the deletes.
            If FlagJaUsadoSPED = "Já usado SPED:" Then

                ' Each check reads at most one row. A hit throws, and the generic Catch rewraps it
                ' as "Mensagem do Processamento: ...", so the user sees where the item was found.
                SQL = "select top 1 Ano, Mes, NUM_DOC, COD_MOD   from Buffer_C100 where C170_COD_ITEM = " & Funcoes.aspas(ProdutoRegistroSped)
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Throw New Exception("Item Ja Se Encontra Lançado no SPED (C170) - Ano: " & RS.Item("Ano").ToString.Trim & " Mes: " & RS.Item("Mes").ToString.Trim & " NUM_DOC: " & RS.Item("NUM_DOC").ToString.Trim & " COD_MOD: " & RS.Item("COD_MOD").ToString.Trim)
                End If
                RS.Close()

                ' C460_NUM_DOC is aliased to NUM_DOC so the message can be built with the same
                ' column names as the C170 check.
                SQL = "select top 1 Ano, Mes, NUM_DOC = C460_NUM_DOC, COD_MOD from Buffer_C400 where C470_COD_ITEM = " & Funcoes.aspas(ProdutoRegistroSped)
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Throw New Exception("Item Ja Se Encontra Lançado no SPED (C470)- Ano: " & RS.Item("Ano").ToString.Trim & " Mes: " & RS.Item("Mes").ToString.Trim & " NUM_DOC: " & RS.Item("NUM_DOC").ToString.Trim & " COD_MOD: " & RS.Item("COD_MOD").ToString.Trim)
                End If
                RS.Close()

                ' C800 rows are reported by NR_SAT instead of NUM_DOC and COD_MOD.
                SQL = "select top 1 Ano, Mes, NR_SAT from Buffer_C800 where COD_ITEM = " & Funcoes.aspas(ProdutoRegistroSped)
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Throw New Exception("Item Ja Se Encontra Lançado no SPED (C800)- Ano: " & RS.Item("Ano").ToString.Trim & " Mes: " & RS.Item("Mes").ToString.Trim & " NR_SAT: " & RS.Item("NR_SAT").ToString.Trim)
                End If
                RS.Close()

                ' Inventory rows report only year and month.
                SQL = "select top 1 Ano, Mes from H010 where COD_ITEM = " & Funcoes.aspas(ProdutoRegistroSped)
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                If RS.Read Then
                    Throw New Exception("Item Ja Se Encontra no Inventário (H010) - Ano: " & RS.Item("Ano").ToString.Trim & " Mes: " & RS.Item("Mes").ToString.Trim & ".")
                End If
                RS.Close()

            End If

            '----------------------------------------------------------------------------------------------------------------------------------------------
            '----------------------------------------------------------------------------------------------------------------------------------------------

            objTran = DB.BeginTransaction()
            ' OleDb refuses to execute a command on a connection with a pending transaction unless
            ' the command's Transaction property is set. Every statement below depends on this
            ' line.
            cmd.Transaction = objTran

            ' Each delete matches on the same fixed cnpjcpfMandatorio literal and on Produto. A
            ' table with no matching rows is simply unaffected.
            SQL = "delete Produtos"
            SQL += " where cnpjcpfMandatorio = " & Funcoes.aspas("99999999999999")
            SQL += " and Produto = " & Funcoes.aspas(Produto)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "delete ProdutosCB"
            SQL += " where cnpjcpfMandatorio = " & Funcoes.aspas("99999999999999")
            SQL += " and Produto = " & Funcoes.aspas(Produto)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "delete ProdutosFederal"
            SQL += " where cnpjcpfMandatorio = " & Funcoes.aspas("99999999999999")
            SQL += " and Produto = " & Funcoes.aspas(Produto)
            ' Whatever Funcoes.AjustaAtividade returns for IndAtiv is appended to the WHERE
            ' clause. Only the ProdutosFederal and ProdutosSefaz deletes depend on IndAtiv.
            SQL += Funcoes.AjustaAtividade(IndAtiv, "ProdutosFederal")
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "delete ProdutosSefaz"
            SQL += " where cnpjcpfMandatorio = " & Funcoes.aspas("99999999999999")
            SQL += " and Produto = " & Funcoes.aspas(Produto)
            SQL += Funcoes.AjustaAtividade(IndAtiv, "ProdutosSefaz")
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Unlike the other deletes, this one has no cnpjcpfMandatorio condition. It removes
            ' every Produtos_NCM row for Produto.
            SQL = "delete Produtos_NCM"
            SQL += " where Produto = " & Funcoes.aspas(Produto)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            '---21/09/2023
            SQL = "delete from ProdutoEmitente"
            SQL += " where cnpjcpfMandatorio = '99999999999999'"
            SQL += " and Produto = " & Funcoes.aspas(Produto)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            ' The log call receives the same cmd, which is enlisted in objTran. It uses the
            ' Descricao and TextoMotivo fields, and its "E" action code marks a deletion.
            GravarLOGProduto(cmd, Produto, Descricao, MySettingsUsuarioLogin, "Produto Excluído pela Tela do Cadastro: " & TextoMotivo, "E", False)

            ' The commit is reached only after all six deletes and the log call have returned
            ' without error.
            objTran.Commit()

        Catch ErrSQL As OleDbException
            ' Database errors are prefixed with "Aviso do Banco de Dados". The original exception
            ' is not attached, so only its message text survives.
            Dim msg As String
            msg = ErrSQL.Message
            If objTran IsNot Nothing Then
                objTran.Rollback()
            End If
            Throw New Exception("Aviso do Banco de Dados: " & msg)
        Catch ex As Exception
            Dim msg As String
            msg = ex.Message
            If objTran IsNot Nothing Then
                objTran.Rollback()
            End If
            Throw New Exception("Mensagem do Processamento: " & msg)
        Finally
            ' The connection is closed in every case. Closing it also ends any transaction left
            ' uncommitted.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub

    Public Function PesquisaProdutosRevisadosCAT(ByVal NomeDatabaseSPED As String) As Integer

        PesquisaProdutosRevisadosCAT = 0

        If PesquisaProdutosRevisadosCAT = 0 Then

        Else

        End If

        Return PesquisaProdutosRevisadosCAT

    End Function

    Public Sub MarcarComoLidoProdutosRevisados(ByVal UsuarioLeitura As String, ByVal dgv As DataGridView)

    End Sub

    ''' <summary>
    ''' Counts Produtos rows whose CB is non-blank after trimming, with NULL treated as empty, and
    ''' whose RevisaoDivergRespostaSolucao is 'P'. A CB of only spaces is not counted. On any error
    ''' a message box is shown and 0 is returned, so a failure looks like an empty result.
    ''' </summary>
    Public Function VerificaCBsNoStatusDivergenciaRevisaoCAT() As Long

        Dim X As Long = 0

        Dim oRevisaoConnection As New OleDbConnection
        Dim oRevisaoCommand As New OleDbCommand
        Dim oRevisaoDataReader As OleDbDataReader

        Dim SQL As String = ""

        Try

            oRevisaoConnection.ConnectionString = ConnectionStringSPED
            oRevisaoCommand.Connection = oRevisaoConnection

            If oRevisaoConnection.State = ConnectionState.Closed Then
                oRevisaoConnection.Open()
            End If

            SQL = "SELECT Qtde = count(*)"
            SQL += " FROM Produtos (NOLOCK)"
            SQL += " WHERE  RTRIM(LTRIM(ISNULL(CB,''))) <> ''"
            SQL += " AND RevisaoDivergRespostaSolucao  = 'P'"
            oRevisaoCommand.CommandText = SQL

            oRevisaoDataReader = oRevisaoCommand.ExecuteReader

            If oRevisaoDataReader.Read Then
                ' count(*) always yields one row, so Read succeeds whenever the query runs.
                X = CLng(oRevisaoDataReader.Item("Qtde"))
            End If

            oRevisaoDataReader.Close()

        Catch ex As Exception
            Dim mensagem As String = ex.Message
            MsgBox("Mensagem do Banco de Dados: " & mensagem, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If oRevisaoConnection.State = ConnectionState.Open Then
                oRevisaoConnection.Close()
            End If
        End Try

        Return X

    End Function


    ''' <summary>
    ''' Returns True when EFDMatrizProdutosSefaz has a row for the product and UF whose validity
    ''' range includes DataBase. BETWEEN is inclusive, so both VigenciaInicio and VigenciaFinal
    ''' count as valid. An unparseable DataBase makes CDate throw inside the Try, and the error is
    ''' handled like a database error.
    ''' </summary>
    Public Function ExisteReferencialVigenciaSefaz(ByVal ProdutoReferencialSPED As String, ByVal UF As String, ByVal DataBase As String _
                                                   , ByVal modoBackground As Boolean) As Boolean

        Dim oReferencialEANConnection As New OleDbConnection
        Dim oReferencialEANCommand As New OleDbCommand
        Dim oReferencialEANDataReader As OleDbDataReader
        Dim SQL As String = ""

        ExisteReferencialVigenciaSefaz = False

        Try

            oReferencialEANConnection.ConnectionString = ConnectionStringMYGASGER
            oReferencialEANCommand.Connection = oReferencialEANConnection

            If oReferencialEANConnection.State = ConnectionState.Closed Then
                oReferencialEANConnection.Open()
            End If

            SQL = "select Produto from EFDMatrizProdutosSefaz with (NOLOCK)"
            SQL += " where Produto = ?"
            SQL += " and UF = ?"
            ' The date is embedded as a quoted literal, while Produto and UF are positional ?
            ' markers. OleDb binds by order and ignores the parameter names, so the two
            ' AddWithValue calls must stay in this sequence. A Nothing argument is sent as an
            ' empty string.
            SQL += " and " & Funcoes.aspas(Format(CDate(DataBase), "yyyy/MM/dd")) & " between VigenciaInicio AND VigenciaFinal "
            oReferencialEANCommand.CommandText = SQL
            oReferencialEANCommand.Parameters.AddWithValue("@Produto", If(ProdutoReferencialSPED, ""))
            oReferencialEANCommand.Parameters.AddWithValue("@UF", If(UF, ""))

            oReferencialEANDataReader = oReferencialEANCommand.ExecuteReader

            ' The first matching row is enough. Read's result is the answer itself.
            ExisteReferencialVigenciaSefaz = oReferencialEANDataReader.Read

            oReferencialEANDataReader.Close()

        Catch ex As Exception
            Dim mensagem As String = ex.Message
            ' In background mode the message is rethrown. Otherwise it is only shown, the function
            ' returns False, and the caller cannot tell an error from a missing row.
            If Not modoBackground Then
                MsgBox("Mensagem do Banco de Dados: " & mensagem, MsgBoxStyle.Critical, "MENSAGEM")
            Else
                Throw New Exception(mensagem)
            End If
        Finally
            If oReferencialEANConnection.State = ConnectionState.Open Then
                oReferencialEANConnection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Looks up one EAN in EFDCOLECAO and fills the ByRef outputs. Existe and FLV are the only
    ''' outputs reset. When no row is found, NCM, Descricao and the other outputs keep the caller's
    ''' values.
    ''' </summary>
    Public Sub TrazerReferencialEANColecaoIndustria(ByVal EAN As String, ByRef NCM As String, ByRef ProdutoReferencialSPED As String, ByRef Descricao As String _
                                                    , ByRef NecessitaRevisao As String, ByRef Existe As Boolean, ByRef Origem As String, ByRef FLV As Boolean _
                                                    , ByRef flagCombustivel As String, ByRef cProdANP As String)

        Dim oReferencialEANConnection As New OleDbConnection
        Dim oReferencialEANCommand As New OleDbCommand
        Dim oReferencialEANDataReader As OleDbDataReader
        Dim SQL As String = ""

        Existe = False

        Try

            oReferencialEANConnection.ConnectionString = ConnectionStringMYGASGER
            oReferencialEANCommand.Connection = oReferencialEANConnection

            If oReferencialEANConnection.State = ConnectionState.Closed Then
                oReferencialEANConnection.Open()
            End If

            ' FLV is cleared only after the connection opens. If opening fails, FLV keeps whatever
            ' the caller passed in.
            FLV = False

            SQL = "SELECT NCM, ProdutoReferencialSPED, Descricao, NecessitaRevisao, Origem, Serie,"
            ' NULL flagCombustivel becomes 'N' and NULL cProdANP becomes an empty string, so these
            ' outputs are never filled from a DBNull.
            SQL += "flagCombustivel = isnull(flagCombustivel,'N'), cProdANP = isnull(cProdANP,'')"
            SQL += " FROM EFDCOLECAO WITH (NOLOCK)"
            SQL += " WHERE "
            ' Val then CStr normalizes the EAN. Leading zeros and any trailing non-numeric text
            ' are dropped, so "0007891234" is looked up as "7891234", and an empty or non-numeric
            ' EAN is looked up as "0".
            SQL += " EAN = " & Funcoes.aspas(CStr(Val(EAN)))
            oReferencialEANCommand.CommandText = SQL

            oReferencialEANDataReader = oReferencialEANCommand.ExecuteReader
            'BASE EM 01/02/2019
            If oReferencialEANDataReader.Read Then
                Dim Serie
                Existe = True
                NCM = oReferencialEANDataReader.Item("NCM").ToString.Trim
                ProdutoReferencialSPED = oReferencialEANDataReader.Item("ProdutoReferencialSPED").ToString.Trim
                Descricao = oReferencialEANDataReader.Item("Descricao").ToString.Trim
                NecessitaRevisao = oReferencialEANDataReader.Item("NecessitaRevisao").ToString.Trim
                flagCombustivel = oReferencialEANDataReader.Item("flagCombustivel").ToString.Trim
                cProdANP = oReferencialEANDataReader.Item("cProdANP").ToString.Trim
                Origem = oReferencialEANDataReader.Item("Origem").ToString.Trim
                ' Origem is relabelled from its code. "I" becomes "Industria". "S" with Serie 999
                ' becomes "Comércio Status Industria", and "S" with Serie 995 to 998 gets the
                ' emission label. Any other combination keeps the raw code.
                Serie = oReferencialEANDataReader.Item("Serie").ToString.Trim
                '-------------------------------------------------------------
                'Ajustando o Cabeçalho da Origem do Cadastro EAN (Referencial)
                '-------------------------------------------------------------
                If Origem = "I" Then
                    Origem = "Industria"
                ElseIf Origem = "S" Then
                    If Serie = "999" Then
                        Origem = "Comércio Status Industria"
                    ElseIf Serie = "997" Or Serie = "998" Or Serie = "996" Or Serie = "995" Then
                        Origem = "Emissão NORVANTE"
                    End If
                End If
                ' FLV depends on Serie alone, so Serie 995 or 996 sets it whatever Origem holds.
                If Serie = "996" Or Serie = "995" Then FLV = True
            End If

            oReferencialEANDataReader.Close()

        Catch ex As Exception
            Dim mensagem As String = ex.Message
            ' modoBackground is not a parameter of this method. The value in scope decides whether
            ' the error is shown or rethrown.
            If Not modoBackground Then
                MsgBox("Mensagem do Banco de Dados: " & mensagem, MsgBoxStyle.Critical, "MENSAGEM")
            Else
                Throw New Exception(mensagem)
            End If
        Finally
            If oReferencialEANConnection.State = ConnectionState.Open Then
                oReferencialEANConnection.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Shows ProdutosCB rows whose Produto has no Produtos row with the same cnpjcpfMandatorio. The
    ''' results load into the shared DataSet under the table name "TabProdutos", which the grid
    ''' binds to.
    ''' </summary>
    Public Sub PopulaGridEANsRelacionadosOrfaosProdutos(ByRef DataGridView1 As DataGridView, ByVal VincularCaixaEntradaProdutosCB As String, ByVal CaixaEntrada As String)

        Dim dataAdapter As OleDbDataAdapter
        Dim style As DataGridViewCellStyle

        Try

            ' Clearing the columns first lets the styling loop below see only the columns
            ' generated from this query.
            DataGridView1.Columns.Clear()

            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If


            SQL = "select Produto, CB from ProdutosCB r with (NOLOCK)"
            SQL += " where not exists (select 1 from Produtos p  with (NOLOCK)"
            SQL += " where p.cnpjcpfMandatorio = r.cnpjcpfMandatorio"
            SQL += " and p.Produto = r.Produto"
            SQL += " )"
            If VincularCaixaEntradaProdutosCB = "S" Then
                ' This condition is appended after the subquery's closing parenthesis. It
                ' therefore filters the outer ProdutosCB rows by CaixaEntrada, not the products
                ' checked for existence.
                SQL += " and r.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            End If
            cmd.CommandText = SQL

            dataAdapter = New OleDbDataAdapter
            dataAdapter.SelectCommand = cmd
            dataAdapter.Fill(DataSet, "TabProdutos")

            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutos"

            ' Styling is applied only when the query produced columns. The last column fills the
            ' remaining width, and the others size to their displayed cells.
            If DataGridView1.Columns.Count > 0 Then
                Dim d As Integer
                For d = 0 To DataGridView1.ColumnCount - 1
                    If d = DataGridView1.ColumnCount - 1 Then
                        DataGridView1.Columns(d).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    Else
                        DataGridView1.Columns(d).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                    End If
                Next d

                DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                DataGridView1.AllowUserToAddRows = False
                DataGridView1.AllowUserToDeleteRows = False
                DataGridView1.AllowUserToResizeColumns = True
                DataGridView1.AllowUserToResizeRows = False

                style = New DataGridViewCellStyle()
                style.BackColor = Color.FromArgb(216, 228, 248)
                DataGridView1.AlternatingRowsDefaultCellStyle = style

                DataGridView1.MultiSelect = True
                DataGridView1.ReadOnly = True
                DataGridView1.RowHeadersVisible = False
                DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
            End If

        Catch ErroDB As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ErroDB.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every ProdutosCB row with no matching Produtos row. It uses the grid query's
    ''' condition without the optional CaixaEntrada filter, so it can remove rows the filtered grid
    ''' never showed. It runs outside a transaction and reports success only when the delete returns
    ''' without error.
    ''' </summary>
    Public Sub DeletarEANsRelacionadosOrfaosProdutos()

        Try

            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "delete ProdutosCB "
            SQL += " where not exists (select 1 from Produtos p  with (NOLOCK)"
            SQL += " where p.cnpjcpfMandatorio = ProdutosCB.cnpjcpfMandatorio"
            SQL += " and p.Produto = ProdutosCB.Produto )"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            MsgBox("Processamento Efetuado Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")

        Catch ErroDB As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ErroDB.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Closes pending product requests for one buffer database, which is reached on the linked
    ''' server IPServidorSPED through four-part names. The INSERT into Produtos_Log must run before
    ''' the UPDATE. Once Status becomes 'A', the shared filter Status &lt;&gt; 'A' would match
    ''' nothing and no log rows would be written. Returns True only when both statements complete.
    ''' </summary>
    Public Function BaixarStartUpSolicitacaoProduto(ByVal IPServidorSPED As String, ByVal _NomeBuffer As String, ByVal UsuarioLogin As String) As Boolean

        BaixarStartUpSolicitacaoProduto = False

        Try

            ' A connection's ConnectionString can only be changed while it is closed. Closing
            ' first lets this method run right after another one that left DB open.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

            DB.ConnectionString = ConnectionStringMYGASGER

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' The NOLOCK hint is part of the product-table name, so this name fits only in FROM
            ' clauses. The log table name has no hint because it is the INSERT target.
            Dim nomeDBProdutos As String = "[" & IPServidorSPED & "].[" & _NomeBuffer & "].dbo.Produtos p with (NOLOCK)"
            Dim nomeDBProdutos_Log As String = "[" & IPServidorSPED & "].[" & _NomeBuffer & "].dbo.Produtos_Log "
            Dim mensagem As String = "Solicitação Pendente de Revisao Baixada pela funcionalidade da Tela."

            SQL = "INSERT " & nomeDBProdutos_Log & "("
            SQL += "Produto,"
            SQL += "Descricao,"
            SQL += "DataHora,"
            SQL += "Usuario,"
            SQL += "AcaoExecutada,"
            SQL += "Sinc,"
            SQL += "Texto,"
            SQL += "DataAlteracaoTela,"
            SQL += "UsuarioAlteracaoTela)"
            SQL += " SELECT"
            SQL += " p.Produto,"
            SQL += " p.Descricao,"
            SQL += " DataHora = GETDATE(),"
            SQL += " Usuario  = " & Funcoes.aspas(UsuarioLogin) & ","
            SQL += " AcaoExecutada = " & Funcoes.aspas("A") & ","
            SQL += " Sinc = 'N',"
            SQL += " Texto = " & Funcoes.aspas(mensagem) & ","
            SQL += " DataAlteracaoTela = GETDATE(),"
            SQL += " UsuarioAlteracaoTela = " & Funcoes.aspas(UsuarioLogin)
            SQL += " from " & nomeDBProdutos & ","
            SQL += " EFDProdutoSolicitacao s with (NOLOCK)"
            ' A request row qualifies only when the product already has a non-empty
            ' ProdutoReferencialSPED. Requests for products still lacking one stay pending.
            SQL += " where  p.cnpjcpfMandatorio = '99999999999999'"
            SQL += " and    p.Produto = s.Produto"
            SQL += " and    isnull(p.ProdutoReferencialSPED, '') <> ''"
            SQL += " and" & vbTab & "s.Status <> 'A' "
            SQL += " and    s.NomeBuffer = " & Funcoes.aspas(_NomeBuffer)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "update EFDProdutoSolicitacao set "
            SQL += " Status = 'A',"
            ' The request's NCM is filled by concatenating the product's capitulo and item
            ' columns.
            SQL += " NCM = p.capitulo + p.item, "
            SQL += " ProdutoReferencialSPED = p.ProdutoReferencialSPED,"
            SQL += " UsuarioAtendimento = " & Funcoes.aspas(UsuarioLogin) & ","
            SQL += " DataHoraAtendimento = getdate()"
            SQL += " from " & nomeDBProdutos
            SQL += " where  p.cnpjcpfMandatorio = '99999999999999'"
            ' This T-SQL UPDATE ... FROM correlates each EFDProdutoSolicitacao row with its
            ' product through Produto. The filters match the INSERT above, so the same rows are
            ' logged and then closed.
            SQL += " and    p.Produto = EFDProdutoSolicitacao.Produto"
            SQL += " and    isnull(p.ProdutoReferencialSPED, '') <> ''"
            SQL += "  and" & vbTab & "EFDProdutoSolicitacao.Status <> 'A' "
            SQL += " and    EFDProdutoSolicitacao.NomeBuffer = " & Funcoes.aspas(_NomeBuffer)

            cmd.CommandText = SQL
            ' The two statements are not in a transaction. If this one fails, the log rows already
            ' inserted remain while the requests stay pending.
            cmd.ExecuteNonQuery()

            BaixarStartUpSolicitacaoProduto = True

        Catch ErroDB As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ErroDB.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox("Mensagem do Processamento: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        Return BaixarStartUpSolicitacaoProduto

    End Function

End Class

Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports TORROREXCripto.TORROREX
Imports System.Web.Script.Serialization
Imports System.Security.Cryptography.X509Certificates
Imports RestSharp
Imports System.Windows.Forms
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports MideFen.Funcoes
Imports System.Data.SqlClient
Imports System.Collections.Generic


Partial Public Class Produtos

    ''' <summary>
    ''' Lists active products from every related SPED database whose last purchase period is on or
    ''' before the given year and month. The rows are merged into one grid row per product. The
    ''' connection stays open from the temp table's creation to the final Fill, because #p exists
    ''' only in that session. Errors are shown in a message box and are not rethrown.
    ''' </summary>
    Public Sub BuscarProdutosSemMovimento_Select(ByRef dgv As System.Windows.Forms.DataGridView, _
                                                 ByVal Ano As String, _
                                                 ByVal Mes As String, _
                                                 ByVal CaixaEntrada As String, _
                                                 ByVal CaixaEntradaBaseRelacionaProduto As String, _
                                                 ByVal NomeDatabaseSPED As String)

        Dim dTerm As Date
        Dim DataSetBasesSPED As DataSet
        Dim DA As OleDbDataAdapter
        Dim Database As String
        Dim DaTable As DataTable
        Dim dMesAno As Date

        Try

            Me.DB.ConnectionString = Me.ConnectionStringSPED
            If Me.DB.State = ConnectionState.Closed Then Me.DB.Open()

            ' The base list comes from the MYGASGER connection, while the per-base inserts below
            ' run on the SPED connection.
            DataSetBasesSPED = New DataSet
            dMesAno = "2010-12-31"
            Funcoes.PopulaTabelaBasesSPEDFilhas(Me.ConnectionStringMYGASGER, _
                                                CaixaEntrada, _
                                                CaixaEntradaBaseRelacionaProduto, _
                                                DataSetBasesSPED, _
                                                dMesAno, _
                                                dTerm)

            DaTable = New DataTable
            Database = ""
            ' Works on a copy, so the brackets added below do not alter the table inside
            ' DataSetBasesSPED.
            DaTable = DataSetBasesSPED.Tables("TabelaBasesSPED").Copy
            For Linha = 0 To DaTable.Rows.Count - 1
                ' Brackets let a database name with spaces or reserved words be used as the first
                ' part of the three-part name built below, e.g. [Base1].dbo.Produtos.
                DaTable.Rows(Linha).Item("NomeDatabaseSPED") = "[" & DaTable.Rows(Linha).Item("NomeDatabaseSPED").ToString.Trim & "]"
            Next

            ' A local temp table lives only as long as this connection's session, so every insert
            ' and the final select must run before DB is closed.
            Me.SQL = " Create Table #p ("
            Me.SQL &= "			Produto				char (25),"
            Me.SQL &= "			Descricao			char (120),"
            Me.SQL &= "			UltCompPVA			char (6))"
            Me.cmd.CommandText = Me.SQL
            Me.cmd.ExecuteNonQuery()

            For Linha = 0 To DaTable.Rows.Count - 1
                ' Each pass appends the matching products of one base to #p, so a product found in
                ' several bases appears several times until the GROUP BY merges them.
                Database = DaTable.Rows(Linha).Item("NomeDatabaseSPED").ToString.Trim + ".dbo.Produtos"

                Me.SQL = "	Insert Into #p"
                Me.SQL &= "	Select Produto,"
                Me.SQL &= "		   Descricao,"
                Me.SQL &= "		   UltCompPVA = isnull(UltCompPVA,'AnOnLi')"
                Me.SQL &= "    From " & Database & " b (nolock)"
                Me.SQL &= "	Where isnull(Desativado,'N' ) = 'N'"
                ' Year and month are joined as text, e.g. "2023" and "05" give '202305', so Mes
                ' needs two digits for the text comparison to order periods correctly. A NULL
                ' UltCompPVA is replaced by that same value, so the row always passes.
                Me.SQL += "	And isnull(UltCompPVA," & Funcoes.aspas(Ano + Mes) & ")  < = " & Funcoes.aspas(Ano + Mes)
                Me.cmd.CommandText = Me.SQL
                Me.cmd.ExecuteNonQuery()
            Next

            ' MAX over the text periods keeps the latest period for products present in several
            ' bases, and MAX(Descricao) picks one description among them.
            Me.SQL = " Select Produto ,"
            Me.SQL &= " 		MAX(Descricao) Descricao,"
            Me.SQL &= " 		Max(UltCompPVA) 'Ultima Movimentação'"
            Me.SQL &= " From #p"
            Me.SQL &= " Group by Produto"
            Me.cmd.CommandText = Me.SQL
            Me.cmd.ExecuteNonQuery()

            ' Fill runs the grouped select again on the same open connection, where #p still
            ' exists, and loads the rows into the shared DataSet under "Tabela".
            DA = New OleDbDataAdapter
            DA.SelectCommand = Me.cmd
            DA.Fill(Me.DataSet, "Tabela")
            dgv.DataSource = Me.DataSet
            dgv.DataMember = "Tabela"

            If Me.DB.State = ConnectionState.Open Then Me.DB.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Me.DB.State = ConnectionState.Open Then Me.DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes products, together with their federal, state, barcode, NCM-history and issuer rows,
    ''' inside one transaction. Each deletion count is written to its label, and one log row is
    ''' added per deleted product. An empty ListaEspecificaProdutos wipes the whole catalogue;
    ''' otherwise only the listed products not flagged as used in SPED are removed. Errors roll back
    ''' the transaction and are rethrown with a prefixed message.
    ''' </summary>
    Public Sub LimpezaGeralCadastroProdutos(ByRef lblProdutos As System.Windows.Forms.Label, _
                                            ByRef lblProdutosFederal As System.Windows.Forms.Label, _
                                            ByRef lblProdutosSefaz As System.Windows.Forms.Label, _
                                            ByRef lblProdutosCB As System.Windows.Forms.Label, _
                                            ByRef lblProdutos_NCM As System.Windows.Forms.Label, _
                                            ByRef lblProdutoEmitente As System.Windows.Forms.Label, _
                                            ByVal UsuarioLogin As String, _
                                            ByVal CaixaEntrada As String, _
                                            ByVal WSProducaoPRD As String, _
                                            ByVal TextoMotivo As String, _
                                            ByVal ListaEspecificaProdutos As String)
        Try
            Me.DB.ConnectionString = Me.ConnectionStringSPED
            If Me.DB.State = ConnectionState.Closed Then Me.DB.Open()

            ' The temp table, all six deletes and the log insert share this transaction, so a
            ' failure at any point undoes every deletion.
            Me.objTran = Me.DB.BeginTransaction
            Me.cmd.Transaction = Me.objTran

            If ListaEspecificaProdutos.Trim.Length = 0 Then
                ' SELECT INTO creates #p with the same column types as Produtos and captures every
                ' product before the deletes run. The log insert later reads the names from it.
                Me.SQL = "select Produto, Descricao into #p from Produtos"
            Else
                ' WHERE 1 = 0 copies only the structure, leaving #p empty for the filtered insert
                ' below.
                Me.SQL = "select Produto, Descricao into #p from Produtos where 1 = 0"
            End If

            Me.cmd.CommandText = Me.SQL
            Me.cmd.ExecuteNonQuery()

            If ListaEspecificaProdutos.Trim.Length <> 0 Then
                Dim ItensLista As List(Of String) = SepararListaProdutos(ListaEspecificaProdutos)
                Dim Marcadores As New List(Of String)
                ' OLE DB parameters are positional, so each "?" marker is matched to the value
                ' added in the same order.
                Me.cmd.Parameters.Clear()
                For Each Item As String In ItensLista
                    Marcadores.Add("?")
                    Me.cmd.Parameters.Add("?", OleDbType.VarChar).Value = Item
                Next

                Me.SQL = "insert into #p (Produto, Descricao) select Produto, Descricao from Produtos"
                Me.SQL &= " where Produto IN (" & String.Join(",", Marcadores) & ")"
                ' Products flagged as already used in SPED are not put in #p, so the list mode
                ' never deletes or logs them. The full wipe applies no such filter.
                Me.SQL &= " AND (ISNULL(flagJaUsadoSPED,'N') = 'N' OR flagJaUsadoSPED = '')"
                Me.cmd.CommandText = Me.SQL
                Try
                    Me.cmd.ExecuteNonQuery()
                Finally
                    ' Clears the parameters even when the insert fails, so later commands on the
                    ' shared cmd do not carry stale values.
                    Me.cmd.Parameters.Clear()
                End Try
            End If

            ' Without a list, the DELETE has no WHERE and empties the whole table. With a list,
            ' only rows whose product is in #p are removed.
            Me.SQL = " delete Produtos"
            If ListaEspecificaProdutos.Trim.Length <> 0 Then Me.SQL &= " where exists (select 1 from #p where #p.Produto = Produtos.Produto)"
            ' @@rowcount, read in the same batch right after the delete, returns the number of
            ' rows deleted. The reader then delivers that number to the label.
            Me.SQL &= " select Qtde = @@rowcount"
            Me.cmd.CommandText = Me.SQL
            Me.RS = Me.cmd.ExecuteReader
            If Me.RS.Read Then lblProdutos.Text = Me.RS("Qtde").ToString.Trim
            Me.RS.Close()

            Me.SQL = " delete ProdutosFederal"
            If ListaEspecificaProdutos.Trim.Length <> 0 Then Me.SQL &= " where exists (select 1 from #p where #p.Produto = ProdutosFederal.Produto)"
            Me.SQL &= " select Qtde = @@rowcount"
            Me.cmd.CommandText = Me.SQL
            Me.RS = Me.cmd.ExecuteReader
            If Me.RS.Read Then lblProdutosFederal.Text = Me.RS("Qtde").ToString.Trim
            Me.RS.Close()

            Me.SQL = " delete ProdutosSefaz"
            If ListaEspecificaProdutos.Trim.Length <> 0 Then Me.SQL &= " where exists (select 1 from #p where #p.Produto = ProdutosSefaz.Produto)"
            Me.SQL &= " select Qtde = @@rowcount"
            Me.cmd.CommandText = Me.SQL
            Me.RS = Me.cmd.ExecuteReader
            If Me.RS.Read Then lblProdutosSefaz.Text = Me.RS("Qtde").ToString.Trim
            Me.RS.Close()

            Me.SQL = " delete ProdutosCB"
            If ListaEspecificaProdutos.Trim.Length <> 0 Then Me.SQL &= " where exists (select 1 from #p where #p.Produto = ProdutosCB.Produto)"
            Me.SQL &= " select Qtde = @@rowcount"
            Me.cmd.CommandText = Me.SQL
            Me.RS = Me.cmd.ExecuteReader
            If Me.RS.Read Then lblProdutosCB.Text = Me.RS("Qtde").ToString.Trim
            Me.RS.Close()

            Me.SQL = " delete Produtos_NCM"
            If ListaEspecificaProdutos.Trim.Length <> 0 Then Me.SQL &= " where exists (select 1 from #p where #p.Produto = Produtos_NCM.Produto)"
            Me.SQL &= " select Qtde = @@rowcount"
            Me.cmd.CommandText = Me.SQL
            Me.RS = Me.cmd.ExecuteReader
            If Me.RS.Read Then lblProdutos_NCM.Text = Me.RS("Qtde").ToString.Trim
            Me.RS.Close()

            Me.SQL = " delete ProdutoEmitente"
            If ListaEspecificaProdutos.Trim.Length <> 0 Then Me.SQL &= " where exists (select 1 from #p where #p.Produto = ProdutoEmitente.Produto)"
            Me.SQL &= " select Qtde = @@rowcount"
            Me.cmd.CommandText = Me.SQL
            Me.RS = Me.cmd.ExecuteReader
            If Me.RS.Read Then lblProdutoEmitente.Text = Me.RS("Qtde").ToString.Trim
            Me.RS.Close()


            'Texto do Log
            Dim TextoMotivoLog As String = ""
            If ListaEspecificaProdutos.Trim.Length = 0 Then
                TextoMotivoLog = "Produtos Integralmente Excluído pela função '(T020) - Eliminar TODO o Cadastro de Produtos (Limpeza)' - Motivo: "
            Else
                TextoMotivoLog = "Produtos  Excluídos pela função '(T026) - Eliminar Podutos em LOTE do Cadastro' - Motivo: "
            End If

            TextoMotivoLog = TextoMotivoLog & TextoMotivo


            ' One log row per product in #p, with action "E". Because #p was filled before the
            ' deletes, the products are still logged after they are gone from Produtos.
            Me.SQL = "INSERT Produtos_Log("
            Me.SQL &= "Produto,"
            Me.SQL &= "Descricao,"
            Me.SQL &= "DataHora,"
            Me.SQL &= "Usuario,"
            Me.SQL &= "AcaoExecutada,"
            Me.SQL &= "Sinc,"
            Me.SQL &= "Texto,"
            Me.SQL &= "DataAlteracaoTela,"
            Me.SQL &= "UsuarioAlteracaoTela)"
            Me.SQL &= " SELECT"
            Me.SQL &= " Produto,"
            Me.SQL &= " Descricao,"

            Me.SQL &= " DataHora = GETDATE(),"
            Me.SQL &= " Usuario = " & Funcoes.aspas(UsuarioLogin) & ","
            Me.SQL &= " AcaoExecutada = " & Funcoes.aspas("E") & ","

            Me.SQL &= " Sinc = 'N',"
            Me.SQL &= " Texto = " & Funcoes.aspas(TextoMotivoLog) & ","
            Me.SQL &= " DataAlteracaoTela = GETDATE(),"
            Me.SQL &= " UsuarioAlteracaoTela = " & Funcoes.aspas(UsuarioLogin)
            Me.SQL &= " FROM #p "

            Me.cmd.CommandText = Me.SQL
            Me.cmd.ExecuteNonQuery()

            ' After the commit, the deletions stay even if the web-service cleanup below fails.
            Me.objTran.Commit()

            ' Pending batch-inclusion requests for this CaixaEntrada are removed only after a full
            ' wipe when WSProducaoPRD is "S". This runs on a separate MYGASGER connection outside
            ' the transaction.
            If WSProducaoPRD = "S" And ListaEspecificaProdutos.Trim.Length = 0 Then
                Dim DB_WS As System.Data.OleDb.OleDbConnection
                Dim cmd_WS As System.Data.OleDb.OleDbCommand
                DB_WS = New OleDb.OleDbConnection
                cmd_WS = New OleDb.OleDbCommand
                cmd_WS.Connection = DB_WS
                ' A CommandTimeout of 0 makes the command wait without a time limit.
                cmd_WS.CommandTimeout = 0

                Try
                    DB_WS.ConnectionString = Me.ConnectionStringMYGASGER
                    If DB_WS.State = ConnectionState.Closed Then DB_WS.Open()

                    Me.SQL = "delete TORROREXAppSolicitacoes "
                    Me.SQL &= " where	OrigemSolicitacao = 'RFDWS'"
                    Me.SQL &= " and Tarefa = 'IncluirProdutoLote'"
                    Me.SQL += " and CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                    cmd_WS.CommandText = Me.SQL
                    cmd_WS.ExecuteNonQuery()

                Catch ex As Exception
                    ' The rethrown error reaches the outer Catch, where the already committed
                    ' transaction is not rolled back because of the Connection check.
                    Throw New Exception("Mensagem do Database: Erro ao Eliminar Ticket da Revisão de Inclusão em Lote do Web Service." & ex.Message)

                Finally
                    If DB_WS.State = ConnectionState.Open Then DB_WS.Close()
                End Try
            End If
        Catch ex As Exception
            ' Rollback runs only while the transaction still has a connection, so a transaction
            ' that is no longer active is not rolled back a second time.
            If Not Me.objTran Is Nothing AndAlso Not Me.objTran.Connection Is Nothing Then Me.objTran.Rollback()
            Throw New Exception("Mensagem do Database: " & ex.Message)
        Finally
            If Me.DB.State = ConnectionState.Open Then Me.DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Splits a comma-separated list into items, where single quotes group text and a doubled quote
    ''' inside quotes stands for one quote. Unquoted items are trimmed, and quoted items keep their
    ''' inner spaces. Example: "A, 'B''C' , D" gives "A", "B'C" and "D". An empty or trailing
    ''' segment yields an empty item.
    ''' </summary>
    Private Shared Function SepararListaProdutos(ByVal Lista As String) As List(Of String)
        Dim Itens As New List(Of String)
        Dim Atual As New System.Text.StringBuilder
        Dim EntreAspas As Boolean = False
        Dim TeveAspas As Boolean = False
        Dim i As Integer = 0
        While i < Lista.Length
            Dim c As Char = Lista(i)
            If EntreAspas Then
                If c = "'"c Then
                    ' A doubled quote inside quotes adds one literal quote, and the extra
                    ' increment skips its second character.
                    If i + 1 < Lista.Length AndAlso Lista(i + 1) = "'"c Then
                        Atual.Append(c)
                        i += 1
                    Else
                        EntreAspas = False
                    End If
                Else
                    Atual.Append(c)
                End If
            ElseIf c = "'"c Then
                ' Text read before the first opening quote of an item is dropped, e.g. " x'AB'"
                ' gives "AB".
                If Not TeveAspas Then Atual.Clear()
                EntreAspas = True
                TeveAspas = True
            ElseIf c = ","c Then
                ' Once an item has had a quote, it is kept untrimmed, because whitespace outside
                ' the quotes was already skipped.
                Itens.Add(If(TeveAspas, Atual.ToString, Atual.ToString.Trim))
                Atual.Clear()
                TeveAspas = False
            ElseIf Not (TeveAspas AndAlso Char.IsWhiteSpace(c)) Then
                Atual.Append(c)
            End If
            i += 1
        End While
        ' The last item has no trailing comma, so it is added after the loop.
        Itens.Add(If(TeveAspas, Atual.ToString, Atual.ToString.Trim))
        Return Itens
    End Function

    ''' <summary>
    ''' Lists the NCM change history joined to product descriptions. Each non-empty argument adds
    ''' one filter, and empty arguments leave that column unfiltered. Errors are shown in a message
    ''' box.
    ''' </summary>
    Public Sub NCMLogPopularGridProdutos(ByRef DataGridView1 As System.Windows.Forms.DataGridView, _
                                         ByVal DataInicioMudancaLegalNCM As String, _
                                         ByVal Produto As String, _
                                         ByVal NCMAnterior As String, _
                                         ByVal NCMPosterior As String)
        Dim DA As OleDbDataAdapter
        Try
            DataGridView1.Columns.Clear()

            Me.DB.ConnectionString = Me.ConnectionStringSPED
            If Me.DB.State = ConnectionState.Closed Then Me.DB.Open()

            Me.SQL = "select"
            Me.SQL &= " n.DataInicioMudancaLegalNCM,"
            Me.SQL &= " n.Produto,"
            Me.SQL &= " p.Descricao,"
            Me.SQL &= " n.capitulo_Ant, "
            Me.SQL &= " n.item_Ant, "
            Me.SQL &= " n.ProdutoReferencialSPED_Ant, "
            Me.SQL &= " n.capitulo, "
            Me.SQL &= " n.item, "
            Me.SQL &= " n.ProdutoReferencialSPED,"
            Me.SQL &= " n.UsuarioOperacao,"
            Me.SQL &= " n.DataHoraOperacao"
            Me.SQL &= " from	Produtos_NCM n (NOLOCK),"
            Me.SQL &= " Produtos p (NOLOCK)"
            Me.SQL &= " where	n.Produto = p.Produto"

            ' The date text is parsed with CDate under the current culture and sent as yyyy/MM/dd,
            ' matching the dd/MM/yyyy values the date combo offers.
            If DataInicioMudancaLegalNCM.Trim.Length > 0 Then Me.SQL += " and n.DataInicioMudancaLegalNCM = " & Funcoes.aspas(Format(CDate(DataInicioMudancaLegalNCM), "yyyy/MM/dd"))
            If Produto.Trim.Length > 0 Then Me.SQL += " and n.Produto = " & Funcoes.aspas(Produto)
            ' The NCM is compared as chapter and item joined, e.g. '8471' and '3012' match
            ' "84713012".
            If NCMAnterior.Trim.Length > 0 Then Me.SQL += " and concat(n.capitulo_Ant, n.item_Ant) = " & Funcoes.aspas(NCMAnterior)
            If NCMPosterior.Trim.Length > 0 Then Me.SQL += " and concat(n.capitulo, n.item) = " & Funcoes.aspas(NCMPosterior)
            Me.SQL &= " order by Produto"
            Me.cmd.CommandText = Me.SQL

            DA = New OleDbDataAdapter
            DA.SelectCommand = Me.cmd
            DA.Fill(Me.DataSet, "Tabela")
            DataGridView1.DataSource = Me.DataSet
            DataGridView1.DataMember = "Tabela"

        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Me.DB.State = ConnectionState.Open Then Me.DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True as soon as one NCM-history row exists for the product on that change date.
    ''' Errors are rethrown with a prefixed message instead of being shown.
    ''' </summary>
    Public Function NCMLogJaExiste(ByVal DataInicioMudancaLegalNCM As String, ByVal xProduto As String) As Boolean
        Dim Existe As Boolean = False
        Try
            Me.DB.ConnectionString = Me.ConnectionStringSPED
            If Me.DB.State = ConnectionState.Closed Then Me.DB.Open()

            Me.SQL = "select Produto"
            Me.SQL &= " from Produtos_NCM n (NOLOCK) "
            Me.SQL += " where n.Produto = " & Funcoes.aspas(xProduto)
            Me.SQL += " and   n.DataInicioMudancaLegalNCM = " & Funcoes.aspas(Format(CDate(DataInicioMudancaLegalNCM), "yyyy/MM/dd"))
            Me.cmd.CommandText = Me.SQL
            Me.RS = Me.cmd.ExecuteReader()
            If Me.RS.Read Then Existe = True
            Me.RS.Close()

        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If Me.DB.State = ConnectionState.Open Then Me.DB.Close()
        End Try

        Return Existe
    End Function

    ''' <summary>
    ''' Inserts one NCM-history row holding both the previous and the new chapter, item and SPED
    ''' reference. This lets a rollback apply either set later.
    ''' </summary>
    Public Sub NCMIncluiRegistro(ByVal DataInicioMudancaLegalNCM As String, _
                             ByVal xProduto As String, _
                             ByVal capitulo_Ant As String, _
                             ByVal item_Ant As String, _
                             ByVal ProdutoReferencialSPED_Ant As String, _
                             ByVal capitulo_Pos As String, _
                             ByVal item_Pos As String, _
                             ByVal ProdutoReferencialSPED_Pos As String, _
                             ByVal xMySettingsUsuarioLogin As String)
        Try
            Me.DB.ConnectionString = Me.ConnectionStringSPED
            If Me.DB.State = ConnectionState.Closed Then Me.DB.Open()

            Me.SQL = "insert Produtos_NCM ("
            Me.SQL &= "Produto,"
            Me.SQL &= "capitulo_Ant,"
            Me.SQL &= "item_Ant,"
            Me.SQL &= "ProdutoReferencialSPED_Ant,"
            Me.SQL &= "DataInicioMudancaLegalNCM,"
            Me.SQL &= "capitulo,"
            Me.SQL &= "item,"
            Me.SQL &= "ProdutoReferencialSPED,"
            Me.SQL &= "UsuarioOperacao,"
            Me.SQL &= "DataHoraOperacao"
            Me.SQL &= ") values ("
            Me.SQL += Funcoes.aspas(xProduto) & ","
            Me.SQL += Funcoes.aspas(capitulo_Ant) & ","
            Me.SQL += Funcoes.aspas(item_Ant) & ","
            Me.SQL += Funcoes.aspas(ProdutoReferencialSPED_Ant) & ","
            Me.SQL += Funcoes.aspas(Format(CDate(DataInicioMudancaLegalNCM), "yyyy/MM/dd")) & ","
            Me.SQL += Funcoes.aspas(capitulo_Pos) & ","
            Me.SQL += Funcoes.aspas(item_Pos) & ","
            Me.SQL += Funcoes.aspas(ProdutoReferencialSPED_Pos) & ","
            Me.SQL += Funcoes.aspas(xMySettingsUsuarioLogin) & ","
            ' The operation time comes from the database server's clock, not from the client's.
            Me.SQL &= "GETDATE()"
            Me.SQL &= ")"
            Me.cmd.CommandText = Me.SQL
            Me.cmd.ExecuteNonQuery()

        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If Me.DB.State = ConnectionState.Open Then Me.DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the combo with the distinct NCM change dates, newest first, as dd/MM/yyyy.
    ''' </summary>
    Public Sub PopulaComboDataInicioMudancaLegalNCM(ByRef combo As System.Windows.Forms.ToolStripComboBox)
        Try
            combo.Items.Clear()
            ' The leading empty entry lets the user choose no date, which the history grid treats
            ' as no date filter.
            combo.Items.Add("")

            Me.DB.ConnectionString = Me.ConnectionStringSPED
            If Me.DB.State = ConnectionState.Closed Then Me.DB.Open()

            Me.SQL = "select distinct DataInicioMudancaLegalNCM from Produtos_NCM (NOLOCK)"
            Me.SQL &= " order by DataInicioMudancaLegalNCM DESC"
            Me.cmd.CommandText = Me.SQL
            Me.RS = Me.cmd.ExecuteReader()
            Do While RS.Read()
                combo.Items.Add(Format(RS("DataInicioMudancaLegalNCM"), "dd/MM/yyyy"))
            Loop
            Me.RS.Close()

        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Me.DB.State = ConnectionState.Open Then Me.DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Applies one change date's NCM history to Produtos. With "ANT" it restores the previous
    ''' chapter, item and SPED reference and sets flagNCMAnt to 'S'; with "POS" it applies the new
    ''' ones and sets it to 'N'. Any other value leaves the SET list empty, so the statement fails
    ''' and the error is rethrown.
    ''' </summary>
    Public Sub ProcessarVoltaNCMLog(ByVal DataInicioMudancaLegalNCM As String, ByVal Direcao As String)
        Try
            Me.DB.ConnectionString = Me.ConnectionStringSPED
            If Me.DB.State = ConnectionState.Closed Then Me.DB.Open()

            Me.SQL = "update Produtos SET "
            If Direcao = "ANT" Then
                Me.SQL &= " capitulo = n.capitulo_Ant,"
                Me.SQL &= " item =  n.item_Ant,"
                Me.SQL &= " ProdutoReferencialSPED = n.ProdutoReferencialSPED_Ant,"
                Me.SQL &= " flagNCMAnt = 'S'"
            ElseIf Direcao = "POS" Then
                Me.SQL &= " capitulo = n.capitulo,"
                Me.SQL &= " item = n.item,"
                Me.SQL &= " ProdutoReferencialSPED = n.ProdutoReferencialSPED,"
                Me.SQL &= " flagNCMAnt = 'N'"
            End If
            ' The UPDATE ... FROM form joins each product to its history row for the given date.
            ' Products with no row for that date are left unchanged.
            Me.SQL &= " from Produtos_NCM n (NOLOCK)"
            Me.SQL &= " where	n.Produto = Produtos.Produto"
            Me.SQL += " and n.DataInicioMudancaLegalNCM = " & Funcoes.aspas(Format(CDate(DataInicioMudancaLegalNCM), "yyyy/MM/dd"))
            Me.cmd.CommandText = Me.SQL
            Me.cmd.ExecuteNonQuery()

        Catch ex As OleDb.OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If Me.DB.State = ConnectionState.Open Then Me.DB.Close()
        End Try
    End Sub
End Class

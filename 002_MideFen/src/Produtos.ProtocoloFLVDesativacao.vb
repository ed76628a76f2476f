' Runs product maintenance on the Produtos class. It removes ProdutoEmitente rows whose product no
' longer exists, fills grids with protocol and interstate ICMS rate data, bulk-imports or deletes
' products taken from EFDCOLECAO, decides whether a request is opened, and switches the Desativado
' flag of single products. Several routines share class-level members (DB, cmd, SQL, DataSet,
' objTran) and point DB at ConnectionStringSPED or ConnectionStringMYGASGER before opening it, so
' each opens and closes the connection itself. The others build their own local connection,
' command and data set. The import loop passes each row to ExcluirRegistros or SalvarRegistros by
' first setting the object's own properties, so those properties must be filled before each call.
Imports System.Data.OleDb
Imports System.Data
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

Partial Public Class Produtos

    ''' <summary>
    ''' Deletes every ProdutoEmitente row whose Produto has no matching row in Produtos, then shows
    ''' a success box. Database errors and other errors go to separate message boxes, and the
    ''' Finally block closes the connection in every case.
    ''' </summary>
    Public Sub DeletarProdutoRelacionamentoOrfaoProdutos()
        Try
            ' The connection string is set on every call because DB is shared with methods that
            ' point it at ConnectionStringMYGASGER. Setting it while the connection is open
            ' throws, which is why each method here closes DB in Finally.
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' This is a correlated NOT EXISTS check. If Produtos holds only product A,
            ' ProdutoEmitente rows for A stay and rows for B or C are deleted.
            SQL = "delete ProdutoEmitente "
            SQL += " where not exists (select 1 from Produtos p  with (NOLOCK)"
            SQL += " where p.Produto = ProdutoEmitente.Produto )"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            MsgBox("Processamento Efetuado Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")

        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills DataGridView1 with protocol rows that tie pProdutoReferencialSPED to the state
    ''' UFOrigem, as origin or destination. The rows can be limited to periods in force today and to
    ''' specific origin or destination states.
    ''' </summary>
    Public Sub PopularGridProtocolo(ByRef DataGridView1 As DataGridView, ByVal UFOrigem As String, ByVal pProdutoReferencialSPED As String, ByVal IndAtiv As String, ByVal VigenciaConcluida As Boolean, ByVal FiltroUFOrigem As String, ByVal FiltroUFDestino As String)
        Try


            ' Fill appends rows to an existing table, so without this Clear the rows of the
            ' previous search would pile up; clearing instead of dropping also keeps the grid's
            ' binding to the table name.
            If DataSet.Tables.Contains("TabelaProtocolos") Then
                DataSet.Tables("TabelaProtocolos").Clear()
            End If

            DB.ConnectionString = ConnectionStringMYGASGER
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' The accented aliases below become the column names of the filled table.
            SQL = " SELECT" & vbCrLf
            SQL += " p.Protocolo," & vbCrLf
            SQL += " pu.UFOrigem," & vbCrLf
            SQL += " pu.UFDestino," & vbCrLf
            SQL += " pu.VigenciaInicioUF," & vbCrLf
            SQL += " pu.VigenciaFinalUF," & vbCrLf
            SQL += " pu.Ind," & vbCrLf
            SQL += " pu.Var," & vbCrLf
            SQL += " pu.Atc," & vbCrLf
            SQL += " pp.VigenciaInicioProduto," & vbCrLf
            SQL += " pp.VigenciaFinalProduto," & vbCrLf
            SQL += " VigênciaInicioProtocolo = p.VigenciaInicio," & vbCrLf
            SQL += " VigênciaFinalProtocolo = p.VigenciaFinal," & vbCrLf
            SQL += " p.LeiIcmsOpeInterEstProtoc," & vbCrLf
            SQL += " p.LinkWeb" & vbCrLf

            ' ppu drives the query; the left joins attach the protocol header (p), the state-pair
            ' row (pu) and the per-product row (pp) by their key columns.
            SQL += " from EFDMatrizProtocolosProdutosUF ppu (NOLOCK)" & vbCrLf


            SQL += " left join EFDMatrizProtocolos p (NOLOCK) ON " & vbCrLf
            SQL += " (  ppu.Protocolo = p.Protocolo" & vbCrLf
            SQL += "    and ppu.VigenciaInicio = p.VigenciaInicio" & vbCrLf
            SQL += " )" & vbCrLf

            SQL += " left join EFDMatrizProtocolosUF pu (NOLOCK) ON " & vbCrLf
            SQL += " (  ppu.Protocolo = pu.Protocolo" & vbCrLf
            SQL += "    and ppu.VigenciaInicio = pu.VigenciaInicio" & vbCrLf
            SQL += "    and ppu.UFOrigem = pu.UFOrigem " & vbCrLf
            SQL += "    and ppu.UFDestino = pu.UFDestino " & vbCrLf
            SQL += "    and ppu.VigenciaInicioUF = pu.VigenciaInicioUF" & vbCrLf
            SQL += " )" & vbCrLf

            ' The conditions on p.TipoAcordo and pu's states tie this join to the two earlier
            ' joins; if p or pu found no match, these comparisons are unknown and pp stays empty
            ' for that row.
            SQL += " left join EFDMatrizProtocolosProdutos pp (NOLOCK) ON " & vbCrLf
            SQL += " (  ppu.Protocolo = pp.Protocolo" & vbCrLf
            SQL += "    and ppu.VigenciaInicio = pp.VigenciaInicio" & vbCrLf
            SQL += "    and ppu.Produto = pp.Produto" & vbCrLf
            SQL += "    and ppu.VigenciaInicioProduto = pp.VigenciaInicioProduto" & vbCrLf
            SQL += "    and p.TipoAcordo = pp.TipoAcordo" & vbCrLf
            SQL += "    and pu.UFOrigem = pp.UFOrigem" & vbCrLf
            SQL += "    and pu.UFDestino = pp.UFDestino "
            SQL += " )" & vbCrLf


            SQL += " where ppu.Produto  = " & Funcoes.aspas(pProdutoReferencialSPED) & Strings.Space(1) & vbCrLf


            ' Testing pp.Produto in WHERE drops rows where the pp join matched nothing, so pp acts
            ' as an inner join. The later pu conditions do the same for pu, and the date checks do
            ' it for p when VigenciaConcluida is False.
            SQL += " and   pp.Produto  = " & Funcoes.aspas(pProdutoReferencialSPED) & Strings.Space(1) & vbCrLf


            ' UFOrigem may match either side of the pair, so for 'SP' both SP→MG and MG→SP rows
            ' are returned.
            SQL += " and (ppu.UFOrigem = " & Funcoes.aspas(UFOrigem) & Space(1) & vbCrLf
            SQL += " OR ppu.UFDestino = " & Funcoes.aspas(UFOrigem) & Space(1) & vbCrLf
            SQL += ")" & vbCrLf

            ' When VigenciaConcluida is True no date limit is added, so expired and future periods
            ' also appear. Otherwise today's date must lie inside the product, state-pair and
            ' protocol periods, and BETWEEN includes both ends.
            If VigenciaConcluida Then

            Else
                SQL += " and  getdate() between pp.VigenciaInicioProduto and pp.VigenciaFinalProduto   " & vbCrLf
                SQL += " and  getdate() between pu.VigenciaInicioUF and  pu.VigenciaFinalUF   " & vbCrLf
                SQL += " and  getdate() between p.VigenciaInicio and p.VigenciaFinal   " & vbCrLf
            End If

            SQL += " and (pu.UFOrigem = " & Funcoes.aspas(UFOrigem) & Space(1) & vbCrLf
            SQL += " OR pu.UFDestino = " & Funcoes.aspas(UFOrigem) & Space(1) & vbCrLf
            SQL += ")" & vbCrLf


            SQL += " and (pp.UFOrigem = " & Funcoes.aspas(UFOrigem) & Space(1) & vbCrLf
            SQL += " OR pp.UFDestino = " & Funcoes.aspas(UFOrigem) & Space(1) & vbCrLf
            SQL += ")" & vbCrLf

            SQL += " and (ppu.UFOrigem = " & Funcoes.aspas(UFOrigem) & Space(1) & vbCrLf
            SQL += " OR ppu.UFDestino = " & Funcoes.aspas(UFOrigem) & Space(1) & vbCrLf
            SQL += ")" & vbCrLf

            ' The filter is applied only when the trimmed text is exactly two characters long;
            ' blank or longer input leaves the origin side unfiltered. When it is applied, the
            ' value is compared with the origin column of pu, pp and ppu.
            If FiltroUFOrigem.Trim.Length > 0 And FiltroUFOrigem.Trim.Length = 2 Then
                SQL += " and (pu.UFOrigem = " & Funcoes.aspas(FiltroUFOrigem) & Space(1) & vbCrLf
                SQL += ")" & vbCrLf

                SQL += " and (pp.UFOrigem = " & Funcoes.aspas(FiltroUFOrigem) & Space(1) & vbCrLf
                SQL += ")" & vbCrLf

                SQL += " and (ppu.UFOrigem = " & Funcoes.aspas(FiltroUFOrigem) & Space(1) & vbCrLf
                SQL += ")" & vbCrLf

            End If

            ' The same two-character rule applies to the destination filter. Combined with the OR
            ' clause above, UFOrigem 'SP' and FiltroUFDestino 'MG' keep only pairs that end in MG
            ' and also involve SP.
            If FiltroUFDestino.Trim.Length > 0 And FiltroUFDestino.Trim.Length = 2 Then
                SQL += " and (pu.UFDestino = " & Funcoes.aspas(FiltroUFDestino) & Space(1) & vbCrLf
                SQL += ")" & vbCrLf

                SQL += " and (pp.UFDestino = " & Funcoes.aspas(FiltroUFDestino) & Space(1) & vbCrLf
                SQL += ")" & vbCrLf

                SQL += " and (ppu.UFDestino = " & Funcoes.aspas(FiltroUFDestino) & Space(1) & vbCrLf
                SQL += ")" & vbCrLf

            End If


            cmd.CommandText = SQL


            Dim DataAdapter As New OleDbDataAdapter
            DataAdapter.SelectCommand = cmd
            DataAdapter.Fill(DataSet, "TabelaProtocolos")


            ' Setting DataMember after DataSource picks the TabelaProtocolos table out of the
            ' shared set for display.
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabelaProtocolos"

            DataGridView1.DataSource = DataSet


        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reads every EFDCOLECAO row of serie '995'. For each row it either deletes the product
    ''' (FLVDel True) or inserts or updates it through SalvarRegistros with fixed defaults. Returns
    ''' True only when the loop finishes. Any exception shows a message and returns False, and rows
    ''' already handled stay processed.
    ''' </summary>
    Public Function IncluirFLVITWorks(ByVal IndAtiv As String, ByVal PRD As String, ByVal TSPED As String, ByVal NomeDatabaseSPED As String, ByVal lblStatusRef As Label, ByRef ProgressBarRef As ToolStripProgressBar, ByRef lblProgressBarRef As ToolStripLabel, ByVal CaixaEntrada As String, ByVal Centralizador As String, ByVal UsuarioAlteracao As String, ByVal FLVDel As Boolean) As Boolean
        Dim RetornoFuncao As Boolean = False
        ' This local DataSet, cmd and SQL hide the shared members of the same names, so the
        ' collection rows read here sit in a set of their own.
        Dim DataSet As New System.Data.DataSet
        Dim DataAdapter As New OleDbDataAdapter
        Dim cn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Dim SQL As String = ""
        cmd.Connection = cn
        ' A CommandTimeout of 0 removes the time limit on the collection query.
        cmd.CommandTimeout = 0
        Try
            cn.ConnectionString = ConnectionStringMYGASGER
            If cn.State = ConnectionState.Closed Then cn.Open()

            lblStatusRef.Visible = True
            lblStatusRef.Text = "Status: (Passo 1/2) Selecionando Produtos na Coleção"
            Application.DoEvents()


            ' Columns are derived from each collection row: NCM '12345678' gives capitulo '1234'
            ' and item '5678'. Apelido keeps the first 30 characters of Descricao, and
            ' DescricaoFiscal keeps the first 29.
            SQL = "select  Produto = EAN,"
            SQL += " CB = EAN,"
            SQL += " capitulo = left(NCM,4),"
            SQL += " item = right(NCM,4),"
            SQL += " Apelido = substring(Descricao,1,30),"
            SQL += " Descricao = Descricao,"
            SQL += " DescricaoFiscal = substring(Descricao,1,29),"
            SQL += " UnidadeEstoque = Unidade,"
            SQL += " UnidadeComercial = Unidade,"
            SQL += " ProdutoReferencialSPED"
            SQL += " from EFDCOLECAO with (NOLOCK) "
            SQL += " where serie = '995' "

            cmd.CommandText = SQL
            DataAdapter.SelectCommand = cmd
            DataAdapter.Fill(DataSet, "Tabela")
            ' The connection is closed right after Fill because the loop only reads the in-memory
            ' table; the check in Finally then finds it already closed.
            If cn.State = ConnectionState.Open Then cn.Close()


            ProgressBarRef.Minimum = 0
            ProgressBarRef.Value = 0
            ' Maximum equals the row count and Value goes up once per row, so the label reads
            ' '3/120' while the third of 120 rows is processed. With zero rows the loop is skipped
            ' and True is still returned.
            ProgressBarRef.Maximum = DataSet.Tables(0).Rows.Count
            ProgressBarRef.Visible = True

            Dim Prod As String = ""

            For Cont As Integer = 0 To DataSet.Tables(0).Rows.Count - 1

                ProgressBarRef.Value = ProgressBarRef.Value + 1
                lblStatusRef.Text = (ProgressBarRef.Value & "/" & ProgressBarRef.Maximum)
                ' DoEvents lets the form repaint the status label between rows, and it also lets
                ' other UI events run in the middle of the import.
                Application.DoEvents()

                Dim CodigoServico As String = ""
                Dim CodigoServicoPrestados As String = ""
                Dim EX_IPI As String = ""
                Dim Produto As String = DataSet.Tables(0).Rows(Cont).Item("Produto").ToString.Trim

                ' Only Me.Produto is set before ExcluirRegistros, so it is the only per-row value
                ' this path passes on.
                If FLVDel = True Then
                    Me.Produto = Produto
                    Me.ExcluirRegistros(IndAtiv)

                Else

                    Dim CB As String = DataSet.Tables(0).Rows(Cont).Item("CB").ToString.Trim
                    Dim Capitulo As String = DataSet.Tables(0).Rows(Cont).Item("capitulo").ToString.Trim
                    Dim Item As String = DataSet.Tables(0).Rows(Cont).Item("item").ToString.Trim
                    Dim ProdutoReferencialSPED = DataSet.Tables(0).Rows(Cont).Item("ProdutoReferencialSPED").ToString.Trim

                    Dim Apelido As String = DataSet.Tables(0).Rows(Cont).Item("Apelido").ToString.Trim
                    Dim Descricao As String = DataSet.Tables(0).Rows(Cont).Item("Descricao").ToString.Trim
                    Dim DescricaoFiscal As String = DataSet.Tables(0).Rows(Cont).Item("DescricaoFiscal").ToString.Trim
                    Dim UnidadeEstoque As String = DataSet.Tables(0).Rows(Cont).Item("UnidadeEstoque").ToString.Trim
                    Dim UnidadeComercial As String = DataSet.Tables(0).Rows(Cont).Item("UnidadeComercial").ToString.Trim

                    ' These fixed defaults apply to every imported product. Only the code,
                    ' barcode, NCM split, descriptions, units and ProdutoReferencialSPED come from
                    ' the row.
                    Dim FatorConversao As String = "1.000000"
                    Dim TipoDoItem As String = "00"
                    Dim ContaContabil As String = "100"
                    Dim ContaContabilEntradas As String = "100"

                    Dim IndProp As String = "0"
                    Dim CodigoPropriedade As String = "0"
                    Dim CnpjCpfPropriedade As String = ""
                    Dim ProdutoRegistroSped As String = Produto
                    Dim VigenciaInicio As String = ""
                    Dim VigenciaFinal As String = ""
                    Dim GeneroItem As String = ""
                    Dim FormulacaoDiretaSN As String = "N"
                    Dim FlagCombustivelSN As String = "N"
                    Dim DesativadoSN As String = "N"
                    Dim ArmazemSped As String = "01"

                    Dim OpSalvar As String = "I"


                    Dim RegistroAutomatico As String = ""
                    Dim RegistroAutomaticoTipo As String = ""
                    Dim RegistroAutomaticoMsg As String = ""

                    ' A non-empty text returned by SelectItem switches the save mode from 'I' to
                    ' 'A'; an empty one keeps 'I'.
                    RegistroAutomatico = SelectItem(Produto, False, RegistroAutomaticoTipo, RegistroAutomaticoMsg, False, "")
                    If RegistroAutomatico.Trim.Length <> 0 Then
                        OpSalvar = "A"
                    End If

                    Me.Produto = Produto.Trim
                    Me.CB = CB
                    Me.Apelido = Apelido.Trim
                    Me.ProdutoRegistroSped = ProdutoRegistroSped
                    ' Line feeds are removed from both descriptions; carriage returns are left as
                    ' they are.
                    Me.Descricao = Descricao.Trim.Replace(vbLf, "")
                    Me.DescricaoFiscal = DescricaoFiscal.Trim.Replace(vbLf, "")
                    Me.UnidadeEstoque = UnidadeEstoque
                    Me.UnidadeComercial = UnidadeComercial

                    Me.FatorConvComercial = Funcoes.SQLDecimal(FatorConversao)

                    Me.TipoItem = TipoDoItem
                    Me.GeneroItem = GeneroItem
                    Me.CodigoServico = CodigoServico
                    Me.CodigoServicoPrestados = CodigoServicoPrestados
                    Me.ContaContabil = ContaContabil
                    Me.ContaContabilEntradas = ContaContabilEntradas
                    Me.EX_IPI = EX_IPI
                    Me.Capitulo = Capitulo
                    Me.ItemNCM = Item
                    Me.IndicadorPropriedade = IndProp
                    Me.CnpjCpfPropriedade = CnpjCpfPropriedade

                    Me.ProdutoReferencialSPED = ProdutoReferencialSPED

                    Me.FlagCombustivel = FlagCombustivelSN
                    Me.BloqueadoImpSPED = "N"
                    Me.FormulacaoDireta = FormulacaoDiretaSN

                    Me.Desativado = DesativadoSN
                    Me.ArmazemSped = ArmazemSped
                    ' The right-hand side is the same member, so OrigemProcesso keeps whatever
                    ' value the object already held.
                    Me.OrigemProcesso = OrigemProcesso
                    Me.VigenciaInicio = ""

                    Me.MySettingsUsuarioLogin = UsuarioAlteracao


                    Me.modoBackground = True

                    ' The properties set above describe the current product. The positional flags
                    ' and Nothing arguments are the same for every row.
                    SalvarRegistros(IndAtiv, OpSalvar, Nothing, Nothing, Nothing, "N", PRD, TSPED, False, NomeDatabaseSPED, Centralizador, CaixaEntrada, False, Nothing)

                End If
            Next

            RetornoFuncao = True


        Catch ex As Exception
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            ' The progress bar and its label are hidden even on failure, but lblStatusRef stays
            ' visible with its last text.
            ProgressBarRef.Visible = False
            lblProgressBarRef.Visible = False
        End Try

        Return RetornoFuncao

    End Function


    ''' <summary>
    ''' Replaces the grid's contents with the UF/ICMS pairs stored for UFOrigem. Clearing the
    ''' columns first lets the grid rebuild them from the new table. Unlike the message-box methods
    ''' above, errors are rethrown to the caller, and the local connection is closed in Finally.
    ''' </summary>
    Public Sub PopularGridAliquotaICMSInterUF(ByVal dtgAliquotas As DataGridView, ByVal UFOrigem As String)
        dtgAliquotas.Columns.Clear()
        Dim cn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Dim DataSet As New System.Data.DataSet
        cmd.Connection = cn

        Try
            cn.ConnectionString = ConnectionStringMYGASGER
            If cn.State = ConnectionState.Closed Then cn.Open()

            Dim SQL As String = "SELECT UF, ICMS FROM TORROREXAliquotaICMSInterUF WITH (NOLOCK)"

            SQL += " WHERE UFOrigem=" & Funcoes.aspas(UFOrigem)

            cmd.CommandText = SQL

            Dim DataAdapter As New OleDbDataAdapter
            DataAdapter.SelectCommand = cmd
            DataAdapter.Fill(DataSet, "TORROREXAliquotaICMSInterUF")

            dtgAliquotas.DataSource = DataSet
            dtgAliquotas.DataMember = "TORROREXAliquotaICMSInterUF"

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()

        End Try

    End Sub


    ''' <summary>
    ''' Sets AbreSolicitacao in priority order. A blank CB, or a capitulo or item that is blank once
    ''' dashes are removed, gives True. Otherwise TipoItem '00', '01' or '02' gives False, and any
    ''' other value gives True. For example, CB filled, capitulo '12-34', item '5678' and TipoItem
    ''' '01' give False; the same input with item '----' gives True.
    ''' </summary>
    Public Sub DeterminarComportamentoAberturaSolicitacao(ByVal TipoItem As String, ByVal CB As String, ByVal vCapitulo As String, ByVal vItem As String, ByRef AbreSolicitacao As Boolean)

        If CB.Trim.Length = 0 Then
            AbreSolicitacao = True
            Exit Sub
        ElseIf vCapitulo.Replace("-", "").Trim.Length = 0 Or vItem.Replace("-", "").Trim.Length = 0 Then
            AbreSolicitacao = True
            Exit Sub

        ElseIf TipoItem = "00" Or TipoItem = "01" Or TipoItem = "02" Then
            AbreSolicitacao = False
            Exit Sub
        ElseIf TipoItem = "03" Or TipoItem = "04" Or TipoItem = "05" Or TipoItem = "06" Then
            AbreSolicitacao = True
        Else
            AbreSolicitacao = True
        End If

    End Sub

    ''' <summary>
    ''' Marks one product as deactivated and writes a log entry in the same transaction. On any
    ''' error the rollback covers both steps and the error is rethrown with its message only. The
    ''' update touches only the row carrying the fixed CnpjcpfMandatorio value. If no row matches,
    ''' nothing changes, but the log is still written and True is returned.
    ''' </summary>
    Public Function DesativarProdutosSemMovimento(ByVal Produto As String, ByVal Descricao As String, ByVal Usuario As String) As Boolean
        'Verificação Da Atividade Número: 18
        Dim RetornoFuncao As Boolean = False
        Try
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()
            ' The transaction is kept in the shared objTran and attached to cmd, and
            ' GravarLOGProduto is handed that same cmd.
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran
            SQL = " Update Produtos"
            SQL += " Set Desativado = 'S'"
            SQL += " Where Produto = " & Funcoes.aspas(Produto)
            SQL += " and CnpjcpfMandatorio = '99999999999999'"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            Dim Acao As String = "Produto Desativado pela função (T018) - Desativar Produtos sem Escrituração."
            GravarLOGProduto(cmd, Produto, Descricao, Usuario, Acao, "A", True)
            objTran.Commit()
            RetornoFuncao = True
        Catch ex As Exception
            ' Rollback is tried only while the transaction still has a connection. After Commit
            ' its Connection is Nothing, so a failure after the commit skips the rollback.
            If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then objTran.Rollback()
            Throw New Exception(ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return RetornoFuncao

    End Function

    ''' <summary>
    ''' Sets Desativado to 'N' only when Acao is exactly 'Ativar', and to 'S' for any other text,
    ''' including empty. It then logs the matching message in the same transaction.
    ''' </summary>
    Public Function DesativarProdutosemLote(ByVal Produto As String, ByVal Usuario As String, ByVal Acao As String) As Boolean
        Dim RetornoFuncao As Boolean = False
        Try

            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran
            SQL = " Update Produtos"

            If Acao = "Ativar" Then
                SQL += " Set Desativado = 'N'"
            Else
                SQL += " Set Desativado = 'S'"
            End If

            SQL += " Where Produto = " & Funcoes.aspas(Produto)
            SQL += " and CnpjcpfMandatorio = '99999999999999'"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            Dim msg As String = ""

            If Acao = "Ativar" Then
                msg = "Produto Ativado pela função (T022) - Ativar / Desativar Produtos em Lote."
            Else
                msg = "Produto Desativado pela função (T022) - Ativar / Desativar Produtos em Lote."
            End If

            ' Descricao here is the object's own member, not a parameter, so the log records
            ' whatever description the object currently holds.
            GravarLOGProduto(cmd, Produto, Descricao, Usuario, msg, "A", True)
            objTran.Commit()
            RetornoFuncao = True
        Catch ex As Exception
            ' The same guard as above applies: no rollback is tried once the commit has released
            ' the connection.
            If objTran IsNot Nothing AndAlso objTran.Connection IsNot Nothing Then objTran.Rollback()
            Throw New Exception(ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return RetornoFuncao

    End Function

End Class

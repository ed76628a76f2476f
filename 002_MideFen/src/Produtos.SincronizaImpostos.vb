' Copies tax settings from central reference tables, reached through a linked server, into the
' local ProdutosFederal and ProdutosSefaz tables of the current database. The copied rows are
' those of each product whose ProdutoReferencialSPED names a reference code. SincronizaImpostos3
' first checks a per-database PRD flag. It then reads the distinct activity/regime combinations of
' the local inboxes. For each combination it snapshots the matching reference rows into session
' temp tables, replaces the local rows inside a transaction, removes rows of products without a
' reference code and stamps Produtos with the changing user. All steps share one OleDb connection
' and command, so the temp tables built by one step are visible only to the later steps run on
' that same open session.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Math
Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports OpenXmlPackaging = DocumentFormat.OpenXml.Packaging
Imports OpenXmlWordProcessing = DocumentFormat.OpenXml.Wordprocessing

Partial Public Class Produtos


    ''' <summary>
    ''' Returns True when the Try body finishes, which includes the case where the PRD check refuses
    ''' the run. On an exception it shows a message box and returns False, or rethrows when
    ''' modoSilecioso is True. chkFederal and chkSefaz choose which of the two halves run.
    ''' txtProdutoRef is an optional comma-separated list of product codes that narrows every
    ''' statement to those products. UltimaDataHoraAlteracaoProcessada, when not blank, must be a
    ''' date CDate can parse, and it limits reference rows to those changed on or after that day.
    ''' lblStatusRef may be Nothing.
    ''' </summary>
    Function SincronizaImpostos3(ByVal chkFederal As Boolean, ByVal chkSefaz As Boolean, ByVal UsuarioAlteracao As String, ByVal modoSilecioso As Boolean, ByVal UltimaDataHoraAlteracaoProcessada As String, ByVal txtProdutoRef As String, ByRef lblStatusRef As System.Windows.Forms.Label) As Boolean

        ' Becomes True only at the end of the Try body, so a False result always means an
        ' exception reached the message-box branch of the Catch.
        Dim vRetorno As Boolean = False
        ' These per-combination values are overwritten from the current IndAtiv row at the top of
        ' each loop pass. They are then written into that pass's SQL text, so they must be read
        ' before any statement of the pass is built.
        Dim IndAtiv As String = ""
        Dim RegimeEspecialICMS As String = ""
        Dim RegimeBenefEspICMS As String = ""
        Dim RegimeEspecialICMS2 As String = ""
        Dim RegimeEspecialICMSDePara As String = ""
        ' Set once per call with a yyyyMMdd prefix, so every run on the same calendar day appends
        ' to the same log file.
        Dim nomeArquivoLogSinc As String = ""
        ' Stays empty until the first IndAtiv row is read, so log lines written before the loop
        ' carry an empty inbox identifier.
        Dim CaixaEntrada As String = ""

        ' One dataset, adapter, connection and command are reused by every step. Temp tables such
        ' as #up exist only on the session that created them, so all statements must go through
        ' this single connection.
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        Dim cn_spedComprasEstoque As New OleDbConnection

        Dim cmd As New OleDbCommand

        Dim ultraSQL As String = ""

        nomeArquivoLogSinc = Format(Now, "yyyyMMdd") & "_LogOperacao_SincronizaImpostos.txt"

        ' Holds the text of the step in progress. The Catch puts it into the error message, which
        ' shows where a failure happened.
        Dim etapa As String = ""
        ' The command is bound to the connection object once. Later closing and reopening of that
        ' connection therefore needs no rebinding, and each new CommandText runs on whatever
        ' session is open at the time.
        cmd.Connection = cn_spedComprasEstoque
        ' A timeout of zero lets a command wait without limit. The cross-server SELECT INTO and
        ' the bulk delete/insert statements are therefore not cut off however long they take.
        cmd.CommandTimeout = 0


        Try

            ' Opens only when closed, so the connection is open for the PRD check and the inbox
            ' query that follow.
            cn_spedComprasEstoque.ConnectionString = Me.ConnectionStringSPED
            If cn_spedComprasEstoque.State = ConnectionState.Closed Then cn_spedComprasEstoque.Open()

            ' The run proceeds only when the minimum PRD over all linked inbox rows registered for
            ' this database name is 'S'. Because 'N' sorts before 'S', one row with 'N' among
            ' several with 'S' gives min = 'N' and refuses the whole database.
            Dim processarPRD As Boolean = False
            ultraSQL = "select PRD = min(PRD) from [BRANCO].MYGASGER.dbo.TORROREXCaixaEntrada ee (NOLOCK)"
            ultraSQL &= " where ee.NomeDatabaseSPED = db_name() "
            cmd.CommandText = ultraSQL
            Dim rs2 As OleDbDataReader = cmd.ExecuteReader
            ' With no matching rows, MIN still returns one row holding NULL. Its ToString is an
            ' empty string, which is not "S", so a database with no registered inbox is also
            ' refused.
            If rs2.Read Then
                If rs2.Item("PRD").ToString.Trim = "S" Then processarPRD = True
            End If
            ' The reader must be closed before the command is reused. The connection cannot run
            ' another command while this reader is still open.
            rs2.Close()
            ' A refused database is only logged, and only for the two robot user names. Execution
            ' then jumps past the loop, and vRetorno still becomes True.
            If Not processarPRD Then
                If UsuarioAlteracao.ToUpper = "TORROREXSpedSinc".ToUpper Or UsuarioAlteracao.ToUpper = "TORROREXApp.SincronizaImpostos".ToUpper Then
                    Funcoes.GravaLogOperacao("", CaixaEntrada, "Base de Dados Possui Caixa de Entrada com PRD = N. Negado a Sincronização.", nomeArquivoLogSinc)
                End If
            Else


                ' Logging in this method happens only when the user is the SpedSinc or
                ' App.SincronizaImpostos user. The status label is updated for any caller that
                ' passes one.
                etapa = "(Passo 1/5) Identificando Atividades das Caixas de Entradas da Base: " & cn_spedComprasEstoque.Database
                If UsuarioAlteracao.ToUpper = "TORROREXSpedSinc".ToUpper Or UsuarioAlteracao.ToUpper = "TORROREXApp.SincronizaImpostos".ToUpper Then
                    Funcoes.GravaLogOperacao("", CaixaEntrada, etapa, nomeArquivoLogSinc)
                End If
                ' DoEvents lets the form repaint the new label text before the next long database
                ' call blocks the UI thread.
                If Not lblStatusRef Is Nothing Then
                    lblStatusRef.Text = "Status: " & etapa
                    Application.DoEvents()
                End If


                ' The branch depends on whether the connection string contains "SPED", and IndexOf
                ' here is case-sensitive. In this branch, an inbox counts only if the linked table
                ' has a row with the same Identificacao for this database name.
                If Me.ConnectionStringSPED.IndexOf("SPED") <> -1 Then
                    'AMARRADO E APURADO
Reselecionar:
                    ' The query returns one row per distinct combination of IndAtiv and the four
                    ' regime flags, with NULL flags treated as 'N'. CaixaEntrada is the smallest
                    ' Identificacao in that group, and it stands for the whole group in logs and
                    ' in the UF filter. Inboxes with an empty or NULL IndAtiv are excluded.
                    ultraSQL = "select IndAtiv,CaixaEntrada = Min(Identificacao), RegimeEspecialICMS = IsNull(RegimeEspecialICMS,'N'), RegimeEspecialICMSDePara = IsNull(RegimeEspecialICMSDePara,'N'),RegimeEspecialICMS2 = IsNull(RegimeEspecialICMS2,'N'), RegimeBenefEspICMS = IsNull(RegimeBenefEspICMS,'N')"
                    ultraSQL &= " From TORROREXCaixaEntrada e (NoLock)"
                    ultraSQL &= " WHERE isnull(IndAtiv, '') <> ''"
                    ultraSQL &= " and exists (select 1 from [BRANCO].MYGASGER.dbo.TORROREXCaixaEntrada ee (NOLOCK)"
                    ultraSQL &= " where ee.NomeDatabaseSPED = db_name() "
                    ultraSQL &= " and ee.Identificacao = e.Identificacao )"
                    ultraSQL &= " Group By IndAtiv, IsNull(RegimeEspecialICMS,'N'), IsNull(RegimeEspecialICMSDePara,'N'), IsNull(RegimeEspecialICMS2,'N'), IsNull(RegimeBenefEspICMS,'N')"
                    cmd.CommandText = ultraSQL
                    da.SelectCommand = cmd
                    ' In this branch an empty result is not retried, so the loop below does not
                    ' run and no product data changes.
                    da.Fill(ds, "IndAtiv")

                Else
                    'nao e amarrado
                    ultraSQL = "select IndAtiv,CaixaEntrada = Min(Identificacao), RegimeEspecialICMS = IsNull(RegimeEspecialICMS,'N'), RegimeEspecialICMSDePara = IsNull(RegimeEspecialICMSDePara,'N'), RegimeEspecialICMS2 = IsNull(RegimeEspecialICMS2,'N'), RegimeBenefEspICMS = IsNull(RegimeBenefEspICMS,'N')"
                    ultraSQL &= " From TORROREXCaixaEntrada e (NoLock)"
                    ultraSQL &= " WHERE isnull(IndAtiv, '') <> ''"

                    ' This branch also requires the inbox to have at least one SPEDCompetencia
                    ' row.
                    ultraSQL &= " and	exists (select top 1 1 from SPEDCompetencia c where c.CaixaEntrada = e.Identificacao)"
                    ultraSQL &= " and exists (select 1 from [BRANCO].MYGASGER.dbo.TORROREXCaixaEntrada ee (NOLOCK)"
                    ultraSQL &= " where ee.NomeDatabaseSPED = db_name() )"

                    ultraSQL &= " Group By IndAtiv, IsNull(RegimeEspecialICMS,'N'), IsNull(RegimeEspecialICMSDePara,'N'), IsNull(RegimeEspecialICMS2,'N'), IsNull(RegimeBenefEspICMS,'N')"
                    cmd.CommandText = ultraSQL
                    da.SelectCommand = cmd
                    da.Fill(ds, "IndAtiv")

                    ' When this branch returns no rows, the dataset is emptied and control jumps
                    ' to Reselecionar. The jump reruns the query without the SPEDCompetencia
                    ' requirement and refills the same "IndAtiv" table.
                    If ds.Tables(0).Rows.Count = 0 Then
                        ds.Clear()
                        GoTo Reselecionar
                    End If

                End If

                ' Declared outside the loop, so once the product list has been loaded in the first
                ' pass, it stays True for every later pass. The list is reloaded into a fresh #up
                ' on each pass.
                Dim FlagUpdateProdutos As Boolean = False
                ' Each piece is trimmed and blank pieces are skipped below. For example, "A, B,,C"
                ' yields A, B and C. An empty txtProdutoRef yields a single empty piece, so no #up
                ' filter is applied and every referenced product is processed.
                Dim txtProdutoRefVet() As String = txtProdutoRef.Trim.Split(","c)
                For i As Integer = 0 To ds.Tables("IndAtiv").Rows.Count - 1

                    ' Closing and reopening gives each combination a fresh session. The temp
                    ' tables #up, #EFDMatrizProdutosFederal and #EFDMatrizProdutosSefaz from the
                    ' previous pass are therefore gone before this pass creates them again by
                    ' name.
                    If cn_spedComprasEstoque.State = ConnectionState.Open Then cn_spedComprasEstoque.Close()
                    cn_spedComprasEstoque.ConnectionString = Me.ConnectionStringSPED
                    If cn_spedComprasEstoque.State = ConnectionState.Closed Then cn_spedComprasEstoque.Open()
                    ' #up holds the optional product-code filter. Codes longer than 25 characters
                    ' do not fit the column declared here.
                    cmd.CommandText = "create table #up (Produto varchar(25) )"
                    cmd.ExecuteNonQuery()

                    Dim SQLUpdateProdutos As String = ""
                    ' Rows are sent in multi-row VALUES batches that are flushed each time the
                    ' array index reaches a multiple of 100. With 250 codes, flushes happen at ip
                    ' = 99 and 199, and the last 50 are sent after the loop. Blank pieces still
                    ' advance ip, so a batch can hold fewer than 100 rows.
                    For ip As Integer = 0 To txtProdutoRefVet.Count - 1
                        If txtProdutoRefVet(ip).Trim.Length <> 0 Then
                            SQLUpdateProdutos += "(" & Funcoes.aspas(txtProdutoRefVet(ip).Trim) & "),"
                            If (ip + 1) Mod 100 = 0 Then
                                ' This drops the trailing comma left by the last "(...)," item.
                                ' For example, "('A'),('B')," becomes "('A'),('B')".
                                SQLUpdateProdutos = Mid(SQLUpdateProdutos, 1, SQLUpdateProdutos.Trim.Length - 1)
                                ultraSQL = "insert #up (Produto) values " & SQLUpdateProdutos
                                cmd.CommandText = ultraSQL
                                cmd.ExecuteNonQuery()
                                FlagUpdateProdutos = True
                                SQLUpdateProdutos = ""
                            End If
                        End If
                    Next

                    ' Sends the codes left over after the last full batch of 100, using the same
                    ' comma trim.
                    If SQLUpdateProdutos.Trim.Length <> 0 Then
                        SQLUpdateProdutos = Mid(SQLUpdateProdutos, 1, SQLUpdateProdutos.Trim.Length - 1)
                        ultraSQL = "insert #up (Produto) values " & SQLUpdateProdutos
                        cmd.CommandText = ultraSQL
                        cmd.ExecuteNonQuery()
                        FlagUpdateProdutos = True
                    End If

                    ' The values of the current activity/regime combination. Every SQL string
                    ' built in this pass embeds them, so they must be set before the Federal and
                    ' Sefaz blocks run.
                    IndAtiv = ds.Tables("IndAtiv").Rows(i).Item("IndAtiv").ToString
                    RegimeBenefEspICMS = ds.Tables("IndAtiv").Rows(i).Item("RegimeBenefEspICMS").ToString
                    RegimeEspecialICMSDePara = ds.Tables("IndAtiv").Rows(i).Item("RegimeEspecialICMSDePara").ToString
                    RegimeEspecialICMS = ds.Tables("IndAtiv").Rows(i).Item("RegimeEspecialICMS").ToString
                    RegimeEspecialICMS2 = ds.Tables("IndAtiv").Rows(i).Item("RegimeEspecialICMS2").ToString
                    CaixaEntrada = ds.Tables("IndAtiv").Rows(i).Item("CaixaEntrada").ToString

                    If UsuarioAlteracao.ToUpper = "TORROREXSpedSinc".ToUpper Or UsuarioAlteracao.ToUpper = "TORROREXApp.SincronizaImpostos".ToUpper Then
                        Funcoes.GravaLogOperacao("", CaixaEntrada, "Processando IndAtiv = " & IndAtiv &
                                                            " / RegimeBenefEspICMS = " & RegimeBenefEspICMS &
                                                            " / RegimeEspecialICMS = " & RegimeEspecialICMS &
                                                            " / RegimeEspecialICMSDePara = " & RegimeEspecialICMSDePara &
                                                            " / RegimeEspecialICMS2 = " & RegimeEspecialICMS2, nomeArquivoLogSinc)
                    End If


                    ' The Federal half snapshots the reference rows into a temp table. It then
                    ' deletes, reinserts and updates the local rows in one transaction.
                    If chkFederal Then
                        etapa = "(Passo 2/5) Selecionando os Impostos dos Códigos Referenciais (Federal) - IndAtiv: " & IndAtiv
                        If UsuarioAlteracao.ToUpper = "TORROREXSpedSinc".ToUpper Or UsuarioAlteracao.ToUpper = "TORROREXApp.SincronizaImpostos".ToUpper Then
                            Funcoes.GravaLogOperacao("", CaixaEntrada, etapa, nomeArquivoLogSinc)
                        End If
                        If Not lblStatusRef Is Nothing Then
                            lblStatusRef.Text = "Status: " & etapa
                            Application.DoEvents()
                        End If

                        ' The snapshot carries both the shared columns and, from the IndAtiv
                        ' branch below, one activity-specific set of columns renamed to common
                        ' names. Later statements can therefore read them without knowing the
                        ' activity.
                        ultraSQL = "SELECT f.Produto,"
                        ultraSQL &= "VigenciaInicio,"
                        ultraSQL &= "VigenciaFinal,"
                        ultraSQL &= "IPI,"
                        ultraSQL &= "cEnq,"
                        ultraSQL &= "EX_IPI = p.EX_IPI,"
                        ultraSQL &= "ValorIPIPauta,"
                        ultraSQL &= "IndicadorApuracaoIPI,"
                        ultraSQL &= "LRealPISValor,"
                        ultraSQL &= "LRealPISMonofasico," ' Modelo SPED 
                        ultraSQL &= "LPresPISValor,"
                        ultraSQL &= "LPresPISMonofasico," ' Modelo SPED
                        ultraSQL &= "LRealCOFINSValor,"
                        ultraSQL &= "LRealCOFINSMonofasico," ' Modelo SPED
                        ultraSQL &= "LPresCOFINSValor,"
                        ultraSQL &= "LPresCOFINSMonofasico," ' Modelo SPED
                        ultraSQL &= "UnidPISCofins,"
                        ultraSQL &= "ICMSPauta,"
                        ultraSQL &= "ValorICMSPauta,"
                        ultraSQL &= "LeiICMSPauta,"
                        ultraSQL &= "NatRecPIS0,"
                        ultraSQL &= "NatRecCOFINS0,"


                        ' IndAtiv "0" reads the columns ending in 0, "1" reads the unsuffixed
                        ' columns, and "2" reads the columns ending in 2. CSTPisSaidaLP is taken
                        ' from the CSTPisSaida column of each set. The list ends without a
                        ' trailing comma before "into".
                        If IndAtiv = "0" Then
                            ultraSQL &= "NatRecPIS      = NatRecPIS0," 'PIS
                            ultraSQL &= "NatRecCOFINS   = NatRecCOFINS0," 'COFINS
                            ultraSQL &= "CSTIpi		    = CSTIpi0,"
                            ultraSQL &= "LeiIPI		    = LeiIPI0,"
                            ultraSQL &= "LRealPISAliq   = LRealPISAliq0,"
                            ultraSQL &= "LRealPISAliqSaida   = LRealPISAliqSaida0,"
                            ultraSQL &= "LPresPISAliq   = LPresPISAliq0,"
                            ultraSQL &= "CSTPis		    = CSTPis0,"
                            ultraSQL &= "CSTPisSaida    = CSTPisSaida0,"
                            ultraSQL &= "LeiPIS		    = LeiPIS0,"
                            ultraSQL &= "CSTPisLP		= CSTPisLP0,"
                            ultraSQL &= "CSTPisSaidaLP	= CSTPisSaida0,"
                            ultraSQL &= "LRealCOFINSAliq= LRealCOFINSAliq0,"
                            ultraSQL &= "LRealCOFINSAliqSaida= LRealCOFINSAliqSaida0,"
                            ultraSQL &= "LPresCOFINSAliq= LPresCOFINSAliq0,"
                            ultraSQL &= "CSTCofins	    = CSTCofins0,"
                            ultraSQL &= "CSTCofinsSaida	= CSTCofinsSaida0,"
                            ultraSQL &= "LeiCOFINS	    = LeiCOFINS0,"
                            ultraSQL &= "CSTCofinsLP	= CSTCofinsLP0,"
                            ultraSQL &= "CSTCofinsSaidaLP= CSTCofinsSaidaLP0"
                        ElseIf IndAtiv = "1" Then
                            ultraSQL &= "NatRecPIS      = NatRecPIS," 'PIS
                            ultraSQL &= "NatRecCOFINS   = NatRecCOFINS," 'COFINS
                            ultraSQL &= "CSTIpi		    = CSTIpi,"
                            ultraSQL &= "LeiIPI		    = LeiIPI,"
                            ultraSQL &= "LRealPISAliq	= LRealPISAliq,"
                            ultraSQL &= "LRealPISAliqSaida	= LRealPISAliqSaida,"
                            ultraSQL &= "LPresPISAliq	= LPresPISAliq,"
                            ultraSQL &= "CSTPis		    = CSTPis,"
                            ultraSQL &= "CSTPisSaida    = CSTPisSaida,"
                            ultraSQL &= "LeiPIS		    = LeiPIS,"
                            ultraSQL &= "CSTPisLP		= CSTPisLP,"
                            ultraSQL &= "CSTPisSaidaLP	= CSTPisSaida,"
                            ultraSQL &= "LRealCOFINSAliq= LRealCOFINSAliq,"
                            ultraSQL &= "LRealCOFINSAliqSaida= LRealCOFINSAliqSaida,"
                            ultraSQL &= "LPresCOFINSAliq= LPresCOFINSAliq,"
                            ultraSQL &= "CSTCofins	    = CSTCofins,"
                            ultraSQL &= "CSTCofinsSaida	= CSTCofinsSaida,"
                            ultraSQL &= "LeiCOFINS	    = LeiCOFINS,"
                            ultraSQL &= "CSTCofinsLP	= CSTCofinsLP,"
                            ultraSQL &= "CSTCofinsSaidaLP= CSTCofinsSaidaLP"
                        ElseIf IndAtiv = "2" Then
                            ultraSQL &= "NatRecPIS      = NatRecPIS2," 'PIS
                            ultraSQL &= "NatRecCOFINS   = NatRecCOFINS2," 'COFINS
                            ultraSQL &= "CSTIpi		    = CSTIpi2,"
                            ultraSQL &= "LeiIPI		    = LeiIPI2,"
                            ultraSQL &= "LRealPISAliq	= LRealPISAliq2,"
                            ultraSQL &= "LRealPISAliqSaida	= LRealPISAliqSaida2,"
                            ultraSQL &= "LPresPISAliq	= LPresPISAliq2,"
                            ultraSQL &= "CSTPis		    = CSTPis2,"
                            ultraSQL &= "CSTPisSaida    = CSTPisSaida2,"
                            ultraSQL &= "LeiPIS		    = LeiPIS2,"
                            ultraSQL &= "CSTPisLP		= CSTPisLP2,"
                            ultraSQL &= "CSTPisSaidaLP	= CSTPisSaida2,"
                            ultraSQL &= "LRealCOFINSAliq= LRealCOFINSAliq2,"
                            ultraSQL &= "LRealCOFINSAliqSaida= LRealCOFINSAliqSaida2,"
                            ultraSQL &= "LPresCOFINSAliq= LPresCOFINSAliq2,"
                            ultraSQL &= "CSTCofins	    = CSTCofins2,"
                            ultraSQL &= "CSTCofinsSaida	= CSTCofinsSaida2,"
                            ultraSQL &= "LeiCOFINS	    = LeiCOFINS2,"
                            ultraSQL &= "CSTCofinsLP	= CSTCofinsLP2,"
                            ultraSQL &= "CSTCofinsSaidaLP= CSTCofinsSaidaLP2"
                        End If

                        ' SELECT INTO creates the temp table with the selected columns. The table
                        ' lives until this session closes, and the Federal DELETE, INSERT, EX_IPI
                        ' update and later Produtos stamp all read it.
                        ultraSQL &= " into #EFDMatrizProdutosFederal"
                        ultraSQL &= " from BRANCO.MYGASGER.dbo.EFDMatrizProdutosFederal f (NOLOCK),"
                        ultraSQL &= " BRANCO.MYGASGER.dbo.EFDMatrizProdutos p (NOLOCK)"
                        ultraSQL &= " where   f.Produto = p.Produto"
                        ' Only reference codes that some local product points to via
                        ' ProdutoReferencialSPED are copied. This keeps the cross-server read
                        ' limited to codes this database uses.
                        ultraSQL &= " and exists (select 1 from Produtos pp (NOLOCK)"
                        ultraSQL &= " where	pp.ProdutoReferencialSPED = f.Produto"

                        ' With a product list, a reference code is kept only if one of the listed
                        ' local products points to it.
                        If FlagUpdateProdutos Then
                            ultraSQL &= " and exists (select 1 from #up (NOLOCK) where #up.Produto = pp.Produto)"
                        End If

                        ultraSQL &= ")"

                        ' The date is formatted as yyyy/MM/dd, so any time part is dropped. A
                        ' value at 15:40 on some day still brings in every row changed from the
                        ' start of that day. Unparseable text makes CDate throw, and the Catch
                        ' handles it.
                        If Not UltimaDataHoraAlteracaoProcessada.Trim.Length = 0 Then
                            ultraSQL &= " and f.DataHoraAlteracao >= " & Funcoes.aspas(Format(CDate(UltimaDataHoraAlteracaoProcessada), "yyyy/MM/dd"))
                        End If

                        cmd.CommandText = ultraSQL
                        ' ExecuteNonQuery runs the SELECT INTO, which only fills the temp table.
                        ' Nothing local changes until the transaction below.
                        cmd.ExecuteNonQuery()

                        etapa = "(Passo 3/5) Atualizando os Impostos dos Códigos Referenciais (Federal) - IndAtiv: " & IndAtiv
                        If UsuarioAlteracao.ToUpper = "TORROREXSpedSinc".ToUpper Or UsuarioAlteracao.ToUpper = "TORROREXApp.SincronizaImpostos".ToUpper Then
                            Funcoes.GravaLogOperacao("", CaixaEntrada, etapa, nomeArquivoLogSinc)
                        End If
                        If Not lblStatusRef Is Nothing Then
                            lblStatusRef.Text = "Status: " & etapa
                            Application.DoEvents()
                        End If

                        ' objTran is declared outside this method. The command must be given the
                        ' transaction, because a command on a connection with a pending
                        ' transaction has to be enlisted in it. If a later statement fails before
                        ' Commit, the Catch closes the connection with the transaction still open.
                        objTran = cn_spedComprasEstoque.BeginTransaction
                        cmd.Transaction = objTran

                        ' Removes the existing local rows of every product whose reference code is
                        ' in the snapshot, so the INSERT below does not add them a second time.
                        ' Products not in the snapshot keep their current rows.
                        ultraSQL = "DELETE ProdutosFederal "
                        ultraSQL &= " FROM Produtos p WITH (NOLOCK)"
                        ultraSQL &= " WHERE ProdutosFederal.cnpjcpfMandatorio = p.cnpjcpfMandatorio"
                        ultraSQL &= " AND ProdutosFederal.Produto = p.Produto"

                        If FlagUpdateProdutos Then
                            ultraSQL &= " and exists (select 1 from #up (NOLOCK) where #up.Produto = p.Produto)"
                        End If


                        ultraSQL &= " and exists (select 1 from #EFDMatrizProdutosFederal ref WITH (NOLOCK)"
                        ultraSQL &= " where	ref.Produto = p.ProdutoReferencialSPED )"

                        ' The fragment returned for this activity and table is appended to the
                        ' WHERE clause. It therefore has to begin with a connector such as AND, or
                        ' be empty.
                        ultraSQL &= Funcoes.AjustaAtividade(IndAtiv, "ProdutosFederal")

                        cmd.CommandText = ultraSQL
                        cmd.ExecuteNonQuery()


                        ' The column list here and the SELECT list below are matched by position.
                        ' Adding or moving a column means changing both lists in the same order.
                        ultraSQL = "INSERT ProdutosFederal ("
                        ultraSQL &= "IndAtivProd,"
                        ultraSQL &= "cnpjcpfMandatorio,"
                        ultraSQL &= "Produto,"
                        ultraSQL &= "VigenciaInicio,"
                        ultraSQL &= "VigenciaFinal,"
                        ultraSQL &= "CSTIpi,"
                        ultraSQL &= "Cenq,"
                        ultraSQL &= "IPI,"
                        ultraSQL &= "ValorIPIPauta,"
                        ultraSQL &= "IndicadorApuracaoIPI,"
                        ultraSQL &= "LeiIPI,"
                        ultraSQL &= "CSTPis,"
                        ultraSQL &= "CSTPisSaida,"
                        ultraSQL &= "LRealPISAliq,"
                        ultraSQL &= "LRealPISAliqSaida,"
                        ultraSQL &= "LRealPISValor,"
                        ultraSQL &= "LRealPISMonofasico," ' Modelo SPED
                        ultraSQL &= "LPresPISAliq,"
                        ultraSQL &= "LPresPISValor,"
                        ultraSQL &= "LPresPISMonofasico," ' Modelo SPED
                        ultraSQL &= "LeiPIS,"
                        ultraSQL &= "CSTCofins,"
                        ultraSQL &= "CSTCofinsSaida,"
                        ultraSQL &= "LRealCOFINSAliq,"
                        ultraSQL &= "LRealCOFINSAliqSaida,"
                        ultraSQL &= "LRealCOFINSValor,"
                        ultraSQL &= "LRealCOFINSMonofasico," ' Modelo SPED
                        ultraSQL &= "LPresCOFINSAliq,"
                        ultraSQL &= "LPresCOFINSValor,"
                        ultraSQL &= "LPresCOFINSMonofasico," ' Modelo SPED
                        ultraSQL &= "LeiCOFINS,"
                        ultraSQL &= "UnidPISCofins,"
                        ultraSQL &= "ICMSPauta,"
                        ultraSQL &= "ValorICMSPauta,"
                        ultraSQL &= "LeiICMSPauta,"

                        ultraSQL &= "NatRecPIS,"
                        ultraSQL &= "NatRecCOFINS,"

                        ultraSQL &= "NatRecPIS0,"
                        ultraSQL &= "NatRecCOFINS0,"

                        ultraSQL &= "CSTPisLP,"
                        ultraSQL &= "CSTPisSaidaLP,"
                        ultraSQL &= "CSTCofinsLP,"
                        ultraSQL &= "CSTCofinsSaidaLP)"

                        ultraSQL &= " SELECT "
                        ' IndAtivProd receives the current activity literally, which tags each row
                        ' with the combination that wrote it. The cleanup deletes further down
                        ' select rows by this tag.
                        ultraSQL &= Funcoes.aspas(IndAtiv) & ","
                        ultraSQL &= "cnpjcpfMandatorio = p.cnpjcpfMandatorio,"
                        ultraSQL &= "Produto = p.Produto,"
                        ultraSQL &= "VigenciaInicio,"
                        ultraSQL &= "VigenciaFinal,"
                        ultraSQL &= "CSTIpi,"
                        ultraSQL &= "Cenq,"
                        ultraSQL &= "IPI,"
                        ultraSQL &= "ValorIPIPauta,"
                        ultraSQL &= "IndicadorApuracaoIPI,"
                        ultraSQL &= "LeiIPI,"
                        ultraSQL &= "CSTPis,"
                        ultraSQL &= "CSTPisSaida,"
                        ultraSQL &= "LRealPISAliq,"
                        ultraSQL &= "LRealPISAliqSaida,"
                        ultraSQL &= "LRealPISValor,"
                        ultraSQL &= "LRealPISMonofasico," ' Modelo SPED
                        ultraSQL &= "LPresPISAliq,"
                        ultraSQL &= "LPresPISValor,"
                        ultraSQL &= "LPresPISMonofasico," ' Modelo SPED
                        ultraSQL &= "LeiPIS,"
                        ultraSQL &= "CSTCofins,"
                        ultraSQL &= "CSTCofinsSaida,"
                        ultraSQL &= "LRealCOFINSAliq,"
                        ultraSQL &= "LRealCOFINSAliqSaida,"
                        ultraSQL &= "LRealCOFINSValor,"
                        ultraSQL &= "LRealCOFINSMonofasico," ' Modelo SPED
                        ultraSQL &= "LPresCOFINSAliq,"
                        ultraSQL &= "LPresCOFINSValor,"
                        ultraSQL &= "LPresCOFINSMonofasico," ' Modelo SPED
                        ultraSQL &= "LeiCOFINS,"
                        ultraSQL &= "UnidPISCofins,"
                        ultraSQL &= "ICMSPauta,"
                        ultraSQL &= "ValorICMSPauta,"
                        ultraSQL &= "LeiICMSPauta,"

                        ultraSQL &= "NatRecPIS,"
                        ultraSQL &= "NatRecCOFINS,"

                        ultraSQL &= "NatRecPIS0,"
                        ultraSQL &= "NatRecCOFINS0,"

                        ultraSQL &= "CSTPisLP,"
                        ultraSQL &= "CSTPisSaidaLP,"
                        ultraSQL &= "CSTCofinsLP,"
                        ultraSQL &= "CSTCofinsSaidaLP"

                        ultraSQL &= " FROM #EFDMatrizProdutosFederal f (NOLOCK),"
                        ultraSQL &= " Produtos p (NOLOCK)"
                        ' Rows fan out per local product. If products P1 and P2 both point to
                        ' reference R, each gets its own copy of R's row under its own
                        ' cnpjcpfMandatorio and Produto.
                        ultraSQL &= " WHERE p.ProdutoReferencialSPED = f.Produto"
                        If FlagUpdateProdutos Then
                            ultraSQL &= " and exists (select 1 from #up (NOLOCK) where #up.Produto = p.Produto)"
                        End If

                        cmd.CommandText = ultraSQL
                        cmd.ExecuteNonQuery()


                        ' EX_IPI comes from the reference EFDMatrizProdutos table through the
                        ' snapshot, and it is written straight onto every matching local product.
                        ultraSQL = "UPDATE Produtos SET "
                        ultraSQL &= " EX_IPI = f.EX_IPI"
                        ultraSQL &= " FROM #EFDMatrizProdutosFederal f (NOLOCK)"
                        ultraSQL &= " where Produtos.ProdutoReferencialSPED = f.Produto"

                        If FlagUpdateProdutos Then
                            ultraSQL &= " and exists (select 1 from #up (NOLOCK) where #up.Produto = Produtos.Produto)"
                        End If

                        cmd.CommandText = ultraSQL
                        cmd.ExecuteNonQuery()


                        ' The delete, insert and EX_IPI update become visible together only here.
                        objTran.Commit()

                    End If

                    ' The Sefaz half snapshots per-UF rows. It resolves each exit column through
                    ' CASE expressions driven by the activity and the regime flags, then replaces
                    ' the local ProdutosSefaz rows in a transaction.
                    If chkSefaz Then
                        etapa = "(Passo 4/5) Selecionando os Impostos dos Códigos Referenciais (SEFAZ) - IndAtiv: " & IndAtiv
                        If UsuarioAlteracao.ToUpper = "TORROREXSpedSinc".ToUpper Or UsuarioAlteracao.ToUpper = "TORROREXApp.SincronizaImpostos".ToUpper Then
                            Funcoes.GravaLogOperacao("", CaixaEntrada, etapa, nomeArquivoLogSinc)
                        End If
                        If Not lblStatusRef Is Nothing Then
                            lblStatusRef.Text = "Status: " & etapa
                            Application.DoEvents()
                        End If

                        ' The row values are set into T-SQL variables once, so the CASE
                        ' expressions below compare against variables instead of repeating
                        ' literals. The isnull defaults in those expressions treat a missing
                        ' activity as '1' and a missing flag as 'N'.
                        ultraSQL = "declare @IndAtiv char(1),@RegimeEspecialICMS char(1), @RegimeEspecialICMSDePara char(1), @RegimeEspecialICMS2 char(1), @RegimeBenefEspICMS char(1)"
                        ultraSQL &= " SET @IndAtiv = " & Funcoes.aspas(IndAtiv)
                        ultraSQL &= " SET @RegimeEspecialICMS = " & Funcoes.aspas(RegimeEspecialICMS)
                        ultraSQL &= " SET @RegimeEspecialICMSDePara = " & Funcoes.aspas(RegimeEspecialICMSDePara)
                        ultraSQL &= " SET @RegimeEspecialICMS2 = " & Funcoes.aspas(RegimeEspecialICMS2)
                        ultraSQL &= " SET @RegimeBenefEspICMS = " & Funcoes.aspas(RegimeBenefEspICMS)

                        ultraSQL &= " SELECT Produto,"
                        ultraSQL &= "UF,"
                        ultraSQL &= "VigenciaInicio,"
                        ultraSQL &= "VigenciaFinal,"
                        ultraSQL &= "CreditoOutorgado,"
                        ultraSQL &= "CSTInd,"
                        ultraSQL &= "ICMSAliqOpeInt,"
                        ultraSQL &= "ICMSAliqOpeIntFCP,"
                        ultraSQL &= "ICMSReducOpeInt,"
                        ultraSQL &= "ICMSAliqFinalOpeInt,"
                        ultraSQL &= "s.IVAOpeInt,"
                        ultraSQL &= "ICMSValorPautaOpeInt,"
                        ultraSQL &= "LeiICMSOpetInt,"
                        ultraSQL &= "IVAAjustado,"
                        ultraSQL &= "IVAAjustadoImp,"
                        ultraSQL &= "Artigo,"
                        ultraSQL &= "LeiICMSOpetIntFCP,"
                        ultraSQL &= "CSTBenefEspEntradaInd,"
                        ultraSQL &= "AliqBenefEspEntradaInd,"
                        ultraSQL &= "LeiBenefEspEntradaInd,"
                        ultraSQL &= "CSTVar,"
                        ultraSQL &= "ICMSAliqOpeIntVar,"
                        ultraSQL &= "ICMSAliqOpeIntFCPVar,"
                        ultraSQL &= "ICMSReducOpeIntVar,"
                        ultraSQL &= "ICMSAliqFinalOpeIntVar,"
                        ultraSQL &= "IVAOpeIntVar,"
                        ultraSQL &= "ICMSValorPautaOpeIntVar,"
                        ultraSQL &= "LeiICMSOpetIntVar,"
                        ultraSQL &= "IVAAjustadoVar,"
                        ultraSQL &= "IVAAjustadoImpVar,"
                        ultraSQL &= "ArtigoVar,"
                        ultraSQL &= "LeiICMSOpetIntFCPVar,"
                        ultraSQL &= "s.CST,"
                        ultraSQL &= "ICMSAliqOpeIntAtc,"
                        ultraSQL &= "ICMSAliqOpeIntFCPAtc,"
                        ultraSQL &= "ICMSReducOpeIntAtc,"
                        ultraSQL &= "ICMSAliqFinalOpeIntAtc,"
                        ultraSQL &= "IVAOpeIntAtc,"
                        ultraSQL &= "ICMSValorPautaOpeIntAtc,"
                        ultraSQL &= "LeiICMSOpetIntAtc,"
                        ultraSQL &= "IVAAjustadoAtc,"
                        ultraSQL &= "IVAAjustadoImpAtc,"
                        ultraSQL &= "ArtigoAtc,"
                        ultraSQL &= "LeiICMSOpetIntFCPAtc,"
                        ultraSQL &= "ICMSAliqConfaz,"
                        ultraSQL &= "IVAConfaz,"
                        ultraSQL &= "LeiICMSConfaz,"
                        ultraSQL &= "ICMSReducOpeInterEst,"
                        ultraSQL &= "ICMSAliqOpeInterEst,"
                        ultraSQL &= "LeiICMSOpeInterEst,"
                        ultraSQL &= "CSTBenefEspEntradaAtc,"
                        ultraSQL &= "AliqBenefEspEntradaAtc,"
                        ultraSQL &= "LeiBenefEspEntradaAtc,"
                        ultraSQL &= "ICMSReducBenefEspEntradaInd,"
                        ultraSQL &= "ICMSReducBenefEspEntradaAtc,"
                        ultraSQL &= "CSTBenefEspEntradaVar,"
                        ultraSQL &= "AliqBenefEspEntradaVar,"
                        ultraSQL &= "LeiBenefEspEntradaVar,"
                        ultraSQL &= "ICMSReducBenefEspEntradaVar,"
                        ultraSQL &= "CSTBenefEspSaidaInterEst,"
                        ultraSQL &= "AliqBenefEspSaidaInterEst,"
                        ultraSQL &= "IVAAjustadoConfaz,"
                        ultraSQL &= "IVAAjustadoImpConfaz,"
                        ultraSQL &= "SaidaCSTInterEst,"
                        ultraSQL &= "ICMSReducOpeInterAliq1,"
                        ultraSQL &= "ICMSReducOpeInterReduc1,"
                        ultraSQL &= "ICMSReducOpeInterAliq2,"
                        ultraSQL &= "ICMSReducOpeInterReduc2,"
                        ultraSQL &= "ICMSReducOpeInterAliq3,"
                        ultraSQL &= "ICMSReducOpeInterReduc3,"
                        ultraSQL &= "ICMSReducOpeInterAliq4,"
                        ultraSQL &= "ICMSReducOpeInterReduc4,"
                        ultraSQL &= "ICMSReducOpeInterAliq5,"
                        ultraSQL &= "ICMSReducOpeInterReduc5,"
                        ultraSQL &= "ICMSReducOpeInterAliq6,"
                        ultraSQL &= "ICMSReducOpeInterReduc6,"
                        ' A CASE returns the first WHEN that matches, in the written order. A
                        ' combination that matches no WHEN yields NULL in that column.
                        ultraSQL &= "SaidaCSTECF		    = case	when isnull(@IndAtiv,'1') = '0'	then SaidaCSTECF0"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' then SaidaCSTECF"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '2'	then SaidaCSTECF2"
                        ultraSQL &= "							end,"
                        ' Order decides overlapping flags. With IndAtiv '1', RegimeEspecialICMS
                        ' 'S' and RegimeBenefEspICMS 'S', the WHEN on RegimeEspecialICMS comes
                        ' first and returns SaidaICMSAliq, so AliqBenefEspSaida is used only when
                        ' the special-regime flags are all 'N'.
                        ultraSQL &= "SaidaICMSAliq		= case	when isnull(@IndAtiv,'1') = '0'	and isnull(@RegimeBenefEspICMS,'N') = 'N'	then SaidaICMSAliq0"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '0'	and isnull(@RegimeBenefEspICMS,'N') = 'S'	then AliqBenefEspSaida0"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'N'   and isnull(@RegimeEspecialICMSDePara,'N') = 'N' and isnull(@RegimeBenefEspICMS,'N') = 'N' and  isnull(@RegimeEspecialICMS2,'N') = 'N' then SaidaICMSAliq"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'S'   then SaidaICMSAliq"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMSDePara,'N') = 'S'   then SaidaICMSAliq"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS2,'N') = 'S'  then SaidaICMSAliq"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeBenefEspICMS,'N') = 'S'   then AliqBenefEspSaida"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '2'	and isnull(@RegimeBenefEspICMS,'N') = 'N'	then SaidaICMSAliq2"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '2'	and isnull(@RegimeBenefEspICMS,'N') = 'S'	then AliqBenefEspSaida2"
                        ultraSQL &= "							end,"
                        ' With IndAtiv '1', the FCP rate is forced to 0.00 when RegimeEspecialICMS
                        ' or RegimeEspecialICMSDePara is 'S'. RegimeEspecialICMS2 alone keeps
                        ' SaidaICMSAliqFCP. The first WHEN for '1' does not test
                        ' RegimeBenefEspICMS, so that flag does not change this column.
                        ultraSQL &= "SaidaICMSAliqFCP	= case	when isnull(@IndAtiv,'1') = '0'	then SaidaICMSAliqFCP0"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'N'   and isnull(@RegimeEspecialICMSDePara,'N') = 'N' and isnull(@RegimeEspecialICMS2,'N') = 'N'   then SaidaICMSAliqFCP"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'S'   then 0.00"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMSDePara,'N') = 'S'   then 0.00"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS2,'N') = 'S'  then SaidaICMSAliqFCP"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '2' then SaidaICMSAliqFCP2"
                        ultraSQL &= "							end,"
                        ' This follows the same pattern as SaidaICMSAliq. With BenefEsp 'S' and no
                        ' special regime, the BenefEsp reduction column is chosen, and otherwise
                        ' the column of the activity is chosen.
                        ultraSQL &= "SaidaICMSAliqReducao = case	when isnull(@IndAtiv,'1') = '0' and isnull(@RegimeBenefEspICMS,'N') = 'N'	then SaidaICMSAliqReducao0"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '0'	and isnull(@RegimeBenefEspICMS,'N') = 'S'	then SaidaICMSAliqReducaoBenefEsp0"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'N'  and isnull(@RegimeEspecialICMSDePara,'N') = 'N' and isnull(@RegimeBenefEspICMS,'N') = 'N'	and isnull(@RegimeEspecialICMS2,'N') = 'N' then SaidaICMSAliqReducao"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'S'	then SaidaICMSAliqReducao"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMSDePara,'N') = 'S'	then SaidaICMSAliqReducao"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS2,'N') = 'S'	then SaidaICMSAliqReducao"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeBenefEspICMS,'N') = 'S'	then SaidaICMSAliqReducaoBenefEsp"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '2' and isnull(@RegimeBenefEspICMS,'N') = 'N'	then SaidaICMSAliqReducao2"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '2' and isnull(@RegimeBenefEspICMS,'N') = 'S'	then SaidaICMSAliqReducaoBenefEsp2"
                        ultraSQL &= "							end,"
                        ' The RE rate replaces the normal ECF rate only for listed values. For
                        ' IndAtiv '1' with RegimeEspecialICMS 'S', an RE value of 3.69 returns
                        ' SaidaICMSAliqECFRE. A value of 4 fails the 3.2/3.69 test, but the "= 4"
                        ' WHEN catches it. A value of 7 falls through to the "not in" WHEN, which
                        ' returns SaidaICMSAliqECF.
                        ultraSQL &= "SaidaICMSAliqECF	= case	when isnull(@IndAtiv,'1') = '0' then SaidaICMSAliqECF0"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'N' and isnull(@RegimeEspecialICMSDePara,'N') = 'N' and isnull(@RegimeEspecialICMS2,'N') = 'N' then SaidaICMSAliqECF"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'S' and isnull(SaidaICMSAliqECFRE,0) in ( 3.2, 3.69) then SaidaICMSAliqECFRE"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMSDePara,'N') = 'S' and isnull(SaidaICMSAliqECFRE,0) in ( 3.2, 3.69) then SaidaICMSAliqECFRE"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS2,'N') = 'S' and isnull(SaidaICMSAliqECFRE,0) in (4.5, 4.7, 5.5) then SaidaICMSAliqECFRE"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'S' and isnull(SaidaICMSAliqECFRE,0) = 4 then SaidaICMSAliqECFRE"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMSDePara,'N') = 'S' and isnull(SaidaICMSAliqECFRE,0) = 4 then SaidaICMSAliqECFRE"

                        '-----> na dúvida 
                        ultraSQL &= "                            when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'S' and isnull(SaidaICMSAliqECFRE,0) not in ( 3.2, 3.69) then SaidaICMSAliqECF"
                        ultraSQL &= "                            when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMSDePara,'N') = 'S' and isnull(SaidaICMSAliqECFRE,0) not in ( 3.2, 3.69) then SaidaICMSAliqECF"
                        ultraSQL &= "                            when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS2,'N') = 'S' and isnull(SaidaICMSAliqECFRE,0) not in (4.5, 4.7, 5.5) then SaidaICMSAliqECF"

                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '2' then SaidaICMSAliqECF2"
                        ultraSQL &= "							end,"
                        ' The legal-basis text for FCP follows the FCP rate above. It is blanked
                        ' to an empty string in exactly the two regimes where the rate is forced
                        ' to 0.00.
                        ultraSQL &= "SaidaLeiICMSFCP 	= case	when isnull(@IndAtiv,'1') = '0' then SaidaLeiICMSFCP0"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'N'  and isnull(@RegimeEspecialICMSDePara,'N') = 'N' and isnull(@RegimeEspecialICMS2,'N') = 'N'	then SaidaLeiICMSFCP"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'S'	then ''"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMSDePara,'N') = 'S'	then ''"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS2,'N') = 'S'	then SaidaLeiICMSFCP"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '2' then SaidaLeiICMSFCP2"
                        ultraSQL &= "							end,"
                        ' For IndAtiv '1', any special-regime flag keeps SaidaCST before the
                        ' BenefEsp WHEN is reached. CSTBenefEspSaida applies only when
                        ' RegimeBenefEspICMS is the sole 'S' flag.
                        ultraSQL &= "SaidaCST			= case	when isnull(@IndAtiv,'1') = '0' and isnull(@RegimeBenefEspICMS,'N') = 'N'	then SaidaCST0"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '0'	and isnull(@RegimeBenefEspICMS,'N') = 'S'	then CSTBenefEspSaida0"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'N'  and isnull(@RegimeEspecialICMSDePara,'N') = 'N' and isnull(@RegimeBenefEspICMS,'N') = 'N' and isnull(@RegimeEspecialICMS2,'N') = 'N' then SaidaCST"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and (isnull(@RegimeEspecialICMS,'N') = 'S' or isnull(@RegimeEspecialICMSDePara,'N') = 'S' or isnull(@RegimeEspecialICMS2,'N') = 'S') then SaidaCST"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeBenefEspICMS,'N') = 'S'	then CSTBenefEspSaida"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '2' and isnull(@RegimeBenefEspICMS,'N') = 'N'	then SaidaCST2"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '2'	and isnull(@RegimeBenefEspICMS,'N') = 'S'	then CSTBenefEspSaida2"
                        ultraSQL &= "							end,"
                        ' The RE legal text uses the same value tests and order as
                        ' SaidaICMSAliqECF above, so the law text always matches the chosen rate.
                        ' For IndAtiv '0', the first WHEN needs all four flags 'N'. With one of
                        ' the three special flags 'S' and BenefEsp 'N', no WHEN matches and the
                        ' column is NULL.
                        ultraSQL &= "SaidaLeiICMS		= case	when isnull(@IndAtiv,'1') = '0' and isnull(@RegimeEspecialICMS,'N') = 'N' and isnull(@RegimeEspecialICMSDePara,'N') = 'N' and isnull(@RegimeEspecialICMS2,'N') = 'N' and isnull(@RegimeBenefEspICMS,'N') = 'N'	then SaidaLeiICMS0"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '0'	and isnull(@RegimeBenefEspICMS,'N') = 'S'	then LeiBenefEspSaida0"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'N' and isnull(@RegimeEspecialICMSDePara,'N') = 'N' and isnull(@RegimeEspecialICMSDePara,'N') = 'N' and isnull(@RegimeBenefEspICMS,'N') = 'N' and isnull(@RegimeEspecialICMS2,'N') = 'N'	then SaidaLeiICMS"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'S' and isnull(SaidaICMSAliqECFRE,0) in ( 3.2, 3.69) then SaidaLeiICMSRE"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMSDePara,'N') = 'S' and isnull(SaidaICMSAliqECFRE,0) in ( 3.2, 3.69) then SaidaLeiICMSRE"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS2,'N') = 'S' and isnull(SaidaICMSAliqECFRE,0) in (4.5, 4.7, 5.5) then SaidaLeiICMSRE"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'S' and isnull(SaidaICMSAliqECFRE,0) = 4 then SaidaLeiICMSRE"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMSDePara,'N') = 'S' and isnull(SaidaICMSAliqECFRE,0) = 4 then SaidaLeiICMSRE"


                        '-----> na dúvida 
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS,'N') = 'S' and isnull(SaidaICMSAliqECFRE,0) not in ( 3.2, 3.69) then SaidaLeiICMS"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMSDePara,'N') = 'S' and isnull(SaidaICMSAliqECFRE,0) not in ( 3.2, 3.69) then SaidaLeiICMS"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeEspecialICMS2,'N') = 'S' and isnull(SaidaICMSAliqECFRE,0) not in (4.5, 4.7, 5.5) then SaidaLeiICMS"

                        ' For IndAtiv '2', the BenefEsp WHEN is placed before the unconditional
                        ' one, so LeiBenefEspSaida2 wins when the flag is 'S'. Swapping the two
                        ' lines would always return SaidaLeiICMS2.
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '1' and isnull(@RegimeBenefEspICMS,'N') = 'S'	then LeiBenefEspSaida"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '2'	and isnull(@RegimeBenefEspICMS,'N') = 'S'	then LeiBenefEspSaida2"
                        ultraSQL &= "							when isnull(@IndAtiv,'1') = '2' then SaidaLeiICMS2"
                        ultraSQL &= "							end,"

                        ultraSQL &= "flagFEEF,"
                        ultraSQL &= "ICMSAliqEfetiva,"
                        ultraSQL &= "CEST,"
                        ultraSQL &= "SaidaICMSAliqConsFinalReducao = case	when isnull(@IndAtiv,'1') = '0' then SaidaICMSAliqConsFinalReducao0"
                        ultraSQL &= "							            when isnull(@IndAtiv,'1') = '1' then SaidaICMSAliqConsFinalReducao	"
                        ultraSQL &= "							            when isnull(@IndAtiv,'1') = '2' then SaidaICMSAliqConsFinalReducao2"
                        ultraSQL &= "							     end,"
                        ' Activity '0' reads the plain column here, while '1' reads the Var column
                        ' and '2' reads the Atc column. This differs from the 0/unsuffixed/2
                        ' suffix pattern used in the other CASE columns.
                        ultraSQL &= "ICMSValorPautaOpeIntInterEst  = case	when isnull(@IndAtiv,'1') = '0' then ICMSValorPautaOpeIntInterEst"
                        ultraSQL &= "							            when isnull(@IndAtiv,'1') = '1' then ICMSValorPautaOpeIntVarInterEst	"
                        ultraSQL &= "							            when isnull(@IndAtiv,'1') = '2' then ICMSValorPautaOpeIntAtcInterEst"
                        ultraSQL &= "							     end,"
                        ultraSQL &= " ArtigoCreditoOutorgado"
                        ' Like the Federal snapshot, only reference codes used by local products
                        ' are taken, optionally narrowed by #up. The snapshot is also restricted
                        ' to the UFs that the inbox table lists for inboxes sharing this
                        ' combination's inbox prefix.
                        ultraSQL &= " into #EFDMatrizProdutosSefaz"
                        ultraSQL &= " FROM BRANCO.MYGASGER.dbo.EFDMatrizProdutosSefaz s (nolock)"
                        ultraSQL &= " WHERE exists (select 1 from Produtos pp (NOLOCK)"
                        ultraSQL &= " where	pp.ProdutoReferencialSPED = s.Produto"
                        If FlagUpdateProdutos Then
                            ultraSQL &= " and exists (select 1 from #up (NOLOCK) where #up.Produto = pp.Produto)"
                        End If
                        ultraSQL &= ")"
                        ultraSQL &= " and  exists (select 1 from BRANCO.MYGASGER.dbo.TORROREXCaixaEntradaProdUF u (nolock)"
                        ultraSQL &= " where u.UF = s.UF"
                        ' Only the first eight characters of the representative CaixaEntrada are
                        ' compared. Every inbox identifier with the same first eight characters
                        ' contributes its UFs.
                        ultraSQL &= " and left(u.CaixaEntrada,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 8)) & ")"
                        If Not UltimaDataHoraAlteracaoProcessada.Trim.Length = 0 Then
                            ' This date filter works as in the Federal snapshot: day precision,
                            ' inclusive from the start of that day.
                            ultraSQL &= " and s.DataHoraAlteracao >= " & Funcoes.aspas(Format(CDate(UltimaDataHoraAlteracaoProcessada), "yyyy/MM/dd"))
                        End If

                        cmd.CommandText = ultraSQL
                        cmd.ExecuteNonQuery()

                        etapa = "(Passo 5/5) Atualizando os Impostos dos Códigos Referenciais (SEFAZ) - IndAtiv: " & IndAtiv
                        If UsuarioAlteracao.ToUpper = "TORROREXSpedSinc".ToUpper Or UsuarioAlteracao.ToUpper = "TORROREXApp.SincronizaImpostos".ToUpper Then
                            Funcoes.GravaLogOperacao("", CaixaEntrada, etapa, nomeArquivoLogSinc)
                            ' The separator line in the log marks the end of one combination's
                            ' steps. It is written before the Sefaz update itself runs.
                            Funcoes.GravaLogOperacao("", "", "------------------------------------------------------------------------------------------------------------------------------------------------------------------", nomeArquivoLogSinc)
                        End If
                        If Not lblStatusRef Is Nothing Then
                            lblStatusRef.Text = "Status: " & etapa
                            Application.DoEvents()
                        End If

                        ' The Sefaz delete and insert share this transaction and commit together.
                        ' The command is enlisted for the same reason as in the Federal half.
                        objTran = cn_spedComprasEstoque.BeginTransaction
                        cmd.Transaction = objTran

                        ultraSQL = "DELETE ProdutosSefaz "
                        ultraSQL &= " FROM Produtos p with (NOLOCK)"
                        ultraSQL &= " WHERE ProdutosSefaz.cnpjcpfMandatorio = p.cnpjcpfMandatorio"
                        ultraSQL &= " AND ProdutosSefaz.Produto = p.Produto"

                        If FlagUpdateProdutos Then
                            ultraSQL &= " and exists (select 1 from #up (NOLOCK) where #up.Produto = p.Produto)"
                        End If

                        ' Rows are matched on UF as well as product. Local rows for UFs absent
                        ' from the new snapshot are left in place.
                        ultraSQL &= " and exists (select 1 from #EFDMatrizProdutosSefaz ref WITH (NOLOCK)"
                        ultraSQL &= " where	ref.Produto = p.ProdutoReferencialSPED"
                        ultraSQL &= " and ref.UF = ProdutosSefaz.UF)"

                        ultraSQL &= Funcoes.AjustaAtividade(IndAtiv, "ProdutosSefaz")


                        cmd.CommandText = ultraSQL
                        cmd.ExecuteNonQuery()


                        ' Column order here must match the SELECT list below position by position.
                        ' The resolved CASE columns from the snapshot land under their plain
                        ' names.
                        ultraSQL = "INSERT ProdutosSefaz ("
                        ultraSQL &= "IndAtivProd,"
                        ultraSQL &= "cnpjcpfMandatorio,"
                        ultraSQL &= "Produto,"
                        ultraSQL &= "UF,"
                        ultraSQL &= "VigenciaInicio,"
                        ultraSQL &= "VigenciaFinal,"
                        ultraSQL &= "CreditoOutorgado,"
                        ultraSQL &= "CSTInd,"
                        ultraSQL &= "ICMSAliqOpeInt,"
                        ultraSQL &= "ICMSAliqOpeIntFCP,"
                        ultraSQL &= "ICMSReducOpeInt,"
                        ultraSQL &= "ICMSAliqFinalOpeInt,"
                        ultraSQL &= "IVAOpeInt,"
                        ultraSQL &= "ICMSValorPautaOpeInt,"
                        ultraSQL &= "LeiICMSOpetInt,"
                        ultraSQL &= "IVAAjustado,"
                        ultraSQL &= "IVAAjustadoImp,"
                        ultraSQL &= "Artigo,"
                        ultraSQL &= "LeiICMSOpetIntFCP,"
                        ultraSQL &= "CSTBenefEspEntradaInd,"
                        ultraSQL &= "AliqBenefEspEntradaInd,"
                        ultraSQL &= "LeiBenefEspEntradaInd,"
                        ultraSQL &= "CSTVar,"
                        ultraSQL &= "ICMSAliqOpeIntVar,"
                        ultraSQL &= "ICMSAliqOpeIntFCPVar,"
                        ultraSQL &= "ICMSReducOpeIntVar,"
                        ultraSQL &= "ICMSAliqFinalOpeIntVar,"
                        ultraSQL &= "IVAOpeIntVar,"
                        ultraSQL &= "ICMSValorPautaOpeIntVar,"
                        ultraSQL &= "LeiICMSOpetIntVar,"
                        ultraSQL &= "IVAAjustadoVar,"
                        ultraSQL &= "IVAAjustadoImpVar,"
                        ultraSQL &= "ArtigoVar,"
                        ultraSQL &= "LeiICMSOpetIntFCPVar,"
                        ultraSQL &= "CST,"
                        ultraSQL &= "ICMSAliqOpeIntAtc,"
                        ultraSQL &= "ICMSAliqOpeIntFCPAtc,"
                        ultraSQL &= "ICMSReducOpeIntAtc,"
                        ultraSQL &= "ICMSAliqFinalOpeIntAtc,"
                        ultraSQL &= "IVAOpeIntAtc,"
                        ultraSQL &= "ICMSValorPautaOpeIntAtc,"
                        ultraSQL &= "LeiICMSOpetIntAtc,"
                        ultraSQL &= "IVAAjustadoAtc,"
                        ultraSQL &= "IVAAjustadoImpAtc,"
                        ultraSQL &= "ArtigoAtc,"
                        ultraSQL &= "LeiICMSOpetIntFCPAtc,"
                        ultraSQL &= "ICMSAliqConfaz,"
                        ultraSQL &= "IVAConfaz,"
                        ultraSQL &= "LeiICMSConfaz,"
                        ultraSQL &= "CSTBenefEspEntradaAtc,"
                        ultraSQL &= "AliqBenefEspEntradaAtc,"
                        ultraSQL &= "LeiBenefEspEntradaAtc,"
                        ultraSQL &= "SaidaCST,"
                        ultraSQL &= "SaidaCSTECF,"
                        ultraSQL &= "CEST,"
                        ultraSQL &= "SaidaICMSAliq,"
                        ultraSQL &= "SaidaICMSAliqFCP,"
                        ultraSQL &= "SaidaICMSAliqReducao,"
                        ultraSQL &= "SaidaICMSAliqECF,"
                        ultraSQL &= "SaidaLeiICMSFCP,"
                        ultraSQL &= "SaidaLeiICMS,"
                        ultraSQL &= "ICMSReducOpeInterEst,"
                        ultraSQL &= "ICMSAliqOpeInterEst,"
                        ultraSQL &= "LeiICMSOpeInterEst,"
                        ultraSQL &= "ICMSReducBenefEspEntradaInd,"
                        ultraSQL &= "ICMSReducBenefEspEntradaAtc,"
                        ultraSQL &= "CSTBenefEspEntradaVar,"
                        ultraSQL &= "AliqBenefEspEntradaVar,"
                        ultraSQL &= "LeiBenefEspEntradaVar,"
                        ultraSQL &= "ICMSReducBenefEspEntradaVar,"
                        ultraSQL &= "CSTBenefEspSaidaInterEst,"
                        ultraSQL &= "AliqBenefEspSaidaInterEst,"
                        ultraSQL &= "IVAAjustadoConfaz,"
                        ultraSQL &= "IVAAjustadoImpConfaz,"
                        ultraSQL &= "SaidaCSTInterEst,"
                        ultraSQL &= "ICMSReducOpeInterAliq1,"
                        ultraSQL &= "ICMSReducOpeInterReduc1,"
                        ultraSQL &= "ICMSReducOpeInterAliq2,"
                        ultraSQL &= "ICMSReducOpeInterReduc2,"
                        ultraSQL &= "ICMSReducOpeInterAliq3,"
                        ultraSQL &= "ICMSReducOpeInterReduc3,"
                        ultraSQL &= "ICMSReducOpeInterAliq4,"
                        ultraSQL &= "ICMSReducOpeInterReduc4,"
                        ultraSQL &= "ICMSReducOpeInterAliq5,"
                        ultraSQL &= "ICMSReducOpeInterReduc5,"
                        ultraSQL &= "ICMSReducOpeInterAliq6,"
                        ultraSQL &= "ICMSReducOpeInterReduc6,"
                        ultraSQL &= "flagFEEF,"
                        ultraSQL &= "ICMSAliqEfetiva,"
                        ultraSQL &= "SaidaICMSAliqConsFinalReducao,"
                        ultraSQL &= "ICMSValorPautaOpeIntInterEst,"
                        ultraSQL &= "ArtigoCreditoOutorgado"
                        ultraSQL &= ")"

                        ultraSQL &= " SELECT "
                        ' Tags each inserted row with the current activity, as in the Federal
                        ' insert.
                        ultraSQL &= Funcoes.aspas(IndAtiv) & ","
                        ultraSQL &= "cnpjcpfMandatorio = p.cnpjcpfMandatorio,"
                        ultraSQL &= "Produto = p.Produto,"
                        ultraSQL &= "UF,"
                        ultraSQL &= "VigenciaInicio,"
                        ultraSQL &= "VigenciaFinal,"
                        ultraSQL &= "CreditoOutorgado,"
                        ultraSQL &= "CSTInd,"
                        ultraSQL &= "ICMSAliqOpeInt,"
                        ultraSQL &= "ICMSAliqOpeIntFCP,"
                        ultraSQL &= "ICMSReducOpeInt,"
                        ultraSQL &= "ICMSAliqFinalOpeInt,"
                        ultraSQL &= "s.IVAOpeInt,"
                        ultraSQL &= "ICMSValorPautaOpeInt,"
                        ultraSQL &= "LeiICMSOpetInt,"
                        ultraSQL &= "IVAAjustado,"
                        ultraSQL &= "IVAAjustadoImp,"
                        ultraSQL &= "Artigo,"
                        ultraSQL &= "LeiICMSOpetIntFCP,"
                        ultraSQL &= "CSTBenefEspEntradaInd,"
                        ultraSQL &= "AliqBenefEspEntradaInd,"
                        ultraSQL &= "LeiBenefEspEntradaInd,"
                        ultraSQL &= "CSTVar,"
                        ultraSQL &= "ICMSAliqOpeIntVar,"
                        ultraSQL &= "ICMSAliqOpeIntFCPVar,"
                        ultraSQL &= "ICMSReducOpeIntVar,"
                        ultraSQL &= "ICMSAliqFinalOpeIntVar,"
                        ultraSQL &= "IVAOpeIntVar,"
                        ultraSQL &= "ICMSValorPautaOpeIntVar,"
                        ultraSQL &= "LeiICMSOpetIntVar,"
                        ultraSQL &= "IVAAjustadoVar,"
                        ultraSQL &= "IVAAjustadoImpVar,"
                        ultraSQL &= "ArtigoVar,"
                        ultraSQL &= "LeiICMSOpetIntFCPVar,"
                        ultraSQL &= "s.CST,"
                        ultraSQL &= "ICMSAliqOpeIntAtc,"
                        ultraSQL &= "ICMSAliqOpeIntFCPAtc,"
                        ultraSQL &= "ICMSReducOpeIntAtc,"
                        ultraSQL &= "ICMSAliqFinalOpeIntAtc,"
                        ultraSQL &= "IVAOpeIntAtc,"
                        ultraSQL &= "ICMSValorPautaOpeIntAtc,"
                        ultraSQL &= "LeiICMSOpetIntAtc,"
                        ultraSQL &= "IVAAjustadoAtc,"
                        ultraSQL &= "IVAAjustadoImpAtc,"
                        ultraSQL &= "ArtigoAtc,"
                        ultraSQL &= "LeiICMSOpetIntFCPAtc,"
                        ultraSQL &= "ICMSAliqConfaz,"
                        ultraSQL &= "IVAConfaz,"
                        ultraSQL &= "LeiICMSConfaz,"
                        ultraSQL &= "CSTBenefEspEntradaAtc,"
                        ultraSQL &= "AliqBenefEspEntradaAtc,"
                        ultraSQL &= "LeiBenefEspEntradaAtc,"
                        ultraSQL &= "SaidaCST,"
                        ultraSQL &= "SaidaCSTECF,"
                        ultraSQL &= "CEST = s.CEST,"
                        ultraSQL &= "SaidaICMSAliq,"
                        ultraSQL &= "SaidaICMSAliqFCP,"
                        ultraSQL &= "SaidaICMSAliqReducao,"
                        ultraSQL &= "SaidaICMSAliqECF,"
                        ultraSQL &= "SaidaLeiICMSFCP,"
                        ultraSQL &= "SaidaLeiICMS,"
                        ultraSQL &= "ICMSReducOpeInterEst,"
                        ultraSQL &= "ICMSAliqOpeInterEst,"
                        ultraSQL &= "LeiICMSOpeInterEst,"
                        ultraSQL &= "ICMSReducBenefEspEntradaInd,"
                        ultraSQL &= "ICMSReducBenefEspEntradaAtc,"
                        ultraSQL &= "CSTBenefEspEntradaVar,"
                        ultraSQL &= "AliqBenefEspEntradaVar,"
                        ultraSQL &= "LeiBenefEspEntradaVar,"
                        ultraSQL &= "ICMSReducBenefEspEntradaVar,"
                        ultraSQL &= "CSTBenefEspSaidaInterEst,"
                        ultraSQL &= "AliqBenefEspSaidaInterEst,"
                        ultraSQL &= "IVAAjustadoConfaz,"
                        ultraSQL &= "IVAAjustadoImpConfaz,"
                        ultraSQL &= "SaidaCSTInterEst,"
                        ultraSQL &= "ICMSReducOpeInterAliq1,"
                        ultraSQL &= "ICMSReducOpeInterReduc1,"
                        ultraSQL &= "ICMSReducOpeInterAliq2,"
                        ultraSQL &= "ICMSReducOpeInterReduc2,"
                        ultraSQL &= "ICMSReducOpeInterAliq3,"
                        ultraSQL &= "ICMSReducOpeInterReduc3,"
                        ultraSQL &= "ICMSReducOpeInterAliq4,"
                        ultraSQL &= "ICMSReducOpeInterReduc4,"
                        ultraSQL &= "ICMSReducOpeInterAliq5,"
                        ultraSQL &= "ICMSReducOpeInterReduc5,"
                        ultraSQL &= "ICMSReducOpeInterAliq6,"
                        ultraSQL &= "ICMSReducOpeInterReduc6,"
                        ultraSQL &= "flagFEEF,"
                        ultraSQL &= "ICMSAliqEfetiva,"
                        ultraSQL &= "SaidaICMSAliqConsFinalReducao,"
                        ultraSQL &= "ICMSValorPautaOpeIntInterEst,"
                        ultraSQL &= "ArtigoCreditoOutorgado"


                        ultraSQL &= " FROM #EFDMatrizProdutosSefaz s (NOLOCK),"
                        ultraSQL &= " Produtos p (NOLOCK)"
                        ' This join fans out per local product and per snapshot UF. One reference
                        ' code with two UFs used by two products yields four rows.
                        ultraSQL &= " WHERE p.ProdutoReferencialSPED = s.Produto"
                        If FlagUpdateProdutos Then
                            ultraSQL &= " and exists (select 1 from #up (NOLOCK) where #up.Produto = p.Produto)"
                        End If

                        cmd.CommandText = ultraSQL
                        cmd.ExecuteNonQuery()

                        ' Makes the Sefaz delete and insert visible together.
                        objTran.Commit()
                    End If


                    ' Skipped for the IncluirProduto and SpedSinc users and runs for any other
                    ' user. It runs even when both chk flags are False, and it is not narrowed by
                    ' #up.
                    If Not UsuarioAlteracao.ToUpper = "TORROREXProdutoWS.IncluirProduto".ToUpper And Not UsuarioAlteracao.ToUpper = "TORROREXSpedSinc".ToUpper Then

                        'O Produto expirou da atividade e esta no catalogo da caixa, dever ser excluido
                        ultraSQL = "DELETE ProdutosFederal "
                        ultraSQL += " WHERE ProdutosFederal.IndAtivProd = " & Funcoes.aspas(IndAtiv)
                        ultraSQL &= " AND EXISTS (SELECT 1 FROM Produtos p WITH (NOLOCK)"
                        ultraSQL &= "                WHERE ProdutosFederal.cnpjcpfMandatorio = p.cnpjcpfMandatorio"
                        ultraSQL &= "                AND ProdutosFederal.Produto = p.Produto"
                        ' Removes rows tagged with this activity for products whose reference code
                        ' is the empty string. A NULL ProdutoReferencialSPED does not equal '' and
                        ' so is not matched.
                        ultraSQL &= "                AND p.ProdutoReferencialSPED = '')"

                        cmd.CommandText = ultraSQL
                        cmd.ExecuteNonQuery()

                        'O Produto expirou da atividade e esta no catalogo da caixa, dever ser excluido
                        ultraSQL = "DELETE ProdutosSefaz "
                        ultraSQL += " WHERE ProdutosSefaz.IndAtivProd = " & Funcoes.aspas(IndAtiv)
                        ultraSQL &= " AND EXISTS (SELECT 1 FROM Produtos p WITH (NOLOCK)"
                        ultraSQL &= "                WHERE ProdutosSefaz.cnpjcpfMandatorio = p.cnpjcpfMandatorio"
                        ultraSQL &= "                AND ProdutosSefaz.Produto = p.Produto"
                        ultraSQL &= "                AND p.ProdutoReferencialSPED = '')"

                        cmd.CommandText = ultraSQL
                        cmd.ExecuteNonQuery()

                    End If

                    ' The SpedSinc user never stamps Produtos. Because of that, the inner robot
                    ' check below can only be true for the App.SincronizaImpostos user, which is
                    ' the only user that also gets DataAlteracaoRoboImpostos.
                    If Not UsuarioAlteracao.ToUpper = "TORROREXSpedSinc".ToUpper Then
                        If chkFederal Then
                            ultraSQL = "UPDATE Produtos SET"
                            ultraSQL &= " DataCadastramento = GETDATE(), "
                            ultraSQL &= " UsuarioAlteracao = " & Funcoes.aspas(UsuarioAlteracao)
                            If UsuarioAlteracao.ToUpper = "TORROREXSpedSinc".ToUpper Or UsuarioAlteracao.ToUpper = "TORROREXApp.SincronizaImpostos".ToUpper Then
                                ultraSQL &= ", DataAlteracaoRoboImpostos = GETDATE()"
                            End If
                            ' Reads #EFDMatrizProdutosFederal, which exists in this session only
                            ' because the same chkFederal flag created it earlier in this pass.
                            ' The Sefaz stamp relies on chkSefaz in the same way.
                            ultraSQL &= " WHERE exists (select 1 from #EFDMatrizProdutosFederal f where f.Produto = Produtos.ProdutoReferencialSPED)"
                            If FlagUpdateProdutos Then
                                ultraSQL &= " and exists (select 1 from #up (NOLOCK) where #up.Produto = Produtos.Produto)"
                            End If
                            cmd.CommandText = ultraSQL
                            cmd.ExecuteNonQuery()
                        End If

                        If chkSefaz Then
                            ultraSQL = "UPDATE Produtos SET"
                            ultraSQL &= " DataCadastramento = GETDATE(), "
                            ultraSQL &= " UsuarioAlteracao = " & Funcoes.aspas(UsuarioAlteracao)
                            If UsuarioAlteracao.ToUpper = "TORROREXSpedSinc".ToUpper Or UsuarioAlteracao.ToUpper = "TORROREXApp.SincronizaImpostos".ToUpper Then
                                ultraSQL &= ", DataAlteracaoRoboImpostos = GETDATE()"
                            End If

                            ultraSQL &= " WHERE exists (select 1 from #EFDMatrizProdutosSefaz s where s.Produto = Produtos.ProdutoReferencialSPED)"
                            If FlagUpdateProdutos Then
                                ultraSQL &= " and exists (select 1 from #up (NOLOCK) where #up.Produto = Produtos.Produto)"
                            End If
                            cmd.CommandText = ultraSQL
                            cmd.ExecuteNonQuery()
                        End If
                    End If

                    ' Closing at the end of each pass ends the session and its temp tables, and
                    ' the next pass reopens the connection at its top.
                    If cn_spedComprasEstoque.State = ConnectionState.Open Then cn_spedComprasEstoque.Close()
                Next

            End If '// Fim do Else PRD
            ' Reached both after all combinations are processed and after a PRD refusal.
            vRetorno = True


        Catch ex As Exception

            ' The message carries the step text and the last SQL built, which is the statement
            ' that failed or was being prepared.
            Dim msg As String = "No Passo: " & etapa & " - " & ex.Message & " - SQL: " & ultraSQL
            If cn_spedComprasEstoque.State = ConnectionState.Open Then cn_spedComprasEstoque.Close()
            If UsuarioAlteracao.ToUpper = "TORROREXSpedSinc".ToUpper Or UsuarioAlteracao.ToUpper = "TORROREXApp.SincronizaImpostos".ToUpper Then
                Funcoes.GravaLogOperacao("", CaixaEntrada, "Erro: " & msg, nomeArquivoLogSinc)
            End If
            ' In silent mode the error is rethrown for the caller. The connection string is added
            ' only when a date limit was given.
            If modoSilecioso Then
                If Not UltimaDataHoraAlteracaoProcessada.Trim.Length = 0 Then
                    msg &= " - Conexao: " & cmd.Connection.ConnectionString
                End If
                Throw New System.Exception("Erro: " & msg)
            Else
                ' In interactive mode the error is shown, and the method returns False.
                MsgBox("Mensagem do Banco de Dados: " & msg, MsgBoxStyle.Critical, "MENSAGEM")
            End If
        Finally
            ' Runs after success, after the message box and before a rethrow, so the connection is
            ' closed on every exit path.
            If cn_spedComprasEstoque.State = ConnectionState.Open Then cn_spedComprasEstoque.Close()
        End Try

        Return vRetorno
    End Function


End Class

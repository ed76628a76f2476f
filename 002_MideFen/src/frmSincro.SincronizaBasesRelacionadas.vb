Imports System.Data.OleDb

Partial Public Class frmSincro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies one kind of master data, chosen by the name of the checked radio button, from the
    ''' lead database BaseSPEDComandando to every database listed in TabelaBasesSPED. Each If
    ''' block tests a different button name, so one call runs one block. Every cross-database
    ''' statement goes through the single connection cn, using names of the form
    ''' [database].dbo.Table. So every listed database must be reachable from the server behind
    ''' MySettingsConnectionStringSPED. Temporary tables created early in a block are read by
    ''' later steps of the same block. That only works because cn stays open on one session for
    ''' the whole block. The result stays False until the last line, and an exception from any
    ''' command leaves the function before that line.
    ''' </summary>
    Private Function SincronizaBasesRelacionadas(ByRef btnBotao As RadioButton, BaseSPEDComandando As String) As Boolean
        ' cm is the only command object in the function. Every statement of every block runs
        ' through it, the closing parameterized update included, so its CommandText, Parameters
        ' and Transaction are overwritten in place from one step to the next. A step that sets one
        ' of them leaves it set for the steps that follow.
        Dim cm As OleDbCommand
        ' dt receives its single table, TabelaBasesSPED, from PopulaTabelaBasesSPEDFilhas and is
        ' only read afterwards. Its row count sets the maximum of every progress bar. Its row
        ' order is the order in which bases are visited in each loop.
        Dim dt As DataSet
        Dim cn As OleDbConnection
        Dim ds As OleDbDataAdapter
        ' dr is used once, in the Produto block, to read the single row returned by the count of
        ' distinct products in the snapshot.
        Dim dr As OleDbDataReader
        ' dtaIni is only handed to PopulaTabelaBasesSPEDFilhas and later formatted for
        ' UltimaSincProdutos. No line of this function assigns it directly, so the recorded sync
        ' time is whatever that call leaves in it.
        Dim dtaIni As Date

        ' The function name holds False until the closing Return True. When a statement throws,
        ' the exception travels to the caller after the Finally has run, and no value is returned
        ' at all.
        SincronizaBasesRelacionadas = False
        dt = New DataSet
        ds = New OleDbDataAdapter
        ' cn starts closed and without a connection string. It only gets the SPED connection
        ' string after the list of bases has been loaded through the separate MYGASGER connection
        ' string passed to PopulaTabelaBasesSPEDFilhas.
        cn = New OleDbConnection

        cm = New OleDbCommand
        ' Binding cm to the connection object, not to a string, lets the command follow cn when
        ' the Produto block closes it and reopens it on MYGASGER for the final timestamp update.
        cm.Connection = cn
        ' A CommandTimeout of 0 places no time limit on a statement, so long copies between
        ' databases are not cut off.
        cm.CommandTimeout = 0

        ' Until a block sets up its progress bar, this label is the only feedback while the
        ' related inboxes are looked up on the UI thread.
        lblStatus.Text = "Status: Identificando Caixas de Entradas Relacionadas"
        ' DoEvents lets the form repaint the status label and progress bar while the work runs
        ' on the UI thread. It also lets other pending UI events run in the middle of a sync.
        Application.DoEvents()

        ' These names hold bracketed three-part table names. They are reset when the Try starts,
        ' and each block assigns them inside its loops before they are used in SQL.
        Dim Tabela, TabelaImposto, TabelaImpostoSefaz As String
        Dim SQL, CaixaEntradaReg, TabelaMarc, TabelaNCMItem, TabelaAuxiliar As String
        Dim i, Qtde, QtdeMarc, x, y, Achei, QtdeFeriado, z, AchouRegBaseSPED As Integer
        Dim QtdeMinuto As Double
        Dim DataIni As Date
        Dim Old_UtilizaTSPEDBaseSPED As Boolean
        Dim DataUltimaSincronizacao As Date

        ' Starting value handed to PopulaTabelaBasesSPEDFilhas together with dtaIni. The
        ' Produto block uses whatever value DataUltimaSincronizacao holds after that call as
        ' its incremental cutoff and shows it in the question to the user.
        DataUltimaSincronizacao = CDate("2010-12-31")
        ' Fills dt with the table TabelaBasesSPED. Every block below walks its rows and
        ' splices each trimmed NomeDatabaseSPED into the SQL as a bracketed database name.
        ' Comparing it with BaseSPEDComandando tells the lead apart from the targets.
        Funcoes.PopulaTabelaBasesSPEDFilhas(MySettingsConnectionStringMYGASGER, CaixaEntrada, CaixaEntradaBaseRelacionaProduto, dt, DataUltimaSincronizacao, dtaIni)

        ' From here on cn points at the SPED server; the Produto block later closes it and
        ' reuses the same object for MYGASGER.
        cn.ConnectionString = MySettingsConnectionStringSPED

        ' cn was created a few lines above, so this check always finds it closed and opens it.
        ' That one session must stay open until the end, because every # temporary table built
        ' below belongs to it and disappears as soon as the connection closes.
        If cn.State = ConnectionState.Closed Then
            cn.Open()
        End If

        ' The Try has no Catch. If any statement fails, the Finally rolls back a pending
        ' transaction and closes cn, and then the exception reaches the caller. The bases handled
        ' before the failure keep their changes, because most statements commit one by one.
        Try
        ' Each block reassigns these names for every base it visits, so blanking them here only
        ' gives them a defined starting value.
        Tabela = ""
        TabelaImposto = ""
        TabelaImpostoSefaz = ""
        TabelaMarc = ""
        CaixaEntradaReg = ""
        TabelaNCMItem = ""
        TabelaAuxiliar = ""

        ' Participants are merged in both directions. Pass one pulls into the lead every
        ' Participante whose CnpjCpf the lead lacks, reading the other bases in table order.
        ' When the same new CnpjCpf exists in two bases, the first base processed supplies the
        ' row. Pass two then pushes the lead's full set out to each other base. Afterwards
        ' every base holds the union of CnpjCpf values, and for keys already in the lead the
        ' lead's values win.
        If btnBotao.Name = "optParticipantes" Then

            ' None of the SQL depends on the status and progress updates in this block. They run
            ' on the UI thread purely to show which base is being read or written.
            lblStatus.Text = "Status: (Passo 1/3) Efetuando a Leitura do Cadastro de Participantes"
            Application.DoEvents()
            ' Value and Minimum are zeroed before Maximum is set, so each pass counts from zero.
            ' With an empty base list Maximum becomes 0 and both loops below run zero times.
            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0
            ' Maximum is the number of databases, and both passes below add exactly one per
            ' row, so the counter ends at n/n.
            ProgressBar.Maximum = dt.Tables("TabelaBasesSPED").Rows.Count
            ProgressBar.Visible = True : lblProgressBar.Visible = True

            lblStatus.Text = " Status: (Passo 2/3) Inventariar Cadastro de Participantes"
            Application.DoEvents()

            ' Pass one reads from every base except the lead and writes only into the lead. When
            ' it finishes, the lead is the only base certain to hold every CnpjCpf found anywhere
            ' in the list.
            For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                ' The trimmed database name goes inside brackets. That way a name made only of
                ' digits, or one holding characters an identifier could not hold bare, still
                ' parses as a database name in the three-part reference.
                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.Participante"

                lblStatus.Text = " Status: (Passo 1/2) Inventariar Cadastro de Participantes (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.Participante"

                ' The lead itself is not read in this pass, since its rows are the
                ' destination.
                If dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim <> BaseSPEDComandando Then

                    ' The columns of this insert are matched to the select list by position, not
                    ' by name. A column added here needs an entry at the same place in the select
                    ' list below, or values land in the wrong column or the statement fails.
                    SQL = "insert [" & BaseSPEDComandando & "].dbo.Participante ("
                    SQL += "CnpjCpf,"
                    SQL += "RazaoSocial,"
                    SQL += "Endereco,"
                    SQL += "Nro,"
                    SQL += "Complemento,"
                    SQL += "Bairro,"
                    SQL += "CodigoCidade,"
                    SQL += "Cidade,"
                    SQL += "CodigoPais,"
                    SQL += "Pais,"
                    SQL += "CEP,"
                    SQL += "UF,"
                    SQL += "Telefone,"
                    SQL += "IE,"
                    SQL += "Suframa,"
                    SQL += "DIPAM,"
                    SQL += "Ativ39ICMS,"
                    SQL += "RegimePISCOFINS,"
                    SQL += "ConsiderarDesconto,"
                    SQL += "ConsiderarFreteSegDespesas,"
                    SQL += "RegimeTributario,"
                    SQL += "DataInclusao,"
                    SQL += "ALIQ_SN,"
                    SQL += "FlagPossuiBenef,"
                    SQL += "FlagNaoPossuiReduc,"
                    SQL += "FlagCaixaEntradaNaoPossuiReduc,"
                    SQL += "FlagIgnorarConvenio34,"
                    SQL += "ContaContabil, "
                    SQL += "CodigoServico, "
                    SQL += "CPFProdutorRural, "
                    SQL += "OptanteSimplesSublimiteReceitaBruta, "
                    SQL += "TermoDeAcordo, "
                    SQL += "UltimaOrigemInformacao )"
                    ' Values are taken from the source base as they stand, DataInclusao and
                    ' UltimaOrigemInformacao included. A participant pulled into the lead
                    ' therefore keeps the dates and origin recorded in the base it came from.
                    SQL += " select o.CnpjCpf,"
                    SQL += "o.RazaoSocial,"
                    SQL += "o.Endereco,"
                    SQL += "o.Nro,"
                    SQL += "o.Complemento,"
                    SQL += "o.Bairro,"
                    SQL += "o.CodigoCidade,"
                    SQL += "o.Cidade,"
                    SQL += "o.CodigoPais,"
                    SQL += "o.Pais,"
                    SQL += "o.CEP,"
                    SQL += "o.UF,"
                    SQL += "o.Telefone,"
                    SQL += "o.IE,"
                    SQL += "o.Suframa,"
                    SQL += "o.DIPAM,"
                    SQL += "o.Ativ39ICMS,"
                    SQL += "o.RegimePISCOFINS,"
                    SQL += "o.ConsiderarDesconto,"
                    SQL += "o.ConsiderarFreteSegDespesas,"
                    SQL += "o.RegimeTributario,"
                    SQL += "o.DataInclusao,"
                    SQL += "o.ALIQ_SN,"
                    SQL += "o.FlagPossuiBenef,"
                    SQL += "o.FlagNaoPossuiReduc,"
                    SQL += "o.FlagCaixaEntradaNaoPossuiReduc,"
                    SQL += "o.FlagIgnorarConvenio34,"
                    SQL += "o.ContaContabil, "
                    SQL += "o.CodigoServico, "
                    SQL += "o.CPFProdutorRural, "
                    SQL += "o.OptanteSimplesSublimiteReceitaBruta, "
                    SQL += "o.TermoDeAcordo, "
                    SQL += "o.UltimaOrigemInformacao "
                    ' NOLOCK reads the source without shared locks, so rows not yet committed
                    ' in that base can be copied.
                    SQL += " from " & Tabela & " o (nolock)"
                    ' The match is on CnpjCpf only. A participant already in the lead stays as
                    ' it is there, even when this base holds different data for it.
                    SQL += " where not exists ( select 1 from [" & BaseSPEDComandando & "].dbo.Participante d (nolock) where d.CnpjCpf = o.CnpjCpf )"
                    ' The NOT EXISTS sees the lead as it was before this statement. Two rows of
                    ' one source base that carry the same new CnpjCpf are therefore both inserted.
                    ' Across bases the check does remove repeats, because each base runs as a
                    ' separate statement.
                    cm.CommandText = SQL
                    ' No transaction wraps this loop, so each base's insert commits on its own. If
                    ' a later base fails, the participants already pulled into the lead stay
                    ' there, and the next run skips them because the lead now holds their CnpjCpf.
                    cm.ExecuteNonQuery()

                End If

                ' The counter also advances on the lead's row, where nothing runs, so it ends
                ' equal to the number of rows in the base list.
                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()
            Next

            ' Only Value is reset here. Maximum keeps the row count set before pass one, and the
            ' second pass again adds one per row.
            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0

            lblStatus.Text = "Status: (Passo 2/2) Atualizando/Inserindo as Bases Participantes"
            ' Pass two starts only after pass one has finished for all bases. So each target
            ' receives participants gathered from every other base, not just from the bases read
            ' before it.
            For y = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.Participante"

                lblStatus.Text = " Status: (Passo 3/3) Atualizando/Inserindo as Bases Participantes (" & dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                ' Skipping the lead keeps its rows out of the update below. In this pass the lead
                ' serves only as the source.
                If dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim <> BaseSPEDComandando Then

                    ' Every column except CnpjCpf and DataInclusao is overwritten with the
                    ' lead's value, so local edits in a target base are lost for any CnpjCpf
                    ' the lead also holds. The target is not aliased, so SET and WHERE refer
                    ' to it by its full three-part name.
                    SQL = "update " & Tabela & " set "
                    SQL = SQL + Tabela + ".RazaoSocial                  = o.RazaoSocial,"
                    SQL = SQL + Tabela + ".Endereco                     = o.Endereco,"
                    SQL = SQL + Tabela + ".Nro                          = o.Nro,"
                    SQL = SQL + Tabela + ".Complemento                  = o.Complemento,"
                    SQL = SQL + Tabela + ".Bairro                       = o.Bairro,"
                    SQL = SQL + Tabela + ".CodigoCidade                 = o.CodigoCidade,"
                    SQL = SQL + Tabela + ".Cidade                       = o.Cidade,"
                    SQL = SQL + Tabela + ".CodigoPais                   = o.CodigoPais,"
                    SQL = SQL + Tabela + ".Pais                         = o.Pais,"
                    SQL = SQL + Tabela + ".CEP                          = o.CEP,"
                    SQL = SQL + Tabela + ".UF                           = o.UF,"
                    SQL = SQL + Tabela + ".Telefone                     = o.Telefone,"
                    SQL = SQL + Tabela + ".IE                           = o.IE,"
                    SQL = SQL + Tabela + ".Suframa                      = o.Suframa,"
                    SQL = SQL + Tabela + ".DIPAM                        = o.DIPAM,"
                    SQL = SQL + Tabela + ".Ativ39ICMS                   = o.Ativ39ICMS,"
                    SQL = SQL + Tabela + ".RegimePISCOFINS              = o.RegimePISCOFINS,"
                    SQL = SQL + Tabela + ".ConsiderarDesconto           = o.ConsiderarDesconto,"
                    SQL = SQL + Tabela + ".ConsiderarFreteSegDespesas   = o.ConsiderarFreteSegDespesas,"
                    SQL = SQL + Tabela + ".RegimeTributario             = o.RegimeTributario,"
                    SQL = SQL + Tabela + ".ALIQ_SN                      = o.ALIQ_SN,"
                    SQL = SQL + Tabela + ".FlagPossuiBenef              = o.FlagPossuiBenef,"
                    SQL = SQL + Tabela + ".FlagNaoPossuiReduc           = o.FlagNaoPossuiReduc,"
                    SQL = SQL + Tabela + ".FlagCaixaEntradaNaoPossuiReduc= o.FlagCaixaEntradaNaoPossuiReduc,"
                    SQL = SQL + Tabela + ".FlagIgnorarConvenio34        = o.FlagIgnorarConvenio34,"
                    SQL = SQL + Tabela + ".ContaContabil                = o.ContaContabil,"
                    SQL = SQL + Tabela + ".CodigoServico                = o.CodigoServico,"
                    SQL = SQL + Tabela + ".CPFProdutorRural             = o.CPFProdutorRural,"
                    SQL = SQL + Tabela + ".OptanteSimplesSublimiteReceitaBruta = o.OptanteSimplesSublimiteReceitaBruta,"
                    SQL = SQL + Tabela + ".TermoDeAcordo                = o.TermoDeAcordo,"
                    SQL = SQL + Tabela + ".UltimaOrigemInformacao       = o.UltimaOrigemInformacao"
                    ' Under UPDATE ... FROM, SQL Server defines no choice when several lead rows
                    ' share a CnpjCpf. One of them supplies the values, with no ordering
                    ' guaranteed.
                    SQL = SQL + " from [" & BaseSPEDComandando & "].dbo.Participante o"
                    ' Target rows whose CnpjCpf is absent from the lead are left untouched.
                    ' Pass one already copied them into the lead, so nothing is removed from
                    ' any base.
                    SQL = SQL + " where " & Tabela & ".CnpjCpf          = o.CnpjCpf"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                    ' Adds to this base the lead's participants it lacks, including those pass
                    ' one gathered from the other bases. Unlike the update, this carries the
                    ' lead's DataInclusao.
                    SQL = "insert " & Tabela & "("
                    ' This column list puts UltimaOrigemInformacao before the account and service
                    ' fields and DataInclusao last, unlike pass one. The select list below follows
                    ' the same order, and the positions of the two lists are what must agree.
                    SQL += "CnpjCpf,"
                    SQL += "RazaoSocial,"
                    SQL += "Endereco,"
                    SQL += "Nro,"
                    SQL += "Complemento,"
                    SQL += "Bairro,"
                    SQL += "CodigoCidade,"
                    SQL += "Cidade,"
                    SQL += "CodigoPais,"
                    SQL += "Pais,"
                    SQL += "CEP,"
                    SQL += "UF,"
                    SQL += "Telefone,"
                    SQL += "IE,"
                    SQL += "Suframa,"
                    SQL += "DIPAM,"
                    SQL += "Ativ39ICMS,"
                    SQL += "RegimePISCOFINS,"
                    SQL += "ConsiderarDesconto,"
                    SQL += "ConsiderarFreteSegDespesas,"
                    SQL += "RegimeTributario,"
                    SQL += "ALIQ_SN,"
                    SQL += "FlagPossuiBenef,"
                    SQL += "FlagNaoPossuiReduc,"
                    SQL += "FlagCaixaEntradaNaoPossuiReduc,"
                    SQL += "FlagIgnorarConvenio34,"
                    SQL += "UltimaOrigemInformacao,"
                    SQL += "ContaContabil, "
                    SQL += "CodigoServico, "
                    SQL += "CPFProdutorRural, "
                    SQL += "OptanteSimplesSublimiteReceitaBruta, "
                    SQL += "TermoDeAcordo, "
                    SQL += "DataInclusao) "
                    SQL = SQL + " select o.CnpjCpf,"
                    SQL = SQL + "o.RazaoSocial,"
                    SQL = SQL + "o.Endereco,"
                    SQL = SQL + "o.Nro,"
                    SQL = SQL + "o.Complemento,"
                    SQL = SQL + "o.Bairro,"
                    SQL = SQL + "o.CodigoCidade,"
                    SQL = SQL + "o.Cidade,"
                    SQL = SQL + "o.CodigoPais,"
                    SQL = SQL + "o.Pais,"
                    SQL = SQL + "o.CEP,"
                    SQL = SQL + "o.UF,"
                    SQL = SQL + "o.Telefone,"
                    SQL = SQL + "o.IE,"
                    SQL = SQL + "o.Suframa,"
                    SQL = SQL + "o.DIPAM,"
                    SQL = SQL + "o.Ativ39ICMS,"
                    SQL = SQL + "o.RegimePISCOFINS,"
                    SQL = SQL + "o.ConsiderarDesconto,"
                    SQL = SQL + "o.ConsiderarFreteSegDespesas,"
                    SQL = SQL + "o.RegimeTributario,"
                    SQL = SQL + "o.ALIQ_SN,"
                    SQL = SQL + "o.FlagPossuiBenef,"
                    SQL = SQL + "o.FlagNaoPossuiReduc,"
                    SQL = SQL + "o.FlagCaixaEntradaNaoPossuiReduc,"
                    SQL = SQL + "o.FlagIgnorarConvenio34,"
                    SQL = SQL + "o.UltimaOrigemInformacao,"
                    SQL = SQL + "o.ContaContabil,"
                    SQL = SQL + "o.CodigoServico,"
                    SQL = SQL + "o.CPFProdutorRural,"
                    SQL = SQL + "o.OptanteSimplesSublimiteReceitaBruta,"
                    SQL = SQL + "o.TermoDeAcordo,"
                    SQL = SQL + "o.DataInclusao"
                    SQL = SQL + " from [" & BaseSPEDComandando & "].dbo.Participante o"
                    ' The check on CnpjCpf leaves participants already in this base to the update
                    ' above. The insert adds only those the base lacks, so a participant matched
                    ' by the update gets no second row.
                    SQL = SQL + " where not exists ( select 1 from " & Tabela & " d (nolock) where d.CnpjCpf = o.CnpjCpf )"
                    ' The update and the insert for one base are separate statements with no
                    ' transaction. If the insert fails, the base has been updated but not yet
                    ' completed, and the exception stops the remaining bases.
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                End If

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()
            Next

        End If

        ' The reference chart of accounts is a one-way copy. Only the lead's rows are
        ' gathered, and each other base's table is emptied and refilled with them.
        If btnBotao.Name = "optPlanoContasReferencial" Then

            ' As in the other blocks, the progress bar counts rows of the base list. In the first
            ' loop here, only the lead's row does real work.
            lblStatus.Text = "Status: (Passo 1/3) Efetuando a Leitura do Cadastro de Plano de Contas Referencial"
            Application.DoEvents()
            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0
            ProgressBar.Maximum = dt.Tables("TabelaBasesSPED").Rows.Count
            ProgressBar.Visible = True : lblProgressBar.Visible = True

            lblStatus.Text = " Status: (Passo 2/3) Inventariar Cadastro de Plano de Contas Referencial"
            Application.DoEvents()

            ' cria tabela temporaria para o PlanoContasReferencial
            SQL = "create table #tPlano ("
            ' The # prefix makes this a temporary table of cn's session. It is created once per
            ' call and before the loop, so the lead's rows can land in it whatever position the
            ' lead's row has in the list.
            SQL = SQL + "DataInclusaoAlteracao	smalldatetime NOT NULL,"
            SQL = SQL + "CodigoNaturezaGrupo	char (2) NOT NULL,"
            SQL = SQL + "IndicadorTipoConta	char (1) NOT NULL,"
            SQL = SQL + "NivelConta	char (5) NOT NULL,"
            SQL = SQL + "CodigoConta	varchar	(255) NOT NULL,"
            SQL = SQL + "NomeConta	varchar	(60) NOT NULL,"
            SQL = SQL + "CaixaEntrada	char	(14) NULL,"
            SQL = SQL + "COD_CTA_REF	varchar	(60) NULL,"
            SQL = SQL + "CNPJ_EST	char	(14) NULL,"
            SQL = SQL + "DataInicioVigencia	smalldatetime NOT NULL,"
            SQL = SQL + "DataFimVigencia	smalldatetime NULL)"
            cm.CommandText = SQL
            ' Creating the table can only succeed once per session, so this block depends on cn
            ' being a fresh connection for each call of the function.
            cm.ExecuteNonQuery()

            ' Only the lead's row of the list is read into #tPlano; the other iterations just
            ' advance the progress bar.
            For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.PlanoContasReferencial"

                lblStatus.Text = " Status: (Passo 2/3) Inventariar Cadastro de Plano de Contas Referencial (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                ' insere dados caixa entrada padrao do TORROREX
                If dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim = BaseSPEDComandando Then

                    ' The lead's rows are copied with no key check. #tPlano therefore mirrors the
                    ' lead table row for row, any repeated rows included.
                    SQL = "insert #tPlano ("
                    SQL = SQL + "DataInclusaoAlteracao,"
                    SQL = SQL + "CodigoNaturezaGrupo,"
                    SQL = SQL + "IndicadorTipoConta,"
                    SQL = SQL + "NivelConta,"
                    SQL = SQL + "CodigoConta,"
                    SQL = SQL + "NomeConta,"
                    SQL = SQL + "CaixaEntrada,"
                    SQL = SQL + "COD_CTA_REF,"
                    SQL = SQL + "CNPJ_EST,"
                    SQL = SQL + "DataInicioVigencia,"
                    SQL = SQL + "DataFimVigencia)"
                    SQL = SQL + " select "
                    SQL = SQL + " o.DataInclusaoAlteracao,"
                    SQL = SQL + " o.CodigoNaturezaGrupo,"
                    SQL = SQL + " o.IndicadorTipoConta,"
                    SQL = SQL + " o.NivelConta,"
                    SQL = SQL + " o.CodigoConta,"
                    SQL = SQL + " o.NomeConta,"
                    SQL = SQL + " o.CaixaEntrada,"
                    SQL = SQL + " o.COD_CTA_REF,"
                    SQL = SQL + " o.CNPJ_EST,"
                    ' DataInicioVigencia is NOT NULL in #tPlano, so a missing start of
                    ' validity falls back to DataInclusaoAlteracao.
                    SQL = SQL + " isnull(o.DataInicioVigencia, o.DataInclusaoAlteracao) ,"
                    SQL = SQL + " o.DataFimVigencia "
                    ' Tabela names the lead's own PlanoContasReferencial here, because this branch
                    ' runs only on the lead's row.
                    SQL = SQL + " from " & Tabela & " o (nolock)"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()
                End If

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()
            Next

            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0

            lblStatus.Text = "Status: (Passo 3/3) Atualizando/Inserindo as Bases Plano de Contas Referencial"
            ' Pass two starts after #tPlano is complete. Every target therefore receives the full
            ' set, whatever its position relative to the lead in the list.
            For y = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                ' The three databases named here are left out of this pass entirely: their
                ' table is neither emptied nor refilled. The progress bar is not advanced for
                ' them, so it can finish below its maximum.
                If dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim = "13941798000118" Or
                   dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim = "97538516000126" Or
                   dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim = "03376054000144" Then

                Else

                    Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.PlanoContasReferencial"

                    lblStatus.Text = " Status: (Passo 3/3) Atualizando/Inserindo as Bases Plano de Contas Referencial (" & dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim & ")"
                    Application.DoEvents()

                    ' The lead is neither emptied nor refilled, since #tPlano was read from it.
                    If dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim = BaseSPEDComandando Then
                        'do nada
                    Else

                        ' Emptying first makes the target an exact copy of the lead, dropping
                        ' accounts that exist only in this base. The delete and the insert are
                        ' separate statements with no transaction around them.
                        SQL = "DELETE FROM " & Tabela
                        ' The delete commits on its own. If the insert that follows fails, this
                        ' base is left without a reference chart until a later run succeeds, and
                        ' the exception stops the bases still to come.
                        cm.CommandText = SQL
                        cm.ExecuteNonQuery()

                        ' The target's columns are filled by position in the same order as
                        ' #tPlano's definition and the read above. The three lists change together
                        ' when a column is added.
                        SQL = "insert " & Tabela & "("
                        SQL = SQL + "DataInclusaoAlteracao,"
                        SQL = SQL + "CodigoNaturezaGrupo,"
                        SQL = SQL + "IndicadorTipoConta,"
                        SQL = SQL + "NivelConta,"
                        SQL = SQL + "CodigoConta,"
                        SQL = SQL + "NomeConta,"
                        SQL = SQL + "CaixaEntrada,"
                        SQL = SQL + "COD_CTA_REF,"
                        SQL = SQL + "CNPJ_EST,"
                        SQL = SQL + "DataInicioVigencia,"
                        SQL = SQL + "DataFimVigencia)"
                        SQL = SQL + " select "
                        SQL = SQL + " o.DataInclusaoAlteracao,"
                        SQL = SQL + " o.CodigoNaturezaGrupo,"
                        SQL = SQL + " o.IndicadorTipoConta,"
                        SQL = SQL + " o.NivelConta,"
                        SQL = SQL + " o.CodigoConta,"
                        SQL = SQL + " o.NomeConta,"
                        SQL = SQL + " o.CaixaEntrada,"
                        SQL = SQL + " o.COD_CTA_REF,"
                        SQL = SQL + " o.CNPJ_EST,"
                        SQL = SQL + " isnull(o.DataInicioVigencia, o.DataInclusaoAlteracao),"
                        SQL = SQL + " o.DataFimVigencia "
                        SQL = SQL + " from #tPlano o"
                        SQL = SQL + " where not exists ( select 1 from " & Tabela & " d (nolock)"
                        SQL = SQL + " where d.DataInclusaoAlteracao = o.DataInclusaoAlteracao"
                        SQL = SQL + " and d.CodigoConta = o.CodigoConta)"
                        cm.CommandText = SQL
                        cm.ExecuteNonQuery()

                    End If

                    ProgressBar.Value += 1
                    lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                    Application.DoEvents()
                End If
            Next

        End If

        ' Tax conversion rules by CFOP and CST. Only the rules the lead applies to itself are
        ' gathered. Then each other base's rule table is replaced with them, renamed to the
        ' rule names that base uses.
        If btnBotao.Name = "optRegrasDePara" Then

            ' Both status texts in this block are bare labels. The progress bar is prepared
            ' whether or not the TSPED test below lets the copy run.
            lblStatus.Text = "Status: "
            Application.DoEvents()

            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0
            ProgressBar.Maximum = dt.Tables("TabelaBasesSPED").Rows.Count
            ProgressBar.Visible = True : lblProgressBar.Visible = True

            lblStatus.Text = "Status: "
            Application.DoEvents()

            ' With TSPED other than "S", this block only shows the progress bar and changes
            ' nothing.
            If TSPED = "S" Then

                ' sCaixaEntradaSPED_SomenteRegime holds the three-part name of each target's
                ' TORROREXCaixaEntrada during pass two, where the rule names are read from it.
                Dim sCaixaEntradaSPED_SomenteRegime, sBaseSPED As String
                sCaixaEntradaSPED_SomenteRegime = ""

                ' cria tabela temporaria para o RegrasConvCFOP
                SQL = " create table #tRegrasConvCFOP ("
                ' The structure follows the columns copied from TORROREXRegrasConvCFOP. NomeRegra
                ' is NOT NULL, which is why pass one writes an empty string into it rather than
                ' leaving it out.
                SQL = SQL + " TipoImposto	char (10) NOT NULL,"
                SQL = SQL + " NomeRegra	char (30) NOT NULL,"
                SQL = SQL + " CFOP		char (4) NOT NULL,"
                SQL = SQL + " CST	varchar	(3) NOT NULL,"
                SQL = SQL + " Aplicacao	smallint NOT NULL,"
                SQL = SQL + " CFOPPara	char (4) NOT NULL,"
                SQL = SQL + " CSTPara	varchar	(3) NOT NULL,"
                SQL = SQL + " CodContIntegracao	varchar	(10) NULL,"
                SQL = SQL + " CodContAux1	varchar	(10) NULL,"
                SQL = SQL + " UsuarioManutencao char (30) NULL,"
                SQL = SQL + " DataHoraManutencao smalldatetime NULL,"
                SQL = SQL + " AplicacaoComportamento char (1) NULL,"
                SQL = SQL + " RF_TomarCreditoIPI char (1) NULL,"
                SQL = SQL + " RF_TomarCreditoPIS char (1) NULL,"
                SQL = SQL + " RF_TomarCreditoCOFINS char (1) NULL,"
                SQL = SQL + " RF_TomarCreditoICMS	char (1) NULL,"
                SQL = SQL + " RF_TomarCreditoICMSST char (1) NULL)"
                cm.CommandText = SQL
                cm.ExecuteNonQuery()

                ' Only the lead's iteration reads data; the others just advance the progress
                ' bar.
                For i = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                    ' Only the lead's rules are read. The loop still walks the whole list, so the
                    ' lead's position in dt does not change which rules are gathered.
                    If dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim = BaseSPEDComandando _
                        Then

                        Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.TORROREXRegrasConvCFOP"

                        lblStatus.Text = "Sincronizando Regras Fiscais Classificação Federal"
                        Application.DoEvents()

                        SQL = "INSERT #tRegrasConvCFOP ("
                        SQL = SQL + " TipoImposto,"
                        SQL = SQL + " NomeRegra,"
                        SQL = SQL + " CFOP,"
                        SQL = SQL + " CST,"
                        SQL = SQL + " Aplicacao,"
                        SQL = SQL + " CFOPPara,"
                        SQL = SQL + " CSTPara,"
                        SQL = SQL + " CodContIntegracao,"
                        SQL = SQL + " CodContAux1,"
                        SQL = SQL + " UsuarioManutencao,"
                        SQL = SQL + " DataHoraManutencao,"
                        SQL = SQL + " AplicacaoComportamento,"
                        SQL = SQL + " RF_TomarCreditoIPI,"
                        SQL = SQL + " RF_TomarCreditoPIS,"
                        SQL = SQL + " RF_TomarCreditoCOFINS,"
                        SQL = SQL + " RF_TomarCreditoICMS,"
                        SQL = SQL + " RF_TomarCreditoICMSST)"
                        SQL = SQL + " SELECT"
                        SQL = SQL + " o.TipoImposto,"
                        ' NomeRegra is stored blank because each target gets its own rule name
                        ' in pass two. UsuarioManutencao is blanked and DataHoraManutencao set
                        ' to the time of this run, and both are copied as they stand to every
                        ' target.
                        SQL = SQL + " NomeRegra = '',"
                        SQL = SQL + " o.CFOP,"
                        SQL = SQL + " o.CST,"
                        SQL = SQL + " o.Aplicacao,"
                        SQL = SQL + " o.CFOPPara,"
                        SQL = SQL + " o.CSTPara,"
                        SQL = SQL + " o.CodContIntegracao,"
                        SQL = SQL + " o.CodContAux1,"
                        SQL = SQL + " UsuarioManutencao = '',"
                        SQL = SQL + " DataHoraManutencao = getdate(),"
                        SQL = SQL + " o.AplicacaoComportamento,"
                        SQL = SQL + " o.RF_TomarCreditoIPI,"
                        SQL = SQL + " o.RF_TomarCreditoPIS,"
                        SQL = SQL + " o.RF_TomarCreditoCOFINS,"
                        SQL = SQL + " o.RF_TomarCreditoICMS,"
                        SQL = SQL + " o.RF_TomarCreditoICMSST"
                        SQL = SQL + " FROM " & Tabela & " o (NOLOCK)"
                        ' The lead's own TorrorexCaixaEntrada row is the one whose
                        ' Identificacao equals the database name. Its three NomeRegraConversao
                        ' columns decide which rules are copied. PIS/COFINS rows go through
                        ' NomeRegraConversaoPISCOFINS, IPI rows through NomeRegraConversaoIPI,
                        ' and any TipoImposto starting with ICMS through
                        ' NomeRegraConversaoICMS. Rules under other names, and rows of any
                        ' other TipoImposto, are not copied.
                        SQL = SQL + " JOIN " & "[" & dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim & "]" & ".dbo.TorrorexCaixaEntrada e "
                        ' The join picks the lead's own caixa row by its database name. If the
                        ' lead has no row whose Identificacao equals that name, no rule is
                        ' gathered, and pass two then empties every target's rule table and puts
                        ' nothing back.
                        SQL = SQL + "On Identificacao = " & aspas(dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim)
                        ' Example: with NomeRegraConversaoIPI set to RIPI, an IPI rule filed under
                        ' RIPI is copied and an IPI rule filed under any other name is not. A rule
                        ' whose TipoImposto is ICMSST, filed under the ICMS name, passes through
                        ' the LIKE test.
                        SQL = SQL + " and ((e.NomeRegraConversaoPISCOFINS = o.NomeRegra and TipoImposto ='PIS/COFINS' ) or (e.NomeRegraConversaoIPI = o.NomeRegra and TipoImposto ='IPI' ) or (e.NomeRegraConversaoICMS = o.NomeRegra and TipoImposto like 'ICMS%' ))"
                        cm.CommandText = SQL
                        ' If several caixa rows of the lead carry the same Identificacao, each one
                        ' matches, and the same rule is inserted once per matching row. The
                        ' DISTINCT in pass two folds those copies back into one.
                        cm.ExecuteNonQuery()
                    End If

                    ProgressBar.Value += 1
                    lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                    Application.DoEvents()
                Next

                ' The progress bar stays at zero for pass two, so while the targets are rewritten
                ' the user sees only the status text.
                lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0
                lblStatus.Text = ""

                ' Pass two starts only after #tRegrasConvCFOP holds all of the lead's rules. Each
                ' target therefore gets the same rule set, whatever its position in the list.
                For y = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                    ' This pass does not advance the progress bar.
                    If dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim <> BaseSPEDComandando Then

                        ' Both names point into the target base. The rules are written to that
                        ' base's table, and the rule names they receive are read from that base's
                        ' own caixa row.
                        Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.TORROREXRegrasConvCFOP"
                        sCaixaEntradaSPED_SomenteRegime = "[" & dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.TORROREXCaixaEntrada"

                        lblStatus.Text = "Sincronizando Regras Fiscais Classificação Federal"
                        Application.DoEvents()

                        ' The target's whole rule table is replaced, including rules under
                        ' names the lead never uses.
                        SQL = "DELETE FROM " & Tabela
                        ' The delete commits on its own. If the insert below fails, this base is
                        ' left with no rules, and the exception stops the remaining bases.
                        cm.CommandText = SQL
                        cm.ExecuteNonQuery()

                        SQL = "INSERT " & Tabela & "("
                        SQL = SQL + " TipoImposto,"
                        SQL = SQL + " NomeRegra,"
                        SQL = SQL + " CFOP,"
                        SQL = SQL + " CST,"
                        SQL = SQL + " Aplicacao,"
                        SQL = SQL + " CFOPPara,"
                        SQL = SQL + " CSTPara,"
                        SQL = SQL + " CodContIntegracao,"
                        SQL = SQL + " CodContAux1,"
                        SQL = SQL + " UsuarioManutencao,"
                        SQL = SQL + " DataHoraManutencao,"
                        SQL = SQL + " AplicacaoComportamento,"
                        SQL = SQL + " RF_TomarCreditoIPI,"
                        SQL = SQL + " RF_TomarCreditoPIS,"
                        SQL = SQL + " RF_TomarCreditoCOFINS,"
                        SQL = SQL + " RF_TomarCreditoICMS,"
                        SQL = SQL + " RF_TomarCreditoICMSST)"
                        ' DISTINCT compares every selected column. Copies of one rule produced by
                        ' several matching caixa rows, whether here or in pass one, are written
                        ' only once.
                        SQL = SQL + " SELECT distinct"
                        SQL = SQL + " o.TipoImposto,"

                        ' Each rule takes the name that the target base assigns to its tax
                        ' type. Example: an IPI rule the lead files under its own IPI rule
                        ' name lands in a base whose NomeRegraConversaoIPI holds another name,
                        ' under that other name. So one rule set serves bases whose rules are
                        ' named differently.
                        SQL = SQL + " NomeRegra = CASE WHEN o.TipoImposto = 'IPI' THEN e.NomeRegraConversaoIPI WHEN o.TipoImposto = 'PIS/COFINS' THEN e.NomeRegraConversaoPISCOFINS  ELSE e.NomeRegraConversaoICMS END,"

                        ' The ELSE arm of the CASE only ever receives ICMS types, because pass one
                        ' copied nothing but PIS/COFINS, IPI and ICMS rows. For example, a
                        ' TipoImposto of ICMSST takes the target's NomeRegraConversaoICMS.
                        SQL = SQL + " o.CFOP,"
                        SQL = SQL + " o.CST,"
                        SQL = SQL + " o.Aplicacao,"
                        SQL = SQL + " o.CFOPPara,"
                        SQL = SQL + " o.CSTPara,"
                        SQL = SQL + " o.CodContIntegracao,"
                        SQL = SQL + " o.CodContAux1,"
                        SQL = SQL + " o.UsuarioManutencao,"
                        SQL = SQL + " o.DataHoraManutencao,"
                        SQL = SQL + " o.AplicacaoComportamento,"
                        SQL = SQL + " o.RF_TomarCreditoIPI,"
                        SQL = SQL + " o.RF_TomarCreditoPIS,"
                        SQL = SQL + " o.RF_TomarCreditoCOFINS,"
                        SQL = SQL + " o.RF_TomarCreditoICMS,"
                        SQL = SQL + " o.RF_TomarCreditoICMSST"
                        SQL = SQL + " FROM #tRegrasConvCFOP o"
                        ' The LEFT JOIN keeps every rule even when the target has no
                        ' TORROREXCaixaEntrada row whose Identificacao is the database name;
                        ' the CASE then yields a NULL NomeRegra. When several rows match,
                        ' DISTINCT removes only the rows that came out identical.
                        SQL = SQL + " LEFT JOIN " & sCaixaEntradaSPED_SomenteRegime & " e "
                        ' The join has no condition on the rule itself. Each rule is paired with
                        ' every caixa row of the target whose Identificacao is the database name.
                        SQL = SQL + "On Identificacao = " & aspas(dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim)

                        cm.CommandText = SQL
                        cm.ExecuteNonQuery()

                    End If

                Next y

            End If

        End If

        ' NCM chapters and items come from the master tables reached through the four-part
        ' name BRANCO.MYGASGER.dbo, not from the lead base, so BaseSPEDComandando plays no
        ' part here.
        If btnBotao.Name = "optNCM" Then

            ' This block does not treat the lead differently from the other bases. The master data
            ' is read once and the same copy goes to every base.
            lblStatus.Text = "Status: (Passo 1/2) Efetuando a Leitura das Tabelas Matrizes"
            Application.DoEvents()

            SQL = "create table #tNCMCapitulo ("
            SQL = SQL + "capitulo char(4) NULL,"
            SQL = SQL + "descricao varchar(300) NULL )"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' The master tables are copied into # tables once, before the loop. Every base gets
            ' the same snapshot even if the master changes while the loop runs, and the remote
            ' tables are read only twice.
            SQL = "insert #tNCMCapitulo (capitulo, descricao)"
            SQL = SQL + " select capitulo, descricao from BRANCO.MYGASGER.dbo.EFDMatrizNCMCapitulo with (NOLOCK)"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            SQL = "create table #tNCMItem ("
            SQL = SQL + "capitulo char(4) NULL,"
            SQL = SQL + "item char(4) NULL,"
            SQL = SQL + "descricao varchar(300) NULL,"
            ' decimal(5,2) holds values up to 999.99, so the master rates must fit that range.
            SQL = SQL + "AliqIBPTFedNac decimal(5,2) NULL,"
            SQL = SQL + "AliqIBPTFedImp decimal(5,2) NULL,"
            SQL = SQL + "AliqIBPTEst decimal(5,2) NULL,"
            SQL = SQL & "AliqIBPTMun decimal(5,2) NULL )"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' The four IBPT rates are carried over unchanged. A master rate outside decimal(5,2)
            ' makes this insert fail before any base has been touched.
            SQL = "insert #tNCMItem (capitulo, item, descricao, AliqIBPTFedNac, AliqIBPTFedImp, AliqIBPTEst, AliqIBPTMun)"
            SQL = SQL + " select capitulo, item, descricao, AliqIBPTFedNac, AliqIBPTFedImp, AliqIBPTEst, AliqIBPTMun "
            SQL = SQL + " from BRANCO.MYGASGER.dbo.EFDMatrizNCM with (NOLOCK)"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' cria tabela temporaria para a proxima tabela
            SQL = "create table #tNCMItemContrPrev ("
            SQL = SQL + "capitulo char(4) NULL,"
            SQL = SQL + "item char(4) NULL,"
            SQL = SQL + "VigenciaInicio smalldatetime NULL,"
            SQL = SQL + "VigenciaFinal smalldatetime NULL,"
            SQL = SQL + "AliqContrPrev	decimal(5,2) NULL )"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0
            ProgressBar.Maximum = dt.Tables("TabelaBasesSPED").Rows.Count
            ProgressBar.Visible = True : lblProgressBar.Visible = True

            lblStatus.Text = "Status: (Passo 2/2) Atualizando as Bases Participantes"
            Application.DoEvents()

            ' No base is skipped, the lead included. Each one has NCMCapitulo and NCMItem
            ' emptied and reloaded from the master copy, so rows that exist only locally are
            ' lost.
            For i = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                ' In this block CaixaEntradaReg serves only as the name of the base's NCMCapitulo
                ' table.
                CaixaEntradaReg = "[" & dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.NCMCapitulo"

                lblStatus.Text = " Status: (Passo 2/2) Atualizando Capitulos do NCM nas Bases Participantes (" & dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                ' Chapters are emptied and refilled first, then items. Every delete commits on its
                ' own, so a failure partway through can leave a base with new chapters but no
                ' items.
                SQL = "DELETE FROM " & CaixaEntradaReg
                cm.CommandText = SQL
                cm.ExecuteNonQuery()

                ' Nothing filters this insert. Every base, the lead included, ends up with exactly
                ' the rows of #tNCMCapitulo.
                SQL = "insert " & CaixaEntradaReg & "( capitulo, descricao)"
                SQL = SQL + " select o.capitulo, o.descricao"
                SQL = SQL + " from #tNCMCapitulo o"
                cm.CommandText = SQL
                cm.ExecuteNonQuery()

                TabelaNCMItem = "[" & dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.NCMItem"

                lblStatus.Text = " Status: (Passo 3/3) Atualizando Itens dos Capítulos do NCM nas Bases Participantes (" & dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                SQL = "DELETE FROM " & TabelaNCMItem
                cm.CommandText = SQL
                cm.ExecuteNonQuery()

                ' Only the seven listed columns are written. Any other column of NCMItem takes
                ' whatever the table supplies for a new row.
                SQL = "insert " & TabelaNCMItem & "(capitulo, item, descricao, AliqIBPTFedNac, AliqIBPTFedImp, AliqIBPTEst, AliqIBPTMun)"
                SQL = SQL + " select o.capitulo, o.item, o.descricao, o.AliqIBPTFedNac, o.AliqIBPTFedImp, o.AliqIBPTEst, o.AliqIBPTMun"
                SQL = SQL + " from #tNCMItem o"
                cm.CommandText = SQL
                cm.ExecuteNonQuery()

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()

            Next

        End If

        ' CFOP and CST pairs come from the master table in MYGASGER and go to every base, the
        ' lead included.
        If btnBotao.Name = "optCFOP" Then

            ' Like the NCM block, this one reads its data from MYGASGER and treats the lead like
            ' any other base.
            lblStatus.Text = "Status: (Passo 1/2) Efetuando a Leitura das Tabelas Matrizes"
            Application.DoEvents()

            SQL = "create table #tTORROREXMatrizCFOPCST ("
            SQL = SQL + "IndicadorAtividade char(1) NULL,"
            SQL = SQL + "CFO char(5) NULL,"
            SQL = SQL + "CST char(2) NULL )"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' The master pairs are copied into #tTORROREXMatrizCFOPCST once, so the cross-server
            ' read happens a single time for all bases.
            SQL = "insert #tTORROREXMatrizCFOPCST (IndicadorAtividade, CFO, CST)"
            SQL = SQL + " select IndicadorAtividade, CFO, CST from BRANCO.MYGASGER.dbo.TORROREXMatrizCFOPCST with (NOLOCK)"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0
            ProgressBar.Maximum = dt.Tables("TabelaBasesSPED").Rows.Count
            ProgressBar.Visible = True : lblProgressBar.Visible = True

            lblStatus.Text = "Status: (Passo 2/2) Atualizando as Bases Participantes"
            Application.DoEvents()

            For i = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                ' Tabela names the base's CFOPCST table, and both the delete and the insert below
                ' act on it.
                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.CFOPCST"

                lblStatus.Text = " Status: (Passo 2/2) Atualizando Capitulos do NCM nas Bases Participantes (" & dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                ' Only pairs with a NULL or empty Origem are removed. A pair carrying any
                ' Origem value survives, and the NOT EXISTS on CFO and CST below keeps the
                ' master from adding a second copy of it. Master pairs are stored with an
                ' empty Origem, so the next run deletes and rebuilds them.
                SQL = "DELETE FROM " & Tabela
                SQL = SQL + " WHERE isnull(Origem,'') = ''"
                cm.CommandText = SQL
                cm.ExecuteNonQuery()

                SQL = "insert " & Tabela & "(IndicadorAtividade, CFO, CST, Origem)"
                ' The comma join with this base's TORROREXCaixaEntrada keeps only master pairs
                ' whose IndicadorAtividade equals some IndAtiv there, and each pair is stored
                ' with that IndAtiv. DISTINCT removes the repeats when several caixa rows
                ' share an IndAtiv. Example: the master holds the same CFO and CST under
                ' activity 0 and under activity 1, and every caixa row has IndAtiv 0. Only the
                ' activity 0 pair is inserted. A base with no caixa rows gets no pairs.
                SQL = SQL + " select distinct IndicadorAtividade = cx.IndAtiv, o.CFO, o.CST, Origem = ''"
                ' The comma join pairs each master pair with every caixa row of the base. The
                ' IndAtiv condition at the end of the WHERE turns that pairing into a match, and
                ' DISTINCT folds the repeats.
                SQL = SQL + " from #tTORROREXMatrizCFOPCST o, [" & dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.TORROREXCaixaEntrada cx"
                ' This check looks only at CFO and CST, so a pair kept from an earlier run with a
                ' non-empty Origem blocks the master pair for every activity. Example: if the base
                ' holds CFO 1000 with CST 00 and Origem X, the master's 1000 with 00 is not
                ' inserted, whatever IndAtiv the caixa rows carry.
                SQL = SQL + " WHERE not exists (select  1 from " & Tabela & " c with (NOLOCK)"
                SQL = SQL + "                   where   c.CFO = o.CFO"
                SQL = SQL + "                   and     c.CST = o.CST )"
                ' The check above reads the table as it was before this insert. When the base has
                ' caixa rows with IndAtiv 0 and 1, and the master holds the same CFO and CST under
                ' both activities, two rows are inserted, one for each activity.
                SQL = SQL + " and cx.IndAtiv = o.IndicadorAtividade"
                cm.CommandText = SQL
                cm.ExecuteNonQuery()

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()

            Next

        End If

        ' Item genres come from the master table in MYGASGER and replace the GeneroItem table
        ' of every base, the lead included.
        If btnBotao.Name = "optGeneroItens" Then

            ' Like the NCM and CFOP blocks, this one reads the master table once and treats the
            ' lead as just another target.
            lblStatus.Text = "Status: (Passo 1/2) Efetuando a Leitura das Tabelas Matrizes"
            Application.DoEvents()

            SQL = "create table #tEFDMatrizGeneroItem ("
            SQL = SQL + "codigo char(2) NULL,"
            SQL = SQL + "descricao varchar(300) NULL )"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            SQL = "insert #tEFDMatrizGeneroItem (codigo, descricao)"
            SQL = SQL + " select codigo, descricao from BRANCO.MYGASGER.dbo.EFDMatrizGeneroItem with (NOLOCK)"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0
            ProgressBar.Maximum = dt.Tables("TabelaBasesSPED").Rows.Count
            ProgressBar.Visible = True : lblProgressBar.Visible = True

            lblStatus.Text = "Status: (Passo 2/2) Atualizando as Bases Participantes"
            Application.DoEvents()

            For i = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.GeneroItem"

                lblStatus.Text = " Status: (Passo 2/2) Atualizando Capitulos do NCM nas Bases Participantes (" & dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                ' Each base's GeneroItem is emptied and refilled from the snapshot, so after a run
                ' every base holds exactly the master's codes. The delete and the insert commit
                ' separately, so a failed insert leaves the table empty.
                SQL = "DELETE FROM " & Tabela
                cm.CommandText = SQL
                cm.ExecuteNonQuery()

                SQL = "insert " & Tabela & "( codigo, descricao)"
                SQL = SQL + " select o.codigo, o.descricao"
                SQL = SQL + " from #tEFDMatrizGeneroItem o"
                cm.CommandText = SQL
                cm.ExecuteNonQuery()

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()

            Next

        End If

        ' Supplier product links. Deletions logged in the lead are replayed first, then the
        ' lead's links are pushed out, and last the lead's log entries are marked as done.
        If btnBotao.Name = "optProdutoEmitente" Then

            ' The progress bar is set up again before each of the five steps, and each step counts
            ' one tick per base.
            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0
            ProgressBar.Maximum = dt.Tables("TabelaBasesSPED").Rows.Count
            ProgressBar.Visible = True : lblProgressBar.Visible = True

            lblStatus.Text = " Status: (Passo 1/5) Eliminar Relacionamentos Produtos x Emitentes Excluido na Base SPED"
            Application.DoEvents()

            ' cria tabela temporaria para o ProdutoEmitente_LOG
            SQL = "create table #tProdutoEmitente_LOG ("
            ' Besides the three key columns, the log snapshot keeps DataHoraAlteracao. That time
            ' is needed only in step 5, to mark exactly the log rows that were read here.
            SQL = SQL + "cnpjcpf char(14) NULL,"
            SQL = SQL + "ProdutoEmitente char(25) NULL,"
            SQL = SQL + "cnpjcpfMandatorio char(14) NULL,"
            SQL = SQL + "DataHoraAlteracao datetime NULL )"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' Only the lead's ProdutoEmitente_LOG is read, and only rows with Sinc equal to
            ' 'N'; a NULL Sinc counts as not pending.
            For y = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.ProdutoEmitente_LOG"

                lblStatus.Text = " Status: (Passo 1/5) Inventariar Relacionamentos Produtos x Emitentes Excluido na Base (" & dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                ' The logs of the other bases are not read. A link deleted only in a target base
                ' is therefore not removed from any other base.
                If dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim = BaseSPEDComandando Then

                    SQL = "insert #tProdutoEmitente_LOG ("
                    SQL = SQL + "cnpjcpf,"
                    SQL = SQL + "ProdutoEmitente,"
                    SQL = SQL + "cnpjcpfMandatorio,"
                    SQL = SQL + "DataHoraAlteracao )"
                    SQL = SQL + "select	"
                    SQL = SQL + "cnpjcpf,"
                    SQL = SQL + "ProdutoEmitente,"
                    SQL = SQL + "cnpjcpfMandatorio,"
                    SQL = SQL + "DataHoraAlteracao"
                    SQL = SQL + " from " & Tabela & " b (nolock)"
                    SQL = SQL + " where isnull(b.Sinc,'') = 'N'"
                    ' The same link can be pending in the log more than once. Each such row is
                    ' copied here. That does not change the delete in step 2, but it lets step 5
                    ' mark every one of them by its own DataHoraAlteracao.
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                End If

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()
            Next

            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0
            ProgressBar.Maximum = dt.Tables("TabelaBasesSPED").Rows.Count
            ProgressBar.Visible = True : lblProgressBar.Visible = True

            lblStatus.Text = " Status: (Passo 2/5) Excluindo Relacionamentos Produtos x Emitentes Excluido na Base SPED"
            Application.DoEvents()

            ' The deletions are replayed before the lead's links are copied. A link deleted
            ' and then created again in the lead is removed here and put back by step 4,
            ' rather than left deleted.
            For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.ProdutoEmitente"

                lblStatus.Text = " Status: (Passo 2/5) Excluindo Relacionamentos Produtos x Emitentes Excluido na Base (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                ' Only the targets are touched. The lead's own links are the source for step 3 and
                ' are left as they stand.
                If dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim <> BaseSPEDComandando Then

                    ' A link is matched on cnpjcpf, ProdutoEmitente and cnpjcpfMandatorio
                    ' together. ROWLOCK asks for row locks instead of page or table locks.
                    SQL = "delete " & Tabela & " with (rowlock)"
                    SQL = SQL + " where exists ( select 1 from #tProdutoEmitente_LOG o "
                    ' If cnpjcpf, ProdutoEmitente or cnpjcpfMandatorio is NULL on either side, the
                    ' row never matches, because an equality with NULL is not true. A log entry
                    ' with a NULL key deletes nothing.
                    SQL = SQL + " where o.cnpjcpf = " & Tabela & ".cnpjcpf"
                    SQL = SQL + " and o.ProdutoEmitente = " & Tabela & ".ProdutoEmitente"
                    SQL = SQL + " and o.cnpjcpfMandatorio = " & Tabela & ".cnpjcpfMandatorio"
                    SQL = SQL + " )"
                    cm.CommandText = SQL
                    ' Each base's delete commits on its own. If a later base fails, the earlier
                    ' bases keep their deletions while the log stays pending, and the next run
                    ' just finds those links already gone.
                    cm.ExecuteNonQuery()

                End If

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()

            Next x

            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0
            ProgressBar.Maximum = dt.Tables("TabelaBasesSPED").Rows.Count
            ProgressBar.Visible = True : lblProgressBar.Visible = True

            lblStatus.Text = " Status: (Passo 3/5) Inventariar Produtos x Emitentes"
            Application.DoEvents()

            ' cria tabela temporaria para o ProdutoEmitente
            SQL = "create table #tProdutoEmitente ("
            ' The snapshot holds the lead's link rows, with their product, purchase unit,
            ' conversion factor and user columns, which step 4 writes into the targets.
            SQL = SQL + "cnpjcpf char(14) NULL,"
            SQL = SQL + "ProdutoEmitente char(25) NULL,"
            SQL = SQL + "cnpjcpfMandatorio char(14) NULL,"
            SQL = SQL + "Produto char(25) NULL,"
            SQL = SQL + "DataHoraRelacionamento datetime NULL,"
            SQL = SQL + "UnidadeCompra char(6) NULL,"
            ' FatorConvEstoque is decimal(10,6), so it holds values up to 9999.999999, with six
            ' decimal places.
            SQL = SQL + "FatorConvEstoque decimal(10, 6) NULL,"
            SQL = SQL + "Usuario char(30) NULL,"
            SQL = SQL + "UsuarioAlteracao char(30) NULL,"
            SQL = SQL + "UsoNFEntrada char(1) NULL )"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' Snapshot of the lead's current links; only the lead's iteration reads data, the
            ' others just advance the progress bar.
            For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.ProdutoEmitente"

                lblStatus.Text = " Status: (Passo 3/5) Inventariar Produtos x Emitentes (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                ' Only the lead is read. Step 2 never touches the lead, so this snapshot is the
                ' lead's link table as it stood when the block began.
                If dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim = BaseSPEDComandando Then

                    SQL = "insert #tProdutoEmitente ("
                    SQL = SQL + "cnpjcpf,"
                    SQL = SQL + "ProdutoEmitente,"
                    SQL = SQL + "cnpjcpfMandatorio,"
                    SQL = SQL + "Produto,"
                    SQL = SQL + "DataHoraRelacionamento,"
                    SQL = SQL + "UnidadeCompra,"
                    SQL = SQL + "FatorConvEstoque,"
                    SQL = SQL + "Usuario,"
                    SQL = SQL + "UsuarioAlteracao,"
                    SQL = SQL + "UsoNFEntrada )"
                    SQL = SQL + " select o.cnpjcpf,"
                    SQL = SQL + "o.ProdutoEmitente,"
                    SQL = SQL + "o.cnpjcpfMandatorio,"
                    SQL = SQL + "o.Produto,"
                    SQL = SQL + "o.DataHoraRelacionamento,"
                    SQL = SQL + "o.UnidadeCompra,"
                    SQL = SQL + "o.FatorConvEstoque,"
                    SQL = SQL + "o.Usuario,"
                    SQL = SQL + "o.UsuarioAlteracao,"
                    SQL = SQL + "o.UsoNFEntrada"
                    SQL = SQL + " from " & Tabela & " o (nolock)"
                    SQL = SQL + " where not exists ( select 1 from #tProdutoEmitente d"
                    SQL = SQL + " where d.cnpjcpf = o.cnpjcpf"
                    SQL = SQL + " and d.ProdutoEmitente = o.ProdutoEmitente"
                    SQL = SQL + " and d.cnpjcpfMandatorio = o.cnpjcpfMandatorio )"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()
                End If

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()

            Next

            ' Maximum is left from step 3 and is still the row count of the list, so step 4 ticks
            ' once per base as well.
            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0
            lblStatus.Text = "Status: (Passo 4/5) Atualizando as Bases Participantes"
            For y = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.ProdutoEmitente"

                lblStatus.Text = " Status: (Passo 4/5) Atualizando as Bases Participantes (" & dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                ' Both statements below skip the lead, whose rows are the snapshot itself.
                If dt.Tables("TabelaBasesSPED").Rows(y).Item("NomeDatabaseSPED").ToString.Trim <> BaseSPEDComandando Then

                    ' Only rows whose Produto or UsoNFEntrada differ are rewritten, with NULL
                    ' and empty UsoNFEntrada counted as equal. A change in UnidadeCompra or
                    ' FatorConvEstoque alone does not make a row match. Those two columns are
                    ' copied only together with a change in Produto or UsoNFEntrada. A NULL
                    ' Produto on either side never compares as different.
                    SQL = "update " & Tabela & " set "
                    SQL = SQL + "Produto = o.Produto,"
                    SQL = SQL + "UnidadeCompra = o.UnidadeCompra,"
                    SQL = SQL + "FatorConvEstoque = o.FatorConvEstoque,"
                    SQL = SQL + "UsoNFEntrada = o.UsoNFEntrada"
                    SQL = SQL + " from #tProdutoEmitente o (nolock)"
                    ' A link is identified by all three key columns. A NULL in any of them, on
                    ' either side, keeps the row from matching, so such a link is not updated
                    ' here.
                    SQL = SQL + " where  o.cnpjcpf = " & Tabela & ".cnpjcpf"
                    SQL = SQL + " and o.ProdutoEmitente = " & Tabela & ".ProdutoEmitente"
                    SQL = SQL + " and o.cnpjcpfMandatorio = " & Tabela & ".cnpjcpfMandatorio"
                    SQL = SQL + " and (o.Produto <> " & Tabela & ".Produto"       ' assim atualiza somente o que sofreu alguma mudanca
                    SQL = SQL + " OR isnull(o.UsoNFEntrada,'') <> isnull(" & Tabela & ".UsoNFEntrada,'') )"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                    ' Links missing here are added with the lead's user and date columns.
                    ' Links present here but absent from both the lead and its log stay.
                    SQL = "insert " & Tabela & "("
                    SQL = SQL + "cnpjcpf,"
                    SQL = SQL + "ProdutoEmitente,"
                    SQL = SQL + "cnpjcpfMandatorio,"
                    SQL = SQL + "Produto,"
                    SQL = SQL + "DataHoraRelacionamento,"
                    SQL = SQL + "UnidadeCompra,"
                    SQL = SQL + "FatorConvEstoque,"
                    SQL = SQL + "Usuario,"
                    SQL = SQL + "UsuarioAlteracao,"
                    SQL = SQL + "UsoNFEntrada )"
                    SQL = SQL + " select o.cnpjcpf,"
                    SQL = SQL + "o.ProdutoEmitente,"
                    SQL = SQL + "o.cnpjcpfMandatorio,"
                    SQL = SQL + "o.Produto,"
                    SQL = SQL + "o.DataHoraRelacionamento,"
                    SQL = SQL + "o.UnidadeCompra,"
                    SQL = SQL + "o.FatorConvEstoque,"
                    SQL = SQL + "o.Usuario,"
                    SQL = SQL + "o.UsuarioAlteracao,"
                    SQL = SQL + "o.UsoNFEntrada"
                    SQL = SQL + " from #tProdutoEmitente o"
                    ' A link present under the same three non-NULL keys is left to the update
                    ' above. The insert only adds links the base lacks, carrying the lead's
                    ' DataHoraRelacionamento and user columns.
                    SQL = SQL + " where not exists ( select 1 from " & Tabela & " d (nolock)"
                    SQL = SQL + " where d.cnpjcpf = o.cnpjcpf"
                    SQL = SQL + " and d.ProdutoEmitente = o.ProdutoEmitente"
                    SQL = SQL + " and d.cnpjcpfMandatorio = o.cnpjcpfMandatorio )"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                End If

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()

            Next

            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0
            ProgressBar.Maximum = dt.Tables("TabelaBasesSPED").Rows.Count
            ProgressBar.Visible = True : lblProgressBar.Visible = True

            lblStatus.Text = " Status: (Passo 5/5) Marcando Relacionamentos Produtos x Emitentes Excluidos na Base SPED"
            Application.DoEvents()

            ' Step 5 again walks the whole list, but it writes only to the lead's log.
            For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.ProdutoEmitente_LOG"

                lblStatus.Text = " Status: (Passo 5/5) Marcando Relacionamentos Produtos x Emitentes Excluidos na Base (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                ' Marks log rows as synced only in the lead. DataHoraAlteracao is part of the
                ' match, so a log row written for the same link after step 1 read the log
                ' keeps Sinc 'N' and is replayed on the next run. Because this is the last
                ' step, an exception in an earlier step leaves the log pending and the
                ' deletions are tried again next time.
                If dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim = BaseSPEDComandando Then

                    SQL = "update " & Tabela & " with (rowlock)"
                    ' Setting SINC to 'S' takes the row out of the isnull(Sinc,'') = 'N' filter,
                    ' so the next run's step 1 does not read it again.
                    SQL = SQL + " set SINC = 'S'"
                    SQL = SQL + " where exists ( select 1 from #tProdutoEmitente_LOG o "
                    SQL = SQL + " where o.cnpjcpf = " & Tabela & ".cnpjcpf"
                    SQL = SQL + " and o.ProdutoEmitente = " & Tabela & ".ProdutoEmitente"
                    SQL = SQL + " and o.cnpjcpfMandatorio = " & Tabela & ".cnpjcpfMandatorio"
                    ' Example: a link logged at 10:00 is read in step 1, and the same link is
                    ' logged again at 10:05 while the run goes on. Only the 10:00 row is marked
                    ' here. The 10:05 row stays pending and is replayed next time.
                    SQL = SQL + " and o.DataHoraAlteracao = " & Tabela & ".DataHoraAlteracao"
                    SQL = SQL + " )"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                End If

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()
            Next
        End If

        ' Observations are copied one way from the lead; each other base's TabelaObservacoes
        ' is emptied and refilled.
        If btnBotao.Name = "optObservacoes" Then

            ' The lead is read into #tObservacoes, then every other base is emptied and refilled
            ' from it. Nothing filters by code or by base on the way.
            lblStatus.Text = "Status: (Passo 1/3) Efetuando a Leitura do Cadastro de Observações"
            Application.DoEvents()

            SQL = "create table #tObservacoes ("
            ' COD_OBS holds up to 6 characters and TXT_COMPL up to 120, so these widths bound what
            ' the copy can carry.
            SQL = SQL + "COD_OBS varchar(6) NULL,"
            SQL = SQL + "TXT_COMPL varchar(120) NULL,"
            SQL = SQL + "NomeDatabaseSPED varchar(25) )"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            For i = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.TabelaObservacoes"

                lblStatus.Text = " Status: (Passo 2/3) Inventariar Cadastro de Observações (" & dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                ' insere dados caixa entrada padrao do TORROREX
                If dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim = BaseSPEDComandando Then

                    SQL = "insert #tObservacoes ("
                    SQL = SQL + "COD_OBS,"
                    SQL = SQL + "TXT_COMPL,"
                    SQL = SQL + "NomeDatabaseSPED)"
                    SQL = SQL + " select o.COD_OBS,"
                    SQL = SQL + "o.TXT_COMPL,"
                    ' Each row is tagged with the lead's database name through the
                    ' NomeDatabaseSPED column of the temporary table.
                    SQL = SQL + " NomeDatabaseSPED = " & aspas(dt.Tables("TabelaBasesSPED").Rows(i).Item("NomeDatabaseSPED").ToString.Trim)
                    SQL = SQL + " from " & Tabela & " o (nolock)"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                End If

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()
            Next

            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0

            For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.TabelaObservacoes"

                lblStatus.Text = "Status: (Passo 3/3) Atualizando/Inserindo nas Bases (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                ' Only the targets are emptied. The lead keeps its table, since it is the source.
                If dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim <> BaseSPEDComandando Then

                    ' Emptying first makes the target an exact copy of the lead; observations
                    ' that exist only in this base are lost.
                    SQL = "DELETE FROM " & Tabela
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                    SQL = "insert " & Tabela & "("
                    SQL = SQL + "COD_OBS,"
                    SQL = SQL + "TXT_COMPL )"
                    SQL = SQL + " select o.COD_OBS,"
                    SQL = SQL + "o.TXT_COMPL"
                    SQL = SQL + " from #tObservacoes o"
                    ' Right after the delete the target is empty, and this check reads the table
                    ' as it was before the statement. When two snapshot rows share a COD_OBS, both
                    ' are written.
                    SQL = SQL + " where not exists ( select 1 from " & Tabela & " d (nolock)"
                    SQL = SQL + " where d.COD_OBS = o.COD_OBS )"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                End If

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()
            Next

        End If

        ' Products with their barcodes, federal tax rows and state tax rows are copied from
        ' the lead in ten steps. First deletions logged in the lead are replayed and the lead
        ' is snapshotted. Then updates, inserts and per-product replacements are pushed out.
        ' Finally the log is marked, used-in-SPED flags are spread to every base, and the sync
        ' time is recorded.
        If btnBotao.Name = "optProduto" Then

            ' Criado para Reset para 100% de atualizacao, bastar ajustar a UltimaSincronProd para benchmark
            Dim bTodoRegistro As Boolean
            ' False sends only products whose DataCadastramento is on or after
            ' DataUltimaSincronizacao; True sends the whole lead catalog.
            bTodoRegistro = False

            ' Answering No switches to a full sync.
            If MsgBox("Deseja Sincronizar Somente as Inclusões/Alterações Efetuadas Desde a Ultima Sincronização em: " & Format(DataUltimaSincronizacao, "dd/MM/yyyy HH:mm:ss") & vbCrLf & vbCrLf & "(se for respondido 'NÃO', todo o cadastro (100%) será sicronizado)", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                ' With a Yes/No box, any answer other than No is Yes, which keeps the incremental
                ' cutoff and the smaller snapshot.
                bTodoRegistro = True
            End If

            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0
            ProgressBar.Maximum = dt.Tables("TabelaBasesSPED").Rows.Count
            ProgressBar.Visible = True : lblProgressBar.Visible = True

            lblStatus.Text = " Status: (Passo 1/10) Inventariar Produtos a serem Excluidos na Base SPED"
            Application.DoEvents()

            ' cria tabela temporaria para os Produtos que foram excluidos
            SQL = "create table #tProdutos_Log ( Produto char(25) NULL )"
            ' #tProdutos_Log holds only Produto. Deletions are therefore matched on the product
            ' code alone in step 2, and marked on the product code alone in step 9.
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' Only the lead's Produtos_Log is read, and only rows still pending (Sinc 'N')
            ' whose AcaoExecutada is 'E'. NULL in either column does not qualify.
            For s = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(s).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.Produtos_Log"

                lblStatus.Text = " Status: (Passo 1/10) Inventariar Produtos a serem Excluidos na Base (" & dt.Tables("TabelaBasesSPED").Rows(s).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                ' Only the lead's log is read. A product deleted in a target base is not removed
                ' from the other bases.
                If dt.Tables("TabelaBasesSPED").Rows(s).Item("NomeDatabaseSPED").ToString.Trim = BaseSPEDComandando Then

                    SQL = "insert #tProdutos_Log ( Produto ) "
                    ' DISTINCT keeps one row per Produto, even when the log records several
                    ' deletions of that product.
                    SQL = SQL + "select	distinct Produto"
                    SQL = SQL + " from " & Tabela & " b (nolock)"
                    SQL = SQL + " where isnull(b.Sinc,'') = 'N'"
                    SQL = SQL + " and isnull(b.AcaoExecutada,'') = 'E'"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()
                End If

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()
            Next

            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0
            ProgressBar.Maximum = dt.Tables("TabelaBasesSPED").Rows.Count
            ProgressBar.Visible = True : lblProgressBar.Visible = True

            lblStatus.Text = " Status: (Passo 2/10) Excluindo Produtos na Base SPED"
            Application.DoEvents()

            ' exclui primeiro os produtos que estavam em log de exclusao para o que foram marcados por movimento
            ' pois pode dar erro, pois poderiam estar no log, porem com movimento, pois foram desativados, excluidos
            ' em um arquivo morto por exemplo
            For g = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                ' In the Produto block, TabelaImposto holds the ProdutosCB name,
                ' TabelaImpostoSefaz the ProdutosFederal name and TabelaMarc the ProdutosSefaz
                ' name. The later steps keep the same pairing.
                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(g).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.Produtos"
                TabelaImposto = "[" & dt.Tables("TabelaBasesSPED").Rows(g).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.ProdutosCB"
                TabelaImpostoSefaz = "[" & dt.Tables("TabelaBasesSPED").Rows(g).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.ProdutosFederal"
                TabelaMarc = "[" & dt.Tables("TabelaBasesSPED").Rows(g).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.ProdutosSefaz"

                lblStatus.Text = " Status: (Passo 2/10) Excluindo Produtos na Base (" & dt.Tables("TabelaBasesSPED").Rows(g).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                ' Only the targets lose rows here. The lead is the base whose log was read.
                If dt.Tables("TabelaBasesSPED").Rows(g).Item("NomeDatabaseSPED").ToString.Trim <> BaseSPEDComandando Then

                    ' Only rows whose cnpjcpfMandatorio is '99999999999999' are removed. The
                    ' same product under any other cnpjcpfMandatorio stays in all four tables.
                    SQL = "delete " & Tabela & " with (rowlock)"
                    SQL = SQL + " where cnpjcpfMandatorio = '99999999999999'"

                    SQL = SQL + " and exists ( select 1 from #tProdutos_Log o "
                    SQL = SQL + " where o.Produto = " & Tabela & ".Produto )"
                    cm.CommandText = SQL
                    ' The four deletes are separate statements with no transaction. A failure
                    ' partway through leaves a product removed from only some of its tables in
                    ' that base. Step 9 then never runs, so the log stays 'N' and the next run
                    ' repeats the deletes.
                    cm.ExecuteNonQuery()
                    'nao exclui se for registro da base SPED

                    SQL = "delete " & TabelaImposto & " with (rowlock)"
                    SQL = SQL + " where cnpjcpfMandatorio = '99999999999999'"
                    SQL = SQL + " and exists ( select 1 from #tProdutos_Log o "
                    SQL = SQL + " where o.Produto = " & TabelaImposto & ".Produto )"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()
                    'nao exclui se for registro da base SPED

                    SQL = "delete " & TabelaImpostoSefaz & " with (rowlock)"
                    SQL = SQL + " where cnpjcpfMandatorio = '99999999999999'"
                    SQL = SQL + " and exists ( select 1 from #tProdutos_Log o "
                    SQL = SQL + " where o.Produto = " & TabelaImpostoSefaz & ".Produto )"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()
                    'nao exclui se for registro da base SPED

                    SQL = "delete " & TabelaMarc & " with (rowlock)"
                    SQL = SQL + " where cnpjcpfMandatorio = '99999999999999'"
                    SQL = SQL + " and exists ( select 1 from #tProdutos_Log o "
                    SQL = SQL + " where o.Produto = " & TabelaMarc & ".Produto )"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()
                    'nao exclui se for registro da base SPED

                End If

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()
            Next

            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0
            ProgressBar.Maximum = dt.Tables("TabelaBasesSPED").Rows.Count
            ProgressBar.Visible = True : lblProgressBar.Visible = True

            lblStatus.Text = " Status: (Passo 3/10) Inventariar Novos Produtos ou Alterações"
            Application.DoEvents()

            ' cria tabela temporaria para o marcação dos produtos
            SQL = "create table #tMarc ("
            SQL = SQL + "cnpjcpfMandatorio char(14) NULL,"
            SQL = SQL + "Produto char(25) NULL )"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' cria tabela temporaria para o Produtos Principal
            SQL = "create table #tProdutos ("
            ' The snapshot holds the lead's Produtos columns that are copied, plus
            ' NomeDatabaseSPED as a tag. descricao, UnidadeEstoque, TipoItem and item are NOT
            ' NULL, so a lead product missing any of them makes the snapshot insert fail, and the
            ' sync stops before step 4 changes any base.
            SQL = SQL + "cnpjcpfMandatorio char(14) NULL,"
            SQL = SQL + "Produto char(25) NULL,"
            SQL = SQL + "CB char(14) NULL,"
            SQL = SQL + "Apelido varchar(30) NULL,"
            SQL = SQL + "QtdeUnitICMSValorPauta decimal(9,5) NULL,"
            SQL = SQL + "ProdutoRegistroSped char(25) NULL,"
            SQL = SQL + "descricao char(120) NOT NULL,"
            SQL = SQL + "UnidadeEstoque char(6) NOT NULL,"
            SQL = SQL + "UnidadeComercial varchar(20) NULL,"
            SQL = SQL + "FatorConvComercial decimal(10,6) NULL,"
            SQL = SQL + "TipoItem char(2) NOT NULL,"
            SQL = SQL + "GeneroItem char(2) NULL,"
            SQL = SQL + "CodigoServico smallint NULL,"
            SQL = SQL + "OrigemMercadoria char(1) NULL,"
            SQL = SQL + "ContaContabil varchar(255)  NULL,"
            SQL = SQL + "ContaContabilEntradas varchar(255)  NULL,"
            SQL = SQL + "EX_IPI char(3) NULL,"
            SQL = SQL + "DataCadastramento smalldatetime NULL,"
            SQL = SQL + "DataAlteracaoTela datetime NULL," '@ 14.07.2015
            SQL = SQL + "UsuarioAlteracaoTela varchar(30) NULL," '@ 14.07.2015
            SQL = SQL + "capitulo char(4)  NULL,"
            SQL = SQL + "item char(4) NOT NULL,"
            SQL = SQL + "IndicadorPropriedade char(1) NULL," '@ 12.03.2015
            SQL = SQL + "CnpjCpfPropriedade char(14) NULL," '@ 12.03.2015
            SQL = SQL + "ProdutoReferencialSPED char(25) NULL,"
            SQL = SQL + "flagCombustivel char(1) NULL," ' Objetivo: enviar para o SPED
            SQL = SQL + "cProdANP varchar(9) NULL," ' Objetivo: enviar para o SPED
            SQL = SQL + "DescricaoFiscal char(29) NULL,"
            ' StatusAtualizacao is read into the snapshot but is not in the update or insert lists
            ' of steps 4 and 5. Each base keeps its own value for it.
            SQL = SQL + "StatusAtualizacao char(1) NULL,"
            SQL = SQL + "FormulacaoDireta char(1) NULL,"
            SQL = SQL + "ArmazemSped char(2) NULL,"
            SQL = SQL + "DataCriacao smalldatetime NULL,"
            SQL = SQL + "UsuarioCriacao char(30) NULL,"
            SQL = SQL + "Desativado char(1) NULL,"
            SQL = SQL + "NaoSincBuffer char(1) NULL,"
            SQL = SQL + "IgnorarDivergICMS char(1) NULL,"
            SQL = SQL + "BloqueadoImpSped char(1) NULL,"
            SQL = SQL + "FlagGenerico char(1) NULL,"
            SQL = SQL + "FlagControlaEstoque char(1) NULL,"
            SQL = SQL + "Departamento int,"
            SQL = SQL + "Setor int,"
            SQL = SQL + "Grupo int,"
            SQL = SQL + "SubGrupo int,"
            SQL = SQL + "Familia int,"
            SQL = SQL + "ProdutoEssencial Char(1) NULL,"
            SQL = SQL + "CodigoServicoPrestados varchar(10) NULL,"
            ' NomeDatabaseSPED records which base a row came from. Only the lead is read, so every
            ' row carries the lead's name.
            SQL = SQL + "NomeDatabaseSPED varchar(25) )"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' cria tabela temporaria para os Produtos x CB
            SQL = "create table #tProdutosCB ("
            ' CB is char(25) in this table, wider than the char(14) CB column of #tProdutos,
            ' because it holds the rows of ProdutosCB and not the CB field of Produtos.
            SQL = SQL + "cnpjcpfMandatorio char(14) NULL,"
            SQL = SQL + "Produto char(25) NULL,"
            SQL = SQL + "CB char(25) NULL,"
            SQL = SQL + "NomeDatabaseSPED varchar(25) )"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' cria tabela temporaria para os Produtos Fiscal
            SQL = "create table #tProdutosFederal("
            ' Each row is one federal tax row of a product, and a product can have several. Step 7
            ' treats all rows of a (cnpjcpfMandatorio, Produto) key as one group, deleting and
            ' reinserting them together.
            SQL = SQL + "cnpjcpfMandatorio char(14) NULL,"
            SQL = SQL + "Produto char(25) NULL,"
            SQL = SQL + "VigenciaInicio smalldatetime NULL,"
            SQL = SQL + "VigenciaFinal datetime NULL,"
            SQL = SQL + "CSTIpi char(2) NULL,"
            SQL = SQL + "IPI decimal(5, 2) NULL,"
            SQL = SQL + "ValorIPIPauta decimal(12,2) NULL,"
            SQL = SQL + "IndicadorApuracaoIPI char(1) NULL,"
            SQL = SQL + "LeiIPI char(30) NULL,"
            SQL = SQL + "CSTPis char(2) NULL,"
            SQL = SQL + "LRealPISAliq decimal(8, 4) NULL,"
            SQL = SQL + "LRealPISAliqSaida decimal(8, 4) NULL,"
            SQL = SQL + "LRealPISValor decimal(9, 4) NULL,"
            SQL = SQL + "LRealPISMonofasico decimal(9, 4) NULL,"
            SQL = SQL + "LPresPISAliq decimal(5, 2) NULL,"
            SQL = SQL + "LPresPISValor decimal(9, 4) NULL,"
            SQL = SQL + "LPresPISMonofasico decimal(9, 4) NULL,"
            SQL = SQL + "LeiPIS char(30) NULL,"
            SQL = SQL + "CSTCofins char(2) NULL,"
            SQL = SQL + "LRealCOFINSAliq decimal(8, 4) NULL,"
            SQL = SQL + "LRealCOFINSAliqSaida decimal(8, 4) NULL,"
            SQL = SQL + "LRealCOFINSValor decimal(9, 4) NULL,"
            SQL = SQL + "LRealCOFINSMonofasico decimal(9, 4) NULL,"
            SQL = SQL + "LPresCOFINSAliq decimal(5, 2) NULL,"
            SQL = SQL + "LPresCOFINSValor decimal(9, 4) NULL,"
            SQL = SQL + "LPresCOFINSMonofasico decimal(9, 4) NULL,"
            SQL = SQL + "LeiCOFINS char(30) NULL,"
            SQL = SQL + "UnidPISCofins char(6) NULL,"
            SQL = SQL + "ICMSPauta decimal(5, 2) NULL,"
            SQL = SQL + "ValorICMSPauta decimal(12, 2) NULL,"
            SQL = SQL + "LeiICMSPauta char(30) NULL,"
            SQL = SQL + "NatRecPIS char(3) NULL,"
            SQL = SQL + "NatRecCOFINS char(3) NULL,"
            SQL = SQL + "CSTPisSaida char(2) NULL,"
            SQL = SQL + "CSTCofinsSaida char(2) NULL,"
            SQL = SQL + "IndAtivProd char(1) NULL,"
            SQL = SQL + "CSTPisLP char(2) NULL,"
            SQL = SQL + "CSTPisSaidaLP char(2) NULL,"
            SQL = SQL + "CSTCofinsLP char(2) NULL,"
            SQL = SQL + "CSTCofinsSaidaLP char(2) NULL,"
            SQL = SQL + "NomeDatabaseSPED varchar(25) )"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' cria tabela temporaria para os Produtos Sefaz
            SQL = "create table #tProdutosSefaz("
            ' The state rows carry the UF alongside the product key. Step 8 replaces all rows of a
            ' product in one statement pair, so every UF of that product changes together.
            SQL = SQL + "cnpjcpfMandatorio char(14) NULL,"
            SQL = SQL + "Produto char(25) NULL,"
            SQL = SQL + "UF char(2) NULL,"
            SQL = SQL + "VigenciaInicio smalldatetime NULL,"
            SQL = SQL + "VigenciaFinal smalldatetime NULL,"
            SQL = SQL + "CST char(2) NULL,"
            SQL = SQL + "ICMSAliqOpeInt decimal(5, 2) NULL,"
            SQL = SQL + "ICMSAliqOpeIntFCP decimal(5, 2) NULL,"
            SQL = SQL + "ICMSReducOpeInt decimal(5, 2) NULL,"
            SQL = SQL + "ICMSAliqFinalOpeInt decimal(5, 2) NULL,"
            SQL = SQL + "IVAOpeInt decimal(5, 2) NULL,"
            SQL = SQL + "ICMSValorPautaOpeInt decimal(12, 2) NULL,"
            SQL = SQL + "LeiICMSOpetInt varchar(250) NULL,"
            SQL = SQL + "IVAAjustado decimal(6, 2) NULL,"
            SQL = SQL + "IVAAjustadoImp decimal(6, 2) NULL,"
            SQL = SQL + "CSTVar char(2) NULL,"
            SQL = SQL + "ICMSAliqOpeIntVar decimal(5, 2) NULL,"
            SQL = SQL + "ICMSAliqOpeIntFCPVar decimal(5, 2) NULL,"
            SQL = SQL + "ICMSReducOpeIntVar decimal(5, 2) NULL,"
            SQL = SQL + "ICMSAliqFinalOpeIntVar decimal(5, 2) NULL,"
            SQL = SQL + "IVAOpeIntVar decimal(5, 2) NULL,"
            SQL = SQL + "ICMSValorPautaOpeIntVar decimal(12, 2) NULL,"
            SQL = SQL + "LeiICMSOpetIntVar varchar(250) NULL,"
            SQL = SQL + "IVAAjustadoVar decimal(6, 2) NULL,"
            SQL = SQL + "IVAAjustadoImpVar decimal(6, 2) NULL,"
            SQL = SQL + "ICMSAliqOpeIntAtc decimal(5, 2) NULL,"
            SQL = SQL + "ICMSAliqOpeIntFCPAtc decimal(5, 2) NULL,"
            SQL = SQL + "ICMSReducOpeIntAtc decimal(5, 2) NULL,"
            SQL = SQL + "ICMSAliqFinalOpeIntAtc decimal(5, 2) NULL,"
            SQL = SQL + "IVAOpeIntAtc decimal(5, 2) NULL,"
            SQL = SQL + "ICMSValorPautaOpeIntAtc decimal(12, 2) NULL,"
            SQL = SQL + "LeiICMSOpetIntAtc varchar(250) NULL,"
            SQL = SQL + "IVAAjustadoAtc decimal(6, 2) NULL,"
            SQL = SQL + "IVAAjustadoImpAtc decimal(6, 2) NULL,"
            SQL = SQL + "CSTBenefEspEntradaInd  char(2) NULL,"
            SQL = SQL + "AliqBenefEspEntradaInd decimal(5, 2) NULL,"
            SQL = SQL + "LeiBenefEspEntradaInd varchar(250) NULL,"
            SQL = SQL + "CSTBenefEspEntradaAtc  char(2) NULL,"
            SQL = SQL + "AliqBenefEspEntradaAtc decimal(5, 2) NULL,"
            SQL = SQL + "LeiBenefEspEntradaAtc varchar(250) NULL,"
            SQL = SQL + "CSTBenefEspSaidaInterEst char(2) NULL,"
            SQL = SQL + "AliqBenefEspSaidaInterEst decimal(5, 2) NULL,"
            SQL = SQL + "LeiBenefEspSaidaInterEst varchar(250) NULL,"
            SQL = SQL + "SaidaCSTInterEst char(2) NULL,"
            SQL = SQL + "ICMSReducOpeInterEst decimal(5, 2) NULL,"
            SQL = SQL + "ICMSAliqOpeInterEst decimal(5, 2) NULL,"
            SQL = SQL + "LeiICMSOpeInterEst varchar(250) NULL,"
            SQL = SQL + "ICMSReducOpeInterAliq1 decimal(5, 2) NULL,"
            SQL = SQL + "ICMSReducOpeInterReduc1 decimal(5, 2) NULL,"
            SQL = SQL + "ICMSReducOpeInterAliq2 decimal(5, 2) NULL,"
            SQL = SQL + "ICMSReducOpeInterReduc2 decimal(5, 2) NULL,"
            SQL = SQL + "ICMSReducOpeInterAliq3 decimal(5, 2) NULL,"
            SQL = SQL + "ICMSReducOpeInterReduc3 decimal(5, 2) NULL,"
            SQL = SQL + "ICMSReducOpeInterAliq4 decimal(5, 2) NULL,"
            SQL = SQL + "ICMSReducOpeInterReduc4 decimal(5, 2) NULL,"
            SQL = SQL + "ICMSReducOpeInterAliq5 decimal(5, 2) NULL,"
            SQL = SQL + "ICMSReducOpeInterReduc5 decimal(5, 2) NULL,"
            SQL = SQL + "ICMSReducOpeInterAliq6 decimal(5, 2) NULL,"
            SQL = SQL + "ICMSReducOpeInterReduc6 decimal(5, 2) NULL,"
            SQL = SQL + "CSTInd char(2) NULL,"
            SQL = SQL + "ICMSAliqConfaz decimal(5, 2) NULL,"
            SQL = SQL + "IVAConfaz decimal(5, 2) NULL,"
            SQL = SQL + "LeiICMSConfaz char(250) NULL,"
            SQL = SQL + "SaidaICMSAliq decimal(5, 2) NULL,"
            SQL = SQL + "SaidaICMSAliqFCP decimal(5, 2) NULL,"
            SQL = SQL + "SaidaICMSAliqReducao decimal(5, 2) NULL,"
            SQL = SQL + "SaidaICMSAliqECF decimal(5, 2) NULL,"
            SQL = SQL + "SaidaLeiICMSFCP varchar(250) NULL,"
            SQL = SQL + "SaidaLeiICMS varchar(250) NULL,"
            SQL = SQL + "SaidaCST char(2) NULL,"
            SQL = SQL + "SaidaCSTECF char(2) NULL,"
            SQL = SQL + "flagFEEF char(1) NULL,"
            SQL = SQL + "ICMSAliqEfetiva decimal(5, 2) NULL,"
            SQL = SQL + "Artigo int,"
            SQL = SQL + "ArtigoVar int,"
            SQL = SQL + "ArtigoAtc int,"
            SQL = SQL + "IndAtivProd char(1) NULL,"
            SQL = SQL + "NomeDatabaseSPED varchar(25) )"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' Start time for the minutes shown in the final message.
            DataIni = Now

            ' This loop runs over every base, the lead included, and before any product is
            ' changed. So #tMarc holds every key already flagged flagJaUsadoSPED in any base
            ' as the sync starts. A NULL flag counts as 'N'. The NOT EXISTS keeps a key found
            ' in several bases to one row. In incremental mode only keys with a recent
            ' DataCadastramento are gathered. This loop does not advance the progress bar.
            For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                ' #tMarc is filled from every base before step 4 writes anything. A flag set only
                ' in a target base still reaches the lead and the other targets in step 10.
                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.Produtos"

                lblStatus.Text = " Status: (Passo 3-A/10) Inventariar Produtos Já Marcados como usados no SPED (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                SQL = "insert #tMarc (cnpjcpfMandatorio, Produto)"
                SQL = SQL + " select cnpjcpfMandatorio, Produto"
                SQL = SQL + " from " & Tabela & " o with (nolock)"
                SQL = SQL + " where isnull(o.flagJaUsadoSPED,'N') = 'S'"
                If Not bTodoRegistro Then
                    ' In incremental mode, a flagged product whose DataCadastramento is before the
                    ' cutoff is not gathered. Its flag spreads only in a full run, or once its
                    ' DataCadastramento is on or after the cutoff.
                    SQL = SQL + " and o.DataCadastramento >= " & aspas(Format(DataUltimaSincronizacao, "yyyy/MM/dd HH:mm:ss"))
                End If
                ' The NOT EXISTS reads #tMarc as it was before this statement. It removes repeats
                ' across bases, not repeats within one base's table.
                SQL = SQL + " and not exists (select 1 from #tMarc where #tMarc.cnpjcpfMandatorio = o.cnpjcpfMandatorio and #tMarc.Produto = o.Produto)"
                cm.CommandText = SQL
                cm.ExecuteNonQuery()
            Next

            ' This loop does real work only on the lead's row, but it advances the progress bar,
            ' whose Maximum was set for step 2, on every row.
            For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                If dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim = BaseSPEDComandando Then
                    Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.Produtos"
                    TabelaImposto = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.ProdutosCB"
                    TabelaImpostoSefaz = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.ProdutosFederal"
                    TabelaMarc = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.ProdutosSefaz"

                    lblStatus.Text = " Status: (Passo 3-B/10) Inventariar Novos Produtos ou Alterações (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                    Application.DoEvents()

                    ' The column order must match the select list below by position.
                    ' NomeDatabaseSPED is last in both lists.
                    SQL = "insert #tProdutos ("
                    SQL += "cnpjcpfMandatorio,"
                    SQL += "Produto,"
                    SQL += "CB,"
                    SQL += "Apelido,"
                    SQL += "QtdeUnitICMSValorPauta,"
                    SQL += "ProdutoRegistroSped,"
                    SQL += "descricao,"
                    SQL += "UnidadeEstoque,"
                    SQL += "UnidadeComercial,"
                    SQL += "FatorConvComercial,"
                    SQL += "TipoItem,"
                    SQL += "GeneroItem,"
                    SQL += "CodigoServico,"
                    SQL += "OrigemMercadoria,"
                    SQL += "ContaContabil,"
                    SQL += "ContaContabilEntradas,"
                    SQL += "EX_IPI,"
                    SQL += "DataCadastramento,"
                    SQL += "DataAlteracaoTela,"
                    SQL += "UsuarioAlteracaoTela,"
                    SQL += "capitulo,"
                    SQL += "item,"
                    SQL += "IndicadorPropriedade,"
                    SQL += "CnpjCpfPropriedade,"
                    SQL += "ProdutoReferencialSPED,"
                    SQL += "flagCombustivel,"
                    SQL += "cProdANP,"
                    SQL += "DescricaoFiscal,"
                    SQL += "StatusAtualizacao,"
                    SQL += "FormulacaoDireta,"
                    SQL += "ArmazemSped,"
                    SQL += "DataCriacao,"
                    SQL += "UsuarioCriacao,"
                    SQL += "Desativado,"
                    SQL += "NaoSincBuffer,"
                    SQL += "IgnorarDivergICMS,"
                    SQL += "BloqueadoImpSped,"
                    SQL += "FlagGenerico,"
                    SQL += "FlagControlaEstoque,"
                    SQL += "Departamento,"
                    SQL += "Setor,"
                    SQL += "Grupo,"
                    SQL += "SubGrupo,"
                    SQL += "Familia,"
                    SQL += "ProdutoEssencial,"
                    SQL += "CodigoServicoPrestados,"
                    SQL += "NomeDatabaseSPED )"
                    SQL += " select o.cnpjcpfMandatorio,"
                    SQL += "o.Produto,"
                    SQL += "o.CB,"
                    SQL += "o.Apelido,"
                    SQL += "o.QtdeUnitICMSValorPauta,"
                    SQL += "o.ProdutoRegistroSped,"
                    SQL += "o.descricao,"
                    SQL += "o.UnidadeEstoque,"
                    SQL += "o.UnidadeComercial,"
                    SQL += "o.FatorConvComercial,"
                    SQL += "o.TipoItem,"
                    SQL += "o.GeneroItem,"
                    SQL += "o.CodigoServico,"
                    SQL += "o.OrigemMercadoria,"
                    SQL += "o.ContaContabil,"
                    SQL += "o.ContaContabilEntradas,"
                    SQL += "o.EX_IPI,"
                    SQL += "o.DataCadastramento,"
                    SQL += "o.DataAlteracaoTela,"
                    SQL += "o.UsuarioAlteracaoTela,"
                    SQL += "o.capitulo,"
                    SQL += "o.item,"
                    SQL += "o.IndicadorPropriedade,"
                    SQL += "o.CnpjCpfPropriedade,"
                    SQL += "o.ProdutoReferencialSPED,"
                    SQL += "o.flagCombustivel,"
                    SQL += "o.cProdANP,"
                    SQL += "o.DescricaoFiscal,"
                    SQL += "o.StatusAtualizacao,"
                    SQL += "o.FormulacaoDireta,"
                    SQL += "o.ArmazemSped,"
                    SQL += "o.DataCriacao,"
                    SQL += "o.UsuarioCriacao,"
                    SQL += "o.Desativado,"
                    SQL += "o.NaoSincBuffer,"
                    SQL += "o.IgnorarDivergICMS,"
                    SQL += "o.BloqueadoImpSped,"
                    SQL += "o.FlagGenerico,"
                    SQL += "o.FlagControlaEstoque,"
                    SQL += "o.Departamento,"
                    SQL += "o.Setor,"
                    SQL += "o.Grupo,"
                    SQL += "o.SubGrupo,"
                    SQL += "o.Familia,"
                    SQL += "o.ProdutoEssencial,"
                    SQL += "o.CodigoServicoPrestados,"
                    SQL += " NomeDatabaseSPED = " & aspas(dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim)
                    SQL = SQL + " from " & Tabela & " o (nolock)"
                    ' The server converts this text to a date for the comparison, which is why
                    ' DataUltimaSincronizacao is formatted as yyyy/MM/dd HH:mm:ss.
                    If Not bTodoRegistro Then
                        ' A product with a NULL DataCadastramento fails the >= comparison. It is
                        ' sent only in a full run.
                        SQL = SQL + " where o.DataCadastramento >= " & aspas(Format(DataUltimaSincronizacao, "yyyy/MM/dd HH:mm:ss"))
                    End If
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                    SQL = "insert #tProdutosCB ("
                    SQL += "cnpjcpfMandatorio,"
                    SQL += "Produto,"
                    SQL += "CB,"
                    SQL += "NomeDatabaseSPED )"
                    SQL += " select o.cnpjcpfMandatorio,"
                    SQL += " o.Produto,"
                    SQL += " o.CB,"
                    SQL += " NomeDatabaseSPED = " & aspas(dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim)
                    ' The barcode snapshot is never date filtered; the lead's whole ProdutosCB
                    ' is always taken. It must stay whole, since step 6 empties each target's
                    ' ProdutosCB before filling it from this snapshot.
                    SQL += " from " & TabelaImposto & " o (nolock)"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                    SQL = "insert #tProdutosFederal("
                    SQL += "cnpjcpfMandatorio,"
                    SQL += "Produto,"
                    SQL += "VigenciaInicio,"
                    SQL += "VigenciaFinal,"
                    SQL += "CSTIpi,"
                    SQL += "IPI,"
                    SQL += "ValorIPIPauta,"
                    SQL += "IndicadorApuracaoIPI,"
                    SQL += "LeiIPI,"
                    SQL += "CSTPis,"
                    SQL += "LRealPISAliq,"
                    SQL += "LRealPISAliqSaida,"
                    SQL += "LRealPISValor,"
                    SQL += "LRealPISMonofasico,"
                    SQL += "LPresPISAliq,"
                    SQL += "LPresPISValor,"
                    SQL += "LPresPISMonofasico,"
                    SQL += "LeiPIS,"
                    SQL += "CSTCofins,"
                    SQL += "LRealCOFINSAliq,"
                    SQL += "LRealCOFINSAliqSaida,"
                    SQL += "LRealCOFINSValor,"
                    SQL += "LRealCOFINSMonofasico,"
                    SQL += "LPresCOFINSAliq,"
                    SQL += "LPresCOFINSValor,"
                    SQL += "LPresCOFINSMonofasico,"
                    SQL += "LeiCOFINS,"
                    SQL += "UnidPISCofins,"
                    SQL += "ICMSPauta,"
                    SQL += "ValorICMSPauta,"
                    SQL += "LeiICMSPauta,"
                    SQL += "NatRecPIS,"
                    SQL += "NatRecCOFINS,"
                    SQL += "CSTPisSaida,"
                    SQL += "CSTCofinsSaida,"
                    SQL += "IndAtivProd,"
                    SQL += "CSTPisLP,"
                    SQL += "CSTPisSaidaLP,"
                    SQL += "CSTCofinsLP,"
                    SQL += "CSTCofinsSaidaLP,"
                    SQL += "NomeDatabaseSPED )"
                    SQL += " select o.cnpjcpfMandatorio,"
                    SQL += "o.Produto,"
                    SQL += "o.VigenciaInicio,"
                    SQL += "o.VigenciaFinal,"
                    SQL += "o.CSTIpi,"
                    SQL += "o.IPI,"
                    SQL += "o.ValorIPIPauta,"
                    SQL += "o.IndicadorApuracaoIPI,"
                    SQL += "o.LeiIPI,"
                    SQL += "o.CSTPis,"
                    SQL += "o.LRealPISAliq,"
                    SQL += "o.LRealPISAliqSaida,"
                    SQL += "o.LRealPISValor,"
                    SQL += "o.LRealPISMonofasico,"
                    SQL += "o.LPresPISAliq,"
                    SQL += "o.LPresPISValor,"
                    SQL += "o.LPresPISMonofasico,"
                    SQL += "o.LeiPIS,"
                    SQL += "o.CSTCofins,"
                    SQL += "o.LRealCOFINSAliq,"
                    SQL += "o.LRealCOFINSAliqSaida,"
                    SQL += "o.LRealCOFINSValor,"
                    SQL += "o.LRealCOFINSMonofasico,"
                    SQL += "o.LPresCOFINSAliq,"
                    SQL += "o.LPresCOFINSValor,"
                    SQL += "o.LPresCOFINSMonofasico,"
                    SQL += "o.LeiCOFINS,"
                    SQL += "o.UnidPISCofins,"
                    SQL += "o.ICMSPauta,"
                    SQL += "o.ValorICMSPauta,"
                    SQL += "o.LeiICMSPauta,"
                    SQL += "o.NatRecPIS,"
                    SQL += "o.NatRecCOFINS,"
                    SQL += "o.CSTPisSaida,"
                    SQL += "o.CSTCofinsSaida,"
                    SQL += "o.IndAtivProd,"
                    SQL += "o.CSTPisLP,"
                    SQL += "o.CSTPisSaidaLP,"
                    SQL += "o.CSTCofinsLP,"
                    SQL += "o.CSTCofinsSaidaLP,"
                    SQL += " NomeDatabaseSPED = " & aspas(dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim)
                    ' Federal and state tax rows are joined to the lead's Produtos so the same
                    ' DataCadastramento cutoff applies to them. A tax row whose product has no
                    ' Produtos row in the lead is never copied.
                    SQL += " from " & TabelaImpostoSefaz & " o (nolock), " & Tabela & " p (nolock)"
                    SQL += " where p.cnpjcpfMandatorio = o.cnpjcpfMandatorio"
                    SQL += " and p.Produto = o.Produto"
                    If Not bTodoRegistro Then
                        ' Example: in incremental mode, a product registered before the cutoff
                        ' contributes no federal rows. Step 7 deletes only products present in
                        ' this snapshot, so that product's federal rows in the targets stay as
                        ' they are.
                        SQL += " and p.DataCadastramento >= " & aspas(Format(DataUltimaSincronizacao, "yyyy/MM/dd HH:mm:ss"))
                    End If
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                    SQL = "insert #tProdutosSefaz("
                    SQL += "cnpjcpfMandatorio,"
                    SQL += "Produto,"
                    SQL += "UF,"
                    SQL += "VigenciaInicio,"
                    SQL += "VigenciaFinal,"
                    SQL += "CST,"
                    SQL += "ICMSAliqOpeInt,"
                    SQL += "ICMSAliqOpeIntFCP,"
                    SQL += "ICMSReducOpeInt,"
                    SQL += "ICMSAliqFinalOpeInt,"
                    SQL += "IVAOpeInt,"
                    SQL += "ICMSValorPautaOpeInt,"
                    SQL += "LeiICMSOpetInt,"
                    SQL += "IVAAjustado,"
                    SQL += "IVAAjustadoImp,"
                    SQL += "CSTBenefEspEntradaInd,"
                    SQL += "AliqBenefEspEntradaInd,"
                    SQL += "LeiBenefEspEntradaInd,"
                    SQL += "CSTVar,"
                    SQL += "ICMSAliqOpeIntVar,"
                    SQL += "ICMSAliqOpeIntFCPVar,"
                    SQL += "ICMSReducOpeIntVar,"
                    SQL += "ICMSAliqFinalOpeIntVar,"
                    SQL += "IVAOpeIntVar,"
                    SQL += "ICMSValorPautaOpeIntVar,"
                    SQL += "LeiICMSOpetIntVar,"
                    SQL += "IVAAjustadoVar,"
                    SQL += "IVAAjustadoImpVar,"
                    SQL += "ICMSAliqOpeIntAtc,"
                    SQL += "ICMSAliqOpeIntFCPAtc,"
                    SQL += "ICMSReducOpeIntAtc,"
                    SQL += "ICMSAliqFinalOpeIntAtc,"
                    SQL += "IVAOpeIntAtc,"
                    SQL += "ICMSValorPautaOpeIntAtc,"
                    SQL += "LeiICMSOpetIntAtc,"
                    SQL += "IVAAjustadoAtc,"
                    SQL += "IVAAjustadoImpAtc,"
                    SQL += "CSTBenefEspEntradaAtc,"
                    SQL += "AliqBenefEspEntradaAtc,"
                    SQL += "LeiBenefEspEntradaAtc,"
                    SQL += "CSTInd,"
                    SQL += "ICMSAliqConfaz,"
                    SQL += "IVAConfaz,"
                    SQL += "LeiICMSConfaz,"
                    SQL += "CSTBenefEspSaidaInterEst,"
                    SQL += "AliqBenefEspSaidaInterEst,"
                    SQL += "LeiBenefEspSaidaInterEst,"
                    SQL += "SaidaCSTInterEst,"
                    SQL += "ICMSReducOpeInterEst,"
                    SQL += "ICMSAliqOpeInterEst,"
                    SQL += "LeiICMSOpeInterEst,"
                    SQL += "ICMSReducOpeInterAliq1,"
                    SQL += "ICMSReducOpeInterReduc1,"
                    SQL += "ICMSReducOpeInterAliq2,"
                    SQL += "ICMSReducOpeInterReduc2,"
                    SQL += "ICMSReducOpeInterAliq3,"
                    SQL += "ICMSReducOpeInterReduc3,"
                    SQL += "ICMSReducOpeInterAliq4,"
                    SQL += "ICMSReducOpeInterReduc4,"
                    SQL += "ICMSReducOpeInterAliq5,"
                    SQL += "ICMSReducOpeInterReduc5,"
                    SQL += "ICMSReducOpeInterAliq6,"
                    SQL += "ICMSReducOpeInterReduc6,"
                    SQL += "SaidaICMSAliq,"
                    SQL += "SaidaICMSAliqFCP,"
                    SQL += "SaidaICMSAliqReducao,"
                    SQL += "SaidaICMSAliqECF,"
                    SQL += "SaidaLeiICMSFCP,"
                    SQL += "SaidaLeiICMS,"
                    SQL += "SaidaCST,"
                    SQL += "SaidaCSTECF,"
                    SQL += "flagFEEF,"
                    SQL += "ICMSAliqEfetiva,"
                    SQL += "Artigo ,"
                    SQL += "ArtigoVar ,"
                    SQL += "ArtigoAtc ,"
                    SQL += "IndAtivProd,"
                    SQL += "NomeDatabaseSPED )"
                    SQL += " select o.cnpjcpfMandatorio,"
                    SQL += "o.Produto,"
                    SQL += "o.UF,"
                    SQL += "o.VigenciaInicio,"
                    SQL += "o.VigenciaFinal,"
                    SQL += "o.CST,"
                    SQL += "o.ICMSAliqOpeInt,"
                    SQL += "o.ICMSAliqOpeIntFCP,"
                    SQL += "o.ICMSReducOpeInt,"
                    SQL += "o.ICMSAliqFinalOpeInt,"
                    SQL += "o.IVAOpeInt,"
                    SQL += "o.ICMSValorPautaOpeInt,"
                    SQL += "o.LeiICMSOpetInt,"
                    SQL += "o.IVAAjustado,"
                    SQL += "o.IVAAjustadoImp,"
                    SQL += "o.CSTBenefEspEntradaInd,"
                    SQL += "o.AliqBenefEspEntradaInd,"
                    SQL += "o.LeiBenefEspEntradaInd,"
                    SQL += "o.CSTVar,"
                    SQL += "o.ICMSAliqOpeIntVar,"
                    SQL += "o.ICMSAliqOpeIntFCPVar,"
                    SQL += "o.ICMSReducOpeIntVar,"
                    SQL += "o.ICMSAliqFinalOpeIntVar,"
                    SQL += "o.IVAOpeIntVar,"
                    SQL += "o.ICMSValorPautaOpeIntVar,"
                    SQL += "o.LeiICMSOpetIntVar,"
                    SQL += "o.IVAAjustadoVar,"
                    SQL += "o.IVAAjustadoImpVar,"
                    SQL += "o.ICMSAliqOpeIntAtc,"
                    SQL += "o.ICMSAliqOpeIntFCPAtc,"
                    SQL += "o.ICMSReducOpeIntAtc,"
                    SQL += "o.ICMSAliqFinalOpeIntAtc,"
                    SQL += "o.IVAOpeIntAtc,"
                    SQL += "o.ICMSValorPautaOpeIntAtc,"
                    SQL += "o.LeiICMSOpetIntAtc,"
                    SQL += "o.IVAAjustadoAtc,"
                    SQL += "o.IVAAjustadoImpAtc,"
                    SQL += "o.CSTBenefEspEntradaAtc,"
                    SQL += "o.AliqBenefEspEntradaAtc,"
                    SQL += "o.LeiBenefEspEntradaAtc,"
                    SQL += "o.CSTInd,"
                    SQL += "o.ICMSAliqConfaz,"
                    SQL += "o.IVAConfaz,"
                    SQL += "o.LeiICMSConfaz,"
                    SQL += "o.CSTBenefEspSaidaInterEst,"
                    SQL += "o.AliqBenefEspSaidaInterEst,"
                    SQL += "o.LeiBenefEspSaidaInterEst,"
                    SQL += "o.SaidaCSTInterEst,"
                    SQL += "o.ICMSReducOpeInterEst,"
                    SQL += "o.ICMSAliqOpeInterEst,"
                    SQL += "o.LeiICMSOpeInterEst,"
                    SQL += "o.ICMSReducOpeInterAliq1,"
                    SQL += "o.ICMSReducOpeInterReduc1,"
                    SQL += "o.ICMSReducOpeInterAliq2,"
                    SQL += "o.ICMSReducOpeInterReduc2,"
                    SQL += "o.ICMSReducOpeInterAliq3,"
                    SQL += "o.ICMSReducOpeInterReduc3,"
                    SQL += "o.ICMSReducOpeInterAliq4,"
                    SQL += "o.ICMSReducOpeInterReduc4,"
                    SQL += "o.ICMSReducOpeInterAliq5,"
                    SQL += "o.ICMSReducOpeInterReduc5,"
                    SQL += "o.ICMSReducOpeInterAliq6,"
                    SQL += "o.ICMSReducOpeInterReduc6,"
                    SQL += "o.SaidaICMSAliq,"
                    SQL += "o.SaidaICMSAliqFCP,"
                    SQL += "o.SaidaICMSAliqReducao,"
                    SQL += "o.SaidaICMSAliqECF,"
                    SQL += "o.SaidaLeiICMSFCP,"
                    SQL += "o.SaidaLeiICMS,"
                    SQL += "o.SaidaCST,"
                    SQL += "o.SaidaCSTECF,"
                    SQL += "o.flagFEEF,"
                    SQL += "o.ICMSAliqEfetiva,"
                    SQL += "o.Artigo ,"
                    SQL += "o.ArtigoVar ,"
                    SQL += "o.ArtigoAtc ,"
                    SQL += "o.IndAtivProd,"
                    SQL += " NomeDatabaseSPED = " & aspas(dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim)
                    SQL += " from " & TabelaMarc & " o (nolock), " & Tabela & " p (nolock)"
                    SQL += " where p.cnpjcpfMandatorio = o.cnpjcpfMandatorio"
                    SQL += " and p.Produto = o.Produto"
                    If Not bTodoRegistro Then
                        ' The same cutoff applies to the state rows. The ProdutosSefaz rows of an
                        ' older product are neither deleted nor replaced in step 8.
                        SQL += " and p.DataCadastramento >= " & aspas(Format(DataUltimaSincronizacao, "yyyy/MM/dd HH:mm:ss"))
                    End If
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()
                End If
                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()
            Next

            ' Qt decides whether steps 4 to 8 run, and it is the product count shown in the
            ' closing message.
            Dim Qt As Long
            Qt = 0
            ' Counts distinct Produto codes, not (cnpjcpfMandatorio, Produto) keys, so one
            ' code held under two cnpjcpfMandatorio values counts once. The final message
            ' reports this number.
            SQL = "select qtde = count(distinct Produto) from #tProdutos"
            cm.CommandText = SQL
            ' The reader has to be closed before cm runs another statement on this connection,
            ' which is why dr.Close follows the loop at once.
            dr = cm.ExecuteReader
            Do While dr.Read
                ' count always returns exactly one row, so the loop body runs once. Qt ends as
                ' that count, or 0 when #tProdutos is empty.
                Qt = dr.Item("qtde")
            Loop
            dr.Close()

            ' With nothing to send, steps 4 to 8 are skipped. Steps 9 and 10, the
            ' UltimaSincProdutos update and the closing message still run, so the sync time is
            ' recorded even when no product moved.
            If Qt = 0 Then
                ' This message only informs. Execution then falls through to steps 9 and 10 and
                ' the timestamp update.
                MsgBox("Não Existem Produtos a Serem Sincronizados Desde a Ultima Sincronização Efetuada!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Else

                lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0

                lblStatus.Text = "Status: (Passo 4/10) Atualizando as Bases Participantes"
                For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                    Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.Produtos"

                    lblStatus.Text = " Status: (Passo 4/10) Alterando Produtos do Cadastro nas Bases Participantes (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                    Application.DoEvents()

                    ' Every listed column is overwritten with the lead's value,
                    ' DataCadastramento included, so a target row takes the lead's
                    ' registration date. cnpjcpfMandatorio and Produto form the key and never
                    ' change.
                    If dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim <> BaseSPEDComandando Then
                        ' The update touches only keys the target already holds, and products it
                        ' lacks are inserted in step 5. flagJaUsadoSPED is not in the SET list, so
                        ' each base keeps its own flag until step 10.
                        SQL = "update " & Tabela & " with (rowlock) set "
                        SQL += "CB = o.CB,"
                        SQL += "Apelido = o.Apelido,"
                        SQL += "QtdeUnitICMSValorPauta = o.QtdeUnitICMSValorPauta,"
                        SQL += "ProdutoRegistroSped = o.ProdutoRegistroSped,"
                        SQL += "Descricao = o.Descricao,"
                        SQL += "DescricaoFiscal = o.DescricaoFiscal,"
                        SQL += "UnidadeEstoque = o.UnidadeEstoque,"
                        SQL += "UnidadeComercial = o.UnidadeComercial,"
                        SQL += "FatorConvComercial = o.FatorConvComercial,"
                        SQL += "TipoItem = o.TipoItem,"
                        SQL += "GeneroItem = o.GeneroItem,"
                        SQL += "CodigoServico = o.CodigoServico,"
                        SQL += "OrigemMercadoria = o.OrigemMercadoria,"
                        SQL += "ContaContabil = o.ContaContabil,"
                        SQL += "ContaContabilEntradas = o.ContaContabilEntradas,"
                        SQL += "EX_IPI = o.EX_IPI,"
                        SQL += "Capitulo = o.Capitulo,"
                        SQL += "Item = o.Item,"
                        SQL += "IndicadorPropriedade = o.IndicadorPropriedade,"
                        SQL += "CnpjCpfPropriedade = o.CnpjCpfPropriedade,"
                        SQL += "ProdutoReferencialSPED = o.ProdutoReferencialSPED,"
                        SQL += "flagCombustivel = o.flagCombustivel,"
                        SQL += "cProdANP = o.cProdANP,"
                        SQL += "FormulacaoDireta = o.FormulacaoDireta,"
                        SQL += "DataCadastramento = o.DataCadastramento,"
                        SQL += "DataAlteracaoTela = o.DataAlteracaoTela,"
                        SQL += "UsuarioAlteracaoTela = o.UsuarioAlteracaoTela,"
                        SQL += "ArmazemSped = o.ArmazemSped,"
                        SQL += "DataCriacao = o.DataCriacao,"
                        SQL += "UsuarioCriacao = o.UsuarioCriacao,"
                        SQL += "Desativado = o.Desativado,"
                        SQL += "NaoSincBuffer = o.NaoSincBuffer,"
                        SQL += "IgnorarDivergICMS = o.IgnorarDivergICMS,"
                        SQL += "FlagGenerico = o.FlagGenerico,"
                        SQL += "FlagControlaEstoque = o.FlagControlaEstoque,"
                        SQL += "Departamento = o.Departamento,"
                        SQL += "Setor = o.Setor,"
                        SQL += "Grupo = o.Grupo,"
                        SQL += "SubGrupo = o.SubGrupo,"
                        SQL += "Familia = o.Familia,"
                        SQL += "ProdutoEssencial = o.ProdutoEssencial,"
                        SQL += "CodigoServicoPrestados = o.CodigoServicoPrestados,"
                        SQL += "BloqueadoImpSped = o.BloqueadoImpSped"
                        ' #tProdutos holds only the lead's gathered rows. A target product missing
                        ' from the snapshot, because it is older than the cutoff or absent from
                        ' the lead, is left as it is.
                        SQL += " from #tProdutos o"
                        SQL += " where  o.cnpjcpfMandatorio = " & Tabela & ".cnpjcpfMandatorio"
                        SQL += " and o.Produto = " & Tabela & ".Produto"
                        cm.CommandText = SQL
                        cm.ExecuteNonQuery()
                    End If

                    ProgressBar.Value += 1
                    lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                    Application.DoEvents()
                Next

                lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0

                For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                    Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.Produtos"

                    lblStatus.Text = " Status: (Passo 5/10) Incluindo Novos Produtos do Cadastro nas Bases Participantes (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                    Application.DoEvents()

                    ' Inserts only keys this base lacks; keys already present were rewritten
                    ' by step 4.
                    If dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim <> BaseSPEDComandando Then
                        ' flagJaUsadoSPED is not written. A new product starts with whatever the
                        ' table supplies for that column, and takes 'S' in step 10 only if its key
                        ' is in #tMarc.
                        SQL = "insert " & Tabela & "("
                        SQL += "cnpjcpfMandatorio,"
                        SQL += "Produto,"
                        SQL += "CB,"
                        SQL += "Apelido,"
                        SQL += "QtdeUnitICMSValorPauta,"
                        SQL += "ProdutoRegistroSped,"
                        SQL += "descricao,"
                        SQL += "DescricaoFiscal,"
                        SQL += "UnidadeEstoque,"
                        SQL += "UnidadeComercial,"
                        SQL += "FatorConvComercial,"
                        SQL += "TipoItem,"
                        SQL += "GeneroItem,"
                        SQL += "CodigoServico,"
                        SQL += "OrigemMercadoria,"
                        SQL += "ContaContabil,"
                        SQL += "ContaContabilEntradas,"
                        SQL += "EX_IPI,"
                        SQL += "DataCadastramento,"
                        SQL += "DataAlteracaoTela,"
                        SQL += "UsuarioAlteracaoTela,"
                        SQL += "capitulo,"
                        SQL += "item,"
                        SQL += "IndicadorPropriedade,"
                        SQL += "CnpjCpfPropriedade,"
                        SQL += "ProdutoReferencialSPED,"
                        SQL += "FlagCombustivel,"
                        SQL += "cProdANP,"
                        SQL += "FormulacaoDireta,"
                        SQL += "ArmazemSped,"
                        SQL += "DataCriacao,"
                        SQL += "UsuarioCriacao,"
                        SQL += "Desativado,"
                        SQL += "NaoSincBuffer,"
                        SQL += "FlagGenerico,"
                        SQL += "FlagControlaEstoque,"
                        SQL += "Departamento,"
                        SQL += "Setor,"
                        SQL += "Grupo,"
                        SQL += "SubGrupo,"
                        SQL += "Familia,"
                        SQL += "ProdutoEssencial,"
                        SQL += "CodigoServicoPrestados,"
                        SQL += "BloqueadoImpSped,"
                        SQL += "IgnorarDivergICMS )"
                        SQL += " select o.cnpjcpfMandatorio,"
                        SQL += "o.Produto,"
                        SQL += "o.CB,"
                        SQL += "o.Apelido,"
                        SQL += "o.QtdeUnitICMSValorPauta,"
                        SQL += "o.ProdutoRegistroSped,"
                        SQL += "o.descricao,"
                        SQL += "o.DescricaoFiscal,"
                        SQL += "o.UnidadeEstoque,"
                        SQL += "o.UnidadeComercial,"
                        SQL += "o.FatorConvComercial,"
                        SQL += "o.TipoItem,"
                        SQL += "o.GeneroItem,"
                        SQL += "o.CodigoServico,"
                        SQL += "o.OrigemMercadoria,"
                        SQL += "o.ContaContabil,"
                        SQL += "o.ContaContabilEntradas,"
                        SQL += "o.EX_IPI,"
                        SQL += "o.DataCadastramento,"
                        SQL += "o.DataAlteracaoTela,"
                        SQL += "o.UsuarioAlteracaoTela,"
                        SQL += "o.capitulo,"
                        SQL += "o.item,"
                        SQL += "o.IndicadorPropriedade,"
                        SQL += "o.CnpjCpfPropriedade,"
                        SQL += "o.ProdutoReferencialSPED,"
                        SQL += "o.flagCombustivel,"
                        SQL += "o.cProdANP,"
                        SQL += "o.FormulacaoDireta,"
                        SQL += "o.ArmazemSped,"
                        SQL += "o.DataCriacao,"
                        SQL += "o.UsuarioCriacao,"
                        SQL += "o.Desativado,"
                        SQL += "o.NaoSincBuffer,"
                        SQL += "o.FlagGenerico,"
                        SQL += "o.FlagControlaEstoque,"
                        SQL += "o.Departamento,"
                        SQL += "o.Setor,"
                        SQL += "o.Grupo,"
                        SQL += "o.SubGrupo,"
                        SQL += "o.Familia,"
                        SQL += "o.ProdutoEssencial,"
                        SQL += "o.CodigoServicoPrestados,"
                        SQL += "o.BloqueadoImpSped,"
                        SQL += "o.IgnorarDivergICMS"
                        SQL += " from #tProdutos o"
                        SQL += " where not exists ( select 1 from " & Tabela & " d (nolock)"
                        SQL += " where d.cnpjcpfMandatorio = o.cnpjcpfMandatorio"
                        SQL += " and d.Produto = o.Produto)"
                        cm.CommandText = SQL
                        ' Keys present before step 4 were updated there, and the NOT EXISTS on
                        ' cnpjcpfMandatorio and Produto excludes them here, so each snapshot
                        ' product ends with one row per key in each target.
                        cm.ExecuteNonQuery()
                    End If

                    ProgressBar.Value += 1
                    lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                    Application.DoEvents()
                Next

                lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0

                For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                    TabelaImposto = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.ProdutosCB"

                    lblStatus.Text = " Status: (Passo 6/10) Atualizando Produtos X CB(EAN) do Cadastro nas Bases Participantes (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                    Application.DoEvents()

                    If dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim <> BaseSPEDComandando Then

                        ' The delete and the insert share one transaction and are committed
                        ' together, so the emptying and the refill reach other sessions as one
                        ' unit.
                        objTran = cn.BeginTransaction
                        ' A command run on a connection with a pending transaction must be
                        ' enlisted in it. So cm.Transaction is set right after BeginTransaction,
                        ' before the delete runs.
                        cm.Transaction = objTran

                        ' The whole ProdutosCB is replaced, in incremental mode too, since
                        ' #tProdutosCB always holds the lead's full table.
                        SQL = "DELETE FROM " & TabelaImposto
                        cm.CommandText = SQL
                        cm.ExecuteNonQuery()

                        SQL = "insert " & TabelaImposto & "("
                        SQL += "cnpjcpfMandatorio,"
                        SQL += "Produto,"
                        SQL += "CB )"
                        ' DISTINCT drops exact repeats of cnpjcpfMandatorio, Produto and CB.
                        SQL += " select distinct o.cnpjcpfMandatorio,"
                        SQL += "o.Produto,"
                        SQL += "o.CB "
                        ' Even in incremental mode this writes the lead's whole barcode table,
                        ' including barcodes of products that were not in this run's product
                        ' snapshot.
                        SQL += " from #tProdutosCB o"
                        cm.CommandText = SQL
                        cm.ExecuteNonQuery()

                        ' Commit ends the transaction, and a committed transaction no longer
                        ' reports a Connection. The Finally relies on that to roll back only a
                        ' transaction that is still pending.
                        objTran.Commit()

                    End If

                    ProgressBar.Value += 1
                    lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                    Application.DoEvents()
                Next

                lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0

                For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                    TabelaImpostoSefaz = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.ProdutosFederal"

                    lblStatus.Text = " Status: (Passo 7/10) Atualiz. Imp. Fed. do Cadastro nas Bases Participantes (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                    Application.DoEvents()

                    If dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim <> BaseSPEDComandando Then

                        ' A new transaction begins for each target base. Each base's federal
                        ' replacement commits, or is rolled back, on its own, and bases already
                        ' committed keep their changes if a later one fails.
                        objTran = cn.BeginTransaction
                        cm.Transaction = objTran

                        ' All federal rows of each product in the snapshot are removed before
                        ' the snapshot is inserted. Validity periods deleted in the lead
                        ' therefore disappear here too. Products outside the snapshot keep
                        ' their rows.
                        SQL = "delete " & TabelaImpostoSefaz & " with (rowlock)"
                        ' The delete matches on cnpjcpfMandatorio and Produto only. Every validity
                        ' period of a snapshot product is removed, and the insert then restores
                        ' exactly the lead's periods.
                        SQL = SQL + " where exists ( select 1 from #tProdutosFederal o"
                        SQL = SQL + " where o.cnpjcpfMandatorio = " & TabelaImpostoSefaz & ".cnpjcpfMandatorio"
                        SQL = SQL + " and o.Produto = " & TabelaImpostoSefaz & ".Produto)"
                        cm.CommandText = SQL
                        cm.ExecuteNonQuery()

                        SQL = "insert " & TabelaImpostoSefaz & "("
                        SQL += "cnpjcpfMandatorio,"
                        SQL += "Produto,"
                        SQL += "VigenciaInicio,"
                        SQL += "VigenciaFinal,"
                        SQL += "CSTIpi,"
                        SQL += "IPI,"
                        SQL += "ValorIPIPauta,"
                        SQL += "IndicadorApuracaoIPI,"
                        SQL += "LeiIPI,"
                        SQL += "CSTPis,"
                        SQL += "LRealPISAliq,"
                        SQL += "LRealPISAliqSaida,"
                        SQL += "LRealPISValor,"
                        SQL += "LRealPISMonofasico,"
                        SQL += "LPresPISAliq,"
                        SQL += "LPresPISValor,"
                        SQL += "LPresPISMonofasico,"
                        SQL += "LeiPIS,"
                        SQL += "CSTCofins,"
                        SQL += "LRealCOFINSAliq,"
                        SQL += "LRealCOFINSAliqSaida,"
                        SQL += "LRealCOFINSValor,"
                        SQL += "LRealCOFINSMonofasico,"
                        SQL += "LPresCOFINSAliq,"
                        SQL += "LPresCOFINSValor,"
                        SQL += "LPresCOFINSMonofasico,"
                        SQL += "LeiCOFINS,"
                        SQL += "UnidPISCofins,"
                        SQL += "ICMSPauta,"
                        SQL += "ValorICMSPauta,"
                        SQL += "LeiICMSPauta,"
                        SQL += "NatRecPIS,"
                        SQL += "NatRecCOFINS,"
                        SQL += "CSTPisSaida,"
                        SQL += "CSTCofinsSaida, "
                        SQL += "CSTPisLP,"
                        SQL += "CSTPisSaidaLP,"
                        SQL += "CSTCofinsLP,"
                        SQL += "CSTCofinsSaidaLP,"
                        SQL += "IndAtivProd )"
                        ' DISTINCT removes exact repeats among the snapshot rows before they reach
                        ' the target.
                        SQL += " select distinct o.cnpjcpfMandatorio,"
                        SQL += "o.Produto,"
                        SQL += "o.VigenciaInicio,"
                        SQL += "o.VigenciaFinal,"
                        SQL += "o.CSTIpi,"
                        SQL += "o.IPI,"
                        SQL += "o.ValorIPIPauta,"
                        SQL += "o.IndicadorApuracaoIPI,"
                        SQL += "o.LeiIPI,"
                        SQL += "o.CSTPis,"
                        SQL += "o.LRealPISAliq,"
                        SQL += "o.LRealPISAliqSaida,"
                        SQL += "o.LRealPISValor,"
                        SQL += "o.LRealPISMonofasico,"
                        SQL += "o.LPresPISAliq,"
                        SQL += "o.LPresPISValor,"
                        SQL += "o.LPresPISMonofasico,"
                        SQL += "o.LeiPIS,"
                        SQL += "o.CSTCofins,"
                        SQL += "o.LRealCOFINSAliq,"
                        SQL += "o.LRealCOFINSAliqSaida,"
                        SQL += "o.LRealCOFINSValor,"
                        SQL += "o.LRealCOFINSMonofasico,"
                        SQL += "o.LPresCOFINSAliq,"
                        SQL += "o.LPresCOFINSValor,"
                        SQL += "o.LPresCOFINSMonofasico,"
                        SQL += "o.LeiCOFINS,"
                        SQL += "o.UnidPISCofins,"
                        SQL += "o.ICMSPauta,"
                        SQL += "o.ValorICMSPauta,"
                        SQL += "o.LeiICMSPauta,"
                        SQL += "o.NatRecPIS,"
                        SQL += "o.NatRecCOFINS,"
                        SQL += "o.CSTPisSaida,"
                        SQL += "o.CSTCofinsSaida, "
                        SQL += "o.CSTPisLP,"
                        SQL += "o.CSTPisSaidaLP,"
                        SQL += "o.CSTCofinsLP,"
                        SQL += "o.CSTCofinsSaidaLP,"
                        SQL += "o.IndAtivProd "
                        SQL += " from #tProdutosFederal o"
                        cm.CommandText = SQL
                        cm.ExecuteNonQuery()

                        objTran.Commit()

                    End If

                    ProgressBar.Value += 1
                    lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                    Application.DoEvents()
                Next

                lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0

                For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                    TabelaMarc = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.ProdutosSefaz"

                    lblStatus.Text = " Status: (Passo 8/10) Atualizando Impostos Sefaz do Cadastro nas Bases Participantes (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                    Application.DoEvents()

                    If dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim <> BaseSPEDComandando Then

                        ' As in step 7, the state-row replacement of each target runs in its own
                        ' transaction. A failure between the delete and the insert leaves the
                        ' base's previous rows in place after the rollback.
                        objTran = cn.BeginTransaction
                        cm.Transaction = objTran

                        ' Same replacement per product for the state rows, covering every UF
                        ' of that product at once.
                        SQL = "delete " & TabelaMarc & " with (rowlock)"
                        ' Because the match is on the product key alone, a UF the lead no longer
                        ' holds for that product is removed from the target as well.
                        SQL = SQL + " where exists ( select 1 from #tProdutosSefaz o"
                        SQL = SQL + " where o.cnpjcpfMandatorio = " & TabelaMarc & ".cnpjcpfMandatorio"
                        SQL = SQL + " and o.Produto = " & TabelaMarc & ".Produto)"
                        cm.CommandText = SQL
                        cm.ExecuteNonQuery()

                        SQL = "insert " & TabelaMarc & "("
                        SQL += "cnpjcpfMandatorio,"
                        SQL += "Produto,"
                        SQL += "UF,"
                        SQL += "VigenciaInicio,"
                        SQL += "VigenciaFinal,"
                        SQL += "CST,"
                        SQL += "ICMSAliqOpeInt,"
                        SQL += "ICMSAliqOpeIntFCP,"
                        SQL += "ICMSReducOpeInt,"
                        SQL += "ICMSAliqFinalOpeInt,"
                        SQL += "IVAOpeInt,"
                        SQL += "ICMSValorPautaOpeInt,"
                        SQL += "LeiICMSOpetInt,"
                        SQL += "IVAAjustado,"
                        SQL += "IVAAjustadoImp,"
                        SQL += "CSTBenefEspEntradaInd,"
                        SQL += "AliqBenefEspEntradaInd,"
                        SQL += "LeiBenefEspEntradaInd,"
                        SQL += "CSTVar,"
                        SQL += "ICMSAliqOpeIntVar,"
                        SQL += "ICMSAliqOpeIntFCPVar,"
                        SQL += "ICMSReducOpeIntVar,"
                        SQL += "ICMSAliqFinalOpeIntVar,"
                        SQL += "IVAOpeIntVar,"
                        SQL += "ICMSValorPautaOpeIntVar,"
                        SQL += "LeiICMSOpetIntVar,"
                        SQL += "IVAAjustadoVar,"
                        SQL += "IVAAjustadoImpVar,"
                        SQL += "ICMSAliqOpeIntAtc,"
                        SQL += "ICMSAliqOpeIntFCPAtc,"
                        SQL += "ICMSReducOpeIntAtc,"
                        SQL += "ICMSAliqFinalOpeIntAtc,"
                        SQL += "IVAOpeIntAtc,"
                        SQL += "ICMSValorPautaOpeIntAtc,"
                        SQL += "LeiICMSOpetIntAtc,"
                        SQL += "IVAAjustadoAtc,"
                        SQL += "IVAAjustadoImpAtc,"
                        SQL += "CSTBenefEspEntradaAtc,"
                        SQL += "AliqBenefEspEntradaAtc,"
                        SQL += "LeiBenefEspEntradaAtc,"
                        SQL += "CSTInd,"
                        SQL += "ICMSAliqConfaz,"
                        SQL += "IVAConfaz,"
                        SQL += "LeiICMSConfaz,"
                        SQL += "CSTBenefEspSaidaInterEst,"
                        SQL += "AliqBenefEspSaidaInterEst,"
                        SQL += "LeiBenefEspSaidaInterEst,"
                        SQL += "SaidaCSTInterEst,"
                        SQL += "ICMSReducOpeInterEst,"
                        SQL += "ICMSAliqOpeInterEst,"
                        SQL += "LeiICMSOpeInterEst,"
                        SQL += "ICMSReducOpeInterAliq1,"
                        SQL += "ICMSReducOpeInterReduc1,"
                        SQL += "ICMSReducOpeInterAliq2,"
                        SQL += "ICMSReducOpeInterReduc2,"
                        SQL += "ICMSReducOpeInterAliq3,"
                        SQL += "ICMSReducOpeInterReduc3,"
                        SQL += "ICMSReducOpeInterAliq4,"
                        SQL += "ICMSReducOpeInterReduc4,"
                        SQL += "ICMSReducOpeInterAliq5,"
                        SQL += "ICMSReducOpeInterReduc5,"
                        SQL += "ICMSReducOpeInterAliq6,"
                        SQL += "ICMSReducOpeInterReduc6,"
                        SQL += "SaidaICMSAliq,"
                        SQL += "SaidaICMSAliqFCP,"
                        SQL += "SaidaICMSAliqReducao,"
                        SQL += "SaidaICMSAliqECF,"
                        SQL += "SaidaLeiICMSFCP,"
                        SQL += "SaidaLeiICMS,"
                        SQL += "SaidaCST,"
                        SQL += "SaidaCSTECF, "
                        SQL += "flagFEEF,"
                        SQL += "ICMSAliqEfetiva,"
                        SQL += "Artigo ,"
                        SQL += "ArtigoVar ,"
                        SQL += "ArtigoAtc ,"
                        SQL += "IndAtivProd )"
                        ' Unlike step 7, this select has no DISTINCT, so every snapshot row is
                        ' inserted as it stands.
                        SQL += " select o.cnpjcpfMandatorio,"
                        SQL += "o.Produto,"
                        SQL += "o.UF,"
                        SQL += "o.VigenciaInicio,"
                        SQL += "o.VigenciaFinal,"
                        SQL += "o.CST,"
                        SQL += "o.ICMSAliqOpeInt,"
                        SQL += "o.ICMSAliqOpeIntFCP,"
                        SQL += "o.ICMSReducOpeInt,"
                        SQL += "o.ICMSAliqFinalOpeInt,"
                        SQL += "o.IVAOpeInt,"
                        SQL += "o.ICMSValorPautaOpeInt,"
                        SQL += "o.LeiICMSOpetInt,"
                        SQL += "o.IVAAjustado,"
                        SQL += "o.IVAAjustadoImp,"
                        SQL += "o.CSTBenefEspEntradaInd,"
                        SQL += "o.AliqBenefEspEntradaInd,"
                        SQL += "o.LeiBenefEspEntradaInd,"
                        SQL += "o.CSTVar,"
                        SQL += "o.ICMSAliqOpeIntVar,"
                        SQL += "o.ICMSAliqOpeIntFCPVar,"
                        SQL += "o.ICMSReducOpeIntVar,"
                        SQL += "o.ICMSAliqFinalOpeIntVar,"
                        SQL += "o.IVAOpeIntVar,"
                        SQL += "o.ICMSValorPautaOpeIntVar,"
                        SQL += "o.LeiICMSOpetIntVar,"
                        SQL += "o.IVAAjustadoVar,"
                        SQL += "o.IVAAjustadoImpVar,"
                        SQL += "o.ICMSAliqOpeIntAtc,"
                        SQL += "o.ICMSAliqOpeIntFCPAtc,"
                        SQL += "o.ICMSReducOpeIntAtc,"
                        SQL += "o.ICMSAliqFinalOpeIntAtc,"
                        SQL += "o.IVAOpeIntAtc,"
                        SQL += "o.ICMSValorPautaOpeIntAtc,"
                        SQL += "o.LeiICMSOpetIntAtc,"
                        SQL += "o.IVAAjustadoAtc,"
                        SQL += "o.IVAAjustadoImpAtc,"
                        SQL += "o.CSTBenefEspEntradaAtc,"
                        SQL += "o.AliqBenefEspEntradaAtc,"
                        SQL += "o.LeiBenefEspEntradaAtc,"
                        SQL += "o.CSTInd,"
                        SQL += "o.ICMSAliqConfaz,"
                        SQL += "o.IVAConfaz,"
                        SQL += "o.LeiICMSConfaz,"
                        SQL += "o.CSTBenefEspSaidaInterEst,"
                        SQL += "o.AliqBenefEspSaidaInterEst,"
                        SQL += "o.LeiBenefEspSaidaInterEst,"
                        SQL += "o.SaidaCSTInterEst,"
                        SQL += "o.ICMSReducOpeInterEst,"
                        SQL += "o.ICMSAliqOpeInterEst,"
                        SQL += "o.LeiICMSOpeInterEst,"
                        SQL += "o.ICMSReducOpeInterAliq1,"
                        SQL += "o.ICMSReducOpeInterReduc1,"
                        SQL += "o.ICMSReducOpeInterAliq2,"
                        SQL += "o.ICMSReducOpeInterReduc2,"
                        SQL += "o.ICMSReducOpeInterAliq3,"
                        SQL += "o.ICMSReducOpeInterReduc3,"
                        SQL += "o.ICMSReducOpeInterAliq4,"
                        SQL += "o.ICMSReducOpeInterReduc4,"
                        SQL += "o.ICMSReducOpeInterAliq5,"
                        SQL += "o.ICMSReducOpeInterReduc5,"
                        SQL += "o.ICMSReducOpeInterAliq6,"
                        SQL += "o.ICMSReducOpeInterReduc6,"
                        SQL += "o.SaidaICMSAliq,"
                        SQL += "o.SaidaICMSAliqFCP,"
                        SQL += "o.SaidaICMSAliqReducao,"
                        SQL += "o.SaidaICMSAliqECF,"
                        SQL += "o.SaidaLeiICMSFCP,"
                        SQL += "o.SaidaLeiICMS,"
                        SQL += "o.SaidaCST,"
                        SQL += "o.SaidaCSTECF, "
                        SQL += "o.flagFEEF,"
                        SQL += "o.ICMSAliqEfetiva,"
                        SQL += "o.Artigo ,"
                        SQL += "o.ArtigoVar ,"
                        SQL += "o.ArtigoAtc ,"
                        SQL += "o.IndAtivProd "
                        SQL += " from #tProdutosSefaz o"
                        cm.CommandText = SQL
                        cm.ExecuteNonQuery()

                        objTran.Commit()

                    End If

                    ProgressBar.Value += 1
                    lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                    Application.DoEvents()
                Next

            End If

            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0
            ProgressBar.Maximum = dt.Tables("TabelaBasesSPED").Rows.Count
            ProgressBar.Visible = True : lblProgressBar.Visible = True

            lblStatus.Text = " Status: (Passo 9/10) Marcando Produtos Excluidos na Base SPED"
            Application.DoEvents()

            For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.Produtos_Log"

                lblStatus.Text = " Status: (Passo 9/10)  Marcando Produtos Excluidos na Base (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                If dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim = BaseSPEDComandando Then

                    ' Marks as synced every lead Produtos_Log row for the gathered products,
                    ' matched on Produto only. Rows of other AcaoExecutada values for those
                    ' products are marked too. This runs even when no product was sent.
                    SQL = "update " & Tabela & " with (rowlock)"
                    ' Step 2 ran earlier in this same call, so a logged deletion is marked here
                    ' only after it has been replayed in every target.
                    SQL = SQL + " set SINC = 'S'"
                    SQL = SQL + " where exists ( select 1 from #tProdutos_Log o "
                    SQL = SQL + " where o.Produto = " & Tabela & ".Produto"
                    SQL = SQL + " )"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                End If

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()
            Next

            ' Step 10 runs outside the Qt test. Flags gathered in step 3-A spread even when no
            ' product changed.
            For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.Produtos"

                lblStatus.Text = " Status: (Passo 10/10) Marcando Produtos Já usados no SPED (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                ' Runs in every base, the lead included, with the keys gathered in step 3-A. A
                ' product already used in SPED in one base is flagged in every base that holds
                ' the same cnpjcpfMandatorio and Produto. Nothing in this function sets the
                ' flag back to 'N'.
                SQL = "update " & Tabela & " with (rowlock)"
                SQL = SQL + " set flagJaUsadoSPED = 'S'"
                SQL = SQL + " where exists ( select 1 from #tMarc o "
                SQL = SQL + " where o.cnpjcpfMandatorio = " & Tabela & ".cnpjcpfMandatorio"
                SQL = SQL + " and o.Produto = " & Tabela & ".Produto"
                SQL = SQL + " )"
                cm.CommandText = SQL
                cm.ExecuteNonQuery()
            Next

            ' The SPED work ends here; the same connection object is reopened on MYGASGER to
            ' record the sync time.
            If cn.State = ConnectionState.Open Then
                ' Closing the SPED session drops every # table built in this block, so nothing
                ' after this point can read them.
                cn.Close()
            End If

            ' ----------------------------------- Atualizar Data/Hora Ultima Sincronizacao
            cn.ConnectionString = MySettingsConnectionStringMYGASGER

            ' cn was closed just above, so this reopen always runs, now against MYGASGER.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            lblStatus.Text = "Status: Atualizando Data/Hora Ultima Sincronizacao"
            Application.DoEvents()

            ' The table name has no database qualifier, so it resolves in the database that
            ' MySettingsConnectionStringMYGASGER opens.
            SQL = "update TORROREXCaixaEntrada with (rowlock)"
            ' OLE DB binds ? markers by position and ignores the parameter names. The
            ' parameters must be added in the order of the markers.
            SQL = SQL + " set UltimaSincProdutos = ?"
            SQL = SQL + " where isnull(CaixaEntradaBaseRelacionaProdu,'') = ?"
            SQL = SQL + " and Status = 'A'"
            cm.CommandText = SQL
            ' Clearing first ensures that only the two parameters added next are bound, in order,
            ' to the two markers.
            cm.Parameters.Clear()
            ' The stored time is dtaIni as filled by PopulaTabelaBasesSPEDFilhas, not DataIni,
            ' and it is passed as text in yyyy/MM/dd HH:mm:ss.
            cm.Parameters.AddWithValue("@UltimaSincProdutos", Format(dtaIni, "yyyy/MM/dd HH:mm:ss"))
            ' A Nothing CaixaEntradaBaseRelacionaProduto becomes "". Together with the ISNULL
            ' above, that also matches rows whose column is NULL. Only rows with Status 'A'
            ' are stamped.
            cm.Parameters.AddWithValue("@CaixaEntradaBaseRelacionaProdu", If(CaixaEntradaBaseRelacionaProduto, ""))
            ' Every active inbox whose reference inbox equals CaixaEntradaBaseRelacionaProduto is
            ' stamped. That covers the whole group sharing the reference, not only the inbox this
            ' form was opened for.
            cm.ExecuteNonQuery()
            ' The parameters are cleared again, so that a later use of cm does not find them still
            ' bound.
            cm.Parameters.Clear()

            ' DateDiff by minutes drops the seconds: a run of 2 minutes 59 seconds reports 2,
            ' and anything under a minute reports 0.
            QtdeMinuto = DateDiff(DateInterval.Minute, DataIni, Now)

            ' Str puts a leading space before a positive number, which Trim removes.
            MsgBox("Sincronizado " & Trim(Str(Qt)) & " Produtos em " & dt.Tables("TabelaBasesSPED").Rows.Count & " Database em " & Format(QtdeMinuto, "#0") & " minutos", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "MENSAGEM")

        End If

        ' Holidays are copied one way from the lead, and each other base receives only the
        ' ones that apply to it.
        If btnBotao.Name = "optFeriados" Then

            lblStatus.Text = "Status: (Passo 1/3) Efetuando a Leitura do Cadastro de Feriados"
            Application.DoEvents()

            ' cria tabela temporaria para o Sincronizar Feriados
            SQL = "Create table #Feriados ("
            ' Data is a date column, so in step 3 holidays are compared by day only.
            SQL = SQL + " Data date,"
            SQL = SQL + " Tipo char(1),"
            SQL = SQL + " CodigoCidade char(7),"
            SQL = SQL + " UF Char(2),"
            SQL = SQL + " Descricao varchar(100),"
            SQL = SQL + " NomeDatabaseSPED varchar(25) )"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' Only the lead's TORROREXFeriados is read; the other iterations just advance the
            ' progress bar.
            For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.TORROREXFeriados"

                lblStatus.Text = " Status: (Passo 2/3) Inventariar Cadastro de Feriados (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                ' insere dados caixa entrada padrao do TORROREX
                If dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim = BaseSPEDComandando Then

                    SQL = "insert #Feriados ("
                    SQL = SQL + "Data,"
                    SQL = SQL + "Tipo,"
                    SQL = SQL + "CodigoCidade,"
                    SQL = SQL + "UF,"
                    SQL = SQL + "Descricao,"
                    SQL += "NomeDatabaseSPED)"
                    SQL += " select o.Data,"
                    SQL += "o.Tipo,"
                    SQL += "o.CodigoCidade,"
                    SQL += "o.UF,"
                    SQL += "o.Descricao,"
                    SQL += " NomeDatabaseSPED = " & aspas(dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim)
                    ' Only the lead's TORROREXFeriados is read here, and the NomeDatabaseSPED tag
                    ' records that origin on each row.
                    SQL = SQL + " from " & Tabela & " o (nolock)"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()
                End If

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()
            Next

            lblProgressBar.Text = "" : ProgressBar.Minimum = 0 : ProgressBar.Value = 0

            For x = 0 To dt.Tables("TabelaBasesSPED").Rows.Count - 1

                Tabela = "[" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.TORROREXFeriados"

                lblStatus.Text = "Status: (Passo 3/3) Atualizando/Inserindo nas Bases (" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & ")"
                Application.DoEvents()

                If dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim <> BaseSPEDComandando Then

                    ' Emptying first means holidays entered only in this base are lost.
                    SQL = "DELETE FROM " & Tabela
                    ' The delete commits by itself. If the insert fails, the base keeps no
                    ' holidays until a later run succeeds.
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()

                    ' The comma join with this base's TORROREXCaixaEntrada decides what
                    ' applies. Tipo 'F' holidays always apply. Tipo 'E' applies when its UF
                    ' matches a caixa row, and Tipo 'M' when its CodigoCidade matches one. A
                    ' base with no caixa rows gets no holidays at all, not even 'F' ones.
                    ' DISTINCT removes the repeats when several caixa rows match the same
                    ' holiday.
                    SQL = "insert " & Tabela & "("
                    SQL = SQL + "Data,"
                    SQL = SQL + "Tipo,"
                    SQL = SQL + "CodigoCidade,"
                    SQL = SQL + "UF,"
                    SQL = SQL + "Descricao)"
                    SQL = SQL + " select distinct o.Data,"
                    SQL = SQL + "o.Tipo,"
                    SQL = SQL + "o.CodigoCidade,"
                    SQL = SQL + "o.UF,"
                    SQL = SQL + "o.Descricao"
                    SQL = SQL + " from #Feriados o , [" & dt.Tables("TabelaBasesSPED").Rows(x).Item("NomeDatabaseSPED").ToString.Trim & "].dbo.TORROREXCaixaEntrada c "
                    ' This check reads the table as it was before the insert, which right after
                    ' the delete is empty. Example: an 'E' holiday for SP and another 'E' holiday
                    ' on the same day for RJ both reach a base whose caixa rows include SP and RJ.
                    SQL = SQL + " where not exists ( select 1 from " & Tabela & " d (nolock)"
                    SQL = SQL + " where d.Data = o.Data"
                    SQL = SQL + " and d.Tipo = o.Tipo )"
                    ' Example: a base whose only caixa row has UF MG and a given CodigoCidade
                    ' receives every 'F' holiday, the 'E' holidays for MG, and the 'M' holidays of
                    ' that city.
                    SQL = SQL + " and ((o.Tipo = 'F') or (o.Tipo = 'E' and o.UF = c.UF) or (o.Tipo = 'M' and o.CodigoCidade = c.CodigoCidade))"
                    cm.CommandText = SQL
                    cm.ExecuteNonQuery()
                End If

                ProgressBar.Value += 1
                lblProgressBar.Text = ProgressBar.Value & "/" & ProgressBar.Maximum
                Application.DoEvents()
            Next
        End If

        Finally
            ' Within this function objTran is assigned only in steps 6 to 8 of the Produto block.
            ' A committed transaction has no Connection, so this rolls back only a transaction
            ' left pending by an exception between BeginTransaction and Commit.
            If objTran IsNot Nothing AndAlso objTran.Connection Is cn Then
                ' Rolling back undoes the delete of that base's current step. The base keeps its
                ' previous barcodes or tax rows instead of an empty set.
                objTran.Rollback()
            End If
        ' For the Produto block this closes the MYGASGER connection opened for the sync time;
        ' for every other block it closes the SPED connection.
        If cn.State = ConnectionState.Open Then
            cn.Close()
        End If
        End Try

        ' A button name that matches no block still loads the base list, opens and closes the SPED
        ' connection, and returns True without changing any table.
        Return True

    End Function

End Class

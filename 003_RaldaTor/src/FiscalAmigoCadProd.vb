' Loads and saves product fiscal data (NCM, SPED referential, tax settings) for one CaixaEntrada,
' using the Produtos and FiscalAmigoCadProd tables and the PrFiscalAmigoCadProd procedure through
' OLE DB. Each public method opens the shared DB connection if it is closed, builds its statement
' in the shared SQL field, adds cmd's positional parameters in order through AdicionarParametro,
' runs the statement and closes the connection in Finally. The grid methods bind query results to
' a DataGridView, and SalvarRevisaoCadastro writes back the rows the user marked. The connection,
' command, reader and SQL text are instance fields, so calls on one instance must not overlap.
' Errors are rethrown as plain Exception objects with a prefixed message.
Imports MideFen.TORROREXMonitorFuncoes
Imports System.Data.OleDb

Public Class FiscalAmigoCadProd
    ''' <summary>
    ''' Its FalsoEAN call fills the SQL predicate that is spliced into the review query's
    ''' TrazerColecao CASE.
    ''' </summary>
    Dim Funcoes As New MideFen.TORROREXMonitorFuncoes
    Dim DB2 As New OleDbConnection
    Dim cmd2 As New OleDbCommand
    Dim DB As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim RS As OleDbDataReader
    Dim SQL As String = ""
    ''' <summary>
    ''' A CommandTimeout of 0 makes both commands wait without limit, so long procedure runs are not
    ''' cut off.
    ''' </summary>
    Public Sub New()
        DB.ConnectionString = My.Settings.ConnectionStringDB
        cmd.Connection = DB
        cmd.CommandTimeout = 0
        DB2.ConnectionString = My.Settings.ConnectionStringDB2
        cmd2.Connection = DB2
        cmd2.CommandTimeout = 0
    End Sub

    Private Sub AdicionarParametro(ByVal Valor As String)
        cmd.Parameters.Add("@p" & cmd.Parameters.Count.ToString, OleDbType.VarChar).Value = If(Valor, String.Empty)
    End Sub

    ''' <summary>
    ''' Works in two passes: every row flagged "SIM" is validated before any update runs, so one bad
    ''' row aborts the whole save with nothing written.
    ''' </summary>
    Public Sub SalvarRevisaoCadastro(ByRef DataGridView1 As DataGridView, ByVal CaixaEntrada As String)
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            Dim Lin As Integer
            For Lin = 0 To DataGridView1.Rows.Count - 1

                If DataGridView1.Rows(Lin).Cells("FlagSalvar").Value.ToString.Trim = "SIM" Then
                    ' Mid is 1-based, so this takes characters 10 to 12 of the referential and
                    ' compares them as text; "12345678.901" yields "901", which is not below
                    ' "900", and is rejected.
                    If Mid(DataGridView1.Rows(Lin).Cells("ProdutoReferencialSPED").Value.ToString.Trim, 10, 3) >= "900" Then
                        MsgBox("Não Pode Ser Atribuido Referencial >= '.900'" & vbCrLf & vbCrLf & _
                               "Processamento de Salvar Atribuições Não Será Continuado.", MsgBoxStyle.Information, "MENSAGEM")
                        ' Leaving from inside Try still runs Finally, which closes the connection.
                        Exit Sub
                    End If
                    ' The NCM must equal the first 8 characters of the referential; for example,
                    ' NCM "22021000" passes with referential "22021000.001".
                    If DataGridView1.Rows(Lin).Cells("NCM").Value.ToString.Trim <> Mid(DataGridView1.Rows(Lin).Cells("ProdutoReferencialSPED").Value.ToString.Trim, 1, 8) Then
                        MsgBox("Referencial IT Works Diverge do NCM no Produto: " & DataGridView1.Rows(Lin).Cells("Produto").Value.ToString.Trim & " - " & DataGridView1.Rows(Lin).Cells("Descricao").Value.ToString.Trim, MsgBoxStyle.Exclamation, "MENSAGEM")
                        MsgBox("Processamento de Salvar Atribuições Não Será Continuado.", MsgBoxStyle.Exclamation, "MENSAGEM")
                        Exit Sub
                    End If
                End If

            Next
            For Lin = 0 To DataGridView1.Rows.Count - 1

                If DataGridView1.Rows(Lin).Cells("FlagSalvar").Value.ToString.Trim = "SIM" Then
                    ' A flagged row with blank NCM and blank referential passes validation (Mid of
                    ' "" is "") but is skipped here, because neither condition holds.
                    If DataGridView1.Rows(Lin).Cells("NCM").Value.ToString.Trim.Length = 8 Or _
                        DataGridView1.Rows(Lin).Cells("ProdutoReferencialSPED").Value.ToString.Trim.Length <> 0 Then
                        SQL = "update Produtos SET "
                        SQL += " NCM = ?,"
                        SQL += " ProdutoReferencialSPED = ?,"
                        SQL += " ItWorksEAN = ?"
                        SQL += " where CaixaEntrada = ?"
                        SQL += " and  Produto = ?"
                        ' cmd is reused for every row, so without clearing, the parameter list
                        ' would grow and stop matching the five placeholders.
                        cmd.Parameters.Clear()
                        AdicionarParametro(DataGridView1.Rows(Lin).Cells("NCM").Value.ToString.Trim)
                        AdicionarParametro(DataGridView1.Rows(Lin).Cells("ProdutoReferencialSPED").Value.ToString.Trim)
                        AdicionarParametro(DataGridView1.Rows(Lin).Cells("ItWorksEAN").Value.ToString.Trim)
                        AdicionarParametro(CaixaEntrada)
                        AdicionarParametro(DataGridView1.Rows(Lin).Cells("Produto").Value.ToString.Trim)
                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                    End If
                End If

            Next
        Catch ex As OleDbException
            ' The OleDbException clause must come before the general one, since it derives from
            ' Exception; the original exception type is not kept, only its message.
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
            If DB2.State = ConnectionState.Open Then DB2.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Funcao "G" runs the procedure for the date range and returns nothing; "R" reads the counts
    ''' for the UF. Any other value only opens and closes the connection.
    ''' </summary>
    Public Sub GerarRevisarCadastro(ByVal CaixaEntrada As String, ByVal DataInicio As String, ByVal DataFinal As String, _
                                    ByVal UFCaixaEntrada As String, ByVal Funcao As String, ByRef QtdeCadastrados As String, _
                                    ByRef QtdeRevisados As String)
        ' Both counts are cleared first, so they stay empty if the procedure returns no row or an
        ' exception is raised.
        QtdeCadastrados = ""
        QtdeRevisados = ""
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            If Funcao = "G" Then
                SQL = "exec PrFiscalAmigoCadProd"
                SQL += " @Funcao = ?,"
                SQL += " @CaixaEntrada = ?,"
                SQL += " @Usuario = ?,"
                SQL += " @DataInicio = ?,"
                SQL += " @DataFinal = ?"
                cmd.Parameters.Clear()
                AdicionarParametro(Funcao)
                AdicionarParametro(CaixaEntrada)
                AdicionarParametro(My.Settings.UsuarioLogin)
                AdicionarParametro(DataInicio)
                AdicionarParametro(DataFinal)
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            End If
            If Funcao = "R" Then
                SQL = "exec PrFiscalAmigoCadProd"
                SQL += " @Funcao = ?,"
                SQL += " @CaixaEntrada = ?,"
                SQL += " @Usuario = ?,"
                SQL += " @UFEmitente = ?"
                cmd.Parameters.Clear()
                AdicionarParametro(Funcao)
                AdicionarParametro(CaixaEntrada)
                AdicionarParametro(My.Settings.UsuarioLogin)
                AdicionarParametro(UFCaixaEntrada)
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                ' Only the first returned row is read; the reader is closed before Finally closes
                ' the connection.
                If RS.Read Then
                    QtdeCadastrados = RS("QtdeCadastrados").ToString.Trim
                    QtdeRevisados = RS("QtdeRevisados").ToString.Trim
                End If
                RS.Close()
            End If
        Catch ex As OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The procedure runs with Funcao fixed to "S".
    ''' </summary>
    Public Sub SincronizarImpostos(ByVal CaixaEntrada As String, ByVal DataReferencia As String, _
                                    ByVal UFCaixaEntrada As String, _
                                    ByVal OptanteSimplesNacional As String, ByVal RegimeTributario As String, ByVal IndAtiv As String)
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "exec PrFiscalAmigoCadProd"
            SQL += " @Funcao = ?,"
            SQL += " @CaixaEntrada = ?,"
            SQL += " @Usuario = ?,"
            SQL += " @UFEmitente = ?,"
            SQL += " @DataReferencia = ?,"
            SQL += " @OptanteSimplesNacional = ?,"
            SQL += " @IndAtiv = ?,"
            SQL += " @RegimeTributario = ?"
            ' The parameters follow the placeholder order, so IndAtiv is added before
            ' RegimeTributario even though the signature lists them the other way round.
            cmd.Parameters.Clear()
            AdicionarParametro("S")
            AdicionarParametro(CaixaEntrada)
            AdicionarParametro(My.Settings.UsuarioLogin)
            AdicionarParametro(UFCaixaEntrada)
            ' CDate parses the text with the current culture and Format writes it as
            ' year/month/day; unparsable text raises an exception that surfaces as "Mensagem do
            ' Processamento".
            AdicionarParametro(Format(CDate(DataReferencia), "yyyy/MM/dd"))
            AdicionarParametro(OptanteSimplesNacional)
            AdicionarParametro(IndAtiv)
            AdicionarParametro(RegimeTributario)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Each row starts with FlagSalvar 'NÃO', so SalvarRevisaoCadastro writes only rows whose cell
    ''' the grid has changed to "SIM".
    ''' </summary>
    Public Sub PopularGridRevisao(ByRef DataGridView1 As DataGridView, ByVal CaixaEntrada As String, ByVal Filtro As String)
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            Dim strTemp As String = ""
            Funcoes.FalsoEAN("", "S", strTemp)
            SQL = "select "
            SQL += "p.Produto,"
            SQL += "p.EAN,"
            SQL += "p.Descricao,"
            SQL += "p.NCM,"
            SQL += "p.ProdutoReferencialSPED,"
            SQL += "p.ItWorksEAN,"
            SQL += " TrazerColecao =  case "
            SQL += " when " & strTemp.Replace("EAN", "EAN") & " then 'NAO'"
            ' When the FalsoEAN predicate does not match, TrazerColecao is 'SIM' only if
            ' dbo.NovoCalculaDigitoEAN of the EAN equals the EAN's last trimmed character;
            ' otherwise it is 'NAO'.
            SQL += " when dbo.NovoCalculaDigitoEAN(p.EAN) = right(rtrim(convert(varchar(14),p.EAN)),1) then 'SIM' else 'NAO' end,"
            SQL += " FlagSalvar = 'NÃO'"
            SQL += " from Produtos p with (NOLOCK)"
            SQL += " where p.CaixaEntrada = ?"
            cmd.Parameters.Clear()
            AdicionarParametro(CaixaEntrada)
            ' Filter names must match exactly after trimming; any other value adds no condition
            ' and lists every product of the CaixaEntrada.
            If Filtro.Trim = "Sem NCM" Then
                SQL += " and isnull(p.NCM,'') = ''"
            ElseIf Filtro.Trim = "Sem Revisão" Then
                SQL += " and isnull(p.ProdutoReferencialSPED,'') = ''"
            ElseIf Filtro.Trim = "Com Revisão" Then
                SQL += " and isnull(p.ProdutoReferencialSPED,'') <> ''"
            End If

            cmd.CommandText = SQL
            Dim DS As New DataSet
            Dim DA As New OleDb.OleDbDataAdapter
            DA.SelectCommand = cmd
            ' The connection is already open, so Fill leaves it open, and Finally closes it.
            DA.Fill(DS, "Tabela")
            Dim DV As DataView = New DataView(DS.Tables(0))
            DataGridView1.DataSource = DV
        Catch ex As OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
            If DB2.State = ConnectionState.Open Then DB2.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The LEFT JOIN keeps products that have no FiscalAmigoCadProd row; their tax columns come
    ''' back null. Style 103 renders DataReferencia as dd/mm/yyyy.
    ''' </summary>
    Public Sub PopularGridProdutos(ByRef DataGridView1 As DataGridView, ByRef UltimaDataReferencia As String, ByVal CaixaEntrada As String, ByVal Filtro As String, ByVal ConteudoFiltro As String)
        UltimaDataReferencia = ""
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "select "
            SQL += "p.Produto,"
            SQL += "p.EAN,"
            SQL += "p.Descricao,"
            SQL += "p.NCM,"
            SQL += "p.ProdutoReferencialSPED,"
            SQL += "p.ItWorksEAN,"
            SQL += "DataReferencia = convert(varchar(10),i.DataReferencia,103),"
            SQL += "i.SaidaCST,"
            SQL += "i.SaidaICMSAliq ,"
            SQL += "i.SaidaICMSAliqReducao,"
            SQL += "i.SaidaCSTECF,"
            SQL += "i.SaidaICMSAliqECF,"
            SQL += "i.SaidaCEST,"
            SQL += "i.CSTIpi,"
            SQL += "i.IPISaida,"
            SQL += "i.CSTPisCofins,"
            SQL += "i.PISSaida,"
            SQL += "i.COFINSSaida,"
            SQL += "i.NatRecPisCofins"
            SQL += " from Produtos p with (NOLOCK)"
            SQL += " LEFT JOIN FiscalAmigoCadProd i with (NOLOCK)"
            SQL += " ON (i.CaixaEntrada = p.CaixaEntrada AND i.Produto = p.Produto)"
            SQL += " where p.CaixaEntrada = ?"
            cmd.Parameters.Clear()
            AdicionarParametro(CaixaEntrada)
            If Filtro.Trim <> "<todos>" Then
                If Filtro.Trim = "Produto Específico" Then
                    SQL += " and p.Produto = ?"
                    AdicionarParametro(ConteudoFiltro)
                ElseIf Filtro.Trim = "EAN Específico" Then
                    ' Val reads the leading number from the text, so "789123" gives 789123,
                    ' "12abc" gives 12 and non-numeric text gives 0. try_convert yields null for
                    ' non-numeric EANs, so those rows never match.
                    SQL += " and try_convert(bigint,p.EAN) = " & Val(ConteudoFiltro)
                ElseIf Filtro.Trim = "Parte da Descrição" Then
                    SQL += " and p.Descricao LIKE '%' + ? + '%'"
                    AdicionarParametro(ConteudoFiltro)
                ElseIf Filtro.Trim = "Sem NCM" Then
                    SQL += " and isnull(p.NCM,'') = ''"
                ElseIf Filtro.Trim = "NCM" Then
                    SQL += " and p.NCM = ?"
                    AdicionarParametro(ConteudoFiltro)
                ElseIf Filtro.Trim = "Sem Revisão" Then
                    SQL += " and isnull(p.ProdutoReferencialSPED,'') = ''"
                End If
            End If
            ' Two SELECTs run in one batch, so Fill creates two tables: the product list in
            ' Tables(0) and the latest reference date in Tables(1).
            SQL += vbCrLf
            SQL += " select UltimaDataReferencia = max(DataReferencia) from FiscalAmigoCadProd i with (NOLOCK)"
            SQL += " where i.CaixaEntrada = ?"
            AdicionarParametro(CaixaEntrada)
            cmd.CommandText = SQL
            Dim DS As New DataSet
            Dim DA As New OleDb.OleDbDataAdapter
            DA.SelectCommand = cmd
            DA.Fill(DS, "Tabela")
            Dim DV As DataView = New DataView(DS.Tables(0))
            DataGridView1.DataSource = DV
            ' max over no rows still returns one row holding NULL; its text is empty, so
            ' UltimaDataReferencia stays "" and is otherwise reformatted as dd/MM/yyyy.
            If DS.Tables(1).Rows(0)("UltimaDataReferencia").ToString.Trim.Length <> 0 Then
                UltimaDataReferencia = Format(CDate(DS.Tables(1).Rows(0)("UltimaDataReferencia").ToString.Trim), "dd/MM/yyyy")
            End If
        Catch ex As OleDbException
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
            If DB2.State = ConnectionState.Open Then DB2.Close()
        End Try
    End Sub
End Class

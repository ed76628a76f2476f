' Moves rows of a referential chart of accounts between a DataGridView and the
' PlanoContasReferencial table over OleDb, always through the SPED connection string.
' CriarEstruturaTabela defines the ten expected columns and their maximum lengths, which
' ValidaImportacao uses to check the grid's columns and each cell, writing messages into an
' Inconsistencias column. GravaImportacao then optionally closes open periods with a DataFim and
' inserts or updates each grid row, keyed by CodigoConta plus DataInicioVigencia. PopulaGridImpExp
' fills a caller's DataSet with either one fixed sample row or rows filtered by the public filter
' fields. Every method shares one connection, one command and one SQL string, so calls must not
' overlap, and each database method closes the connection in its Finally block.
Imports System.Data
Imports System.Data.OleDb

Public Class PlanoContasReferencial

    ''' <summary>
    ''' Supplies SQLDate, whose result is concatenated straight into the SQL text wherever a date is
    ''' needed instead of a parameter.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' Shared by every database method; each one sets the SPED connection string, opens the
    ''' connection only if it is closed, and closes it in Finally.
    ''' </summary>
    Dim DB As New OleDbConnection
    ''' <summary>
    ''' Bound to DB once in the constructor and reused for every statement, so its parameter list
    ''' must be cleared before each new statement or values from the previous one would shift the
    ''' positional "?" bindings.
    ''' </summary>
    Dim cmd As New OleDbCommand
    ''' <summary>
    ''' Only holds the structure table built by CriarEstruturaTabela, which ValidaImportacao reads
    ''' as Tables(0).
    ''' </summary>
    Dim DataSet As New DataSet
    Dim dtAdapter As New OleDbDataAdapter

    'o usuário logado na aplicação senior
    Public MySettingsUsuarioLogin As String = ""

    Dim RS As OleDbDataReader
    Dim SQL As String

    Dim ConnectionStringSPED As String = ""
    Dim ConnectionStringCENTRALIZADOR As String = ""
    Dim ConnectionStringMYGASGER As String = ""

    ''' <summary>
    ''' Filters read by PopulaGridImpExp; a blank or whitespace value means no filter on that
    ''' column, and NomeConta matches as a substring.
    ''' </summary>
    Public DataInicioVigencia As String = ""
    Public CodigoNaturezaGrupo As String = ""
    Public IndicadorTipoConta As String = ""
    Public NivelConta As String = ""
    Public CodigoConta As String = ""
    Public NomeConta As String = ""
    Public CodigoContaRef As String = ""
    Public CNPJEstab As String = ""

    ''' <summary>
    ''' Only the connection strings are stored here; later methods switch DB.ConnectionString before
    ''' opening, and the command stays attached to the same connection object.
    ''' </summary>
    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String)
        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        With cmd
            .Connection = DB
        End With
    End Sub

    ''' <summary>
    ''' OleDb binds "?" placeholders by position, not by name, so the order of calls to this method
    ''' must match the order of "?" in the SQL text. Nothing becomes "" so a null cell still
    ''' produces a parameter and keeps the positions aligned.
    ''' </summary>
    Private Sub AdicionaParametro(ByVal Valor As String)
        If Valor Is Nothing Then Valor = ""
        cmd.Parameters.AddWithValue("?", Valor)
    End Sub

    ''' <summary>
    ''' Clears every table first, so the structure table is always at index 0. The MaxLength values
    ''' are the limits that ValidaImportacao enforces on cell text.
    ''' </summary>
    Private Sub CriarEstruturaTabela()

        Call DataSet.Tables.Clear()

        Dim dt As New DataTable("TabPlanoContasReferencial")

        dt.Columns.Add("DataInicioVigencia").MaxLength = 20
        dt.Columns.Add("DataFimVigencia").MaxLength = 20
        dt.Columns.Add("CodigoNaturezaGrupo").MaxLength = 2
        dt.Columns.Add("IndicadorTipoConta").MaxLength = 1
        dt.Columns.Add("NivelConta").MaxLength = 5
        dt.Columns.Add("CodigoConta").MaxLength = 255
        dt.Columns.Add("NomeConta").MaxLength = 60
        dt.Columns.Add("CodigoContaRef").MaxLength = 60
        dt.Columns.Add("CNPJEstab").MaxLength = 14
        dt.Columns.Add("DataInclusaoAlteracao").MaxLength = 20

        Call DataSet.Tables.Add(dt)

    End Sub

    ''' <summary>
    ''' Returns True only when all ten structure columns exist in the grid and no row collects a
    ''' message; a missing column stops before any row is checked.
    ''' </summary>
    Public Function ValidaImportacao(ByRef DataGridView1 As DataGridView, ByVal IndAtiv As String, ByVal RegimeTributario As String) As Boolean

        ValidaImportacao = True

        Call CriarEstruturaTabela()

        Dim Inconsistencias As String
        Inconsistencias = ""

        'no máximo na importação teremos campos desta qtde
        For i As Integer = 0 To DataSet.Tables(0).Columns.Count - 1
            ' Names are compared case-insensitively, and extra grid columns are allowed; only
            ' columns of the structure table must be present.
            Dim EhColuna As Boolean = False
            For ii As Integer = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.Columns(ii).Name.ToUpper = DataSet.Tables(0).Columns(i).ColumnName.ToUpper Then
                    EhColuna = True
                    Exit For
                End If
            Next
            If Not EhColuna Then
                Inconsistencias = Inconsistencias & vbNewLine & DataSet.Tables(0).Columns(i).ColumnName & " -> não presente na importação"
            End If
        Next
        ' All missing columns are reported together in one message, each on its own line.
        If Not Inconsistencias.Trim.Length = 0 Then
            MsgBox("Erro na Estrutura: " & Inconsistencias)
            ValidaImportacao = False
            Exit Function
        End If

        ' The cell loop below stops at Cells.Count - 2, so it relies on Inconsistencias being the
        ' last column to leave it out of the checks. For example, ten data columns plus
        ' Inconsistencias gives eleven cells and c runs 0 to 9.
        If Not DataGridView1.Columns(DataGridView1.Columns.Count - 1).Name = "Inconsistencias" Then
            DataGridView1.Columns.Add("Inconsistencias", "Inconsistencias")
        End If

        For r As Integer = 0 To DataGridView1.Rows.Count - 1
            Dim Incons As String
            Incons = ""
            For c As Integer = 0 To DataGridView1.Rows(r).Cells.Count - 2
                Dim Conteudo As String
                Conteudo = DataGridView1.Rows(r).Cells(c).Value.ToString.Trim

                'tamanho do conteúdo
                For i As Integer = 0 To DataSet.Tables(0).Columns.Count - 1
                    ' Only grid columns that match a structure column by name get a length check.
                    ' Example: CodigoNaturezaGrupo "001" has length 3, above MaxLength 2, and adds
                    ' a message.
                    If DataSet.Tables(0).Columns(i).ColumnName.ToUpper = DataGridView1.Columns(c).Name.ToUpper Then
                        If Conteudo.Length > DataSet.Tables(0).Columns(i).MaxLength Then
                            Incons = Incons & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(c).Name & "] Maior que " & DataSet.Tables(0).Columns(i).MaxLength & " caracteres"
                        End If
                        Exit For
                    End If
                Next


                If DataGridView1.Columns(c).Name.ToUpper = "DataInclusaoAlteracao".ToUpper Then
                    ' IsDate follows the current culture, so "31/12/2018" passes only where
                    ' day-first dates are accepted.
                    If Not IsDate(Trim(Conteudo)) Then
                        Incons = Incons & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(c).Name & "] Inválido "
                    End If
                ElseIf DataGridView1.Columns(c).Name.ToUpper = "CodigoNaturezaGrupo".ToUpper Then
                    ' The code must match one of these two-character values exactly after
                    ' trimming; "1" fails because it lacks the leading zero.
                    If Not Conteudo.Trim = "01" And Not Conteudo.Trim = "02" And Not Conteudo.Trim = "03" And Not Conteudo.Trim = "04" And Not Conteudo.Trim = "05" And Not Conteudo.Trim = "09" Then
                        Incons = Incons & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(c).Name & "] Inválido "
                    End If
                ElseIf DataGridView1.Columns(c).Name.ToUpper = "IndicadorTipoConta".ToUpper Then
                    ' The comparison is case-sensitive, so "a" is rejected.
                    If Not Conteudo.Trim = "S" And Not Conteudo.Trim = "A" Then
                        Incons = Incons & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(c).Name & "] Inválido "
                    End If
                ElseIf Conteudo.Trim = "2" AndAlso DataGridView1.Columns(c).Name.ToUpper = "CodigoBemPrincipal".ToUpper Then
                    'a principio não validar quando for bem
                    If DataGridView1.Rows(r).Cells("CodigoConta").Value.ToString.Trim.Length = 0 Then
                        ' Reached only when a grid column CodigoBemPrincipal holds "2" and the
                        ' row's CodigoConta is blank; the message names CodigoBemPrincipal.
                        Incons = Incons & vbNewLine & "Conteúdo em [" & DataGridView1.Columns("CodigoBemPrincipal").Name & "] Inválido "
                    End If
                ElseIf DataGridView1.Columns(c).Name.ToUpper = "DataInicioVigencia".ToUpper Then
                    ' The start date is mandatory: a blank value fails IsDate, unlike
                    ' DataFimVigencia below, which may be blank to mean an open period.
                    If Not IsDate(Trim(Conteudo)) Then
                        Incons = Incons & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(c).Name & "] Inválido "
                    End If
                ElseIf DataGridView1.Columns(c).Name.ToUpper = "DataFimVigencia".ToUpper Then
                    'Data invalida e não esta em branco
                    If Not IsDate(Trim(Conteudo)) And Not Trim(Conteudo) = "" Then
                        Incons = Incons & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(c).Name & "] Inválido "
                    End If
                End If
            Next
            ' Trim drops the leading newline of the first message. The loop keeps going after a
            ' failure so that every row gets its own message, and passing rows get an empty cell,
            ' which clears messages left by an earlier run.
            If Incons.Trim.Length > 0 Then
                DataGridView1.Rows(r).Cells("Inconsistencias").Value = Incons.Trim
                ValidaImportacao = False
            Else
                DataGridView1.Rows(r).Cells("Inconsistencias").Value = ""
            End If
        Next

    End Function

    ''' <summary>
    ''' The DataSet parameter shadows the field of the same name, so the structure table built by
    ''' CriarEstruturaTabela goes into the field, while Fill writes into the caller's DataSet.
    ''' </summary>
    Public Sub PopulaGridImpExp(ByRef DataSet As DataSet, ByVal Modalidade As String)

        Call CriarEstruturaTabela()

        Try

            DB.ConnectionString = ConnectionStringSPED

            If DB.State = ConnectionState.Closed Then DB.Open()

            cmd.Parameters.Clear()

            SQL = "select "

            ' "Template" returns one literal sample row with no FROM clause, giving the column
            ' names and value formats an import file should use.
            If Modalidade = "Template" Then

                ' Uses the "alias = value" column form and dd/mm/yyyy dates, the same text format
                ' that CONVERT style 103 produces in the real query below.
                SQL = SQL & "DataInicioVigencia  = '01/01/2018',"
                SQL = SQL & "DataFimVigencia     = '31/12/2018',"
                SQL = SQL & "CodigoNaturezaGrupo    = '01',"
                SQL = SQL & "IndicadorTipoConta     = 'A',"
                SQL = SQL & "NivelConta             = '10101',"
                SQL = SQL & "CodigoConta            = '000000000000000000000000000000000000000000000000000000000501',"
                SQL = SQL & "NomeConta              = 'Imposto de Renda a Recuperar',"
                SQL = SQL & "CodigoContaRef         = '000000000000000000000000000000000000000000000000000000000501',"
                SQL = SQL & "CNPJEstab    = '12345678901234',"
                SQL = SQL & "DataInclusaoAlteracao    = '01/01/2018' "
            Else

                ' Style 103 returns dates as dd/mm/yyyy text. Column order differs from the
                ' template, which is harmless because ValidaImportacao matches columns by name.
                SQL = SQL & "CONVERT(varchar, DataInicioVigencia,103) as DataInicioVigencia,"
                SQL = SQL & "CONVERT(varchar, DataFimVigencia,103) as DataFimVigencia,"
                SQL = SQL & "CONVERT(varchar, DataInclusaoAlteracao,103) as DataInclusaoAlteracao,"
                SQL = SQL & "CodigoNaturezaGrupo,"
                SQL = SQL & "IndicadorTipoConta,"
                SQL = SQL & "NivelConta,"
                SQL = SQL & "CodigoConta,"
                SQL = SQL & "NomeConta,"
                ' The table's COD_CTA_REF and CNPJ_EST are aliased to the grid column names that
                ' ValidaImportacao and GravaImportacao expect.
                SQL = SQL & "COD_CTA_REF as CodigoContaRef,"
                SQL = SQL & "CNPJ_EST as CNPJEstab"

                SQL = SQL & " from PlanoContasReferencial (nolock)"
                ' The always-true condition lets every optional filter simply append " AND ...".
                SQL = SQL & " where 0 = 0 "

                ' The start date is concatenated as a literal rather than bound, so it adds no
                ' parameter and leaves the positions of the "?" filters below unchanged.
                If Not DataInicioVigencia.Trim = "" Then SQL = SQL & " AND DataInicioVigencia = " & Funcoes.SQLDate(DataInicioVigencia, "S", "smalldatetime")
                If Not CodigoNaturezaGrupo.Trim = "" Then
                    SQL = SQL & " AND CodigoNaturezaGrupo = ?"
                    AdicionaParametro(CodigoNaturezaGrupo)
                End If
                If Not IndicadorTipoConta.Trim = "" Then
                    SQL = SQL & " AND IndicadorTipoConta = ?"
                    AdicionaParametro(IndicadorTipoConta)
                End If
                If Not NivelConta.Trim = "" Then
                    SQL = SQL & " AND NivelConta = ?"
                    AdicionaParametro(NivelConta)
                End If
                If Not CodigoConta.Trim = "" Then
                    SQL = SQL & " AND CodigoConta = ?"
                    AdicionaParametro(CodigoConta)
                End If
                If Not NomeConta.Trim = "" Then
                    SQL = SQL & " AND NomeConta like ?"
                    ' Wraps the name in wildcards, so NomeConta "Renda" matches "Imposto de Renda
                    ' a Recuperar".
                    AdicionaParametro("%" + NomeConta + "%")
                End If
                If Not CodigoContaRef.Trim = "" Then
                    SQL = SQL & " AND COD_CTA_REF = ?"
                    AdicionaParametro(CodigoContaRef)
                End If
                If Not CNPJEstab.Trim = "" Then
                    SQL = SQL & " AND CNPJ_EST = ?"
                    AdicionaParametro(CNPJEstab)
                End If


            End If

            cmd.CommandText = SQL

            Dim da As New OleDbDataAdapter
            da.SelectCommand = cmd
            ' Fill adds rows to an existing table of this name in the caller's DataSet, or creates
            ' the table if it is missing.
            da.Fill(DataSet, "TabPlanoContasReferencial")

        Catch ex As OleDbException
            ' Errors end in a message box and the Sub returns normally, so the caller cannot tell
            ' a failed query from an empty result.
            MsgBox("Mensagem do Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only if every row is processed without an exception. The statements run without
    ''' a transaction, so rows written before a failure stay written.
    ''' </summary>
    Public Function GravaImportacao(ByRef DataGridView1 As DataGridView, ByRef ProgressBar1 As ToolStripProgressBar, ByRef lblUltimoRegistro As ToolStripStatusLabel _
                                    , ByVal Origem As String _
                                    , ByVal DataFim As String _
                                    , Optional ByVal AtualizarCompleto As Boolean = False _
                                    ) As Boolean

        GravaImportacao = False

        Try

            DB.ConnectionString = ConnectionStringSPED

            If DB.State = ConnectionState.Closed Then DB.Open()

            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ' One step per grid row; skipped rows still advance the bar, so it ends at Maximum.
            ProgressBar1.Maximum = DataGridView1.Rows.Count
            ProgressBar1.Visible = True
            lblUltimoRegistro.Visible = True

            ' A non-empty DataFim first checks that no period starts on or after it, then closes
            ' every open period with that date.
            If Not DataFim.Length = 0 Then

                'Gravação da Data Fim para todas as contas (ativas)
                For i As Integer = 0 To DataGridView1.Rows.Count - 1

                    'Verifica se o conteúdo da coluna [DataInicioVigencia] for maior que o conteudo preenchido no grid não deixa avançar
                    cmd.Parameters.Clear()
                    ' The query does not depend on row i, so the same check runs once per row.
                    ' With an empty grid the check does not run, but the update below still does.
                    ' Example: DataFim 31/12/2018 and a period starting 01/01/2019 gives a count
                    ' of 1, and the exception aborts the save before anything is closed.
                    SQL = " select count(*) from PlanoContasReferencial"
                    SQL = SQL & " where DataInicioVigencia >= " + Funcoes.SQLDate(DataFim, "S", "smalldatetime")

                    cmd.CommandText = SQL
                    Dim res As String
                    res = cmd.ExecuteScalar

                    If Not res = "0" Then
                        Throw New Exception("Existem contas vigentes com a data de início maior do que a data informada. Verifique antes de continuar.")
                    End If

                Next

                cmd.Parameters.Clear()
                ' Touches only rows whose end date is null, so periods that are already closed
                ' keep their own end dates.
                SQL = " update PlanoContasReferencial "
                SQL = SQL & " set DataFimVigencia = " + Funcoes.SQLDate(DataFim, "S", "smalldatetime")
                SQL = SQL & " where DataFimVigencia is null "

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            End If

            'Grava a Importação de Plano de Contas
            For i As Integer = 0 To DataGridView1.Rows.Count - 1

                ' Rows whose CodigoConta cell has no value are skipped, which covers the grid's
                ' empty new-row placeholder.
                If Not DataGridView1.Rows(i).Cells("CodigoConta").Value Is Nothing Then

                    Dim Existe As Boolean = False

                    cmd.Parameters.Clear()
                    SQL = "select top 1 DataInicioVigencia, DataFimVigencia "
                    SQL = SQL & " from PlanoContasReferencial "
                    SQL = SQL & " where CodigoConta = ?"
                    ' The code is cut to 60 characters in the lookup, insert and update alike, so
                    ' all three use the same key. The structure allows 255 characters, so a
                    ' 70-character code passes validation but only its first 60 are used.
                    AdicionaParametro(Mid(DataGridView1.Rows(i).Cells("CodigoConta").Value.ToString.Trim, 1, 60))
                    SQL = SQL & " and DataInicioVigencia = " + Funcoes.SQLDate(CDate(DataGridView1.Rows(i).Cells("DataInicioVigencia").Value.ToString.Trim), "S", "smalldatetime")
                    SQL = SQL & " order by DataInicioVigencia"

                    cmd.CommandText = SQL
                    ' The reader only tests whether a matching row exists, and it must be closed
                    ' before the shared command runs its next statement on the same connection.
                    RS = cmd.ExecuteReader

                    While RS.Read
                        Existe = True
                    End While

                    RS.Close()

                    ' The key is CodigoConta plus DataInicioVigencia, so the same account with a
                    ' new start date becomes a new period row instead of changing the old one.
                    If Not Existe Then

                        cmd.Parameters.Clear()
                        SQL = "insert into PlanoContasReferencial ("
                        SQL = SQL & "DataInicioVigencia,"
                        SQL = SQL & "DataFimVigencia,"
                        SQL = SQL & "DataInclusaoAlteracao,"
                        SQL = SQL & "CodigoNaturezaGrupo,"
                        SQL = SQL & "IndicadorTipoConta,"
                        SQL = SQL & "NivelConta,"
                        SQL = SQL & "CodigoConta,"
                        SQL = SQL & "NomeConta,"
                        SQL = SQL & "COD_CTA_REF,"
                        SQL = SQL & "CNPJ_EST"
                        SQL = SQL & ") values ("

                        SQL = SQL & Funcoes.SQLDate(DataGridView1.Rows(i).Cells("DataInicioVigencia").Value.ToString.Trim, "S", "smalldatetime") + ","
                        SQL = SQL & Funcoes.SQLDate(DataGridView1.Rows(i).Cells("DataFimVigencia").Value.ToString.Trim, "S", "smalldatetime") + ","
                        SQL = SQL & Funcoes.SQLDate(DataGridView1.Rows(i).Cells("DataInclusaoAlteracao").Value.ToString.Trim, "S", "smalldatetime") + ","
                        ' The seven placeholders match the seven AdicionaParametro calls below, in
                        ' the order of the column list; the three dates are literals.
                        SQL = SQL & "?,?,?,?,?,?,?)"
                        AdicionaParametro(DataGridView1.Rows(i).Cells("CodigoNaturezaGrupo").Value.ToString.Trim)
                        AdicionaParametro(DataGridView1.Rows(i).Cells("IndicadorTipoConta").Value.ToString.Trim)
                        AdicionaParametro(DataGridView1.Rows(i).Cells("NivelConta").Value.ToString.Trim)
                        AdicionaParametro(Mid(DataGridView1.Rows(i).Cells("CodigoConta").Value.ToString.Trim, 1, 60))
                        AdicionaParametro(Mid(DataGridView1.Rows(i).Cells("NomeConta").Value.ToString.Trim, 1, 60))
                        AdicionaParametro(Mid(DataGridView1.Rows(i).Cells("CodigoContaRef").Value.ToString.Trim, 1, 60))
                        AdicionaParametro(Mid(DataGridView1.Rows(i).Cells("CNPJEstab").Value.ToString.Trim, 1, 60))

                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()

                    Else

                        'quando achar, atualiza alguma coisa, não vamos atualizar o valor da CodigoConta, pois é nosso parametro
                        'de pesquisa, se estiver errado, irá inserir um novo
                        cmd.Parameters.Clear()
                        ' Neither CodigoConta nor DataInicioVigencia is changed, because both form
                        ' the WHERE key. Placeholders and AdicionaParametro calls alternate so
                        ' their positions stay aligned.
                        SQL = "update PlanoContasReferencial set "
                        SQL = SQL & " DataInclusaoAlteracao  = " + Funcoes.SQLDate(DataGridView1.Rows(i).Cells("DataInclusaoAlteracao").Value.ToString.Trim, "S", "smalldatetime") + ","
                        SQL = SQL & " DataFimVigencia = " + Funcoes.SQLDate(DataGridView1.Rows(i).Cells("DataFimVigencia").Value.ToString.Trim, "S", "smalldatetime") + ","
                        SQL = SQL & " CodigoNaturezaGrupo = ?,"
                        AdicionaParametro(DataGridView1.Rows(i).Cells("CodigoNaturezaGrupo").Value.ToString.Trim)
                        SQL = SQL & " IndicadorTipoConta = ?,"
                        AdicionaParametro(DataGridView1.Rows(i).Cells("IndicadorTipoConta").Value.ToString.Trim)
                        SQL = SQL & " NivelConta = ?,"
                        AdicionaParametro(DataGridView1.Rows(i).Cells("NivelConta").Value.ToString.Trim)
                        SQL = SQL & " NomeConta = ?,"
                        AdicionaParametro(Mid(DataGridView1.Rows(i).Cells("NomeConta").Value.ToString.Trim, 1, 60))
                        SQL = SQL & " COD_CTA_REF = ?,"
                        AdicionaParametro(Mid(DataGridView1.Rows(i).Cells("CodigoContaRef").Value.ToString.Trim, 1, 60))
                        SQL = SQL & " CNPJ_EST = ?"
                        AdicionaParametro(Mid(DataGridView1.Rows(i).Cells("CNPJEstab").Value.ToString.Trim, 1, 14))
                        SQL = SQL & " where CodigoConta = ?"
                        AdicionaParametro(Mid(DataGridView1.Rows(i).Cells("CodigoConta").Value.ToString.Trim, 1, 60))
                        SQL = SQL & " AND DataInicioVigencia = " + Funcoes.SQLDate(DataGridView1.Rows(i).Cells("DataInicioVigencia").Value.ToString.Trim, "S", "smalldatetime")

                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()

                    End If
                End If

                ProgressBar1.Value = ProgressBar1.Value + 1
                lblUltimoRegistro.Text = "Último Código da Conta: " & DataGridView1.Rows(i).Cells("CodigoConta").Value & "  - Linha: " & Str(i)

                ' Lets the form repaint the progress bar and label during a long loop, and also
                ' lets user input be processed before the save ends.
                System.Windows.Forms.Application.DoEvents()

            Next

            GravaImportacao = True

        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Deletes each selected row by matching five columns. The dates are not part of the match, so
    ''' every period sharing those values is deleted. Deletes already done stay in place if a later
    ''' one fails.
    ''' </summary>
    Public Function ExcluiItem(ByVal dtg As DataGridView) As Boolean

        ExcluiItem = False
        Try

            DB.ConnectionString = ConnectionStringSPED

            If DB.State = ConnectionState.Closed Then DB.Open()

            For i As Integer = 0 To dtg.SelectedRows.Count - 1

                cmd.Parameters.Clear()
                SQL = "DELETE PlanoContasReferencial"
                SQL = SQL & " WHERE CodigoConta = ?"
                ' Cell values are passed to a String parameter, and Nothing becomes "" in
                ' AdicionaParametro.
                AdicionaParametro(dtg.SelectedRows(i).Cells("CodigoConta").Value)
                SQL = SQL & " AND CodigoNaturezaGrupo = ?"
                AdicionaParametro(dtg.SelectedRows(i).Cells("CodigoNaturezaGrupo").Value)
                SQL = SQL & " AND IndicadorTipoConta = ?"
                AdicionaParametro(dtg.SelectedRows(i).Cells("IndicadorTipoConta").Value)
                SQL = SQL & " AND NivelConta = ?"
                AdicionaParametro(dtg.SelectedRows(i).Cells("NivelConta").Value)
                SQL = SQL & " AND NomeConta = ?"
                AdicionaParametro(dtg.SelectedRows(i).Cells("NomeConta").Value)

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            Next

            ExcluiItem = True

        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox("Mensagem: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns True if at least one row has this CodigoConta in any period. Errors show a message
    ''' and return False, the same result as "not found".
    ''' </summary>
    Public Function PesquisaContaContabil(ByVal COD_CTA As String) As Boolean

        PesquisaContaContabil = False

        Try

            DB.ConnectionString = ConnectionStringSPED

            If DB.State = ConnectionState.Closed Then DB.Open()

            cmd.Parameters.Clear()
            ' NOLOCK reads without waiting on locks, so rows that are still being written may be
            ' seen.
            SQL = "SELECT * FROM PlanoContasReferencial (nolock)"
            SQL += " WHERE CodigoConta=?"
            AdicionaParametro(COD_CTA)

            cmd.CommandText = SQL

            RS = cmd.ExecuteReader

            If RS.Read Then
                PesquisaContaContabil = True
            End If

            RS.Close()

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

End Class

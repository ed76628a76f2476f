' Loads, checks and saves a register of fixed assets, moving rows between a DataGridView and the
' CadastroAtivoImobilizado table over OleDb. CriarEstruturaTabela rebuilds a one-table DataSet
' whose column names and maximum lengths are the expected layout. ValidaImportacao compares the
' grid against that layout and writes per-row messages. PopulaGridImpExp fills the grid with one
' sample row or with stored rows, and GravaImportacao inserts or updates every grid row in one
' transaction keyed by CaixaEntrada and CodigoBem. All methods share one connection, command,
' reader and SQL string held in fields, so calls must not overlap; GravaImportacao does no checks
' of its own, so rows ValidaImportacao would reject can make it throw and roll back the whole
' batch.
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Windows.Forms

Public Class CadastroAtivoImobilizado

    ''' <summary>
    ''' Used here only to run ValidaCNPJ_CPF on the CaixaEntrada column during validation.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' Each public database method reassigns the connection string before opening, and that works
    ''' only while the connection is closed, which is why every method closes it in its Finally
    ''' block.
    ''' </summary>
    Dim DB As New OleDbConnection
    ''' <summary>
    ''' Bound to DB once in the constructor. The SQL uses positional "?" placeholders, so OleDb
    ''' matches parameters by the order of the AddWithValue calls, not by their names; adding them
    ''' in a different order silently swaps values.
    ''' </summary>
    Dim cmd As New OleDbCommand
    ''' <summary>
    ''' Set by GravaImportacao and checked for Nothing before rollback, so it is reset to Nothing at
    ''' the start of each save.
    ''' </summary>
    Dim objTran As OleDb.OleDbTransaction

    ''' <summary>
    ''' Holds the single table "TabAtivoImobilizado", which is rebuilt on demand and also serves as
    ''' the grid's DataSource after PopulaGridImpExp.
    ''' </summary>
    Dim DataSet As New DataSet

    Dim dtAdapter As New OleDbDataAdapter
    Dim RS As OleDbDataReader
    Dim SQL As String

    Public MySettingsUsuarioLogin As String = ""


    Private ConnectionStringSPED As String = ""
    Private ConnectionStringCENTRALIZADOR As String = ""
    Private ConnectionStringMYGASGER As String = ""

    ''' <summary>
    ''' Stores the three connection strings and wires the shared command to the shared connection,
    ''' so later methods only change the connection string and the command text.
    ''' </summary>
    Sub New(_ConnectionStringMYGASGER As String, _ConnectionStringCENTRALIZADOR As String, _ConnectionStringSPED As String)
        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        cmd.Connection = DB
    End Sub

    ''' <summary>
    ''' Drops every table in the DataSet and recreates the layout table; its MaxLength values are
    ''' the limits ValidaImportacao enforces, e.g. Tipo allows one character, so "12" is flagged.
    ''' </summary>
    Private Sub CriarEstruturaTabela()
        DataSet.Tables.Clear()
        Dim TabelaTMP As New DataTable("TabAtivoImobilizado")
        ' Adding a column by name alone creates a String column. Because MaxLength is set,
        ' assigning a longer value in PopulaGridImpExp raises an exception, which that method's
        ' general Catch reports.
        TabelaTMP.Columns.Add("CaixaEntrada").MaxLength = 14
        TabelaTMP.Columns.Add("CodigoBem").MaxLength = 60
        TabelaTMP.Columns.Add("CodigoBem1").MaxLength = 60
        TabelaTMP.Columns.Add("Tipo").MaxLength = 1
        TabelaTMP.Columns.Add("Descricao").MaxLength = 60
        TabelaTMP.Columns.Add("DataImobilizacaoBem").MaxLength = 10
        TabelaTMP.Columns.Add("CodigoBemPrincipal").MaxLength = 60
        TabelaTMP.Columns.Add("NrParcelasApropriar").MaxLength = 3
        TabelaTMP.Columns.Add("DescricaoUsoBem").MaxLength = 120
        TabelaTMP.Columns.Add("VidaUtilMeses").MaxLength = 5
        TabelaTMP.Columns.Add("ContaContabilBem").MaxLength = 60
        TabelaTMP.Columns.Add("CentroCustoBem").MaxLength = 60
        TabelaTMP.Columns.Add("DescricaoCentroCustoBem").MaxLength = 60
        TabelaTMP.Columns.Add("DataInclusaoCentroCustoBem").MaxLength = 10
        DataSet.Tables.Add(TabelaTMP)
    End Sub

    ''' <summary>
    ''' Returns True only when every layout column is present in the grid and no row receives a
    ''' message; all rows are still checked after the first failure, so each bad row is marked.
    ''' </summary>
    Public Function ValidaImportacao(ByRef DataGridView1 As DataGridView, ByVal IndAtiv As String, ByVal RegimeTributario As String) As Boolean
        Dim Ret As Boolean = True
        Dim i As Integer, j As Integer
        Dim CamposDiferentes As Boolean
        Dim Estrutura As String, Inconsistencia As String

        CriarEstruturaTabela()

        Estrutura = ""
        ' Name matching is case-insensitive, so a grid column "codigobem" satisfies "CodigoBem".
        ' Extra grid columns are allowed. CamposDiferentes becomes True when a match is found, so
        ' False means the column is missing.
        For i = 0 To DataSet.Tables(0).Columns.Count - 1
            CamposDiferentes = False
            For j = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.Columns(j).Name.ToUpper = DataSet.Tables(0).Columns(i).ColumnName.ToUpper Then
                    CamposDiferentes = True
                    Exit For
                End If
            Next

            If CamposDiferentes = False Then
                Estrutura = Estrutura & vbNewLine & DataSet.Tables(0).Columns(i).ColumnName & " -> não presente na importação"
            End If
        Next
        ' A missing column stops validation before any row is examined; the message lists each
        ' missing column on its own line.
        If Estrutura.Trim.Length <> 0 Then
            MsgBox("Erro na Estrutura: " & Estrutura)
            Return False
        End If

        ' The message column is added only when it is not already last, so repeated validations
        ' reuse it. The row loop depends on it being the last column.
        If DataGridView1.Columns(DataGridView1.Columns.Count - 1).Name <> "InconsitImp" Then
            DataGridView1.Columns.Add("InconsitImp", "Inconsistência")
        End If

        '--------------------------------------------------------------------------------
        'Valida Valores, Tamanho de Campos
        '--------------------------------------------------------------------------------
        For i = 0 To DataGridView1.Rows.Count - 1
            ' Collects every problem found in this row; several messages can pile up for one row.
            Inconsistencia = ""
            ' Stops one short of the last cell so the message column added above is never
            ' validated itself.
            For j = 0 To DataGridView1.Rows(i).Cells.Count - 2   '-- 2 para desconsiderar coluna incluida   Inconsistencia dos Dados
                '-- Valida Tamanho dos Campos
                Dim Conteudo As String = DataGridView1.Rows(i).Cells(j).Value.ToString.Trim
                ' Finds the layout column with the same name and compares trimmed length with its
                ' MaxLength, e.g. a 61-character Descricao gives "Maior que 60 caracteres". Grid
                ' columns outside the layout skip this check.
                For k As Integer = 0 To DataSet.Tables(0).Columns.Count - 1
                    If DataSet.Tables(0).Columns(k).ColumnName.ToUpper = DataGridView1.Columns(j).Name.ToUpper Then
                        If Conteudo.Length > DataSet.Tables(0).Columns(k).MaxLength Then
                            Inconsistencia = Inconsistencia & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(j).Name & "] Maior que " & DataSet.Tables(0).Columns(k).MaxLength & " caracteres"
                        End If
                        Exit For
                    End If
                Next
                ' The content rule is chosen by column name, case-insensitive; columns not named
                ' below get only the length check.
                If DataGridView1.Columns(j).Name.ToUpper = "CaixaEntrada".ToUpper Then
                    ' The trimmed CaixaEntrada must pass Funcoes.ValidaCNPJ_CPF; a False result
                    ' adds an "Inválido" message.
                    If Funcoes.ValidaCNPJ_CPF(Trim(Conteudo)) = False Then
                        Inconsistencia = Inconsistencia & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(j).Name & "] Inválido "
                    End If
                ElseIf DataGridView1.Columns(j).Name.ToUpper = "CodigoBem".ToUpper Then
                    ' CodigoBem, CentroCustoBem, DescricaoCentroCustoBem and DescricaoUsoBem are
                    ' required and fail when blank after trimming.
                    If Trim(Conteudo).Length = 0 Then
                        Inconsistencia = Inconsistencia & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(j).Name & "] Inválido "
                    End If
                ElseIf DataGridView1.Columns(j).Name.ToUpper = "CentroCustoBem".ToUpper Then
                    If Trim(Conteudo).Length = 0 Then
                        Inconsistencia = Inconsistencia & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(j).Name & "] Inválido "
                    End If
                ElseIf DataGridView1.Columns(j).Name.ToUpper = "DescricaoCentroCustoBem".ToUpper Then
                    If Trim(Conteudo).Length = 0 Then
                        Inconsistencia = Inconsistencia & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(j).Name & "] Inválido "
                    End If
                ElseIf DataGridView1.Columns(j).Name.ToUpper = "DescricaoUsoBem".ToUpper Then
                    If Trim(Conteudo).Length = 0 Then
                        Inconsistencia = Inconsistencia & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(j).Name & "] Inválido "
                    End If
                ElseIf DataGridView1.Columns(j).Name.ToUpper = "DataImobilizacaoBem".ToUpper Then
                    ' Both date columns must be convertible by IsDate, which follows the current
                    ' culture's date rules; blank fails here even though GravaImportacao can store
                    ' a blank DataInclusaoCentroCustoBem as NULL.
                    If Not IsDate(Trim(Conteudo)) Then
                        Inconsistencia = Inconsistencia & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(j).Name & "] Inválido "
                    End If
                ElseIf DataGridView1.Columns(j).Name.ToUpper = "DataInclusaoCentroCustoBem".ToUpper Then
                    If Not IsDate(Trim(Conteudo)) Then
                        Inconsistencia = Inconsistencia & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(j).Name & "] Inválido "
                    End If
                ElseIf DataGridView1.Columns(j).Name.ToUpper = "Tipo".ToUpper Then
                    ' Tipo must be "1" or "2". Tipo "1" requires an empty CodigoBemPrincipal and
                    ' Tipo "2" requires one, e.g. Tipo "2" with CodigoBemPrincipal "" flags
                    ' CodigoBemPrincipal.
                    If ((Conteudo.Trim <> "1") And (Conteudo.Trim <> "2")) Then
                        Inconsistencia = Inconsistencia & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(j).Name & "] Inválido "
                    ElseIf Conteudo.Trim = "1" Then
                        ' Reads CodigoBemPrincipal by name; the structure check above guarantees
                        ' that column exists.
                        If DataGridView1.Rows(i).Cells("CodigoBemPrincipal").Value.ToString.Trim.Length <> 0 Then
                            Inconsistencia = Inconsistencia & vbNewLine & "Conteúdo em [" & DataGridView1.Columns("CodigoBemPrincipal").Name & "] Inválido para Tipo "
                        End If
                    ElseIf Conteudo.Trim = "2" Then
                        If DataGridView1.Rows(i).Cells("CodigoBemPrincipal").Value.ToString.Trim.Length = 0 Then
                            Inconsistencia = Inconsistencia & vbNewLine & "Conteúdo em [" & DataGridView1.Columns("CodigoBemPrincipal").Name & "] Inválido para Tipo "
                        End If
                    End If
                ElseIf DataGridView1.Columns(j).Name.ToUpper = "NrParcelasApropriar".ToUpper Then
                    ' Val reads only the leading number, so "abc" gives 0 and "-5" gives -5, both
                    ' flagged, while "12x" gives 12 and passes.
                    If Val(Conteudo.Trim) <= 0 Then
                        Inconsistencia = Inconsistencia & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(j).Name & "] Inválido "
                    End If
                ElseIf DataGridView1.Columns(j).Name.ToUpper = "VidaUtilMeses".ToUpper Then
                    If Val(Conteudo.Trim) <= 0 Then
                        Inconsistencia = Inconsistencia & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(j).Name & "] Inválido "
                    End If
                End If
            Next
            ' Trimming removes the leading line break. A clean row gets an empty message, which
            ' clears any message left from an earlier run.
            If Inconsistencia.Trim.Length > 0 Then
                DataGridView1.Rows(i).Cells("InconsitImp").Value = Inconsistencia.Trim
                Ret = False
            Else
                DataGridView1.Rows(i).Cells("InconsitImp").Value = ""
            End If


        Next
        Return Ret
    End Function

    '-- Popula o pre visulizador com o Extrato
    Public Sub PopulaGridImpExp(ByRef DataGridView1 As DataGridView, ByVal Modalidade As String, ByVal CaixaEntrada As String)
        Dim DataRow As DataRow

        CriarEstruturaTabela()

        Try
            ' Removing the old columns, including any message column from validation, lets the
            ' grid generate its columns from the rebuilt table when it is bound below.
            DataGridView1.Columns.Clear()


            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()


            SQL = "select "
            ' A SELECT of "alias = literal" pairs with no FROM clause returns exactly one row. The
            ' sample dates use the yyyy.mm.dd form that convert style 102 produces for stored
            ' rows, so both paths display dates alike.
            If Modalidade = "Template" Then
                SQL = SQL & "CaixaEntrada               = '12345678000199',"
                SQL = SQL & "CodigoBem                  = '123321',"
                SQL = SQL & "CodigoBem1                 = '123456',"
                SQL = SQL & "Tipo                       = '1',"
                SQL = SQL & "Descricao                  = 'Maquina de Escrever Olivetti',"
                SQL = SQL & "DataImobilizacaoBem        = '2010.10.31',"
                SQL = SQL & "CodigoBemPrincipal         = '',"
                SQL = SQL & "NrParcelasApropriar        = '60',"
                SQL = SQL & "DescricaoUsoBem            = 'Maquina Utilizada no Departamento Adminsitrativo',"
                SQL = SQL & "VidaUtilMeses              = '120',"
                SQL = SQL & "ContaContabilBem           = '1110309',"
                SQL = SQL & "CentroCustoBem             = '01001',"
                SQL = SQL & "DescricaoCentroCustoBem    = 'Setor Financeiro',"
                SQL = SQL & "DataInclusaoCentroCustoBem = '2010.10.31'"
            Else
                SQL = SQL & "CaixaEntrada,"
                SQL = SQL & "CodigoBem,"
                ' Pads the code on the left with zeros and keeps the last three characters, e.g.
                ' "7" becomes "007", "123321" becomes "321" and NULL becomes "000"; sorting by it
                ' orders by those three characters, not by the full code.
                SQL = SQL & "RIGHT('000'+ISNULL(CodigoBem,''),3) as CodigoBem1,"
                SQL = SQL & "Tipo,"
                SQL = SQL & "Descricao,"
                ' Style 102 yields a 10-character yyyy.mm.dd text, which fits the column's
                ' MaxLength of 10.
                SQL = SQL & "DataImobilizacaoBem = convert(char(10),DataImobilizacaoBem ,102),"
                SQL = SQL & "CodigoBemPrincipal,"
                SQL = SQL & "NrParcelasApropriar,"
                SQL = SQL & "DescricaoUsoBem,"
                SQL = SQL & "VidaUtilMeses,"
                SQL = SQL & "ContaContabilBem,"
                SQL = SQL & "CentroCustoBem,"
                SQL = SQL & "DescricaoCentroCustoBem,"
                SQL = SQL & "DataInclusaoCentroCustoBem = convert(char(10),DataInclusaoCentroCustoBem ,102)"

                SQL = SQL & " from CadastroAtivoImobilizado (nolock)"
                ' The parameter is added only when the filter is added, keeping the placeholder
                ' count equal to the parameter count; a blank argument lists every row.
                If CaixaEntrada.Trim <> "" Then
                    SQL = SQL & " WHERE CaixaEntrada = ?"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
                End If
                SQL = SQL & " order by CaixaEntrada, CodigoBem1"
            End If

            cmd.CommandText = SQL
            ' The template query carries no parameters; any left on the shared command were
            ' cleared in an earlier Finally block.
            RS = cmd.ExecuteReader

            While RS.Read

                DataRow = DataSet.Tables("TabAtivoImobilizado").NewRow
                ' ToString turns a database NULL into an empty string, so NULL columns appear as
                ' blank cells.
                DataRow.Item("CaixaEntrada") = RS("CaixaEntrada").ToString.Trim
                DataRow.Item("CodigoBem") = RS("CodigoBem").ToString.Trim
                DataRow.Item("CodigoBem1") = RS("CodigoBem1").ToString.Trim
                DataRow.Item("Tipo") = RS("Tipo").ToString.Trim
                DataRow.Item("Descricao") = RS("Descricao").ToString.Trim
                DataRow.Item("DataImobilizacaoBem") = RS("DataImobilizacaoBem").ToString.Trim
                DataRow.Item("CodigoBemPrincipal") = RS("CodigoBemPrincipal").ToString.Trim
                DataRow.Item("NrParcelasApropriar") = RS("NrParcelasApropriar").ToString.Trim
                DataRow.Item("DescricaoUsoBem") = RS("DescricaoUsoBem").ToString.Trim
                DataRow.Item("VidaUtilMeses") = RS("VidaUtilMeses").ToString.Trim
                DataRow.Item("ContaContabilBem") = RS("ContaContabilBem").ToString.Trim
                DataRow.Item("CentroCustoBem") = RS("CentroCustoBem").ToString.Trim
                DataRow.Item("DescricaoCentroCustoBem") = RS("DescricaoCentroCustoBem").ToString.Trim
                DataRow.Item("DataInclusaoCentroCustoBem") = RS("DataInclusaoCentroCustoBem").ToString.Trim


                DataSet.Tables("TabAtivoImobilizado").Rows.Add(DataRow)
            End While
            ' The reader is closed before binding so the connection can be closed in Finally.
            RS.Close()
            ' DataMember selects the layout table inside the DataSet as the rows the grid shows.
            DataGridView1.DataSource = (DataSet)
            DataGridView1.DataMember = "TabAtivoImobilizado"

        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox("Mensagem: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            ' Leaves the shared command without parameters and the connection closed, the state
            ' the other methods expect on entry.
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Saves every grid row in one transaction and returns True only after the commit. On any
    ''' exception all rows are rolled back, a message box is shown, and the result is False.
    ''' </summary>
    Public Function GravaImportacao(ByRef DataGridView1 As DataGridView, ByRef ProgressBar1 As ToolStripProgressBar, ByRef lblUltimoRegistro As ToolStripStatusLabel, ByVal Origem As String, ByVal AtualizarCompleto As Boolean) As Boolean
        Dim Ret As Boolean = False

        Dim i As Integer
        Dim Existe As Boolean

        objTran = Nothing
        Try
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()


            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ' Value is set to i + 1 for each row, so the last row fills the bar exactly.
            ProgressBar1.Maximum = DataGridView1.Rows.Count
            ProgressBar1.Visible = True
            lblUltimoRegistro.Visible = True
            ' The command must be enlisted, because OleDb refuses to run a command on a connection
            ' with a pending transaction unless the command's Transaction is set.
            objTran = DB.BeginTransaction
            cmd.Transaction = objTran

            For i = 0 To DataGridView1.Rows.Count - 1

                ProgressBar1.Value = i + 1
                ' Str gives a leading space for positive numbers and the index is zero-based, e.g.
                ' the sixth row shows " 5".
                lblUltimoRegistro.Text = "Ultimo Codigo do Bem: " & DataGridView1.Rows(i).Cells("CodigoBem").Value & "  - Linha: " & Str(i)
                ' Lets the form repaint the bar and label while the loop blocks the UI thread.
                Application.DoEvents()

                ' The existence check runs inside the same transaction and uses the same trimmed
                ' key values as the write that follows.
                SQL = "select 1 from CadastroAtivoImobilizado (nolock)"
                SQL = SQL & " where CaixaEntrada = ?"
                SQL = SQL & " and  CodigoBem = ?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@CaixaEntrada", DataGridView1.Rows(i).Cells("CaixaEntrada").Value.ToString.Trim)
                cmd.Parameters.AddWithValue("@CodigoBem", DataGridView1.Rows(i).Cells("CodigoBem").Value.ToString.Trim)

                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                ' Read returns True when at least one row matches, which chooses UPDATE over
                ' INSERT; the reader must be closed before another command runs on this
                ' connection.
                Existe = RS.Read
                RS.Close()

                If Not Existe Then

                    '-----------------------------------------------
                    '-- INSERT 
                    SQL = "INSERT INTO CadastroAtivoImobilizado ("
                    ' CaixaEntrada is listed last so its placeholder, added last below, lines up
                    ' with it.
                    SQL = SQL & " CodigoBem,"
                    SQL = SQL & " Tipo,"
                    SQL = SQL & " Descricao,"
                    SQL = SQL & " DataImobilizacaoBem,"
                    SQL = SQL & " CodigoBemPrincipal,"
                    SQL = SQL & " NrParcelasApropriar,"
                    SQL = SQL & " DescricaoUsoBem,"
                    SQL = SQL & " VidaUtilMeses,"
                    SQL = SQL & " ContaContabilBem,"
                    SQL = SQL & " CentroCustoBem,"
                    SQL = SQL & " DescricaoCentroCustoBem,"
                    SQL = SQL & " DataInclusaoCentroCustoBem,"
                    SQL = SQL & " CaixaEntrada "
                    SQL = SQL & " ) VALUES ("
                    ' Drops the two key parameters of the existence query before the insert's
                    ' parameters are added.
                    cmd.Parameters.Clear()
                    SQL = SQL & "?,"
                    cmd.Parameters.AddWithValue("@CodigoBem", DataGridView1.Rows(i).Cells("CodigoBem").Value.ToString.Trim)
                    SQL = SQL & "?,"
                    cmd.Parameters.AddWithValue("@Tipo", DataGridView1.Rows(i).Cells("Tipo").Value.ToString.Trim)
                    SQL = SQL & "?,"
                    cmd.Parameters.AddWithValue("@Descricao", DataGridView1.Rows(i).Cells("Descricao").Value.ToString.Trim)
                    SQL = SQL & "?,"
                    ' CDate parses the cell text under the current culture and Format sends it as
                    ' yyyy/MM/dd text, e.g. 31 October 2010 becomes "2010/10/31"; text that cannot
                    ' be parsed throws and rolls back the batch.
                    cmd.Parameters.AddWithValue("@DataImobilizacaoBem", Format(CDate(DataGridView1.Rows(i).Cells("DataImobilizacaoBem").Value.ToString.Trim), "yyyy/MM/dd"))
                    SQL = SQL & "?,"
                    cmd.Parameters.AddWithValue("@CodigoBemPrincipal", DataGridView1.Rows(i).Cells("CodigoBemPrincipal").Value.ToString.Trim)
                    SQL = SQL & "?,"
                    ' Val turns the text into a number, e.g. "60" becomes 60, and non-numeric text
                    ' becomes 0.
                    cmd.Parameters.AddWithValue("@NrParcelasApropriar", Val(DataGridView1.Rows(i).Cells("NrParcelasApropriar").Value.ToString.Trim))
                    SQL = SQL & "?,"
                    cmd.Parameters.AddWithValue("@DescricaoUsoBem", DataGridView1.Rows(i).Cells("DescricaoUsoBem").Value.ToString.Trim)
                    SQL = SQL & "?,"
                    cmd.Parameters.AddWithValue("@VidaUtilMeses", Val(DataGridView1.Rows(i).Cells("VidaUtilMeses").Value.ToString.Trim))
                    SQL = SQL & "?,"
                    cmd.Parameters.AddWithValue("@ContaContabilBem", DataGridView1.Rows(i).Cells("ContaContabilBem").Value.ToString.Trim)
                    SQL = SQL & "?,"
                    cmd.Parameters.AddWithValue("@CentroCustoBem", DataGridView1.Rows(i).Cells("CentroCustoBem").Value.ToString.Trim)
                    SQL = SQL & "?,"
                    cmd.Parameters.AddWithValue("@DescricaoCentroCustoBem", DataGridView1.Rows(i).Cells("DescricaoCentroCustoBem").Value.ToString.Trim)
                    ' A blank date is written as a literal NULL and gets no parameter, so the
                    ' remaining placeholders stay aligned with the parameters.
                    If DataGridView1.Rows(i).Cells("DataInclusaoCentroCustoBem").Value.ToString.Trim = "" Then
                        SQL = SQL & " NULL,"
                    Else
                        SQL = SQL & "?,"
                        cmd.Parameters.AddWithValue("@DataInclusaoCentroCustoBem", Format(CDate(DataGridView1.Rows(i).Cells("DataInclusaoCentroCustoBem").Value.ToString.Trim), "yyyy/MM/dd"))
                    End If
                    ' The final placeholder takes CaixaEntrada, matching the column list order.
                    SQL = SQL & "?)"
                    cmd.Parameters.AddWithValue("@CaixaEntrada", DataGridView1.Rows(i).Cells("CaixaEntrada").Value.ToString.Trim)
                Else
                    '-----------------------------------------------
                    '-- UPDATE
                    SQL = "update CadastroAtivoImobilizado set "
                    ' The key columns appear only in the WHERE clause, so an update never changes
                    ' CaixaEntrada or CodigoBem; their parameters are added after all SET values,
                    ' matching placeholder order.
                    cmd.Parameters.Clear()
                    SQL = SQL & "Tipo = ?,"
                    cmd.Parameters.AddWithValue("@Tipo", DataGridView1.Rows(i).Cells("Tipo").Value.ToString.Trim)
                    SQL = SQL & "Descricao = ?,"
                    cmd.Parameters.AddWithValue("@Descricao", DataGridView1.Rows(i).Cells("Descricao").Value.ToString.Trim)
                    SQL = SQL & "DataImobilizacaoBem = ?,"
                    cmd.Parameters.AddWithValue("@DataImobilizacaoBem", Format(CDate(DataGridView1.Rows(i).Cells("DataImobilizacaoBem").Value.ToString.Trim), "yyyy/MM/dd"))
                    SQL = SQL & "CodigoBemPrincipal = ?,"
                    cmd.Parameters.AddWithValue("@CodigoBemPrincipal", DataGridView1.Rows(i).Cells("CodigoBemPrincipal").Value.ToString.Trim)
                    SQL = SQL & "NrParcelasApropriar = ?,"
                    cmd.Parameters.AddWithValue("@NrParcelasApropriar", Val(DataGridView1.Rows(i).Cells("NrParcelasApropriar").Value.ToString.Trim))
                    SQL = SQL & "DescricaoUsoBem = ?,"
                    cmd.Parameters.AddWithValue("@DescricaoUsoBem", DataGridView1.Rows(i).Cells("DescricaoUsoBem").Value.ToString.Trim)
                    SQL = SQL & "VidaUtilMeses = ?,"
                    cmd.Parameters.AddWithValue("@VidaUtilMeses", Val(DataGridView1.Rows(i).Cells("VidaUtilMeses").Value.ToString.Trim))
                    SQL = SQL & "ContaContabilBem = ?,"
                    cmd.Parameters.AddWithValue("@ContaContabilBem", DataGridView1.Rows(i).Cells("ContaContabilBem").Value.ToString.Trim)
                    SQL = SQL & "CentroCustoBem = ?,"
                    cmd.Parameters.AddWithValue("@CentroCustoBem", DataGridView1.Rows(i).Cells("CentroCustoBem").Value.ToString.Trim)
                    SQL = SQL & "DescricaoCentroCustoBem = ?,"
                    cmd.Parameters.AddWithValue("@DescricaoCentroCustoBem", DataGridView1.Rows(i).Cells("DescricaoCentroCustoBem").Value.ToString.Trim)
                    ' Same NULL handling as the insert: no parameter is added for a blank date.
                    If DataGridView1.Rows(i).Cells("DataInclusaoCentroCustoBem").Value.ToString.Trim = "" Then
                        SQL = SQL & "DataInclusaoCentroCustoBem = NULL"
                    Else
                        SQL = SQL & "DataInclusaoCentroCustoBem = ?"
                        cmd.Parameters.AddWithValue("@DataInclusaoCentroCustoBem", Format(CDate(DataGridView1.Rows(i).Cells("DataInclusaoCentroCustoBem").Value.ToString.Trim), "yyyy/MM/dd"))
                    End If
                    SQL = SQL & " where CaixaEntrada = ?"
                    cmd.Parameters.AddWithValue("@CaixaEntrada", DataGridView1.Rows(i).Cells("CaixaEntrada").Value.ToString.Trim)
                    SQL = SQL & " and CodigoBem = ?"
                    cmd.Parameters.AddWithValue("@CodigoBem", DataGridView1.Rows(i).Cells("CodigoBem").Value.ToString.Trim)
                End If
                cmd.CommandText = SQL
                ' Runs the chosen INSERT or UPDATE inside the transaction; nothing is visible to
                ' other readers until the commit.
                cmd.ExecuteNonQuery()
            Next
            ' Reached only when every row has been written, so the batch is saved as a whole or
            ' not at all.
            objTran.Commit()
            Ret = True
        Catch ex As OleDbException
            ' objTran is Nothing when the failure happens before BeginTransaction, e.g. when Open
            ' fails. Exit Function returns the function's default value, False.
            If objTran IsNot Nothing Then objTran.Rollback()
            MsgBox("Mensagem do Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            If objTran IsNot Nothing Then objTran.Rollback()
            MsgBox("Mensagem: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            ' Runs even after Exit Function in a Catch, so the shared command and connection are
            ' always reset.
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return Ret
    End Function

    ''' <summary>
    ''' Deletes the assets of one CaixaEntrada, narrowing to a single CodigoBem only when
    ''' Val(CodBem) is above zero, e.g. "15" deletes one asset but "", "0" or "ABC" deletes every
    ''' asset of that CaixaEntrada. The caller supplies the connection and command and must open the
    ''' connection and set any transaction, while the SQL text still goes through the shared field.
    ''' </summary>
    Private Sub ExcluirBem(ByRef DB As OleDbConnection, ByRef cmd As OleDbCommand, ByVal CaixaEntrada As String, CodBem As String)
        Try
            SQL = "DELETE FROM CadastroAtivoImobilizado"
            cmd.Parameters.Clear()
            SQL = SQL & " where CaixaEntrada = ?"
            cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            If Val(CodBem) > 0 Then
                SQL = SQL & " and CodigoBem = ?"
                cmd.Parameters.AddWithValue("@CodigoBem", CodBem)
            End If
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Callers receive a plain Exception carrying only the original message.
            Throw New Exception(ex.Message)

        End Try
    End Sub


End Class

' Saves and deletes rows of the R1320 and R1600 tables over OLE DB, fills small lookup combo
' boxes, and reads server and database names from a stored procedure. Each method opens its own
' connection from the connection string it receives and closes it in a Finally block, so calls
' share no connection state. SalvarRegistroR1320 first validates tank opening dates, then clears
' the chosen scope and inserts every row inside one transaction. The other writers run statement
' by statement with no transaction. Database failures are rethrown as plain Exceptions prefixed
' "Erro No Banco de Dados: ", except in the combo filler, which shows them in a message box
' instead.
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.String
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Web.Services.Protocols
Imports RestSharp
Imports TORROREXMonitorLMC
Imports TORROREXCripto.TORROREXCriptografia
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class TORROREXMonitorFuncoes
#Region "CARGA LMC"

#Region "PADRÃO"

    ''' <summary>
    ''' Replaces the R1320 rows for a CaixaEntrada/ANO/MES with the rows in Tabela. Tabela must have
    ''' the columns NUM_TANQUE, DT_FECH, COD_ITEM, NUM_BICO, desdobra, NR_INTERV, MOT_INTERV,
    ''' NOM_INTERV, CNPJ_INTERV, CPF_INTERV, VAL_FECHA, VAL_ABERT, VOL_AFERI and VOL_VENDAS. It
    ''' returns True only after the commit, and otherwise throws.
    ''' </summary>
    Public Function SalvarRegistroR1320(ConnectionStringDB As String, CaixaEntrada As String, ANO As String, MES As String, EntensaoDoArquivo As String, TelaOrigem As String, DT_FECH As String, Tabela As DataTable, Optional Bico As String = "", Optional ModoDeEntrada As String = "") As Boolean
        Dim Sucesso As Boolean = False

        Dim Conexao As New OleDbConnection
        Dim Comando As New OleDbCommand
        Dim Transacao As OleDbTransaction = Nothing

        Try
            Conexao.ConnectionString = ConnectionStringDB
            Comando.Connection = Conexao

            If Conexao.State = ConnectionState.Closed Then Conexao.Open()

            ' The date check, the deletes and all inserts share this transaction, so one failing
            ' row rolls back the whole batch, including the earlier deletes.
            Transacao = Conexao.BeginTransaction
            Comando.Transaction = Transacao

            Dim SQL As String = ""
            Dim NumeroTanque As String = ""
            Dim MensagemTanque As String = ""

            Dim Reader As OleDbDataReader

            ' Pipe-separated list of tanks already checked, so each distinct tank is queried only
            ' once. After tanks 1 and 2 it holds "1|2|".
            Dim Tanques As String = ""
            Dim Conta As Integer
            For Conta = 0 To Tabela.Rows.Count - 1

                NumeroTanque = Tabela.Rows(Conta)("NUM_TANQUE").ToString.Trim

                ' Prefixing "|" makes a whole-token match. With Tanques "1|2|", tank 2 is found in
                ' "|1|2|" as "|2|", while tank 12 is not, so 12 still gets checked.
                If ("|" & Tanques.Trim).IndexOf("|" & NumeroTanque & "|") = -1 Then
                    Dim DT_ABERT As String = ""
                    ' MIN without GROUP BY always returns exactly one row. When the tank has no
                    ' rows, that value is NULL, which the IsDBNull test below turns into an empty
                    ' DT_ABERT. The stored Tanque has its slashes removed and is compared as an
                    ' integer against the row's tank number.
                    SQL = "SELECT DataAbertura = MIN(DataAbertura) FROM TORROREXTanquesLMC WITH (NOLOCK)"
                    SQL += " WHERE CaixaEntrada = ?"
                    SQL += " AND CONVERT(int,REPLACE(Tanque,'/','')) = ?"
                    Comando.CommandText = SQL
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
                    Comando.Parameters.AddWithValue("@Tanque", NumeroTanque)
                    Reader = Comando.ExecuteReader
                    If Reader.Read AndAlso Not IsDBNull(Reader("DataAbertura")) Then
                        DT_ABERT = Format(Reader("DataAbertura"), "dd/MM/yyyy")
                    End If
                    Reader.Close()

                    ' Both dates are compared as yyyyMMdd strings, which sort the same way as the
                    ' dates. For example, "20240305" < "20240310" flags a closing on 05/03 against
                    ' an opening on 10/03. CDate parses DT_FECH with the current culture. Tanks
                    ' with no opening date are never flagged.
                    If DT_ABERT.Length > 0 AndAlso Format(CDate(Tabela.Rows(Conta)("DT_FECH").ToString.Trim), "yyyyMMdd") < Format(CDate(DT_ABERT), "yyyyMMdd") Then
                        MensagemTanque += vbNewLine & "Tanque: " & NumeroTanque & " - Data: " & DT_ABERT
                    End If
                    Tanques = Tanques & NumeroTanque.Trim & "|"
                End If
            Next

            ' All offending tanks are collected before throwing, so the message lists every tank
            ' and its minimum date at once. Nothing has been written yet at this point.
            If Not MensagemTanque.Trim.Length = 0 Then
                Throw New Exception("Os Tanques Abaixos Não Podem Receber Movimentação com as Datas Informadas inferior a Data Mínima do Tanque:" & vbNewLine & MensagemTanque.Trim)
            End If


            ' A TXT or XLS import wipes the whole month for this CaixaEntrada before inserting.
            ' Any other extension keeps the existing month rows.
            If EntensaoDoArquivo = "TXT" Or EntensaoDoArquivo = "XLS" Then
                SQL = "DELETE R1320"
                SQL += " WHERE CaixaEntrada = ?"
                SQL += " AND ANO = ?"
                SQL += " AND MES = ?"
                Comando.CommandText = SQL
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
                Comando.Parameters.AddWithValue("@ANO", ANO)
                Comando.Parameters.AddWithValue("@MES", MES)
                Comando.ExecuteNonQuery()
            End If

            ' The entry mode narrows the wipe. "D" removes only the closing date passed in
            ' DT_FECH, and "B" removes only the given bico. Any other value deletes nothing here,
            ' so the inserts add to what remains. This runs in addition to the file-extension
            ' delete.
            If ModoDeEntrada = "D" Then
                SQL = "DELETE R1320"
                SQL += " WHERE CaixaEntrada = ?"
                SQL += " AND ANO=?"
                SQL += " AND MES=?"
                SQL += " AND DT_FECH=?"
                Comando.CommandText = SQL
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
                Comando.Parameters.AddWithValue("@ANO", ANO)
                Comando.Parameters.AddWithValue("@MES", MES)
                Comando.Parameters.AddWithValue("@DT_FECH", Format(CDate(DT_FECH), "yyyy/MM/dd"))
                Comando.ExecuteNonQuery()
            ElseIf ModoDeEntrada = "B" Then
                SQL = "DELETE R1320"
                SQL += " WHERE CaixaEntrada = ?"
                SQL += " AND ANO=?"
                SQL += " AND MES=?"
                SQL += " AND NUM_BICO=?"
                Comando.CommandText = SQL
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
                Comando.Parameters.AddWithValue("@ANO", ANO)
                Comando.Parameters.AddWithValue("@MES", MES)
                Comando.Parameters.AddWithValue("@NUM_BICO", Bico)
                Comando.ExecuteNonQuery()
            End If

            For Conta = 0 To Tabela.Rows.Count - 1
                SQL = "INSERT INTO R1320("
                SQL += "CaixaEntrada,"
                SQL += "ANO,"
                SQL += "MES,"
                SQL += "COD_ITEM,"
                SQL += "DT_FECH,"
                SQL += "NUM_TANQUE,"
                SQL += "NUM_BICO,"
                SQL += "desdobra,"
                SQL += "NR_INTERV,"
                SQL += "MOT_INTERV,"
                SQL += "NOM_INTERV,"
                SQL += "CNPJ_INTERV,"
                SQL += "CPF_INTERV,"
                SQL += "VAL_FECHA,"
                SQL += "VAL_ABERT,"
                SQL += "VOL_AFERI,"
                SQL += "VOL_VENDAS"
                SQL += ") VALUES ("
                SQL += "?,"
                SQL += "?,"
                SQL += "?,"
                SQL += "?,"
                SQL += "?,"
                SQL += "?,"
                ' Val reads the leading number of the text and gives 0 when there is none. "12a"
                ' becomes 12 and "" becomes 0, so blank NUM_BICO, desdobra or NR_INTERV values are
                ' stored as 0.
                SQL += "" & Val(Tabela.Rows(Conta)("NUM_BICO").ToString.Trim) & ","
                SQL += "" & Val(Tabela.Rows(Conta)("desdobra").ToString.Trim) & ","
                SQL += "" & Val(Tabela.Rows(Conta)("NR_INTERV").ToString.Trim) & ","
                SQL += "?,"
                SQL += "?,"
                SQL += "?,"
                SQL += "?,"
                ' The four volume and value columns are written into the SQL text through
                ' SQLDecimal instead of as parameters.
                SQL += "" & SQLDecimal(Tabela.Rows(Conta)("VAL_FECHA").ToString.Trim) & ","
                SQL += "" & SQLDecimal(Tabela.Rows(Conta)("VAL_ABERT").ToString.Trim) & ","
                SQL += "" & SQLDecimal(Tabela.Rows(Conta)("VOL_AFERI").ToString.Trim) & ","
                SQL += "" & SQLDecimal(Tabela.Rows(Conta)("VOL_VENDAS").ToString.Trim)

                SQL += ")"
                Comando.CommandText = SQL
                Comando.Parameters.Clear()
                ' OLE DB matches "?" placeholders by position, not by name. These values must be
                ' added in the same order as the ten placeholders in the statement: CaixaEntrada,
                ' ANO, MES, COD_ITEM, DT_FECH, NUM_TANQUE, then MOT_INTERV, NOM_INTERV,
                ' CNPJ_INTERV and CPF_INTERV.
                Comando.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
                Comando.Parameters.AddWithValue("@ANO", ANO)
                Comando.Parameters.AddWithValue("@MES", MES)
                Comando.Parameters.AddWithValue("@COD_ITEM", Tabela.Rows(Conta)("COD_ITEM").ToString.Trim)
                Comando.Parameters.AddWithValue("@DT_FECH", Format(CDate(Tabela.Rows(Conta)("DT_FECH").ToString.Trim), "yyyy/MM/dd"))
                Comando.Parameters.AddWithValue("@NUM_TANQUE", Tabela.Rows(Conta)("NUM_TANQUE").ToString.Trim)
                Comando.Parameters.AddWithValue("@MOT_INTERV", Tabela.Rows(Conta)("MOT_INTERV").ToString.Trim)
                Comando.Parameters.AddWithValue("@NOM_INTERV", Tabela.Rows(Conta)("NOM_INTERV").ToString.Trim)
                Comando.Parameters.AddWithValue("@CNPJ_INTERV", Tabela.Rows(Conta)("CNPJ_INTERV").ToString.Trim)
                Comando.Parameters.AddWithValue("@CPF_INTERV", Tabela.Rows(Conta)("CPF_INTERV").ToString.Trim)
                Comando.ExecuteNonQuery()
            Next

            ' Sucesso becomes True only once the commit has succeeded.
            Transacao.Commit()
            Sucesso = True

            If TelaOrigem.ToUpper = "frmTORROREXMonitorLMC1320" Then
                Throw New Exception("Registro(s) salvo(s) com sucesso!")
            End If
        Catch ex As OleDbException
            ' The rollback runs only while the connection is still open and the transaction was
            ' started. A failure in Open or BeginTransaction leaves nothing to undo. The rethrow
            ' keeps only the message text.
            If Conexao.State = ConnectionState.Open Then If Not Transacao Is Nothing Then Transacao.Rollback()
            Throw New Exception("Erro No Banco de Dados: " & ex.Message)
        Catch ex As Exception
            If Conexao.State = ConnectionState.Open Then If Not Transacao Is Nothing Then Transacao.Rollback()
            Throw New Exception(ex.Message)
        Finally
            If Conexao.State = ConnectionState.Open Then Conexao.Close()
        End Try

        Return Sucesso
    End Function

    ''' <summary>
    ''' Deletes the R1320 and C171 rows of one CaixaEntrada for one closing date, then shows a
    ''' success message box. The two deletes are not in a transaction, so if the C171 delete fails,
    ''' the R1320 deletions have already taken effect.
    ''' </summary>
    Public Function ExcluirRegistroR1320(ConnectionStringDB As String, CaixaEntrada As String, ANO As String, MES As String, DT_FECH As String) As Boolean
        Dim Sucesso As Boolean = False

        Dim Conexao As New OleDbConnection
        Dim Comando As New OleDbCommand

        Dim SQL As String = ""
        Try
            Conexao.ConnectionString = ConnectionStringDB
            Comando.Connection = Conexao

            If Conexao.State = ConnectionState.Closed Then Conexao.Open()

            ' DT_FECH is parsed with CDate and sent as yyyy/MM/dd, the same form
            ' SalvarRegistroR1320 stores. A date saved there will therefore match here.
            SQL = "DELETE R1320"
            SQL += " WHERE CaixaEntrada = ?"
            SQL += " AND DT_FECH=?"
            Comando.CommandText = SQL
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            Comando.Parameters.AddWithValue("@DT_FECH", Format(CDate(DT_FECH), "yyyy/MM/dd"))
            Comando.ExecuteNonQuery()

            SQL = "DELETE C171"
            SQL += " WHERE CaixaEntrada = ?"
            SQL += " AND DT_FECH=?"
            Comando.CommandText = SQL
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            Comando.Parameters.AddWithValue("@DT_FECH", Format(CDate(DT_FECH), "yyyy/MM/dd"))
            Comando.ExecuteNonQuery()

            MsgBox("Registros Excluídos Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
            Sucesso = True
        Catch ex As OleDbException
            Throw New Exception("Erro No Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If Conexao.State = ConnectionState.Open Then Conexao.Close()
        End Try

        Return Sucesso
    End Function

    ''' <summary>
    ''' Removes every R1600 row of the CaixaEntrada for the given year and month, returning True
    ''' when the delete runs without error.
    ''' </summary>
    Public Function ExcluirRegistro1600(ConnectionStringDB As String, CaixaEntrada As String, ANO As String, MES As String) As Boolean
        Dim Sucesso As Boolean = False

        Dim Conexao As New OleDbConnection
        Dim Comando As New OleDbCommand

        Dim SQL As String = ""
        Try
            Conexao.ConnectionString = ConnectionStringDB
            Comando.Connection = Conexao

            If Conexao.State = ConnectionState.Closed Then Conexao.Open()

            SQL = "DELETE R1600"
            SQL += " WHERE CaixaEntrada = ?"
            ' ANO and MES go through Val, so "2024" becomes 2024. An empty or non-numeric value
            ' becomes 0 and only matches rows stored with 0.
            SQL += " AND ANO=" & Val(ANO)
            SQL += " AND MES=" & Val(MES)
            Comando.CommandText = SQL
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            Comando.ExecuteNonQuery()

            Sucesso = True
        Catch ex As OleDbException
            Throw New Exception("Erro No Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If Conexao.State = ConnectionState.Open Then Conexao.Close()
        End Try

        Return Sucesso
    End Function

    ''' <summary>
    ''' Writes each Tabela row (COD_PART, TOT_CREDITO, TOT_DEBITO) for the month as a delete
    ''' followed by an insert keyed on COD_PART. Participants absent from Tabela keep their existing
    ''' rows.
    ''' </summary>
    Public Function SalvarRegistroR1600(ConnectionStringDB As String, CaixaEntrada As String, ANO As String, MES As String, Tabela As DataTable) As Boolean
        Dim Sucesso As Boolean = False
        Dim Conexao As New OleDbConnection
        Dim Comando As New OleDbCommand

        Dim SQL As String

        Try
            Conexao.ConnectionString = ConnectionStringDB
            Comando.Connection = Conexao

            If Conexao.State = ConnectionState.Closed Then Conexao.Open()

            Dim Contador As Integer
            ' With no transaction, rows processed before a failure stay saved. When COD_PART
            ' repeats in Tabela, each pass deletes the previous insert, so only the last row's
            ' totals remain.
            For Contador = 0 To Tabela.Rows.Count - 1
                'Deletando
                SQL = "DELETE R1600"
                SQL += " WHERE CaixaEntrada=?"
                SQL += " AND ANO=" & Val(ANO)
                SQL += " AND MES=" & Val(MES)
                SQL += " AND COD_PART=?"
                Comando.CommandText = SQL
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
                Comando.Parameters.AddWithValue("@COD_PART", Tabela.Rows(Contador)("COD_PART").ToString.Trim)
                Comando.ExecuteNonQuery()

                'Incluindo
                SQL = "INSERT INTO R1600("
                SQL += "CaixaEntrada,"
                SQL += "ANO,"
                SQL += "MES,"
                SQL += "COD_PART,"
                SQL += "TOT_CREDITO,"
                SQL += "TOT_DEBITO"
                SQL += ") VALUES ("
                ' Only CaixaEntrada and COD_PART are parameters. ANO and MES go in as Val numbers,
                ' and the totals go in through SQLDecimal.
                SQL += "?,"
                SQL += "" & Val(ANO) & ","
                SQL += "" & Val(MES) & ","
                SQL += "?,"
                SQL += "" & SQLDecimal(Tabela.Rows(Contador)("TOT_CREDITO").ToString.Trim) & ","
                SQL += "" & SQLDecimal(Tabela.Rows(Contador)("TOT_DEBITO").ToString.Trim)

                SQL += ")"
                Comando.CommandText = SQL
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
                Comando.Parameters.AddWithValue("@COD_PART", Tabela.Rows(Contador)("COD_PART").ToString.Trim)
                Comando.ExecuteNonQuery()
            Next
            Sucesso = True
        Catch ex As OleDbException
            Throw New Exception("Erro No Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If Conexao.State = ConnectionState.Open Then Conexao.Close()
        End Try

        Return Sucesso
    End Function

#End Region

#End Region

#Region "EXCLUSÃO LMC"

    ''' <summary>
    ''' Refills Combo from one lookup table chosen by name, compared case-insensitively. Each item
    ''' is "Descricao-Code", so the code follows the last hyphen.
    ''' </summary>
    Public Sub PopulaCombosTabelasPequenas(ByRef Combo As ComboBox, Tabela As String, ConnectionStringSPED As String, Optional Codigo As String = "")

        Dim Conexao As New OleDbConnection
        Dim Comando As New OleDbCommand
        Dim Reader As OleDbDataReader

        Dim SQL As String = ""
        Try
            Combo.Items.Clear()
            ' A blank entry always comes first, so the combo can show no selection. An unknown
            ' table name, or CadSubGrupo without Codigo, leaves only this entry.
            Combo.Items.Add("  ")

            Conexao.ConnectionString = ConnectionStringSPED
            If Conexao.State = ConnectionState.Closed Then Conexao.Open()
            Comando.Connection = Conexao

            If Tabela.ToUpper = "CadDepartamento".ToUpper Then
                SQL = "SELECT Departamento, Descricao FROM CadDepartamento with (NOLOCK)"
                Comando.CommandText = SQL
                Reader = Comando.ExecuteReader

                Do While Reader.Read
                    Combo.Items.Add(Reader("Descricao").ToString.Trim & "-" & Reader("Departamento").ToString.Trim)
                Loop
                Reader.Close()
            ElseIf Tabela.ToUpper = "CadSetor".ToUpper Then
                SQL = "SELECT Setor, Descricao FROM CadSetor with (NOLOCK)"
                Comando.CommandText = SQL
                Reader = Comando.ExecuteReader

                Do While Reader.Read
                    Combo.Items.Add(Reader("Descricao").ToString.Trim & "-" & Reader("Setor").ToString.Trim)
                Loop
                Reader.Close()
            ElseIf Tabela.ToUpper = "CadFamilia".ToUpper Then
                SQL = "SELECT Familia, Descricao FROM CadFamilia with (NOLOCK)"
                Comando.CommandText = SQL
                Reader = Comando.ExecuteReader

                Do While Reader.Read
                    Combo.Items.Add(Reader("Descricao").ToString.Trim & "-" & Reader("Familia").ToString.Trim)
                Loop
                Reader.Close()
            ElseIf Tabela.ToUpper = "CadGrupo".ToUpper Then
                SQL = "SELECT Grupo, Descricao FROM CadGrupo with (NOLOCK)"
                Comando.CommandText = SQL
                Reader = Comando.ExecuteReader

                Do While Reader.Read
                    Combo.Items.Add(Reader("Descricao").ToString.Trim & "-" & Reader("Grupo").ToString.Trim)
                Loop
                Reader.Close()
            ElseIf Tabela.ToUpper = "CadSubGrupo".ToUpper Then
                ' Subgroups are listed only under the group passed in Codigo. With an empty
                ' Codigo, no query is run.
                If Codigo.Length > 0 Then
                    SQL = "SELECT SubGrupo, Descricao FROM CadSubGrupo with (NOLOCK)"
                    SQL += " WHERE Grupo = ?"
                    Comando.CommandText = SQL
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("@Grupo", Codigo)
                    Reader = Comando.ExecuteReader

                    Do While Reader.Read
                        Combo.Items.Add(Reader("Descricao").ToString.Trim & "-" & Reader("SubGrupo").ToString.Trim)
                    Loop
                    Reader.Close()
                End If
            End If

        Catch ex As OleDbException
            ' Errors are shown to the user and not rethrown. The caller cannot tell a failure from
            ' an empty table, except that the combo holds only the blank entry.
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If Conexao.State = ConnectionState.Open Then Conexao.Close()
        End Try
    End Sub

#End Region

#Region "TESTE"

    ''' <summary>
    ''' Reads the server address and database name for each area from PrTORROREXServidores2. All
    ''' outputs are cleared first, so they stay empty when no row comes back or the call fails.
    ''' </summary>
    Public Sub RecuperaServidoresDatabases2(ByRef IPServidorCentralizador As String, ByRef NomeDatabaseCentralizador As String, ByRef IPServidorSPED As String, ByRef NomeDatabaseSPED As String, ByRef IPServidorProdutos As String, ByRef NomeDatabaseProdutos As String, ByRef IPServidorInventario As String, ByRef NomeDatabaseInventario As String, ByRef IPServidorGerenciamento As String, ByRef NomeDatabaseGerenciamento As String, ConnectionStringMYGASGER As String, CentralizadorCorrente As String, CaixaEntrada As String, Ano As String, ModeloBase As String)
        IPServidorCentralizador = ""
        NomeDatabaseCentralizador = ""

        IPServidorSPED = ""
        NomeDatabaseSPED = ""

        IPServidorProdutos = ""
        NomeDatabaseProdutos = ""

        IPServidorInventario = ""
        NomeDatabaseInventario = ""

        IPServidorGerenciamento = ""
        NomeDatabaseGerenciamento = ""

        Dim Conexao As New OleDbConnection
        Dim Comando As New OleDbCommand
        Dim Reader As OleDbDataReader

        Dim SQL As String = ""

        Try
            If Conexao.State = ConnectionState.Open Then Conexao.Close()

            Conexao.ConnectionString = ConnectionStringMYGASGER
            Comando.Connection = Conexao
            If Conexao.State = ConnectionState.Closed Then Conexao.Open()

            ' The statement text and the parameter list are built together, so each "?" added to
            ' SQL gets its value in the same position.
            Comando.Parameters.Clear()
            SQL = "exec PrTORROREXServidores2"
            ' An empty Ano sends the literal 'ONLI' to the procedure instead of a parameter.
            If Not Ano.Trim.Length = 0 Then
                SQL += " @Ano = ?"
                Comando.Parameters.AddWithValue("@Ano", Ano)
            Else
                SQL += " @Ano = " & "'ONLI'"
            End If
            SQL += ", @Centralizador" & vbTab & "=  ?"
            Comando.Parameters.AddWithValue("@Centralizador", CentralizadorCorrente)
            SQL += ", @CaixaEntrada" & vbTab & "=?"
            Comando.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            ' An empty ModeloBase sends SQL Null for @TipoBase. Otherwise the value is bound as
            ' the last positional parameter, after Centralizador and CaixaEntrada.
            If Not ModeloBase.Trim.Length = 0 Then
                SQL += ", @TipoBase" & vbTab & vbTab & "= ?"
                Comando.Parameters.AddWithValue("@TipoBase", ModeloBase)
            Else
                SQL += ", @TipoBase" & vbTab & vbTab & "= " & "Null"
            End If
            Comando.CommandText = SQL
            Reader = Comando.ExecuteReader
            ' Only the first row returned is used. Any further rows are ignored, and an empty
            ' result leaves every output as the empty string set above.
            If Reader.Read Then
                IPServidorCentralizador = Reader("IPServidorCentralizador").ToString.Trim
                NomeDatabaseCentralizador = Reader("NomeDatabaseCentralizador").ToString.Trim

                IPServidorSPED = Reader("IPServidorSPED").ToString.Trim
                NomeDatabaseSPED = Reader("NomeDatabaseSPED").ToString.Trim

                IPServidorProdutos = Reader("IPServidorProdutos").ToString.Trim
                NomeDatabaseProdutos = Reader("NomeDatabaseProdutos").ToString.Trim

                IPServidorInventario = Reader("IPServidorInventario").ToString.Trim
                NomeDatabaseInventario = Reader("NomeDatabaseInventario").ToString.Trim

                IPServidorGerenciamento = Reader("IPServidorGerenciamento").ToString.Trim
                NomeDatabaseGerenciamento = Reader("NomeDatabaseGerenciamento").ToString.Trim
            End If
            Reader.Close()


        Catch OleExc As OleDbException
            Throw New Exception("Erro No Banco de Dados: " & OleExc.Message)
        Catch Exc As Exception
            Throw New Exception(Exc.Message)
        Finally
            If Conexao.State = ConnectionState.Open Then Conexao.Close()
        End Try
    End Sub

#End Region

End Class

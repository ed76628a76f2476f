' Methods of the CaixaEntrada partial class that read and write tax-related tables through shared
' connection, command, SQL-text and reader fields, so each call overwrites SQL, cmd.CommandText
' and RS left by the previous one. AtualizaTotalizadores rewrites the totalizer rows of the
' current Identificacao and NroFabricacao from a grid, and PopulaGridIESubst binds a grid to the
' substitute state registrations. Two select functions keep only the registrations whose validity
' range covers the first day of a given year and month. TrazWebServicesPrefeitura and
' TrazOpcoesContrato query through the second connection DB2 with cmd2, and the latter copies
' contract flags into fields. AlterarRegistroPisCofis updates PIS or COFINS accounting fields and
' appends a change log. Each method opens its connection if it is closed and closes it in Finally,
' so no connection stays open between calls.
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class CaixaEntrada

    '----------------------------------------------------------------------  
    'Campos da tabela de 
    '----------------------------------------------------------------------  
    '----------------------------------------------------------------------  


    '----------------------------------------------------------------------  
    'Função para atualizar os totalizadores  
    '03/01/2013  
    '----------------------------------------------------------------------  
    Public Function AtualizaTotalizadores(ByRef DataGridView2 As DataGridView) As Boolean
        'Variaveis  
        Dim Linha As Integer
        'Inicializa a variável  
        AtualizaTotalizadores = False
        ' Cleared first so the Catch blocks roll back only a transaction begun in this call, never
        ' one left in the field by an earlier call that failed before BeginTransaction.
        objTran = Nothing
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            '-------------------------------------------------------------------------------------------------------  
            'Inicializa a transação  
            '-------------------------------------------------------------------------------------------------------  
            objTran = DB.BeginTransaction
            ' With OleDb, a command run on a connection that has a pending transaction must be
            ' enlisted in it, otherwise ExecuteNonQuery throws instead of running.
            cmd.Transaction = objTran
            ' All existing rows for this Identificacao and NroFabricacao are removed first, so the
            ' grid becomes the complete set; if any insert later fails, the rollback brings these
            ' rows back.
            SQL = "delete TORROREXCaixaEntradaTotalizadores"
            SQL = SQL & " where Identificacao = " & Funcoes.aspas(Identificacao)
            SQL = SQL & " and NroFabricacao = " & Funcoes.aspas(NroFabricacao)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            ' Every grid row is visited, including a blank new-row line; rows whose Totalizador is
            ' DBNull, Nothing or blank are skipped by the tests below.
            For Linha = 0 To DataGridView2.Rows.Count - 1
                '-------------------------------------------------------------------------------------------------------  
                'Insere a linha no banco de dados  
                '-------------------------------------------------------------------------------------------------------  
                If Not IsDBNull(DataGridView2.Rows(Linha).Cells("Totalizador").Value) And Not DataGridView2.Rows(Linha).Cells("Totalizador").Value Is Nothing Then
                    ' A Totalizador of only spaces, such as "   ", trims to length 0 and the row
                    ' is not saved.
                    If Not DataGridView2.Rows(Linha).Cells("Totalizador").Value.ToString.Trim.Length = 0 Then
                        SQL = "insert into TORROREXCaixaEntradaTotalizadores ("
                        SQL = SQL & "Identificacao,"
                        SQL = SQL & "NroFabricacao,"
                        SQL = SQL & "Totalizador,"
                        SQL = SQL & "Aliquota,"
                        SQL = SQL & "CFOP,"
                        SQL = SQL & "CST,"
                        SQL = SQL & "TotalizadorSPED,"
                        SQL = SQL & "CSTPIS,"
                        SQL = SQL & "AliqPIS,"
                        SQL = SQL & "CSTCOFINS,"
                        SQL = SQL & "AliqCOFINS"
                        SQL = SQL & ") values ("
                        SQL = SQL & Funcoes.aspas(Identificacao) & ","
                        SQL = SQL & Funcoes.aspas(NroFabricacao) & ","
                        ' Only the Totalizador cell is checked for Nothing; a Nothing in any other
                        ' cell makes ToString throw, the general Catch rolls back, and the delete
                        ' above is undone too.
                        SQL = SQL & Funcoes.aspas(DataGridView2.Rows(Linha).Cells("Totalizador").Value.ToString.Trim) & ","
                        ' The rate columns Aliquota, AliqPIS and AliqCOFINS go through
                        ' Funcoes.SQLDecimal, while the code and text columns go through
                        ' Funcoes.aspas.
                        SQL = SQL & Funcoes.SQLDecimal(DataGridView2.Rows(Linha).Cells("Aliquota").Value.ToString.Trim) & ","
                        SQL = SQL & Funcoes.aspas(DataGridView2.Rows(Linha).Cells("CFOP").Value.ToString.Trim) & ","
                        SQL = SQL & Funcoes.aspas(DataGridView2.Rows(Linha).Cells("CST").Value.ToString.Trim) & ","
                        SQL = SQL & Funcoes.aspas(DataGridView2.Rows(Linha).Cells("TotalizadorSPED").Value.ToString.Trim) & ","
                        SQL = SQL & Funcoes.aspas(DataGridView2.Rows(Linha).Cells("CSTPIS").Value.ToString.Trim) & ","
                        SQL = SQL & Funcoes.SQLDecimal(DataGridView2.Rows(Linha).Cells("AliqPIS").Value.ToString.Trim) & ","
                        SQL = SQL & Funcoes.aspas(DataGridView2.Rows(Linha).Cells("CSTCOFINS").Value.ToString.Trim) & ","
                        SQL = SQL & Funcoes.SQLDecimal(DataGridView2.Rows(Linha).Cells("AliqCOFINS").Value.ToString.Trim) & ")"
                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                    End If
                End If
            Next
            ' Committing only after every insert succeeded makes the delete and all inserts take
            ' effect together.
            objTran.Commit()
            ' The only place that returns True; every Catch path leaves the initial False.
            AtualizaTotalizadores = True
        Catch excecao As OleDbException
            Dim msg As String = excecao.Message
            ' objTran is Nothing when the failure came from DB.Open or BeginTransaction, and there
            ' is nothing to roll back then.
            If Not objTran Is Nothing Then
                objTran.Rollback()
            End If
            ' A database message mentioning PRIMARY KEY, as when two grid rows yield the same key,
            ' is replaced by a message about duplicated ECF totalizers.
            If msg.Trim.IndexOf("PRIMARY KEY") >= 0 Then
                msg = "Totalizadores da ECF Estão Duplicados"
            End If
            MsgBox("Aviso do Banco de Dados: " & msg, MsgBoxStyle.Critical, "MENSAGEM")
        Catch excecao As Exception
            Dim msg As String = excecao.Message
            If Not objTran Is Nothing Then
                objTran.Rollback()
            End If
            MsgBox(msg, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' Runs after commit or rollback and on every path.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    '----------------------------------------------------------------------  
    '----------------------------------------------------------------------  

    '----------------------------------------------------------------------  
    'Função para popular a grid de inscrições estaduais de  
    'substituição tributária  
    '13/05/2013  
    '----------------------------------------------------------------------  
    Public Sub PopulaGridIESubst(ByRef DataGridView2 As DataGridView)
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "select UF, inscricaorg, VigenciaInicial, VigenciaFinal"
            ' The SQL Server nolock hint reads without waiting on locks held by other writers.
            SQL = SQL & " from TORROREXCaixaEntradaUFSubs (nolock)"
            SQL = SQL & " where Identificacao = " & Funcoes.aspas(Identificacao)
            SQL = SQL & " order by UF, inscricaorg, VigenciaInicial"
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            ' Fill adds rows to table Tabela of the shared DataSet; rows already in that table
            ' from an earlier fill stay, and the new ones are added after them.
            dtAdapter.Fill(DataSet, "Tabela")
            ' The DataSet holds the rows disconnected, so the connection can close before binding;
            ' Finally closes it again only if an error left it open.
            If DB.State = ConnectionState.Open Then DB.Close()
            ' DataSource plus DataMember bind the grid to the Tabela table inside the shared
            ' DataSet rather than to the DataSet itself.
            DataGridView2.DataSource = DataSet
            DataGridView2.DataMember = "Tabela"
        Catch excecao As OleDbException
            MsgBox("Aviso do Banco de Dados: " & excecao.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch excecao As Exception
            MsgBox(excecao.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    '----------------------------------------------------------------------  
    '----------------------------------------------------------------------  


    '----------------------------------------------------------------------  
    'Função para selecionar as inscrições estaduais de  
    'substituição tributária vigentes  
    '14/05/2013  
    '----------------------------------------------------------------------  
    Public Function SelecionaIESubsVigentes(ByVal Ano As String, ByVal Mes As String) As DataSet
        Try
            ' A local DataSet and adapter keep this result apart from the shared DataSet used for
            ' the grid; the caller receives the new DataSet.
            Dim DataSet3 As New DataSet
            Dim dtAdapter3 As New OleDbDataAdapter
            If DB.State = ConnectionState.Closed Then DB.Open()
            '-------------------------------------------------------------------------------------------------------  
            'Musrta as Inscrições Estaduais de Subs. Trib.  
            '-------------------------------------------------------------------------------------------------------  
            SQL = "select UF, InscricaoRG "
            SQL = SQL & " from TORROREXCaixaEntradaUFSubs (nolock)"
            SQL = SQL & " where Identificacao = " & Funcoes.aspas(Identificacao)
            ' CLng(Val(...)) puts only a whole number into the text; for Ano "2013" and Mes "5"
            ' the server builds '2013-5-01', the first of the month, and BETWEEN keeps rows with
            ' VigenciaInicial <= that date <= VigenciaFinal, both ends included. Non-numeric input
            ' gives 0, and a year of 0 or a month of 13 cannot be converted, so the server raises
            ' an error.
            SQL = SQL & " AND convert(smalldatetime, convert(varchar(4), " & CLng(Val(Ano)) & ") + '-' + convert(varchar(2), " & CLng(Val(Mes)) & ") + '-01') BETWEEN VigenciaInicial AND VigenciaFinal"
            cmd.CommandText = SQL
            dtAdapter3.SelectCommand = cmd
            dtAdapter3.Fill(DataSet3, "IESubs")
            ' Returning inside Try still runs Finally, which closes the connection after the fill.
            Return DataSet3
        Catch excecao As OleDbException
            ' Unlike the grid methods, errors here are rethrown rather than shown, so the caller
            ' must catch them; the new Exception keeps only the message text.
            Throw New Exception("Aviso do Banco de Dados: " & excecao.Message)
        Catch excecao As Exception
            Throw New Exception(excecao.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    '----------------------------------------------------------------------  
    '----------------------------------------------------------------------  

    '----------------------------------------------------------------------  
    'Função para selecionar as inscrições estaduais de  
    'substituição tributária vigentes por UF  
    '05/12/2017  
    '----------------------------------------------------------------------  
    Public Function SelecionaIESubsVigentePorUF(ByVal UF As String, ByVal Ano As String, ByVal Mes As String) As String
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            ' Stays empty when no registration for the UF covers the month.
            SelecionaIESubsVigentePorUF = ""
            '-------------------------------------------------------------------------------------------------------  
            'Musrta as Inscrições Estaduais de Subs. Trib.  
            '-------------------------------------------------------------------------------------------------------  
            SQL = "SELECT UF, InscricaoRG "
            SQL = SQL & " FROM TORROREXCaixaEntradaUFSubs (nolock)"
            SQL = SQL & " WHERE Identificacao = " & Funcoes.aspas(Identificacao)
            SQL = SQL & " AND UF = " & Funcoes.aspas(UF)
            ' Same first-of-month test as SelecionaIESubsVigentes, narrowed to one UF.
            SQL = SQL & " AND convert(smalldatetime, convert(varchar(4), " & CLng(Val(Ano)) & ") + '-' + convert(varchar(2), " & CLng(Val(Mes)) & ") + '-01') BETWEEN VigenciaInicial AND VigenciaFinal"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' Only the first row is read; with no order by, if several registrations for the UF
            ' cover the date, the server decides which one is returned.
            If RS.Read Then
                SelecionaIESubsVigentePorUF = RS("InscricaoRG").ToString.Trim
            End If
            RS.Close()
        Catch excecao As OleDbException
            ' The method name is added to the message so the caller can tell which lookup failed.
            Throw New Exception("Aviso do Banco de Dados (SelecionaIESubsVigentePorUF): " & excecao.Message)
        Catch excecao As Exception
            Throw New Exception(excecao.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    '----------------------------------------------------------------------  
    '----------------------------------------------------------------------  

    '----------------------------------------------------------------------  
    'Descobre a URL dos Webservices da Prefeitura  
    '25/01/2014  
    '----------------------------------------------------------------------  
    Public Function TrazWebServicesPrefeitura(ByVal UF As String, ByVal CodigoCidade As String) As String
        'Inicializa a variável  
        TrazWebServicesPrefeitura = ""
        Try
            ' Uses DB2 and cmd2, the second connection, rather than DB and cmd.
            If DB2.State = ConnectionState.Closed Then DB2.Open()
            '-------------------------------------------------------------------------------------------------------  
            'Descobre a URL  
            '-------------------------------------------------------------------------------------------------------  
            SQL = "select URLWebServicesNFSE from TORROREXMatrizMunicipio"
            SQL = SQL & " where UF = " & Funcoes.aspas(UF)
            SQL = SQL & " and Codigo = " & Funcoes.aspas(CodigoCidade)
            cmd2.CommandText = SQL
            RS = cmd2.ExecuteReader
            ' A missing municipality is raised here and handled by the general Catch below, so the
            ' caller gets "" both for a missing row and for a database error, the same as for an
            ' empty URL column.
            If Not RS.Read Then
                Throw New Exception("Registro Não Mais Localizado Na Base de Dados")
            Else
                TrazWebServicesPrefeitura = RS("URLWebServicesNFSE").ToString.Trim
            End If
            RS.Close()
            If DB2.State = ConnectionState.Open Then DB2.Close()
        Catch excecao As OleDbException
            MsgBox("Aviso do Banco de Dados: " & excecao.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch excecao As Exception
            MsgBox(excecao.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' Closes a reader still open after an exception before the connection; the IsClosed
            ' test skips a reader already closed on the normal path or left closed by another
            ' method.
            If Not RS Is Nothing AndAlso Not RS.IsClosed Then RS.Close()
            If DB2.State = ConnectionState.Open Then DB2.Close()
        End Try
    End Function
    '----------------------------------------------------------------------  
    '----------------------------------------------------------------------  


    '----------------------------------------------------------------------  
    'Descobre as opções contratadas e a Base de Produtos  
    '31/08/2014  
    '----------------------------------------------------------------------  
    Public Function TrazOpcoesContrato(ByVal IDCentralizador As String, ByVal CaixaEntrada As String) As Boolean
        'Inicializa a variável  
        TrazOpcoesContrato = False
        Try
            If DB2.State = ConnectionState.Closed Then DB2.Open()
            '-------------------------------------------------------------------------------------------------------  
            'Descobre as opções contratadas e a Base de Produtos  
            '-------------------------------------------------------------------------------------------------------  
            SQL = "select ECF, NFVC, NF1, NFE, "
            SQL = SQL & " BAK, INTE, "
            SQL = SQL & " TSPED, GCD, CaixaEntradaBaseRelacionaProdu from TORROREXCaixaEntrada with (NOLOCK)"
            SQL = SQL & " where Centralizador = " & Funcoes.aspas(IDCentralizador)
            SQL = SQL & " and Identificacao = " & Funcoes.aspas(CaixaEntrada)
            cmd2.CommandText = SQL
            RS = cmd2.ExecuteReader
            ' When no row matches, the flag fields keep whatever values they had before this call.
            If RS.Read Then
                ' Each flag becomes True only for the exact text "S"; "s" or "S " give False since
                ' nothing is trimmed.
                ECF = IIf(RS("ECF").ToString = "S", True, False)
                NFVC = IIf(RS("NFVC").ToString = "S", True, False)
                NF1 = IIf(RS("NF1").ToString = "S", True, False)
                NFE = IIf(RS("NFE").ToString = "S", True, False)
                BAK = IIf(RS("BAK").ToString = "S", True, False)
                INTE = IIf(RS("INTE").ToString = "S", True, False)
                TSPED = IIf(RS("TSPED").ToString = "S", True, False)
                ' GCD uses the opposite rule: False only for "N" or blank text, which includes a
                ' NULL column because DBNull converts to "", and True for any other value, such as
                ' "X".
                GCD = IIf(RS("GCD").ToString = "N" Or RS("GCD").ToString.Trim.Length = 0, False, True)
                CaixaEntradaBaseRelacionaProduto = RS("CaixaEntradaBaseRelacionaProdu").ToString.Trim
            End If
            RS.Close()
            ' True means the query ran without error, not that a row was found.
            TrazOpcoesContrato = True
        Catch excecao As OleDbException
            MsgBox("Aviso do Banco de Dados: " & excecao.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch excecao As Exception
            MsgBox(excecao.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB2.State = ConnectionState.Open Then DB2.Close()
        End Try
    End Function
    '----------------------------------------------------------------------  
    '----------------------------------------------------------------------  


    '----------------------------------------------------------------------  
    'Função para alterar o registro de PIS e COFINS  
    '09/01/2015  
    '----------------------------------------------------------------------  
    Public Function AlterarRegistroPisCofis(ByVal TelaOrigem As String, ByVal CaixaEntrada As String, ByVal MySettingsUsuarioLogin As String, ByVal MySettingsNomeUsuario As String) As Boolean
        'Variaveis  
        Dim Erro As String
        'Inicializa a variável  
        AlterarRegistroPisCofis = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "update TORROREXCaixaEntrada set "
            ' "P" writes the PIS fields and "C" the COFINS fields; any other TelaOrigem adds no
            ' column, and the update then changes only LogAlteracao.
            If TelaOrigem = "P" Then
                SQL = SQL & "ContaContabilDebitoPISCredDescApurPer = " & Funcoes.aspas(ContaContabilDebitoPISCredDescApurPer) & ","
                SQL = SQL & "ContaContabilCreditoPISCredDescApurPer = " & Funcoes.aspas(ContaContabilCreditoPISCredDescApurPer) & ","
                SQL = SQL & "HistoricoCreditoPISCredDescApurPer = " & Funcoes.aspas(HistoricoCreditoPISCredDescApurPer) & ","
                SQL = SQL & "ComplementoHistoricoPISCredDescApurPer = " & Funcoes.aspas(ComplementoHistoricoPISCredDescApurPer) & ","
                SQL = SQL & "ContaContabilDebitoPISCredDescApurAnt = " & Funcoes.aspas(ContaContabilDebitoPISCredDescApurAnt) & ","
                SQL = SQL & "ContaContabilCreditoPISCredDescApurAnt = " & Funcoes.aspas(ContaContabilCreditoPISCredDescApurAnt) & ","
                SQL = SQL & "HistoricoCreditoPISCredDescApurAnt = " & Funcoes.aspas(HistoricoCreditoPISCredDescApurAnt) & ","
                SQL = SQL & "ComplementoHistoricoPISCredDescApurAnt = " & Funcoes.aspas(ComplementoHistoricoPISCredDescApurAnt) & ","
            ElseIf TelaOrigem = "C" Then
                SQL = SQL & "ContaContabilDebitoCOFINSCredDescApurPer = " & Funcoes.aspas(ContaContabilDebitoCOFINSCredDescApurPer) & ","
                SQL = SQL & "ContaContabilCreditoCOFINSCredDescApurPer = " & Funcoes.aspas(ContaContabilCreditoCOFINSCredDescApurPer) & ","
                SQL = SQL & "HistoricoCreditoCOFINSCredDescApurPer = " & Funcoes.aspas(HistoricoCreditoCOFINSCredDescApurPer) & ","
                SQL = SQL & "ComplementoHistoricoCOFINSCredDescApurPer = " & Funcoes.aspas(ComplementoHistoricoCOFINSCredDescApurPer) & ","
                SQL = SQL & "ContaContabilDebitoCOFINSCredDescApurAnt = " & Funcoes.aspas(ContaContabilDebitoCOFINSCredDescApurAnt) & ","
                SQL = SQL & "ContaContabilCreditoCOFINSCredDescApurAnt = " & Funcoes.aspas(ContaContabilCreditoCOFINSCredDescApurAnt) & ","
                SQL = SQL & "HistoricoCreditoCOFINSCredDescApurAnt = " & Funcoes.aspas(HistoricoCreditoCOFINSCredDescApurAnt) & ","
                SQL = SQL & "ComplementoHistoricoCOFINSCredDescApurAnt = " & Funcoes.aspas(ComplementoHistoricoCOFINSCredDescApurAnt) & ","
            End If
            ' Erro takes the list of changed fields, and the user and time are appended after it.
            Erro = SQL.Replace("update TORROREXCaixaEntrada set ", "")
            'Início insere o campo de LogAlteracao  
            Erro = Erro & "Usuario = " & MySettingsUsuarioLogin & MySettingsNomeUsuario & ","
            ' Erro already holds the user login and name, joined with no separator and not passed
            ' through aspas, and the time is added in yyyy/MM/dd HH:mm format.
            Erro += "DataAlteracao = " & Funcoes.aspas(Format(Now, "yyyy/MM/dd HH:mm"))
            'Insere na tabela  
            SQL = SQL & "LogAlteracao = ltrim(rtrim(isnull(LogAlteracao,''))) + '|' + " & Funcoes.aspas(Erro)
            ' The row is chosen by the CaixaEntrada argument, not by the Identificacao field used
            ' by the other methods.
            SQL = SQL & " where Identificacao = " & Funcoes.aspas(CaixaEntrada)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            ' Set once the statement runs, even if no row matched the identification.
            AlterarRegistroPisCofis = True
        Catch excecao As Exception
            ' A single Catch handles database and other errors alike; there is no transaction,
            ' since only one statement runs.
            Dim msg As String = excecao.Message
            MsgBox(msg, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    '----------------------------------------------------------------------  
    '----------------------------------------------------------------------  


End Class

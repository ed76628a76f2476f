Imports MideFen.MideFenBasicas
Imports System.Text
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.IO
Imports RalvaNia
Imports RFDCripto.RFDCripto
Imports Ionic.Utils.Zip

Partial Public Class TORROREXMonitorFuncoes
#Region "Processamento de arquivos de Terceiros"


#Region "Exportação dos Dados para o Host"
#Region "Envia SQL ECF"
    ''' <summary>
    ''' Loads the text file at Arquivo into the centralizer database by calling PrRFDRoboECF in a
    ''' fixed order: Funcao "D", then "A" with the reception header, then one "R" per accepted line,
    ''' then "I" with the record count. Progress and errors go to ArquivoLogOperacao. ProblemaCelera
    ''' reports whether the last failure looked like a connection or timeout problem. Such a failure
    ''' causes one retry. A second failure of that kind, or any other error, is rethrown with the
    ''' failing SQL.
    ''' </summary>
    Public Sub EnviaSQLECF(ByVal ConnectionStringDBCentralizador As String, ByVal NomeArquivo As String, _
                           ByVal IDCentralizador As String, ByVal CaixaEntrada As String, _
                           ByVal Modelo As String, ByVal NroFabricacao As String, _
                           ByVal DataMovimento As String, ByVal DataMovimentoAte As String, _
                           ByVal ProtocoloSefaz As String, ByVal DataHoraSefaz As String, _
                           ByVal UltimaMensagemSefaz As String, ByVal WebService As Boolean, _
                           ByRef Arquivo As String, ByRef ProblemaCelera As Boolean, _
                           ByVal LogSubida As String, ByVal Microcomputador As String, _
                           ByVal DataHoraRecepcao As String, ByVal CodigoAcesso As String, _
                           ByVal SistemaFiscalUsado As String, ByVal ArquivoLogOperacao As String, ByVal TSPED As String)

        ' The connection and command are created once, outside the retry loop, so a retry reuses
        ' the same objects.
        Dim ConnectionSQL As New OleDb.OleDbConnection
        Dim CommandSQL As New OleDb.OleDbCommand
        Dim SQL As String = ""
        Dim Primeiro As Boolean = True
        ' The loop normally runs once and leaves through Exit Do. The catch block restarts it with
        ' Continue Do only for the first failure that looks transient.
        Do
            Dim SR As Object = Nothing
            Try

                ' The file is read as Windows-1252 text. On a retry it is reopened, so reading
                ' starts again from the first line.
                Dim Encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(1252)
                SR = New StreamReader(Arquivo, Encoding)

                ' The connection is closed before ConnectionString is assigned, because OleDb does
                ' not allow changing it on an open connection.
                If ConnectionSQL.State = ConnectionState.Open Then ConnectionSQL.Close()
                ConnectionSQL.ConnectionString = ConnectionStringDBCentralizador
                If ConnectionSQL.State = ConnectionState.Closed Then
                    ConnectionSQL.Open()
                    ' The 180-second timeout is set only when the connection is opened here. It
                    ' then applies to every command below, including each per-line insert.
                    CommandSQL.CommandTimeout = 180
                End If
                CommandSQL.Connection = ConnectionSQL
                ' Funcao "D" runs first for this Identificacao, modelo, NroFabricacao and date
                ' range. A retry runs it again before anything else.
                SQL = "exec PrRFDRoboECF "
                SQL &= "@Funcao = " & aspas("D") & ","
                SQL &= "@Identificacao = " & aspas(CaixaEntrada) & ","
                SQL &= "@modelo  = " & aspas(Modelo) & ","
                SQL &= "@NroFabricacao = " & aspas(NroFabricacao) & ","
                SQL &= "@DataMovimento  = " & aspas(DataMovimento) & ","
                SQL &= "@DataMovimentoAte  = " & aspas(DataMovimentoAte)
                CommandSQL.CommandText = SQL
                CommandSQL.ExecuteNonQuery()
                ' Funcao "A" sends the reception header with SeqRecepcaoAux fixed at 1, the same
                ' value each "R" call uses below.
                SQL = "exec PrRFDRoboECF "
                SQL &= "@Funcao = " & aspas("A") & ","
                SQL &= "@Identificacao = " & aspas(CaixaEntrada) & ","
                SQL &= "@modelo = " & aspas(Modelo) & ","
                SQL &= "@NroFabricacao = " & aspas(NroFabricacao) & ","
                SQL &= "@DataMovimento = " & aspas(DataMovimento) & ","
                SQL &= "@DataMovimentoAte = " & aspas(DataMovimentoAte) & ","
                SQL &= "@SeqRecepcaoAux = 1,"
                SQL &= "@DataHoraRecepcao = " & aspas(DataHoraRecepcao) & ","
                SQL &= "@Microcomputador =" & aspas(Microcomputador) & ","
                SQL &= "@NomeArquivo =" & aspas(NomeArquivo) & ","
                SQL &= "@CodigoAcesso = " & aspas(CodigoAcesso) & ","
                SQL &= "@ProtocoloSefaz = " & aspas(ProtocoloSefaz.Trim) & ","

                ' The Sefaz fields are filled only when ProtocoloSefaz has non-blank text.
                ' DataHoraSefaz is sent as both DataHoraSefaz and DataHoraGeracao, UsuarioGeração
                ' is the constant "CLIENTE", and the message is cut to its first 60 characters.
                ' Otherwise all four are sent as SQL NULL.
                If Len(Trim(ProtocoloSefaz)) <> 0 Then
                    SQL &= "@DataHoraSefaz = " & aspas(DataHoraSefaz) & ","
                    SQL &= "@DataHoraGeracao =  " & aspas(DataHoraSefaz) & ","
                    SQL &= "@UsuarioGeração = " & aspas("CLIENTE") & ","
                    SQL &= "@UltimaMensagemSefaz = " & aspas(Microsoft.VisualBasic.Left(UltimaMensagemSefaz, 60)) & ","
                Else
                    SQL &= "@DataHoraSefaz = NULL,"
                    SQL &= "@DataHoraGeracao = NULL,"
                    SQL &= "@UsuarioGeração = NULL,"
                    SQL &= "@UltimaMensagemSefaz = NULL,"
                End If
                SQL &= "@LogSubida =  " & aspas(LogSubida) & ","
                ' The Boolean WebService flag is sent as "S" for True and "N" for False.
                SQL &= "@WebService = " & aspas(IIf(WebService, "S", "N"))
                CommandSQL.CommandText = SQL
                CommandSQL.ExecuteNonQuery()

                ' Each flag makes sure that only the first line of its type is logged, together
                ' with its sequence number.
                Dim Arquivo_E01 As Boolean = False
                Dim Arquivo_E02 As Boolean = False
                Dim Arquivo_E12 As Boolean = False
                Dim Arquivo_E13 As Boolean = False
                Dim Arquivo_E14 As Boolean = False
                Dim Arquivo_E15 As Boolean = False
                Dim Arquivo_E16 As Boolean = False
                Dim Arquivo_E21 As Boolean = False
                ' cont counts only the lines actually inserted. It supplies SeqRegistro for each
                ' "R" call and QtdeRegistros for the "I" call.
                Dim cont As Integer = 0
                Dim Registro As String = SR.ReadLine
                ' The loop continues while the stream has more data or the current line is
                ' non-blank. With lines "A" and "B", B is read when EndOfStream becomes True, yet
                ' it is still processed because it is non-blank. The next read returns Nothing and
                ' ends the loop. An empty file skips the loop and leaves cont at 0.
                Do While Not SR.EndOfStream OrElse (Not Registro Is Nothing AndAlso Not Registro.Trim.Length = 0)
                    ' Characters 239, 187 and 191 are removed anywhere in the line before it is
                    ' filtered or stored.
                    Registro = Replace(Replace(Replace(Registro, Chr(239), ""), Chr(187), ""), Chr(191), "")
                    ' Lines rejected by RegistroPertenceNFP are skipped. They do not advance cont.
                    If RegistroPertenceNFP(Registro, SistemaFiscalUsado) Then
                        ' Both branches set the flag to True, so every line accepted by
                        ' RegistroPertenceNFP is inserted, whether or not ProtocoloSefaz is
                        ' present.
                        Dim ValidaNaSolriZo As Boolean = False
                        If Len(Trim(ProtocoloSefaz)) = 0 Then
                            ValidaNaSolriZo = True
                        Else
                            ValidaNaSolriZo = True
                        End If
                        If ValidaNaSolriZo Then
                            ' Single quotes become spaces before the line is embedded in the SQL
                            ' text.
                            Registro = Replace(Registro, "'", " ")
                            cont += 1
                            If Microsoft.VisualBasic.Left(Registro, 3) = "E01" And Arquivo_E01 = False Then
                                Arquivo_E01 = True
                                GravaLogOperacao(NomeArquivo, CaixaEntrada, "Encontrado o E01 no insert da Base no Sequencial: " & cont, ArquivoLogOperacao)
                            End If
                            If Microsoft.VisualBasic.Left(Registro, 3) = "E02" And Arquivo_E02 = False Then
                                Arquivo_E02 = True
                                GravaLogOperacao(NomeArquivo, CaixaEntrada, "Encontrado o E02 no insert da Base no Sequencial: " & cont, ArquivoLogOperacao)
                            End If
                            If Microsoft.VisualBasic.Left(Registro, 3) = "E12" And Arquivo_E12 = False Then
                                Arquivo_E12 = True
                                GravaLogOperacao(NomeArquivo, CaixaEntrada, "Encontrado o E12 no insert da Base no Sequencial: " & cont, ArquivoLogOperacao)
                            End If
                            If Microsoft.VisualBasic.Left(Registro, 3) = "E13" And Arquivo_E13 = False Then
                                Arquivo_E13 = True
                                GravaLogOperacao(NomeArquivo, CaixaEntrada, "Encontrado o E13 no insert da Base no Sequencial: " & cont, ArquivoLogOperacao)
                            End If
                            If Microsoft.VisualBasic.Left(Registro, 3) = "E14" And Arquivo_E14 = False Then
                                Arquivo_E14 = True
                                GravaLogOperacao(NomeArquivo, CaixaEntrada, "Encontrado o E14 no insert da Base no Sequencial: " & cont, ArquivoLogOperacao)
                            End If
                            If Microsoft.VisualBasic.Left(Registro, 3) = "E15" And Arquivo_E15 = False Then
                                Arquivo_E15 = True
                                GravaLogOperacao(NomeArquivo, CaixaEntrada, "Encontrado o E15 no insert da Base no Sequencial: " & cont, ArquivoLogOperacao)
                            End If
                            If Microsoft.VisualBasic.Left(Registro, 3) = "E16" And Arquivo_E16 = False Then
                                Arquivo_E16 = True
                                GravaLogOperacao(NomeArquivo, CaixaEntrada, "Encontrado o E16 no insert da Base no Sequencial: " & cont, ArquivoLogOperacao)
                            End If
                            If Microsoft.VisualBasic.Left(Registro, 3) = "E21" And Arquivo_E21 = False Then
                                Arquivo_E21 = True
                                GravaLogOperacao(NomeArquivo, CaixaEntrada, "Encontrado o E21 no insert da Base no Sequencial: " & cont, ArquivoLogOperacao)
                            End If
                            SQL = "exec PrRFDRoboECF "
                            SQL &= "@Funcao = " & aspas("R") & ","
                            SQL &= "@Identificacao = " & aspas(CaixaEntrada) & ","
                            SQL &= "@modelo = " & aspas(Modelo) & ","
                            SQL &= "@NroFabricacao = " & aspas(NroFabricacao) & ","
                            SQL &= "@DataMovimento = " & aspas(DataMovimento) & ","
                            SQL &= "@DataMovimentoAte = " & aspas(DataMovimentoAte) & ","
                            SQL &= "@SeqRecepcaoAux = 1,"
                            ' SeqRegistro is the running count of inserted lines, so inserted
                            ' lines are numbered 1, 2, 3 with no gaps, even when rejected lines
                            ' fall between them.
                            SQL &= "@SeqRegistro = " & SQLDecimal(cont) & ","
                            SQL &= "@Registro = " & aspas(Registro) & ","
                            ' Tipo is the first three characters with any pipe removed. For
                            ' example, "E01|..." gives "E01" and "R1|abc" gives "R1".
                            SQL &= "@Tipo = " & aspas(Mid(Registro, 1, 3).Replace("|", ""))

                            CommandSQL.Connection = ConnectionSQL
                            CommandSQL.CommandText = SQL
                            CommandSQL.ExecuteNonQuery()
                        End If
                    End If
                    ' The next line is read before the progress check, so the check sees the count
                    ' after the current line.
                    Registro = SR.ReadLine
                    ' The check runs after every line read, including rejected ones. While cont
                    ' stays on a multiple of 100, including 0, the same progress message is logged
                    ' again for each such line.
                    If cont Mod 100 = 0 Then
                        GravaLogOperacao(NomeArquivo, CaixaEntrada, "Transmissão para o SQL de: " & Format(cont, "0000") & " Registros", ArquivoLogOperacao)
                    End If
                Loop
                SR.Close()
                ' Funcao "I" finishes the load by reporting the number of inserted lines and the
                ' TSPED value.
                SQL = "exec PrRFDRoboECF "
                SQL &= "@Funcao = " & aspas("I") & ","
                SQL &= "@Identificacao = " & aspas(CaixaEntrada) & ","
                SQL &= "@modelo  = " & aspas(Modelo) & ","
                SQL &= "@NroFabricacao = " & aspas(NroFabricacao) & ","
                SQL &= "@DataMovimento  = " & aspas(DataMovimento) & ","
                SQL &= "@DataMovimentoAte  = " & aspas(DataMovimentoAte) & ","
                SQL &= "@QtdeRegistros = " & SQLDecimal(cont) & ","
                SQL &= "@TSPED = " & aspas(TSPED)
                CommandSQL.CommandText = SQL
                CommandSQL.ExecuteNonQuery()
                If ConnectionSQL.State = ConnectionState.Open Then ConnectionSQL.Close()
                GravaLogOperacao(NomeArquivo, CaixaEntrada, "Transmissão ECF Concluída de: " & Format(cont, "0000") & " Registros", ArquivoLogOperacao)
                ' ProblemaCelera is cleared after a full success, including a success on the retry
                ' after a failure marked True.
                ProblemaCelera = False
            Catch ex As Exception
                Dim m As String = ex.Message
                ' The message includes the last SQL text that was built, which identifies the step
                ' that failed.
                Dim Str As String = "Erro no Procesamento: Erro Original: " & m & " -> SQL: " & SQL.Trim
                GravaLogOperacao(NomeArquivo, CaixaEntrada, Str, ArquivoLogOperacao)
                ' If the connection is still open, any transaction left open on it (@@Trancount
                ' greater than 0) is rolled back before the connection is closed.
                If ConnectionSQL.State = ConnectionState.Open Then
                    CommandSQL.Connection = ConnectionSQL
                    CommandSQL.CommandText = "SELECT @@Trancount"
                    If Val(CommandSQL.ExecuteScalar) > 0 Then
                        CommandSQL.CommandText = "ROLLBACK TRAN"
                        CommandSQL.ExecuteNonQuery()
                    End If
                End If
                If ConnectionSQL.State = ConnectionState.Open Then ConnectionSQL.Close()
                ' A message containing any of these words, or the provider names DBNETLIB or
                ' SQLOLEDB, is treated as a connection, timeout or deadlock problem. The first
                ' five words are compared case-insensitively, and the provider names are matched
                ' case-sensitively.
                If (InStr(m.ToUpper, "EXCEDIDO") <> 0 Or InStr(m.ToUpper, "TEMPO") <> 0 Or InStr(m.ToUpper, "TIMEOUT") <> 0 Or _
                   InStr(m.ToUpper, "DEADLOCK") <> 0 Or InStr(m.ToUpper, "BROKEN") <> 0 Or _
                   InStr(m, "DBNETLIB") <> 0 Or InStr(m, "SQLOLEDB") <> 0) Then
                    ProblemaCelera = True
                    ' Primeiro allows exactly one retry per call. The retry repeats the whole
                    ' sequence, starting again with "D".
                    If Primeiro Then
                        Primeiro = False
                        GravaLogOperacao(NomeArquivo, CaixaEntrada, "Erro no Procesamento: Tentar Inserir no Banco de Dados Mais uma Vez.", ArquivoLogOperacao)
                        Continue Do
                    Else
                        Throw New Exception(Str)
                    End If
                Else
                    ' Any other error clears ProblemaCelera and is rethrown at once, without a
                    ' retry.
                    ProblemaCelera = False
                    Throw New Exception(Str)
                End If
            Finally
                ' The reader is closed on every exit path, including when the file was read only
                ' partly or when a retry follows.
                If SR IsNot Nothing Then SR.Close()
            End Try
            ' Reached after success, so the loop exits. The error paths leave it either through
            ' Continue Do or by throwing.
            Exit Do
        Loop
    End Sub
#End Region
#End Region
#End Region


End Class

Imports System.Data.OleDb

Partial Public Class TORROREXMonitorFuncoes

    Public Sub EnviaSQLInutNfe(ByVal ConnectionStringOBBENEX As String, ByVal ConnectionStringDBCentralizador As String, ByVal IDCentralizador As String, ByVal AnoLido As String, ByVal MesLido As String, ByVal CaixaEntrada As String, ByVal Serie As String, ByVal NotaDe As String, ByVal NotaAte As String, ByVal Modelo As String, ByVal Protocolo As String, ByVal DataInutilizacaoNFE As String, ByVal DataHoraRecebimento As String, ByVal TSPED As String, ByRef TotalNotasSalvas As String, ByRef TotalNotasJaSalvas As String)

        '//////////////////////////////////////////////////////////////
        '///// RODA A SQL 2 EM SQLSERVER TABELA TORROREXNotaInutilizada /////
        '//////////////////////////////////////////////////////////////

        Dim objConnection As New OleDbConnection
        Dim objCommand As New OleDbCommand
        Dim Sql As String = ""

        'ABRE CONEXAO COM BANCO DE DADOS CENTRALIZADOR
        objConnection.ConnectionString = (ConnectionStringDBCentralizador)
        ' The command is bound to the connection before the Try, but the connection is only opened
        ' inside the loop, on the first pass.
        objCommand.Connection = objConnection

        Try

            Dim SomaNota As Integer
            Dim NotaDeInt As Integer
            Dim NotaAteInt As Integer
            Dim sCNPJ_CPF As String
            Dim SrcnpjEstabelecimento As String
            Dim SrdescricaoEstabelecimento As String

            objCommand.Connection = objConnection

            ' CInt throws on non-numeric text such as an empty NotaDe. The exception is caught
            ' below and rethrown carrying only its message.
            NotaDeInt = CInt(NotaDe)
            NotaAteInt = CInt(NotaAte)

            SomaNota = NotaDeInt

            ' The range is inclusive: NotaDe "10" and NotaAte "12" process 10, 11 and 12. If
            ' NotaAte is lower than NotaDe, the body never runs and nothing is written.
            Do While SomaNota <= NotaAteInt

                '----------------- 
                If objConnection.State = ConnectionState.Closed Then
                    ' The connection opens only when it is closed, so later passes reuse it. The
                    ' 180-second timeout applies to every command run on objCommand.
                    objConnection.Open()
                    objCommand.CommandTimeout = 180
                End If
                '-----------------

                Sql = "SELECT count(*) FROM TORROREXNotaInutilizada with (NOLOCK)"
                ' Both CaixaEntrada and CNPJCPFEmitente are compared with the CaixaEntrada value,
                ' matching how the insert below fills both columns. Numero is compared as the text
                ' of the current counter.
                Sql += (" WHERE CaixaEntrada =" & aspas(CaixaEntrada))
                Sql += (" AND CNPJCPFEmitente =" & aspas(CaixaEntrada))
                Sql += (" AND Serie  =" & aspas(Serie))
                Sql += (" AND Numero =" & aspas(CStr(SomaNota)))
                Sql += (" AND ModeloDocumento =" & aspas(Modelo))
                objCommand.CommandText = Sql
                ' Val turns the scalar count into a number. Zero means no row exists for this
                ' number, so it is inserted; otherwise only the already-saved counter moves.
                If Val(objCommand.ExecuteScalar) = 0 Then
                    '-------------------------------------------------------------------------------
                    Sql = "INSERT INTO TORROREXNotaInutilizada ("
                    Sql += " CaixaEntrada,"
                    Sql += " CNPJCPFEmitente,"
                    Sql += " Serie,"
                    Sql += " Numero,"
                    Sql += " ModeloDocumento,"
                    Sql += " DataInutilizacao,"
                    Sql += " ProtocoloSefaz,"
                    Sql += " DataRecebimentoSefaz,"
                    Sql += " DataHoraGravacao"
                    Sql += " ) VALUES ("
                    Sql += aspas(CaixaEntrada) & ","
                    Sql += aspas(CaixaEntrada) & ","
                    Sql += aspas(Serie) & ","
                    Sql += aspas(CStr(SomaNota)) & ","
                    Sql += aspas(Modelo) & ","
                    ' CDate parses with the machine's current culture, so DataInutilizacaoNFE must
                    ' be in a format that locale accepts. No transaction wraps the loop, so a
                    ' parse failure midway leaves the numbers already inserted in place.
                    Sql += aspas(Format(CDate(DataInutilizacaoNFE), "yyyy-MM-dd HH:mm")) & ","
                    Sql += aspas(Protocolo) & ","
                    ' A slash in DataHoraRecebimento marks a full date-time, which is parsed on
                    ' its own. Otherwise the value is taken as a time only, e.g. "14:30", and
                    ' appended after the inutilization date with a space before parsing.
                    If DataHoraRecebimento.ToString.IndexOf("/") >= 0 Then
                        'Quando é Estado de GO, vem junto a data de inutilização e hora.
                        Sql += aspas(Format(CDate(DataHoraRecebimento), "yyyy-MM-dd HH:mm")) & ","
                    Else
                        'Quando é outro Estado.
                        Sql += aspas(Format(CDate(DataInutilizacaoNFE + " " + DataHoraRecebimento), "yyyy-MM-dd HH:mm")) & ","
                    End If
                    ' GETDATE() is evaluated by the server, so DataHoraGravacao carries server
                    ' time.
                    Sql += " GETDATE()"
                    Sql += ")"

                    objCommand.CommandText = Sql
                    objCommand.ExecuteNonQuery()
                    ' The counters are strings: VB converts "3" to a number, adds one and stores
                    ' "4" back as text. They are not reset here, so values passed in by the caller
                    ' keep accumulating.
                    TotalNotasSalvas = TotalNotasSalvas + 1
                    '-------------------------------------------------------------------------------
                Else

                    TotalNotasJaSalvas = TotalNotasJaSalvas + 1

                End If

                ' The C100 buffer step runs for every number in the range, whether the number was
                ' just inserted above or already existed.
                If TSPED = "S" Then
                    SrcnpjEstabelecimento = ""

                    SrdescricaoEstabelecimento = ""
                    sCNPJ_CPF = ""

                    sCNPJ_CPF = DescobreConexaoSPEDCaixaEntrada(ConnectionStringOBBENEX, "Robo XML/ECF", SrcnpjEstabelecimento, SrdescricaoEstabelecimento, CaixaEntrada, IDCentralizador, True, "", "Atual")

                    '----------------- 
                    If objConnection.State = ConnectionState.Closed Then
                        objConnection.Open()
                    End If
                    '-----------------

                    Sql = "SELECT count(*) FROM Buffer_C100 with (NOLOCK)"
                    Sql += (" WHERE CaixaEntrada=" & aspas(CaixaEntrada))
                    Sql += " AND IND_OPER='1'"
                    Sql += " AND IND_EMIT='0'"

                    ' Model "55" filters COD_PART by CaixaEntrada and model "65" by an empty
                    ' string. The insert below makes the same choice, so the existence check and
                    ' the inserted row agree.
                    If Modelo = "55" Then
                        Sql += (" AND COD_PART=" & aspas(CaixaEntrada))
                    ElseIf Modelo = "65" Then
                        Sql += (" AND COD_PART=" & aspas(""))
                    End If

                    Sql += (" AND COD_MOD= " & aspas(Modelo))
                    ' The count only matches rows with COD_SIT "05", item number "1" and empty
                    ' item codes, which is exactly the shape of the row inserted below.
                    Sql += " AND COD_SIT='05'"
                    Sql += (" AND SER=" & aspas(Serie))
                    Sql += (" AND NUM_DOC=" & aspas(CStr(SomaNota)))

                    Sql += " AND C170_NUM_ITEM='1'"
                    Sql += " AND C170_COD_ITEM=''"
                    Sql += " AND C170_COD_ITEM_REF_SPED=''"

                    objCommand.CommandText = Sql
                    ' Zero means no row exists yet for this number. A nonzero count leaves the
                    ' buffer untouched, and unlike the first table, no counter records it.
                    If Val(objCommand.ExecuteScalar) = 0 Then
                        '-------------------------------------------------------------------------------
                        Sql = "INSERT INTO Buffer_C100 ("
                        Sql += " Status,"
                        Sql += " Ano,"
                        Sql += " Mes,"
                        Sql += " CaixaEntrada,"
                        If TSPED = "S" Then
                            Sql += " CaixaEntradaMatriz,"
                            Sql += " CNPJCPFEmitentePK,"
                            Sql += " SeriePK,"
                            Sql += " NumeroPK,"
                            Sql += " CFOP,"
                            Sql += " Serie,"
                            Sql += " Numero,"
                        End If
                        Sql += " IND_OPER,"
                        Sql += " IND_EMIT,"
                        Sql += " COD_PART,"
                        Sql += " COD_MOD,"
                        Sql += " COD_SIT,"
                        Sql += " SER,"
                        Sql += " NUM_DOC,"
                        Sql += " DT_DOC,"
                        Sql += " DT_E_S,"
                        Sql += " C170_NUM_ITEM,"
                        Sql += " C170_COD_ITEM,"
                        Sql += " C170_COD_ITEM_REF_SPED,"
                        Sql += " DataInutilizacaoNFE,"
                        Sql += " DataHoraImportacao"
                        Sql += " ) VALUES ("
                        ' Status "C" together with AnoLido and MesLido places the row in the
                        ' period being processed.
                        Sql += aspas("C") & ","
                        Sql += aspas(AnoLido) & ","
                        Sql += aspas(MesLido) & ","
                        Sql += aspas(CaixaEntrada) & ","
                        If TSPED = "S" Then
                            ' CaixaEntradaMatriz takes the first eight characters of CaixaEntrada:
                            ' a 14-character value yields its leading 8, and a shorter value is
                            ' used whole.
                            Sql += aspas(Left(CaixaEntrada, 8)) & ","
                            Sql += aspas(CaixaEntrada) & ","
                            Sql += aspas(Serie) & ","
                            Sql += aspas(CStr(SomaNota)) & ","
                            Sql += aspas("") & ","
                            Sql += aspas(Serie) & ","
                            Sql += aspas(CStr(SomaNota)) & ","
                        End If
                        Sql += aspas("1") & ","
                        Sql += aspas("0") & ","

                        If Modelo = "55" Then
                            Sql += aspas(CaixaEntrada) & ","
                        ElseIf Modelo = "65" Then
                            Sql += aspas("") & ","
                        End If

                        Sql += aspas(Modelo) & ","
                        Sql += aspas("05") & ","
                        Sql += aspas(Serie) & ","
                        Sql += aspas(CStr(SomaNota)) & ","
                        ' DT_DOC and DT_E_S both carry the inutilization date at day precision,
                        ' while DataInutilizacaoNFE keeps hours and minutes.
                        Sql += aspas(Format(CDate(DataInutilizacaoNFE), "yyyy-MM-dd")) & ","
                        Sql += aspas(Format(CDate(DataInutilizacaoNFE), "yyyy-MM-dd")) & ","
                        Sql += aspas("1") & ","
                        Sql += aspas("") & ","
                        Sql += aspas("") & ","
                        Sql += aspas(Format(CDate(DataInutilizacaoNFE), "yyyy-MM-dd HH:mm")) & ","
                        Sql += "GETDATE()"
                        Sql += ")"
                        objCommand.CommandText = Sql
                        objCommand.ExecuteNonQuery()
                        '-------------------------------------------------------------------------------
                    End If
                End If

                SomaNota = SomaNota + 1
            Loop

        Catch ex As Exception
            'Se der qualquer erro no processamento durante o trecho de programa acima, cai aqui
            Throw New Exception(ex.Message)

        Finally

            ' The Finally closes the connection on success and on error alike. objCommand has no
            ' transaction, so each insert above is already committed when it runs.
            If objConnection.State = ConnectionState.Open Then
                objConnection.Close()
            End If

        End Try


    End Sub

    ''' <summary>
    ''' Returns True when TORROREXArquivos holds an ECF row for this CaixaEntrada, NroFabricacao and
    ''' movement day with a nonzero highest SeqRecepcao. Any error is logged to ArquivoLogOperacao
    ''' and yields False.
    ''' </summary>
    Function ArquivoECFJaOKnaBase(ByVal ConnectionStringDBCentralizador As String, ByVal CaixaEntrada As String, ByVal NomeArquivo As String, ByVal NroFabricacao As String, ByVal DataMovimento As String, ByVal ArquivoLogOperacao As String) As Boolean

        Dim Retorno As Boolean = False
        Dim objConnection As New OleDbConnection
        Dim objCommand As New OleDbCommand
        Dim objReader As OleDbDataReader
        Dim SQLTemp As String = ""

        Try

            'ABRE CONEXAO COM BANCO DE DADOS CENTRALIZADOR
            If objConnection.State = ConnectionState.Open Then
                objConnection.Close()
            End If

            objConnection.ConnectionString = (ConnectionStringDBCentralizador)

            If objConnection.State = ConnectionState.Closed Then
                objConnection.Open()
                objCommand.CommandTimeout = 60
            End If
            objCommand.Connection = objConnection

            Dim SeqRecepcaoStr As String = ""

            SQLTemp = "select SeqRecepcao = max(SeqRecepcao)"
            SQLTemp += " from TORROREXArquivos with (nolock)"
            SQLTemp &= " where Identificacao = " & aspas(CaixaEntrada)
            SQLTemp += " and modelo = 'ECF' "
            SQLTemp &= " and NroFabricacao = " & aspas(NroFabricacao)
            ' The >= and <= pair on the same formatted day restricts the match to that one date.
            ' If CDate cannot parse DataMovimento, the catch logs the error and the function
            ' returns False.
            SQLTemp &= " and DataMovimento >= " & aspas(Format(CDate(DataMovimento), "yyyy/MM/dd"))
            SQLTemp &= " and DataMovimento <= " & aspas(Format(CDate(DataMovimento), "yyyy/MM/dd"))
            SQLTemp += " and isnull(NroFabricacao,'') <> ''"

            ' Because of the grouping, no match returns no row at all, so Read is False and
            ' SeqRecepcaoStr stays empty.
            SQLTemp += " group by NroFabricacao, DataMovimento "

            objCommand.CommandText = SQLTemp

            objReader = objCommand.ExecuteReader
            If objReader.Read Then
                SeqRecepcaoStr = CStr(objReader("SeqRecepcao"))
            End If
            objReader.Close()

            '-----
            If Val(SeqRecepcaoStr) <> 0 Then
                ' Val of an empty string is 0, so both the no-row case and a zero sequence leave
                ' Retorno False.
                Retorno = True
            End If

        Catch ex As Exception
            Dim msgTemp As String = ex.Message
            Dim msg As String
            ' The log line carries the original message plus the trimmed SQL text. The exception
            ' is not rethrown, so callers only see False.
            msg = "Erro no Procesamento: Erro Original: " + msgTemp + " -> SQL: " + SQLTemp.Trim
            GravaLogOperacao(NomeArquivo, CaixaEntrada, msg, ArquivoLogOperacao)
        Finally

            If objConnection.State = ConnectionState.Open Then
                objConnection.Close()
            End If

        End Try

        ' Assigning to the function name sets the value returned.
        ArquivoECFJaOKnaBase = Retorno

    End Function


End Class

Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Security.Cryptography



Partial Public Class TORROREXMonitorFuncoes

    Public Function GerarLMC(ByVal ConnectionStringDB As String, ByVal CaixaEntrada As String, _
    ByVal ANO As String, ByVal MES As String) As Boolean

        Dim Ok As Boolean = False
        Dim SQL As String
        Dim Cn As New OleDbConnection
        Dim Cm As New OleDbCommand

        Try
            Cn.ConnectionString = ConnectionStringDB
            Cm.Connection = Cn
            If Cn.State = ConnectionState.Closed Then Cn.Open()

            SQL = "EXEC PrRFDLMC"
            SQL += " @Funcao = " & aspas("G") & ","
            SQL += " @CaixaEntrada = " & aspas(CaixaEntrada) & ","
            SQL += " @ANO = " & aspas(ANO) & ","
            SQL += " @MES = " & aspas(MES)
            Cm.CommandText = SQL
            Cm.ExecuteNonQuery()


            ' Ok becomes True only after the procedure call completes. Every failure is rethrown
            ' from the Catch blocks, so in practice this function either returns True or throws.
            Ok = True

        Catch ex1 As OleDbException
            ' Only the message text of the database error is carried into the new exception,
            ' prefixed so the caller can tell database failures from other ones.
            Throw New Exception("Erro No Banco de Dados: " & ex1.Message)
        Catch ex2 As Exception
            Throw New Exception("Mensagem: " & ex2.Message)
        Finally
            ' The connection is opened inside this method and closed here on both success and
            ' failure, so each call needs its own connection string and holds nothing open
            ' afterwards.
            If Cn.State = ConnectionState.Open Then Cn.Close()
        End Try

        Return Ok
    End Function

    Public Function SalvarRegistroC171(ByVal ConnectionStringDB As String, ByVal CaixaEntrada As String, _
    ByVal ANO As String, ByVal MES As String, _
    ByVal Tabela As DataTable) As Boolean

        Dim Ok As Boolean = False
        Dim SQL As String
        Dim Cn As New OleDbConnection
        Dim Cm As New OleDbCommand

        Dim Transacao As OleDb.OleDbTransaction = Nothing


        Try
            Cn.ConnectionString = ConnectionStringDB
            Cm.Connection = Cn
            If Cn.State = ConnectionState.Closed Then Cn.Open()

            ' All deletes and inserts for the whole table share one local transaction, so a
            ' failure on any row undoes every row written before it. OleDb also requires each
            ' command on a connection with a pending transaction to have that transaction
            ' assigned, which the next line does.
            Transacao = Cn.BeginTransaction() 'inicia uma transação
            Cm.Transaction = Transacao 'atribui a transação ao comando


            For Registro As Integer = 0 To Tabela.Rows.Count - 1

                ' Rows with a blank COD_ITEM are skipped entirely, with no delete and no insert.
                ' Because each kept row is first deleted on the same key and then inserted,
                ' importing the same data twice replaces the earlier rows instead of duplicating
                ' them.
                If Not Tabela.Rows(Registro)("COD_ITEM").ToString.Trim.Length = 0 Then

                    'Deletar o Registro Caso Ele Já Exista
                    SQL = "DELETE C171"
                    SQL += " WHERE CaixaEntrada = " & aspas(CaixaEntrada)
                    SQL += " AND ANO = " & aspas(ANO)
                    SQL += " AND MES = " & aspas(MES)
                    SQL += " AND IND_OPER=" & aspas(Tabela.Rows(Registro)("IND_OPER").ToString.Trim)
                    SQL += " AND IND_EMIT=" & aspas(Tabela.Rows(Registro)("IND_EMIT").ToString.Trim)
                    SQL += " AND COD_PART=" & aspas(Tabela.Rows(Registro)("COD_PART").ToString.Trim)
                    SQL += " AND COD_MOD=" & aspas(Tabela.Rows(Registro)("COD_MOD").ToString.Trim)
                    SQL += " AND COD_SIT=" & aspas(Tabela.Rows(Registro)("COD_SIT").ToString.Trim)
                    SQL += " AND SER=" & aspas(Tabela.Rows(Registro)("SER").ToString.Trim)
                    SQL += " AND NUM_DOC=" & aspas(Tabela.Rows(Registro)("NUM_DOC").ToString.Trim)
                    SQL += " AND NUM_ITEM=" & aspas(Tabela.Rows(Registro)("NUM_ITEM").ToString.Trim)
                    SQL += " AND NUM_TANQUE=" & aspas(Tabela.Rows(Registro)("NUM_TANQUE").ToString.Trim)
                    Cm.CommandText = SQL
                    Cm.ExecuteNonQuery()

                    ' The inserted key columns are the same trimmed values used by the delete
                    ' above. Keeping the two lists in step is what makes the delete-then-insert
                    ' act as a replace.
                    SQL = "INSERT INTO C171("
                    SQL += "CaixaEntrada,"
                    SQL += "ANO,"
                    SQL += "MES,"
                    SQL += "IND_OPER,"
                    SQL += "IND_EMIT,"
                    SQL += "COD_PART,"
                    SQL += "COD_MOD,"
                    SQL += "COD_SIT,"
                    SQL += "SER,"
                    SQL += "NUM_DOC,"
                    SQL += "NUM_ITEM,"
                    SQL += "NUM_TANQUE,"
                    SQL += "QTDE,"
                    SQL += "DT_FECH,"
                    SQL += "DT_DOC,"
                    SQL += "COD_ITEM"
                    SQL += ") VALUES ("
                    SQL += aspas(CaixaEntrada) & ","
                    SQL += aspas(ANO) & ","
                    SQL += aspas(MES) & ","
                    SQL += aspas(Tabela.Rows(Registro)("IND_OPER").ToString.Trim) & ","
                    SQL += aspas(Tabela.Rows(Registro)("IND_EMIT").ToString.Trim) & ","
                    SQL += aspas(Tabela.Rows(Registro)("COD_PART").ToString.Trim) & ","
                    SQL += aspas(Tabela.Rows(Registro)("COD_MOD").ToString.Trim) & ","
                    SQL += aspas(Tabela.Rows(Registro)("COD_SIT").ToString.Trim) & ","
                    SQL += aspas(Tabela.Rows(Registro)("SER").ToString.Trim) & ","
                    SQL += aspas(Tabela.Rows(Registro)("NUM_DOC").ToString.Trim) & ","
                    SQL += aspas(Tabela.Rows(Registro)("NUM_ITEM").ToString.Trim) & ","
                    SQL += aspas(Tabela.Rows(Registro)("NUM_TANQUE").ToString.Trim) & ","
                    SQL += SQLDecimal(Tabela.Rows(Registro)("QTDE").ToString.Trim) & ","
                    ' CDate throws on an empty or unparseable date. That exception lands in the
                    ' Catch and rolls back every row already written in this call.
                    SQL += aspas(Format(CDate(Tabela.Rows(Registro)("DT_FECH").ToString.Trim), "yyyy/MM/dd")) & ","
                    SQL += aspas(Format(CDate(Tabela.Rows(Registro)("DT_DOC").ToString.Trim), "yyyy/MM/dd")) & ","
                    SQL += aspas(Tabela.Rows(Registro)("COD_ITEM").ToString.Trim)
                    SQL += ")"
                    Cm.CommandText = SQL
                    Cm.ExecuteNonQuery()

                End If

            Next

            Transacao.Commit()
            Ok = True

        Catch ex1 As OleDbException
            ' Rollback runs only while the connection is still open and a transaction was started.
            ' A failure in Cn.Open therefore just rethrows.
            If Cn.State = ConnectionState.Open Then
                If Not Transacao Is Nothing Then Transacao.Rollback()
            End If
            Throw New Exception("Erro No Banco de Dados: " & ex1.Message)
        Catch ex2 As Exception
            If Cn.State = ConnectionState.Open Then
                If Not Transacao Is Nothing Then Transacao.Rollback()
            End If
            Throw New Exception(ex2.Message)
        Finally
            If Cn.State = ConnectionState.Open Then Cn.Close()
        End Try

        Return Ok
    End Function


    Public Function SalvarRegistroR1310(ByVal ConnectionStringDB As String, ByVal CaixaEntrada As String, _
   ByVal ANO As String, ByVal MES As String, ByVal EntensaoDoArquivo As String, ByVal TelaOrigem As String, _
   ByVal Tabela As DataTable) As Boolean

        Dim Ok As Boolean = False
        Dim SQL As String
        Dim Cn As New OleDbConnection
        Dim Cm As New OleDbCommand

        Dim Transacao As OleDb.OleDbTransaction = Nothing

        Dim DtUltimoFechVenc As OleDbDataReader


        ' TanquesJaAnalisados is a pipe-terminated list of tank numbers already checked, such as
        ' "3|7|". Problema1 collects one line per tank whose opening date is later than the
        ' closing date in the table.
        Dim TanquesJaAnalisados As String
        Dim Problema1 As String
        Dim DataAbertura As String

        Try
            Cn.ConnectionString = ConnectionStringDB
            Cm.Connection = Cn
            If Cn.State = ConnectionState.Closed Then Cn.Open()

            Transacao = Cn.BeginTransaction() 'inicia uma transação
            Cm.Transaction = Transacao 'atribui a transação ao comando

            TanquesJaAnalisados = ""
            Problema1 = ""

            For Registro As Integer = 0 To Tabela.Rows.Count - 1

                If Not Tabela.Rows(Registro)("COD_ITEM").ToString.Trim.Length = 0 Then

                    Dim NumTanque As String = Tabela.Rows(Registro)("NUM_TANQUE").ToString.Trim

                    ' A pipe is put in front of the list so each entry is matched whole. For
                    ' example, with the list "3|17|", tank "7" searches "|3|17|" for "|7|", finds
                    ' nothing and is checked, while tank "17" is found and skipped. Only the first
                    ' row of each tank is validated.
                    If ("|" & TanquesJaAnalisados.Trim).IndexOf("|" & NumTanque & "|") = -1 Then

                        DataAbertura = ""

                        ' Tank codes stored with slashes are compared after removing the slashes
                        ' and converting to int. MIN gives the earliest opening date across all
                        ' matching tank records for this mailbox, and NULL when none exist.
                        SQL = "SELECT DataAbertura = MIN(DataAbertura) FROM TORROREXTanquesLMC WITH (NOLOCK)"
                        SQL += " WHERE CaixaEntrada = " & aspas(CaixaEntrada)
                        SQL += " AND CONVERT(int,REPLACE(Tanque,'/','')) = " & aspas(NumTanque)
                        Cm.CommandText = SQL
                        DtUltimoFechVenc = Cm.ExecuteReader()
                        If DtUltimoFechVenc.Read Then
                            If Not IsDBNull(DtUltimoFechVenc("DataAbertura")) Then DataAbertura = Format(DtUltimoFechVenc("DataAbertura"), "dd/MM/yyyy")
                        End If
                        ' The reader must be closed before the same command runs again on this
                        ' connection, or the next Execute call fails.
                        DtUltimoFechVenc.Close()

                        'Verifica se a data de abertura do tanque dentro do livro é superior a data de fechamento informada no TXT
                        If DataAbertura.Length > 0 AndAlso Format(CDate(Tabela.Rows(Registro)("DT_FECH").ToString.Trim), "yyyyMMdd") < Format(CDate(DataAbertura), "yyyyMMdd") Then
                            ' The condition above compares dates as yyyyMMdd strings, whose text
                            ' order matches date order. A tank with no opening date on record is
                            ' never reported.
                            Problema1 += vbCrLf & "Tanque: " & NumTanque & " - Data: " & DataAbertura
                        End If

                        TanquesJaAnalisados += NumTanque.Trim & "|"

                    End If

                End If

            Next

            ' All tank problems are gathered first and raised together before any R1310 row is
            ' deleted or written. The Catch then rolls back the transaction, so nothing is
            ' changed.
            If Not Problema1.Trim.Length = 0 Then
                Throw New Exception("Os tanques relacionados não podem receber movimentação com datas informadas inferiores à data mínima (DataAbertura) do tanque:" & vbCrLf & Problema1.Trim)
            End If


            'Deletar Registros Caso Já Existam
            If EntensaoDoArquivo = "TXT" Or EntensaoDoArquivo = "XLS" Then
                ' For TXT and XLS sources, every R1310 row of this mailbox, year and month is
                ' removed first, so the month is rebuilt from the table alone. Other sources only
                ' replace the rows matched by tank and closing date below.
                SQL = "DELETE R1310"
                SQL += " WHERE CaixaEntrada = " & aspas(CaixaEntrada)
                SQL += " AND ANO = " & aspas(ANO)
                SQL += " AND MES = " & aspas(MES)
                Cm.CommandText = SQL
                Cm.ExecuteNonQuery()
            End If


            For Registro As Integer = 0 To Tabela.Rows.Count - 1

                If Not Tabela.Rows(Registro)("COD_ITEM").ToString.Trim.Length = 0 Then

                    ' Each kept row first deletes any row with the same mailbox, year, month,
                    ' closing date and tank. This replaces the row even when the whole-month
                    ' delete above did not run.
                    SQL = "DELETE R1310"
                    SQL += " WHERE CaixaEntrada = " & aspas(CaixaEntrada)
                    SQL += " AND ANO = " & aspas(ANO)
                    SQL += " AND MES = " & aspas(MES)
                    SQL += " AND DT_FECH = " & aspas(Format(CDate(Tabela.Rows(Registro)("DT_FECH").ToString.Trim), "yyyy/MM/dd"))
                    SQL += " AND NUM_TANQUE = " & aspas(Tabela.Rows(Registro)("NUM_TANQUE").ToString.Trim)
                    Cm.CommandText = SQL
                    Cm.ExecuteNonQuery()

                    SQL = "INSERT INTO R1310("
                    SQL += "CaixaEntrada,"
                    SQL += "ANO,"
                    SQL += "MES,"
                    SQL += "DT_FECH,"
                    SQL += "COD_ITEM,"
                    SQL += "NUM_TANQUE,"
                    SQL += "ESTQ_ABERTO,"
                    SQL += "VOL_ENTR,"
                    SQL += "VOL_DISP,"
                    SQL += "VOL_SAIDAS,"
                    SQL += "ESTQ_ESCR,"
                    SQL += "VAL_AJ_PERDA,"
                    SQL += "VAL_AJ_GANHO,"
                    SQL += "FECH_FISICO"
                    SQL += ") VALUES ("
                    SQL += aspas(CaixaEntrada) & ","
                    SQL += aspas(ANO) & ","
                    SQL += aspas(MES) & ","
                    SQL += aspas(Format(CDate(Tabela.Rows(Registro)("DT_FECH").ToString.Trim), "yyyy/MM/dd")) & ","
                    SQL += aspas(Tabela.Rows(Registro)("COD_ITEM").ToString.Trim) & ","
                    SQL += aspas(Tabela.Rows(Registro)("NUM_TANQUE").ToString.Trim) & ","
                    ' Only non-XLS sources supply the seven volume columns. The column order here
                    ' must match the column list above.
                    If Not EntensaoDoArquivo = "XLS" Then
                        SQL += SQLDecimal(Tabela.Rows(Registro)("ESTQ_ABERTO").ToString.Trim) & ","
                        SQL += SQLDecimal(Tabela.Rows(Registro)("VOL_ENTR").ToString.Trim) & ","
                        SQL += SQLDecimal(Tabela.Rows(Registro)("VOL_DISP").ToString.Trim) & ","
                        SQL += SQLDecimal(Tabela.Rows(Registro)("VOL_SAIDAS").ToString.Trim) & ","
                        SQL += SQLDecimal(Tabela.Rows(Registro)("ESTQ_ESCR").ToString.Trim) & ","
                        SQL += SQLDecimal(Tabela.Rows(Registro)("VAL_AJ_PERDA").ToString.Trim) & ","
                        SQL += SQLDecimal(Tabela.Rows(Registro)("VAL_AJ_GANHO").ToString.Trim) & ","
                    Else
                        ' XLS rows get zero for the seven volume columns. FECH_FISICO is still
                        ' taken from the table for every source.
                        SQL += SQLDecimal("0.000") & ","
                        SQL += SQLDecimal("0.000") & ","
                        SQL += SQLDecimal("0.000") & ","
                        SQL += SQLDecimal("0.000") & ","
                        SQL += SQLDecimal("0.000") & ","
                        SQL += SQLDecimal("0.000") & ","
                        SQL += SQLDecimal("0.000") & ","
                    End If
                    SQL += SQLDecimal(Tabela.Rows(Registro)("FECH_FISICO").ToString.Trim)
                    SQL += ")"
                    Cm.CommandText = SQL
                    Cm.ExecuteNonQuery()

                End If


            Next

            Transacao.Commit()
            ' Clearing Transacao after Commit keeps the Catch blocks from calling Rollback on a
            ' committed transaction when the exception below is thrown.
            Transacao = Nothing

            Ok = True
            ' From this screen, success is reported by throwing an exception that carries the
            ' success text. The ex2 Catch passes it on to the caller, so that caller never sees a
            ' True return.
            If TelaOrigem.ToUpper = "FRMTORROREXMONITORLMC1310" Then
                Throw New Exception("Registro(s) salvo(s) com sucesso!")
            End If

        Catch ex1 As OleDbException
            ' Same rollback rule as in SalvarRegistroC171: it applies only to an open connection
            ' with a transaction that has not been committed yet.
            If Cn.State = ConnectionState.Open Then
                If Not Transacao Is Nothing Then Transacao.Rollback()
            End If
            Throw New Exception("Erro No Banco de Dados: " & ex1.Message)
        Catch ex2 As Exception
            If Cn.State = ConnectionState.Open Then
                If Not Transacao Is Nothing Then Transacao.Rollback()
            End If
            Throw New Exception(ex2.Message)
        Finally
            If Cn.State = ConnectionState.Open Then Cn.Close()
        End Try

        Return Ok
    End Function

End Class

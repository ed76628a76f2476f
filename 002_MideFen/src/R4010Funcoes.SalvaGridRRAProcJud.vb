Imports System.Data.OleDb

Partial Public Class R4010Funcoes

    ''' <summary>
    ''' Replaces the one InfoRRA row of a payment with the InfoRRA_* values held on the instance. In
    ''' a single transaction it deletes any row that matches ID, the first seven characters of
    ''' CaixaEntrada, Ano, Mes and the two Sequencial keys, then inserts one fresh row. It has no As
    ''' clause, so it returns Object: True on success, and otherwise it throws.
    ''' </summary>
    Public Function SalvaGridR4010InfoRRA(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)
        ' Starts as Nothing so the Finally block can tell whether a transaction was ever begun
        ' before it tries to roll back.
        Dim trans As OleDbTransaction = Nothing

        Try

            ' The ConnectionString is only assigned while the connection is closed, because
            ' OleDbConnection rejects a new connection string while open; an already open DB is
            ' reused as it is.
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            ' DB and cmd are shared by every save method of the class, so each call binds the
            ' command to the connection again before using it.
            cmd.Connection = DB

            ' The delete and the insert share this transaction, so a failed insert restores the
            ' deleted row instead of leaving the payment with no record.
            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            SQL = "delete R4010REINFInfoRRA "

            SQL += " where  ID = " & Funcoes.aspas(ID)
            ' SQL Server SUBSTRING with start 0 and length 8 returns only the first seven
            ' characters, which matches Mid(CaixaEntrada, 1, 7): for "12345678901" both sides
            ' become "1234567".
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            SQL += " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' The values list below has no column names, so its order must follow this column list
            ' position by position.
            SQL = "insert into R4010REINFInfoRRA ("

            SQL += "CaixaEntrada,"
            SQL += "Ano,"
            SQL += "Mes,"
            SQL += "ID,"
            SQL += "Sequencial,"
            SQL += "Sequencial_idePgto,"
            SQL += "Sequencial_infoPgto,"
            SQL += "tpProcRRA,"
            SQL += "nrProcRRA,"
            SQL += "indOrigRec,"
            SQL += "descRRA,"
            SQL += "qtdMesesRRA,"
            SQL += "cnpjOrigRecurso,"
            SQL += "vlrDespCustas,"
            SQL += "vlrDespAdvogados"

            SQL += ") values ("

            ' Each value goes through Funcoes.aspas before it is concatenated into the SQL text;
            ' the two money columns at the end use Funcoes.SQLDecimal instead.
            SQL += Funcoes.aspas(CaixaEntrada) & ","
            SQL += Funcoes.aspas(Ano) & ","
            SQL += Funcoes.aspas(Mes) & ","
            SQL += Funcoes.aspas(ID) & ","
            SQL += Funcoes.aspas(0) & "," ' Apenas um Pagamento
            SQL += Funcoes.aspas(Sequencial_idePgto) & ","
            SQL += Funcoes.aspas(Sequencial_infoPgto) & ","
            SQL += Funcoes.aspas(InfoRRA_tpProcRRA) & ","
            SQL += Funcoes.aspas(InfoRRA_nrProcRRA) & ","
            SQL += Funcoes.aspas(InfoRRA_indOrigRec) & ","
            SQL += Funcoes.aspas(InfoRRA_descRRA) & ","
            SQL += Funcoes.aspas(InfoRRA_qtdMesesRRA) & ","
            SQL += Funcoes.aspas(InfoRRA_cnpjOrigRecurso) & ","
            SQL += Funcoes.SQLDecimal(InfoRRA_vlrDespCustas) & ","
            SQL += Funcoes.SQLDecimal(InfoRRA_vlrDespAdvogados)

            SQL += ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' After Commit the transaction's Connection is Nothing, so the rollback test in
            ' Finally only fires when Commit was never reached.
            trans.Commit()
            Return True

        Catch myerror As OleDb.OleDbException

            ' Only the message text is carried into the new exception. Database errors get this
            ' prefix and any other error gets the plain "Mensagem: " prefix.
            Throw New System.Exception("Mensagem do Banco de Dados: " & myerror.Message)

        Catch ex As Exception

            Throw New System.Exception("Mensagem: " & ex.Message)

        Finally
            ' Runs on every exit. On the error path it undoes the delete, so the stored row stays
            ' as it was before the call.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            ' Clears the transaction from the shared cmd so the next method that reuses it does
            ' not carry a finished transaction.
            cmd.Transaction = Nothing

            ' The connection is closed on every exit, even when it was already open on entry, so
            ' callers cannot rely on DB staying open afterwards.
            If DB.State = ConnectionState.Open Then

                DB.Close()

            End If

        End Try

    End Function

    ''' <summary>
    ''' Replaces the R4010REINFInfoRRAIdeAdv rows of one payment with every row of the grid, inside
    ''' one transaction. The delete key comes from the first row, so an empty grid makes Rows(0)
    ''' throw, and that error is rethrown with the "Mensagem: " prefix before anything is deleted.
    ''' </summary>
    Public Function SalvaGridR4010InfoRRAIdeAdv(ByVal datagridview1 As DataGridView)

        Dim transacao As OleDbTransaction = Nothing
        Dim Sequencial_idePgto As String
        Dim Sequencial_infoPgto As String
        Dim cont As Integer
        Dim contFim As Integer

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            ' Pega a Informação da Primeira Linha para a Chave Primaria
            Sequencial_idePgto = datagridview1.Rows(0).Cells("Sequencial_idePgto").Value.ToString
            ' Every later row is expected to carry these same two keys: the delete only clears
            ' rows under row 0's key, while each insert uses the keys of its own row.
            Sequencial_infoPgto = datagridview1.Rows(0).Cells("Sequencial_infoPgto").Value.ToString

            ' Both keys are read before the transaction begins, so a failure on row 0 leaves
            ' transacao as Nothing with nothing to roll back.
            transacao = DB.BeginTransaction()
            cmd.Transaction = transacao

            SQL = "delete R4010REINFInfoRRAIdeAdv "

            SQL += " where  ID = " & Funcoes.aspas(ID)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            SQL += " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            cont = 0
            ' With 3 grid rows, contFim is 2 and the loop inserts rows 0, 1 and 2, each with the
            ' Sequencial taken from its own row rather than a fixed 0.
            contFim = datagridview1.Rows.Count - 1

            Do While cont <= contFim

                SQL = "insert into R4010REINFInfoRRAIdeAdv ("

                SQL += "CaixaEntrada,"
                SQL += "Ano,"
                SQL += "Mes,"
                SQL += "ID,"
                SQL += "Sequencial,"
                SQL += "Sequencial_idePgto,"
                SQL += "Sequencial_infoPgto,"
                SQL += "tpInscAdv,"
                SQL += "nrInscAdv,"
                SQL += "vlrAdv"

                SQL += ") values ("

                SQL += Funcoes.aspas(CaixaEntrada) & ","
                SQL += Funcoes.aspas(Ano) & ","
                SQL += Funcoes.aspas(Mes) & ","
                SQL += Funcoes.aspas(ID) & ","
                ' A cell whose Value is Nothing makes ToString throw here. That ends the loop, and
                ' the rollback then undoes the delete and every earlier insert.
                SQL += Funcoes.aspas(datagridview1.Rows(cont).Cells("Sequencial").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(cont).Cells("Sequencial_idePgto").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(cont).Cells("Sequencial_infoPgto").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(cont).Cells("tpInscAdv").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(cont).Cells("nrInscAdv").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(cont).Cells("vlrAdv").Value.ToString)

                SQL += ")"

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                cont = cont + 1

            Loop

            ' Commit clears the transaction's Connection, so the Connection check in the Catch
            ' blocks would skip it even if a later step failed.
            transacao.Commit()

            Return True

        Catch myerror As OleDb.OleDbException

            ' This method rolls back inside each Catch instead of in Finally. The Connection check
            ' skips a transaction that has already ended.
            If transacao IsNot Nothing AndAlso transacao.Connection IsNot Nothing Then transacao.Rollback()

            Throw New System.Exception("Mensagem do Banco de Dados: " & myerror.Message)

        Catch ex As Exception

            If transacao IsNot Nothing AndAlso transacao.Connection IsNot Nothing Then transacao.Rollback()

            Throw New System.Exception("Mensagem: " & ex.Message)

        Finally

            ' Runs on success and on failure, so the shared cmd never keeps this transaction once
            ' the call is over.
            cmd.Transaction = Nothing

            If DB.State = ConnectionState.Open Then

                DB.Close()

            End If

        End Try

    End Function

    ''' <summary>
    ''' Does the same delete-then-insert of a single record as SalvaGridR4010InfoRRA, but for
    ''' R4010REINFInfoProcJud, using the InfoProcJud_* values held on the instance.
    ''' </summary>
    Public Function SalvaGridR4010InfoProcJud(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)
        Dim trans As OleDbTransaction = Nothing

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            SQL = "delete R4010REINFInfoProcJud "

            SQL += " where  ID = " & Funcoes.aspas(ID)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            SQL += " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "insert into R4010REINFInfoProcJud ("

            SQL += "CaixaEntrada,"
            SQL += "Ano,"
            SQL += "Mes,"
            SQL += "ID,"
            SQL += "Sequencial,"
            SQL += "Sequencial_idePgto,"
            SQL += "Sequencial_infoPgto,"
            SQL += "nrProc,"
            SQL += "indOrigRec,"
            SQL += "cnpjOrigRecurso,"
            SQL += "descr,"
            SQL += "vlrDespCustas,"
            SQL += "vlrDespAdvogados"

            SQL += ") values ("

            SQL += Funcoes.aspas(CaixaEntrada) & ","
            SQL += Funcoes.aspas(Ano) & ","
            SQL += Funcoes.aspas(Mes) & ","
            SQL += Funcoes.aspas(ID) & ","
            ' Sequencial is always 0 here. Together with the delete just before it, each key
            ' combination therefore holds at most one row after the call.
            SQL += Funcoes.aspas(0) & ","
            SQL += Funcoes.aspas(Sequencial_idePgto) & ","
            SQL += Funcoes.aspas(Sequencial_infoPgto) & ","
            SQL += Funcoes.aspas(InfoProcJud_nrProc) & ","
            SQL += Funcoes.aspas(InfoProcJud_indOrigRec) & ","
            SQL += Funcoes.aspas(InfoProcJud_cnpjOrigRecurso) & ","
            ' The InfoProcJud_desc value fills the column named descr.
            SQL += Funcoes.aspas(InfoProcJud_desc) & ","
            SQL += Funcoes.SQLDecimal(InfoProcJud_vlrDespCustas) & ","
            SQL += Funcoes.SQLDecimal(InfoProcJud_vlrDespAdvogados)

            SQL += ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Commit clears the transaction's Connection, which keeps the Finally rollback from
            ' firing on the success path.
            trans.Commit()
            Return True

        Catch myerror As OleDb.OleDbException

            Throw New System.Exception("Mensagem do Banco de Dados: " & myerror.Message)

        Catch ex As Exception

            Throw New System.Exception("Mensagem: " & ex.Message)

        Finally
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing

            If DB.State = ConnectionState.Open Then

                DB.Close()

            End If

        End Try

    End Function

    ''' <summary>
    ''' Grid counterpart of SalvaGridR4010InfoRRAIdeAdv for R4010REINFInfoProcJudIdeAdv, with the
    ''' same first-row key and one insert per row. Here the rollback sits in Finally, guarded by the
    ''' Connection check.
    ''' </summary>
    Public Function SalvaGridR4010InfoProcJudIdeAdv(ByVal datagridview1 As DataGridView)
        Dim trans As OleDbTransaction = Nothing

        Dim Sequencial_idePgto As String
        Dim Sequencial_infoPgto As String
        Dim cont As Integer
        Dim contFim As Integer

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            ' Pega a Informação da Primeira Linha para a Chave Primaria
            Sequencial_idePgto = datagridview1.Rows(0).Cells("Sequencial_idePgto").Value.ToString
            ' The key is taken from row 0 only, so an empty grid throws here while trans is still
            ' Nothing.
            Sequencial_infoPgto = datagridview1.Rows(0).Cells("Sequencial_infoPgto").Value.ToString

            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            SQL = "delete R4010REINFInfoProcJudIdeAdv "

            SQL += " where  ID = " & Funcoes.aspas(ID)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            SQL += " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            cont = 0
            ' The upper bound is the last row index, so a grid of 2 rows gives cont values 0 and
            ' 1.
            contFim = datagridview1.Rows.Count - 1

            Do While cont <= contFim

                SQL = "insert into R4010REINFInfoProcJudIdeAdv ("

                SQL += "CaixaEntrada,"
                SQL += "Ano,"
                SQL += "Mes,"
                SQL += "ID,"
                SQL += "Sequencial,"
                SQL += "Sequencial_idePgto,"
                SQL += "Sequencial_infoPgto,"
                SQL += "tpInscAdv,"
                SQL += "nrInscAdv,"
                SQL += "vlrAdv"

                SQL += ") values ("

                SQL += Funcoes.aspas(CaixaEntrada) & ","
                SQL += Funcoes.aspas(Ano) & ","
                SQL += Funcoes.aspas(Mes) & ","
                SQL += Funcoes.aspas(ID) & ","
                ' Values are read per row; a Nothing cell throws and rolls back the whole save,
                ' including the delete.
                SQL += Funcoes.aspas(datagridview1.Rows(cont).Cells("Sequencial").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(cont).Cells("Sequencial_idePgto").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(cont).Cells("Sequencial_infoPgto").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(cont).Cells("tpInscAdv").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(cont).Cells("nrInscAdv").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(cont).Cells("vlrAdv").Value.ToString)

                SQL += ")"

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                cont = cont + 1

            Loop

            trans.Commit()
            Return True

        Catch myerror As OleDb.OleDbException

            Throw New System.Exception("Mensagem do Banco de Dados: " & myerror.Message)

        Catch ex As Exception

            Throw New System.Exception("Mensagem: " & ex.Message)

        Finally
            ' Only fires when Commit was not reached, because Commit leaves the transaction's
            ' Connection as Nothing.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing

            If DB.State = ConnectionState.Open Then

                DB.Close()

            End If

        End Try

    End Function

End Class

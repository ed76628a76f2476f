Imports System.Data.OleDb
Imports System.Data.SqlClient


Partial Public Class R4010Funcoes

    ''' <summary>
    ''' Replaces every saved row of this table for the current ID, Ano, Mes and CaixaEntrada prefix
    ''' with the grid's rows in one transaction, so the delete and all inserts commit together or,
    ''' on an exception, are not kept. The result is True on success. A failure is rethrown as a new
    ''' Exception that carries only the original message, prefixed "Mensagem do Banco de Dados: "
    ''' for OLE DB errors and "Mensagem: " otherwise.
    ''' </summary>
    Public Function SalvaGridR4010IdePgto(ByVal datagridview1 As System.Windows.Forms.DataGridView)
        Dim tr As System.Data.IDbTransaction = Nothing
        Try

            ' DB and cmd are not local, so this method and the other saves reuse the same
            ' connection and command. The connection string is reset only while the connection is
            ' closed. Finally closes the connection again even if it was already open on entry.
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            tr = DB.BeginTransaction()
            ' The command has to be enlisted because ADO.NET will not run a command on a
            ' connection with a pending local transaction unless the command names that
            ' transaction. Going through IDbCommand lets the IDbTransaction from BeginTransaction
            ' be assigned without a cast to the provider's own transaction type.
            CType(cmd, System.Data.IDbCommand).Transaction = tr
            SQL = "delete R4010REINFIdePgto "
            SQL = SQL & " where  ID = " & Funcoes.aspas(ID)
            ' This matches on the first seven characters only. Under T-SQL, SUBSTRING(x,0,8)
            ' counts position 0 as before the string and returns seven characters, the same as
            ' Mid(x,1,7). For CaixaEntrada = "ABCDEFGHIJ" both sides give "ABCDEFG". Saved rows
            ' whose CaixaEntrada differs only after the seventh character are therefore deleted as
            ' well, while the inserts below store the full value.
            SQL = SQL & " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL = SQL & " and Ano = " & Funcoes.aspas(Ano)
            SQL = SQL & " and Mes = " & Funcoes.aspas(Mes)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' An empty grid still commits the delete, so saving an empty grid clears the period
            ' for this ID.
            For i = 0 To datagridview1.Rows.Count - 1

                ' Skips the placeholder row a DataGridView shows for adding records; its cells
                ' hold Nothing and would fail at Value.ToString.
                If datagridview1.Rows(i).IsNewRow Then Continue For

                SQL = "insert into R4010REINFIdePgto ("
                SQL = SQL & "CaixaEntrada,"
                SQL = SQL & "Ano,"
                SQL = SQL & "Mes,"
                SQL = SQL & "ID,"
                SQL = SQL & "Sequencial,"
                SQL = SQL & "natRend,"
                SQL = SQL & "observ"
                SQL = SQL & ") values ("
                SQL = SQL & Funcoes.aspas(CaixaEntrada) & ","
                SQL = SQL & Funcoes.aspas(Ano) & ","
                SQL = SQL & Funcoes.aspas(Mes) & ","
                SQL = SQL & Funcoes.aspas(ID) & ","
                ' A cell whose Value is DBNull becomes an empty string here. A cell holding
                ' Nothing throws instead, and the whole transaction is abandoned.
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("natRend").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("observ").Value.ToString)
                SQL = SQL & ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            Next

            ' Commit comes only after the last insert, so a failure partway through the loop
            ' leaves the table's earlier rows in place.
            tr.Commit()
            Return True

        Catch OleDbEx As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & OleDbEx.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            ' Disposing an uncommitted transaction rolls it back, which is what undoes the delete
            ' on the error path. Clearing cmd.Transaction afterward keeps the shared command from
            ' pointing at a finished transaction on the next call.
            If tr IsNot Nothing Then
                tr.Dispose()
                CType(cmd, System.Data.IDbCommand).Transaction = Nothing
            End If
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Uses the same delete-then-insert save as the method above, scoped one level deeper: only
    ''' rows under the Sequencial_idePgto found in the grid's first row are replaced. Dates go
    ''' through Funcoes.SQLDate and amounts through Funcoes.SQLDecimal rather than Funcoes.aspas, so
    ''' their literal text is whatever those helpers produce.
    ''' </summary>
    Public Function SalvaGridR4010InfoPgto(ByVal datagridview1 As System.Windows.Forms.DataGridView)
        Dim tr As System.Data.IDbTransaction = Nothing
        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            ' This is read before the transaction starts, so an empty grid fails here with nothing
            ' deleted. Only this first-row value scopes the delete, while each insert writes its
            ' own row's Sequencial_idePgto. A row carrying another value is therefore added
            ' without that parent's old rows being removed.
            Dim strSequencialIdePgto As String = datagridview1.Rows(0).Cells("Sequencial_idePgto").Value.ToString

            '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            tr = DB.BeginTransaction()
            CType(cmd, System.Data.IDbCommand).Transaction = tr
            SQL = "delete R4010REINFInfoPgto "
            SQL = SQL & " where  ID = " & Funcoes.aspas(ID)
            SQL = SQL & " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL = SQL & " and Ano = " & Funcoes.aspas(Ano)
            SQL = SQL & " and Mes = " & Funcoes.aspas(Mes)
            ' Together with the four period columns, this condition keeps the delete away from
            ' rows that belong to other Sequencial_idePgto entries.
            SQL = SQL & " and Sequencial_idePgto = " & Funcoes.aspas(strSequencialIdePgto)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            For i = 0 To datagridview1.Rows.Count - 1

                If datagridview1.Rows(i).IsNewRow Then Continue For

                SQL = "insert into R4010REINFInfoPgto ("
                SQL = SQL & "CaixaEntrada,"
                SQL = SQL & "Ano,"
                SQL = SQL & "Mes,"
                SQL = SQL & "ID,"
                SQL = SQL & "Sequencial,"
                SQL = SQL & "Sequencial_idePgto,"
                SQL = SQL & "dtFG,"
                SQL = SQL & "compFP,"
                SQL = SQL & "indDecTerc,"
                SQL = SQL & "vlrRendBruto,"
                SQL = SQL & "vlrRendTrib,"
                SQL = SQL & "vlrIR,"
                SQL = SQL & "indRRA,"
                SQL = SQL & "indFciScp,"
                SQL = SQL & "nrInscFciScp,"
                SQL = SQL & "percSCP,"
                SQL = SQL & "indJud,"
                SQL = SQL & "paisResidExt"
                SQL = SQL & ") values ("
                SQL = SQL & Funcoes.aspas(CaixaEntrada) & ","
                SQL = SQL & Funcoes.aspas(Ano) & ","
                SQL = SQL & Funcoes.aspas(Mes) & ","
                SQL = SQL & Funcoes.aspas(ID) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial_idePgto").Value.ToString) & ","
                SQL = SQL & Funcoes.SQLDate(datagridview1.Rows(i).Cells("dtFG").Value.ToString, "S", "date") & ","
                SQL = SQL & Funcoes.SQLDate(datagridview1.Rows(i).Cells("compFP").Value.ToString, "S", "date") & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("indDecTerc").Value.ToString) & ","
                SQL = SQL & Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrRendBruto").Value.ToString) & ","
                SQL = SQL & Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrRendTrib").Value.ToString) & ","
                SQL = SQL & Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrIR").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("indRRA").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("indFciScp").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("nrInscFciScp").Value.ToString) & ","
                SQL = SQL & Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("percSCP").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("indJud").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("paisResidExt").Value.ToString)
                SQL = SQL & ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            Next

            tr.Commit()
            Return True

        Catch OleDbEx As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & OleDbEx.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If tr IsNot Nothing Then
                tr.Dispose()
                CType(cmd, System.Data.IDbCommand).Transaction = Nothing
            End If
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Replaces the rows under one Sequencial_idePgto and Sequencial_infoPgto pair, both read from
    ''' the grid's first row, using the same delete-then-insert transaction as the saves above. This
    ''' method holds an OleDbTransaction directly, so cmd.Transaction is assigned without going
    ''' through IDbCommand. It ends the transaction with an explicit Rollback instead of Dispose.
    ''' </summary>
    Public Function SalvaGridR4010DetDed(ByVal datagridview1 As System.Windows.Forms.DataGridView)
        Dim trans As OleDbTransaction = Nothing
        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            Dim strSequencialIdePgto As String = datagridview1.Rows(0).Cells("Sequencial_idePgto").Value.ToString
            Dim strSequencialInfoPgto As String = datagridview1.Rows(0).Cells("Sequencial_infoPgto").Value.ToString

            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            SQL = "delete R4010REINFDetDed "
            SQL = SQL & " where  ID = " & Funcoes.aspas(ID)
            SQL = SQL & " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL = SQL & " and Ano = " & Funcoes.aspas(Ano)
            SQL = SQL & " and Mes = " & Funcoes.aspas(Mes)
            SQL = SQL & " and Sequencial_idePgto = " & Funcoes.aspas(strSequencialIdePgto)
            SQL = SQL & " and Sequencial_infoPgto = " & Funcoes.aspas(strSequencialInfoPgto)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' There is no IsNewRow check, so every row is inserted. A row whose cells hold Nothing
            ' fails at ToString, and the whole save is rolled back.
            For i = 0 To datagridview1.Rows.Count - 1

                SQL = "insert into R4010REINFDetDed ("
                SQL = SQL & "CaixaEntrada,"
                SQL = SQL & "Ano,"
                SQL = SQL & "Mes,"
                SQL = SQL & "ID,"
                SQL = SQL & "Sequencial,"
                SQL = SQL & "Sequencial_idePgto,"
                SQL = SQL & "Sequencial_infoPgto,"
                SQL = SQL & "indTpDeducao,"
                SQL = SQL & "vlrDeducao,"
                SQL = SQL & "infoEntid,"
                SQL = SQL & "nrInscPrevComp,"
                SQL = SQL & "vlrPatrocFunp"
                SQL = SQL & ") values ("
                SQL = SQL & Funcoes.aspas(CaixaEntrada) & ","
                SQL = SQL & Funcoes.aspas(Ano) & ","
                SQL = SQL & Funcoes.aspas(Mes) & ","
                SQL = SQL & Funcoes.aspas(ID) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial_idePgto").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial_infoPgto").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("indTpDeducao").Value.ToString) & ","
                SQL = SQL & Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrDeducao").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("infoEntid").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("nrInscPrevComp").Value.ToString) & ","
                SQL = SQL & Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrPatrocFunp").Value.ToString)
                SQL = SQL & ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            Next

            trans.Commit()
            Return True

        Catch OleDbEx As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & OleDbEx.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            ' Rollback is attempted only while the transaction still reports a connection. On the
            ' error path the transaction is uncommitted, so the delete and any inserts already run
            ' are undone.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Scoped one level deeper again: this replaces the rows under the Sequencial_idePgto,
    ''' Sequencial_infoPgto and Sequencial_detDed triple taken from the grid's first row.
    ''' </summary>
    Public Function SalvaGridR4010DetDedBenefPen(ByVal datagridview1 As System.Windows.Forms.DataGridView)
        Dim trans As OleDbTransaction = Nothing
        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            Dim strSequencialIdePgto As String = datagridview1.Rows(0).Cells("Sequencial_idePgto").Value.ToString
            Dim strSequencialInfoPgto As String = datagridview1.Rows(0).Cells("Sequencial_infoPgto").Value.ToString
            ' All three keys come from row 0 before the transaction begins, so an empty grid
            ' throws here and nothing is deleted.
            Dim strSequencialDetDed As String = datagridview1.Rows(0).Cells("Sequencial_detDed").Value.ToString

            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
            SQL = "delete R4010REINFDetDedBenefPen "
            SQL = SQL & " where  ID = " & Funcoes.aspas(ID)
            SQL = SQL & " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL = SQL & " and Ano = " & Funcoes.aspas(Ano)
            SQL = SQL & " and Mes = " & Funcoes.aspas(Mes)
            SQL = SQL & " and Sequencial_idePgto = " & Funcoes.aspas(strSequencialIdePgto)
            SQL = SQL & " and Sequencial_infoPgto = " & Funcoes.aspas(strSequencialInfoPgto)
            SQL = SQL & " and Sequencial_detDed = " & Funcoes.aspas(strSequencialDetDed)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            For i = 0 To datagridview1.Rows.Count - 1

                SQL = "insert into R4010REINFDetDedBenefPen ("
                SQL = SQL & "CaixaEntrada,"
                SQL = SQL & "Ano,"
                SQL = SQL & "Mes,"
                SQL = SQL & "ID,"
                SQL = SQL & "Sequencial,"
                SQL = SQL & "Sequencial_idePgto,"
                SQL = SQL & "Sequencial_infoPgto,"
                SQL = SQL & "Sequencial_detDed,"
                SQL = SQL & "cpfDep,"
                SQL = SQL & "vlrDepen"
                SQL = SQL & ") values ("
                SQL = SQL & Funcoes.aspas(CaixaEntrada) & ","
                SQL = SQL & Funcoes.aspas(Ano) & ","
                SQL = SQL & Funcoes.aspas(Mes) & ","
                SQL = SQL & Funcoes.aspas(ID) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial_idePgto").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial_infoPgto").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial_detDed").Value.ToString) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(i).Cells("cpfDep").Value.ToString) & ","
                SQL = SQL & Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrDepen").Value.ToString)
                SQL = SQL & ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            Next

            trans.Commit()
            Return True

        Catch OleDbEx As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & OleDbEx.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            ' Finally also runs after a successful return, so the shared command is detached and
            ' DB is closed on every path.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function
End Class

Imports System.Data.OleDb
Partial Public Class R4010Funcoes

    ''' <summary>
    ''' Replaces the R4010REINFRendIsento rows of one payment with every row of the grid, in one
    ''' transaction: it deletes by the keys of the first row, then inserts each grid row. Returns
    ''' Object, True on success, and otherwise throws with the message prefixed.
    ''' </summary>
    Function SalvaGridR4010RendIsento(ByVal datagridview1 As DataGridView)
        Dim tr As OleDbTransaction = Nothing
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            ' cmd and DB are shared across the class, so the command is bound to the connection
            ' again on each call.
            cmd.Connection = DB
            ' Unlike the sibling methods, the transaction begins before row 0 is read, so an empty
            ' grid fails with tr already set and Finally rolls back an empty transaction.
            tr = DB.BeginTransaction()
            cmd.Transaction = tr
            Dim Sequencial_idePgto As String
            Dim Sequencial_infoPgto As String
            ' Rows after the first are expected to share these two keys, because only rows under
            ' row 0's keys are deleted while each insert takes the keys from its own row.
            Sequencial_idePgto = datagridview1.Rows(0).Cells("Sequencial_idePgto").Value.ToString
            Sequencial_infoPgto = datagridview1.Rows(0).Cells("Sequencial_infoPgto").Value.ToString
            'Apaga todos os dados encontados no Banco de Dados
            SQL = "delete R4010REINFRendIsento "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            ' SQL Server SUBSTRING starting at 0 with length 8 yields the first seven characters,
            ' the same text as Mid(CaixaEntrada, 1, 7).
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            SQL &= " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'Salva novamente todos os dados da tela
            Dim L As Integer
            ' Runs from 0 to the last row index, so 3 rows insert L = 0, 1 and 2. The loop is
            ' never reached with zero rows, because Rows(0) above throws first.
            For L = 0 To datagridview1.Rows.Count - 1
                SQL = "insert into R4010REINFRendIsento ("
                SQL &= "CaixaEntrada,"
                SQL &= "Ano,"
                SQL &= "Mes,"
                SQL &= "ID,"
                SQL &= "Sequencial,"
                SQL &= "Sequencial_idePgto,"
                SQL &= "Sequencial_infoPgto,"
                SQL &= "tpIsencao,"
                SQL &= "vlrIsento,"
                SQL &= "descRendimento,"
                SQL &= "dtLaudo"
                SQL &= ") values ("
                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                SQL &= Funcoes.aspas(Ano) & ","
                SQL &= Funcoes.aspas(Mes) & ","
                SQL &= Funcoes.aspas(ID) & ","
                ' Any cell whose Value is Nothing makes ToString throw; the save then stops and
                ' the rollback restores the deleted rows.
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("Sequencial").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("Sequencial_idePgto").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("Sequencial_infoPgto").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("tpIsencao").Value.ToString) & ","
                ' vlrIsento goes through Funcoes.SQLDecimal, unlike the text columns, which go
                ' through Funcoes.aspas.
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(L).Cells("vlrIsento").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("descRendimento").Value.ToString) & ","
                ' dtLaudo is converted by Funcoes.SQLDate with the arguments "S" and "date", and
                ' it is the last value, so no comma follows.
                SQL &= Funcoes.SQLDate(datagridview1.Rows(L).Cells("dtLaudo").Value.ToString, "S", "date")
                SQL &= ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next
            ' The delete and all inserts become permanent together; any earlier failure leaves the
            ' table as it was before the call.
            tr.Commit()
            ' Clearing tr after Commit keeps the Finally block from trying to roll back a finished
            ' transaction.
            tr = Nothing
            Return True
        Catch ex1 As OleDbException
            ' Only the message text is kept. Database errors get this prefix, and other errors get
            ' the "Mensagem: " one.
            Throw New Exception("Mensagem do Banco de Dados: " & ex1.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Reached with a live transaction only when an error happened after BeginTransaction
            ' and before Commit; it undoes the delete and any inserts.
            If tr IsNot Nothing AndAlso tr.Connection IsNot Nothing Then tr.Rollback()
            cmd.Transaction = Nothing
            ' Closes the connection on every exit, even if it was open on entry, so the caller
            ' always gets it back closed.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Replaces the R4010REINFInfoProcRet rows of one payment with the grid rows, in one
    ''' transaction keyed by the first row. It keeps the same delete-then-insert pattern, with five
    ''' money columns per row.
    ''' </summary>
    Function SalvaGridR4010InfoProcRet(ByVal datagridview1 As DataGridView)
        Dim trans As OleDbTransaction = Nothing
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB
            Dim Sequencial_idePgto As String
            Dim Sequencial_infoPgto As String
            ' Read before the transaction begins, so an empty grid throws while trans is still
            ' Nothing and no rollback is attempted.
            Sequencial_idePgto = datagridview1.Rows(0).Cells("Sequencial_idePgto").Value.ToString
            Sequencial_infoPgto = datagridview1.Rows(0).Cells("Sequencial_infoPgto").Value.ToString
            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            'Apaga todos os dados encontados no Banco de Dados
            SQL = "delete R4010REINFInfoProcRet "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            SQL &= " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'Salva novamente todos os dados da tela
            Dim L As Integer
            ' One insert per grid row, from 0 to Rows.Count - 1, each using its own row's
            ' Sequencial and keys.
            For L = 0 To datagridview1.Rows.Count - 1
                SQL = "insert into R4010REINFInfoProcRet ("
                SQL &= "CaixaEntrada,"
                SQL &= "Ano,"
                SQL &= "Mes,"
                SQL &= "ID,"
                SQL &= "Sequencial,"
                SQL &= "Sequencial_idePgto,"
                SQL &= "Sequencial_infoPgto,"
                SQL &= "tpProcRet,"
                SQL &= "nrProcRet,"
                SQL &= "codSusp,"
                SQL &= "vlrNRetido,"
                SQL &= "vlrDepJud,"
                SQL &= "vlrCmpAnoCal,"
                SQL &= "vlrCmpAnoAnt,"
                SQL &= "vlrRendSusp"
                SQL &= ") values ("
                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                SQL &= Funcoes.aspas(Ano) & ","
                SQL &= Funcoes.aspas(Mes) & ","
                SQL &= Funcoes.aspas(ID) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("Sequencial").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("Sequencial_idePgto").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("Sequencial_infoPgto").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("tpProcRet").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("nrProcRet").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("codSusp").Value.ToString) & ","
                ' The five money columns, from vlrNRetido to vlrRendSusp, all go through
                ' Funcoes.SQLDecimal; every other column goes through Funcoes.aspas.
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(L).Cells("vlrNRetido").Value.ToString) & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(L).Cells("vlrDepJud").Value.ToString) & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(L).Cells("vlrCmpAnoCal").Value.ToString) & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(L).Cells("vlrCmpAnoAnt").Value.ToString) & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(L).Cells("vlrRendSusp").Value.ToString)
                SQL &= ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next
            ' After Commit the transaction's Connection is Nothing, so the Finally rollback is
            ' skipped on success.
            trans.Commit()
            Return True
        Catch ex1 As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex1.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Only a transaction that was begun and never committed still has a Connection, so
            ' only a failed save is rolled back here.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Replaces the R4010REINFDedSusp rows under one InfoProcRet entry of a payment. The key goes
    ''' one level deeper than in the methods above and adds Sequencial_infoProcRet, again read from
    ''' the first grid row.
    ''' </summary>
    Function SalvaGridR4010DedSusp(ByVal datagridview1 As DataGridView)
        Dim trans As OleDbTransaction = Nothing
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB
            Dim Sequencial_idePgto As String
            Dim Sequencial_infoPgto As String
            Dim Sequencial_infoProcRet As String
            Sequencial_idePgto = datagridview1.Rows(0).Cells("Sequencial_idePgto").Value.ToString
            Sequencial_infoPgto = datagridview1.Rows(0).Cells("Sequencial_infoPgto").Value.ToString
            ' All three keys come from row 0, so every grid row is expected to belong to the same
            ' InfoProcRet entry.
            Sequencial_infoProcRet = datagridview1.Rows(0).Cells("Sequencial_infoProcRet").Value.ToString
            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            'Apaga todos os dados encontados no Banco de Dados
            SQL = "delete R4010REINFDedSusp "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            SQL &= " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)
            ' Because of this extra condition, only deductions under row 0's
            ' Sequencial_infoProcRet are deleted; rows of other InfoProcRet entries of the same
            ' payment stay untouched.
            SQL &= " and Sequencial_infoProcRet = " & Funcoes.aspas(Sequencial_infoProcRet)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            'Salva novamente todos os dados da tela
            Dim L As Integer
            ' Inserts every grid row, so 2 rows give L = 0 and 1, each with its own four
            ' Sequencial values.
            For L = 0 To datagridview1.Rows.Count - 1
                SQL = "insert into R4010REINFDedSusp ("
                SQL &= "CaixaEntrada,"
                SQL &= "Ano,"
                SQL &= "Mes,"
                SQL &= "ID,"
                SQL &= "Sequencial,"
                SQL &= "Sequencial_idePgto,"
                SQL &= "Sequencial_infoPgto,"
                SQL &= "Sequencial_infoProcRet,"
                SQL &= "indTpDeducao,"
                SQL &= "vlrDedSusp"
                SQL &= ") values ("
                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                SQL &= Funcoes.aspas(Ano) & ","
                SQL &= Funcoes.aspas(Mes) & ","
                SQL &= Funcoes.aspas(ID) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("Sequencial").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("Sequencial_idePgto").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("Sequencial_infoPgto").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("Sequencial_infoProcRet").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("indTpDeducao").Value.ToString) & ","
                ' vlrDedSusp goes through Funcoes.SQLDecimal and is the last value, so no comma
                ' follows it.
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(L).Cells("vlrDedSusp").Value.ToString)
                SQL &= ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next
            ' The delete and all inserts commit together; a failure in any row leaves the earlier
            ' rows in place.
            trans.Commit()
            Return True
        Catch ex1 As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex1.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Commit clears the transaction's Connection, so this rollback only runs when the save
            ' failed before committing.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Replaces the R4010REINFDedSuspBenefPen rows under one DedSusp entry, using a four-level key
    ''' taken from the first grid row: Sequencial_idePgto, Sequencial_infoPgto,
    ''' Sequencial_infoProcRet and Sequencial_dedSusp.
    ''' </summary>
    Function SalvaGridR4010DedSuspBenefPen(ByVal datagridview1 As DataGridView)
        Dim trans As OleDbTransaction = Nothing
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB
            Dim Sequencial_dedSusp As String
            Dim Sequencial_idePgto As String
            Dim Sequencial_infoPgto As String
            Dim Sequencial_infoProcRet As String
            Sequencial_idePgto = datagridview1.Rows(0).Cells("Sequencial_idePgto").Value.ToString
            Sequencial_infoPgto = datagridview1.Rows(0).Cells("Sequencial_infoPgto").Value.ToString
            Sequencial_infoProcRet = datagridview1.Rows(0).Cells("Sequencial_infoProcRet").Value.ToString
            ' A missing column or a Nothing value in row 0 throws here, before the transaction
            ' exists, so nothing is deleted.
            Sequencial_dedSusp = datagridview1.Rows(0).Cells("Sequencial_dedSusp").Value.ToString
            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            'Apaga todos os dados encontados no Banco de Dados
            SQL = "delete R4010REINFDedSuspBenefPen "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            SQL &= " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)
            SQL &= " and Sequencial_infoProcRet = " & Funcoes.aspas(Sequencial_infoProcRet)
            ' The fourth condition limits the delete to the one DedSusp entry of row 0; rows under
            ' other DedSusp entries are kept.
            SQL &= " and Sequencial_dedSusp = " & Funcoes.aspas(Sequencial_dedSusp)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            'Salva novamente todos os dados da tela
            Dim L As Integer
            ' Rows are inserted in grid order from index 0, each carrying all four parent keys of
            ' its own row.
            For L = 0 To datagridview1.Rows.Count - 1
                SQL = "insert into R4010REINFDedSuspBenefPen ("
                SQL &= "CaixaEntrada,"
                SQL &= "Ano,"
                SQL &= "Mes,"
                SQL &= "ID,"
                SQL &= "Sequencial,"
                SQL &= "Sequencial_idePgto,"
                SQL &= "Sequencial_infoPgto,"
                SQL &= "Sequencial_infoProcRet,"
                SQL &= "Sequencial_dedSusp,"
                SQL &= "cpfDep,"
                SQL &= "vlrDepenSusp"
                SQL &= ") values ("
                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                SQL &= Funcoes.aspas(Ano) & ","
                SQL &= Funcoes.aspas(Mes) & ","
                SQL &= Funcoes.aspas(ID) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("Sequencial").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("Sequencial_idePgto").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("Sequencial_infoPgto").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("Sequencial_infoProcRet").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("Sequencial_dedSusp").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(L).Cells("cpfDep").Value.ToString) & ","
                ' vlrDepenSusp goes through Funcoes.SQLDecimal, while cpfDep and the keys go
                ' through Funcoes.aspas.
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(L).Cells("vlrDepenSusp").Value.ToString)
                SQL &= ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next
            ' The transaction's Connection becomes Nothing here, so the Finally rollback test is
            ' false on success.
            trans.Commit()
            Return True
        Catch ex1 As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex1.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Undoes the delete and any inserts already done when an error happened between
            ' BeginTransaction and Commit.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            ' Detaches the finished transaction from the shared cmd before the next save method
            ' uses it.
            cmd.Transaction = Nothing
            ' The connection is always closed at the end, whether or not it was open when the call
            ' began.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
End Class
